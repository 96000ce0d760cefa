''' <summary>
''' Fetch with getIncomeData first; it returns nothing, so its results are reachable only
''' through the getters below.
''' </summary>
Public Interface NortavikHttpIncomeTenYears

    Sub getIncomeData(ByVal ticker As String, ByVal key As String)

    ''' <summary>
    ''' Each getter returns an array of strings, so callers must parse the figures before using
    ''' them as numbers.
    ''' </summary>
    Function getIncomeRevenue(ByVal key As String) As String()
    Function getIncomeCOGS(ByVal key As String) As String()
    Function getIncomeGrossProfit(ByVal key As String) As String()
    Function getIncomeSGA(ByVal key As String) As String()
    Function getIncomeRD(ByVal key As String) As String()
    Function getIncomeOther(ByVal key As String) As String()
    Function getIncomeOperatingIncome(ByVal key As String) As String()

    Function getIncomeNetIntIncOther(ByVal key As String) As String()
    Function getIncomeEarningsBeforeTaxes(ByVal key As String) As String()
    Function getIncomeIncomeTaxes(ByVal key As String) As String()

    Function getIncomeEarningsAfterTaxes(ByVal key As String) As String()

    Function getIncomeAcctgChanges(ByVal key As String) As String()
    Function getIncomeDiscOperations(ByVal key As String) As String()
    Function getIncomeExtItems(ByVal key As String) As String()
    Function getIncomeNetIncome(ByVal key As String) As String()

    ''' <summary>
    ''' The per-share figures and the share count come back as strings like every other line
    ''' here.
    ''' </summary>
    Function getIncomeDilutedEPSContOps(ByVal key As String) As String()
    Function getIncomeDilutedEPS(ByVal key As String) As String()
    Function getIncomeShares(ByVal key As String) As String()

End Interface
