Public Interface NortavikHttpValuation

    ''' <summary>
    ''' getCurrentValuationData returns nothing, so its results are reachable only through the
    ''' getters below.
    ''' </summary>
    Sub getCurrentValuationData(ByVal ticker As String, ByVal key As String)

    ''' <summary>
    ''' Ratios are returned as strings, unlike the Double getPE in nortavikHttpData.
    ''' </summary>
    Function getPE(ByVal key As String) As String
    Function getPS(ByVal key As String) As String
    Function getPB(ByVal key As String) As String
    Function getPCF(ByVal key As String) As String
    Function DivYield(ByVal key As String) As String
    Function getForwardPE(ByVal key As String) As String
    Function getPEGRatio(ByVal key As String) As String
    Function getPEGPayBack(ByVal key As String) As String

End Interface
