''' <summary>
''' Declares a load Sub taking a ticker and a key. Four getters take only the key and return String
''' arrays of valuation ratios.
''' </summary>
Public Interface NortavikHttpValuationTenYears

    Sub getValuationTenYearsData(ByVal ticker As String, ByVal key As String)

    Function getValuationTenPE(ByVal key As String) As String()
    Function getValuationTenPB(ByVal key As String) As String()
    Function getValuationTenPS(ByVal key As String) As String()
    Function getValuationTenPCF(ByVal key As String) As String()


End Interface
