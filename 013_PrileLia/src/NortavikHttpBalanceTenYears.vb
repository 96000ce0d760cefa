''' <summary>
''' Declares a balance-sheet reader. getBalanceData takes a ticker and a key, but every getter takes
''' only the key and returns a String array, so the ticker reaches an implementation solely through
''' the load call. The getters fall into asset, liability and equity groups, each with component
''' rows and totals such as getBalanceTotalCurrentAssets and getBalanceTotalLiabilitiesEquity.
''' Values come back as text, unlike the Double results of nortavikHttpBalance. getBalanceData has
''' exactly the same signature in both interfaces, so one method can serve both.
''' </summary>
Public Interface NortavikHttpBalanceTenYears

    Sub getBalanceData(ByVal ticker As String, ByVal key As String)

    Function getBalanceCashAndEquiv(ByVal key As String) As String()
    Function getBalanceShortTermInvestments(ByVal key As String) As String()
    Function getBalanceAcctsRec(ByVal key As String) As String()
    Function getBalanceInventory(ByVal key As String) As String()
    Function getBalanceOtherCurrentAssets(ByVal key As String) As String()
    Function getBalanceTotalCurrentAssets(ByVal key As String) As String()
    Function getBalanceNetPPE(ByVal key As String) As String()
    Function getBalanceIntangibles(ByVal key As String) As String()
    Function getBalanceOtherLongTermAssets(ByVal key As String) As String()
    Function getBalanceTotalAssets(ByVal key As String) As String()

    Function getBalanceAcctsPayable(ByVal key As String) As String()
    Function getBalanceShortTermDebt(ByVal key As String) As String()
    Function getBalanceTaxesPayable(ByVal key As String) As String()
    Function getBalanceAccruedLiabilities(ByVal key As String) As String()
    Function getBalanceOtherShortTermLiabilities(ByVal key As String) As String()
    Function getBalanceTotalCurrentLiabilities(ByVal key As String) As String()
    Function getBalanceLongTermDebt(ByVal key As String) As String()
    Function getBalanceOtherLongTermLiabilities(ByVal key As String) As String()
    Function getBalanceTotalLiabilities(ByVal key As String) As String()

    Function getBalanceTotalEquity(ByVal key As String) As String()
    Function getBalanceTotalLiabilitiesEquity(ByVal key As String) As String()

End Interface
