''' <summary>
''' Declares a cash-flow reader with the same shape as the other ten-year interfaces.
''' getCashFlowData takes a ticker and a key, and each getter takes only the key and returns a
''' String array. The getters group into operating, investing and financing sections, each closing
''' with a cash-from total. Currency adjustment, change in cash and free cash flow follow.
''' </summary>
Public Interface NortavikHttpCashFlowTenYears

    Sub getCashFlowData(ByVal ticker As String, ByVal key As String)

    Function getCashFlowNetIncome(ByVal key As String) As String()
    Function getCashFlowDeprAmort(ByVal key As String) As String()
    Function getCashFlowDeferredTaxes(ByVal key As String) As String()
    Function getCashFlowOtherOper(ByVal key As String) As String()
    Function getCashFlowCashFromOperations(ByVal key As String) As String()

    Function getCashFlowCapEx(ByVal key As String) As String()
    Function getCashFlowPurchaseOfBusiness(ByVal key As String) As String()
    Function getCashFlowOtherFin(ByVal key As String) As String()
    Function getCashFlowCashFromInvesting(ByVal key As String) As String()

    Function getCashFlowNetIssuanceOfStock(ByVal key As String) As String()
    Function getCashFlowNetIssuanceOfDebt(ByVal key As String) As String()
    Function getCashFlowDividends(ByVal key As String) As String()
    Function getCashFlowOtherInv(ByVal key As String) As String()
    Function getCashFlowCashFromFinancing(ByVal key As String) As String()

    Function getCashFlowCurrencyAdj(ByVal key As String) As String()
    Function getCashFlowChangeInCash(ByVal key As String) As String()

    Function getCashFlowFreeCashFlow(ByVal key As String) As String()

End Interface
