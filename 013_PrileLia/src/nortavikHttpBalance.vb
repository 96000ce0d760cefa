''' <summary>
''' getBalanceData has the same signature as in NortavikHttpBalanceTenYears, so one method can
''' implement both through a shared Implements clause.
''' </summary>
Public Interface nortavikHttpBalance

    Sub getBalanceData(ByVal ticker As String, ByVal key As String)

    ''' <summary>
    ''' Totals here are Doubles, whereas the ten-year contract returns string arrays.
    ''' </summary>
    Function getCurrentAssets(ByVal key As String) As Double

    Function getCurrentLiabilities(ByVal key As String) As Double

    Function getTotalAssets(ByVal key As String) As Double

    Function getTotalLiabilities(ByVal key As String) As Double

End Interface
