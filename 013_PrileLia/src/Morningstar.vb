''' <summary>
''' Pulls financial figures for one ticker out of downloaded HTML in two phases. First a loader Sub
''' fetches a page through nortavikHttpDataUtils.getWeb and keeps it whole in a private field. Then
''' getters search that stored text for a row label. Single-figure getters cut the text after the
''' label with getValue, and multi-year getters call getDataHelperFunction for an eleven-element
''' string array. A getter run before its loader, or after a failed download, finds no label and
''' gives an empty string or Nothing. Loaders that call validateKey throw before downloading when
''' the caller's key differs from nortavikHttpDataUtils.getKey.
''' </summary>
Public Class Morningstar
    Implements NortavikHttpValuation, NortavikHttpBalanceTenYears, NortavikHttpCashFlowTenYears, NortavikHttpIncomeTenYears, NortavikHttpValuationTenYears
    ''' <summary>
    ''' Each field holds one whole page as a single string and is replaced on every call of its
    ''' loader, so getters read whatever ticker was loaded last. getWeb leaves String.Empty on a
    ''' failed request, and the getters treat that as no data.
    ''' </summary>
    Dim _currentValuationData As String
    ''' <summary>
    ''' Filled in the same getCurrentValuationData call as _currentValuationData. getForwardPE,
    ''' getPEGPayBack and getPEGRatio read only this field.
    ''' </summary>
    Dim _forwardValuationData As String
    Dim _balanceData As String
    Dim _incomeData As String
    Dim _cashFlowData As String
    ''' <summary>
    ''' Filled by getValuationTenYearsData and read only by the four getValuationTen* getters.
    ''' </summary>
    Dim _tenValuationData As String


    ''' <summary>
    ''' getValue gets offset 0 and isString True, so it returns the raw text from just after the
    ''' label to the next "&lt;/TD&gt;" and leaves "." alone. The Replace then adapts it to the
    ''' culture: "2.35" becomes "2,35" where the decimal separator is a comma. A missing label gives
    ''' "", never the "0" that getValue gives with isString False.
    ''' </summary>
    Public Function DivYield(ByVal key As String) As String Implements NortavikHttpValuation.DivYield
        Return PrileLia.nortavikHttpDataUtils.getValue(_currentValuationData, "<TD class=""rpttablerowlabel"">Dividend Yield %<SUP>2</SUP></TD><TD class=""rptTableRow"" align=""NumData"" nowrap>", 0, "</TD>", True).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function getPB(ByVal key As String) As String Implements NortavikHttpValuation.getPB
        ' Same pattern as DivYield; the label, including its &nbsp; superscript, must match the
        ' page exactly.
        Return PrileLia.nortavikHttpDataUtils.getValue(_currentValuationData, "<TD class=""rpttablerowlabel"">Price/Book <SUP>&nbsp;</SUP></TD><TD class=""rptTableRow"" align=""NumData"" nowrap>", 0, "</TD>", True).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function getPCF(ByVal key As String) As String Implements NortavikHttpValuation.getPCF
        Return PrileLia.nortavikHttpDataUtils.getValue(_currentValuationData, "<TD class=""rpttablerowlabel"">Price/Cash Flow <SUP>&nbsp;</SUP></TD><TD class=""rptTableRow"" align=""NumData"" nowrap>", 0, "</TD>", True).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function getPE(ByVal key As String) As String Implements NortavikHttpValuation.getPE
        Return PrileLia.nortavikHttpDataUtils.getValue(_currentValuationData, "<TD class=""rpttablerowlabel"">Price/Earnings % <SUP>&nbsp;</SUP></TD><TD class=""rptTableRow"" align=""NumData"" nowrap>", 0, "</TD>", True).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function getPS(ByVal key As String) As String Implements NortavikHttpValuation.getPS
        Return PrileLia.nortavikHttpDataUtils.getValue(_currentValuationData, "<TD class=""rpttablerowlabel"">Price/Sales <SUP>&nbsp;</SUP></TD><TD class=""rptTableRow"" align=""NumData"" nowrap>", 0, "</TD>", True).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    ''' <summary>
    ''' Downloads two pages in order: the key-ratios page into _currentValuationData, then the
    ''' valuation page into _forwardValuationData. A failed request empties only its own field, so
    ''' one can hold data while the other is String.Empty. validateKey runs first, so a wrong key
    ''' throws and leaves both fields as they were.
    ''' </summary>
    Public Sub getCurrentValuationData(ByVal ticker As String, ByVal key As String) Implements NortavikHttpValuation.getCurrentValuationData
        validateKey(key)
        Dim url As String = "http://quicktake.morningstar.com/Cover/KeyRatios.aspx?Country=USA&ticker=" & ticker
        _currentValuationData = nortavikHttpDataUtils.getWeb(url)
        url = "http://quicktake.morningstar.com/Stock/Valuation.aspx?ticker=" & ticker
        _forwardValuationData = nortavikHttpDataUtils.getWeb(url)
    End Sub


    ''' <summary>
    ''' Throws a plain Exception with an empty message when key differs from
    ''' nortavikHttpDataUtils.getKey. Because getKey embeds the current hour and day, a key only
    ''' matches within the clock hour it was made in. A key made at 14:59 on the 3rd contains
    ''' "#143#", while from 15:00 getKey contains "#153#", so the call throws. key is typed Object,
    ''' so the &lt;&gt; is a late-bound comparison.
    ''' </summary>
    Private Sub validateKey(ByVal key As Object)
        If key <> PrileLia.nortavikHttpDataUtils.getKey Then
            Throw New Exception("")
        End If
    End Sub
    ''' <summary>
    ''' Unlike DivYield and the other current-ratio getters, this one checks the key before reading.
    ''' It reads the "P/E" row of the valuation page that getCurrentValuationData stored.
    ''' </summary>
    Public Function getForwardPE(ByVal key As String) As String Implements NortavikHttpValuation.getForwardPE
        validateKey(key)
        Return PrileLia.nortavikHttpDataUtils.getValue(_forwardValuationData, "<TR><TD>P/E</TD><TD align=""right"">", 0, "</TD>", True).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function getPEGPayBack(ByVal key As String) As String Implements NortavikHttpValuation.getPEGPayBack
        validateKey(key)
        Return PrileLia.nortavikHttpDataUtils.getValue(_forwardValuationData, "<TR><TD>PEG Payback Period</TD><TD align=""right"">", 0, "</TD>", True).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function getPEGRatio(ByVal key As String) As String Implements NortavikHttpValuation.getPEGRatio
        validateKey(key)
        Return PrileLia.nortavikHttpDataUtils.getValue(_forwardValuationData, "<TR><TD>PEG Ratio</TD><TD align=""right"">", 0, "</TD>", True).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function
    ''' <summary>
    ''' The balance getters all follow one pattern: each passes its row label to
    ''' getDataHelperFunction over _balanceData and never reads key. They depend on getBalanceData
    ''' having run for the wanted ticker.
    ''' </summary>
    Public Function getBalanceAccruedLiabilities(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceAccruedLiabilities
        Return getDataHelperFunction("Accrued Liabilities", _balanceData)
    End Function
    Public Function getBalanceAcctsPayable(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceAcctsPayable
        Return getDataHelperFunction("Accounts Payable", _balanceData)
    End Function
    Public Function getBalanceAcctsRec(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceAcctsRec
        Return getDataHelperFunction("Accounts Receivable", _balanceData)
    End Function
    ''' <summary>
    ''' This loader does not call validateKey, so key has no effect here; a failed request leaves
    ''' String.Empty and every balance getter then returns Nothing.
    ''' </summary>
    Public Sub getBalanceData(ByVal ticker As String, ByVal key As String) Implements NortavikHttpBalanceTenYears.getBalanceData
        Dim url As String = "http://quicktake.morningstar.com/Stock/Financials.aspx?ticker=" & ticker
        _balanceData = nortavikHttpDataUtils.getWeb(url)
    End Sub
    Public Function getBalanceCashAndEquiv(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceCashAndEquiv
        Return getDataHelperFunction("Cash & Short Term Investments", _balanceData)
    End Function
    Public Function getBalanceIntangibles(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceIntangibles
        Return getDataHelperFunction("Intangibles", _balanceData)
    End Function
    Public Function getBalanceInventory(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceInventory
        Return getDataHelperFunction("Inventories", _balanceData)
    End Function
    Public Function getBalanceLongTermDebt(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceLongTermDebt
        Return getDataHelperFunction("Long-Term Debt", _balanceData)
    End Function
    Public Function getBalanceNetPPE(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceNetPPE
        Return getDataHelperFunction("Net Fixed Assets", _balanceData)
    End Function
    Public Function getBalanceOtherCurrentAssets(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceOtherCurrentAssets
        Return getDataHelperFunction("Other Current Assets", _balanceData)
    End Function
    Public Function getBalanceOtherLongTermAssets(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceOtherLongTermAssets
        ' The label has two spaces between "Other" and "Assets". The search is an exact substring
        ' match, so the spacing must stay as written.
        Return getDataHelperFunction("Other  Assets", _balanceData)
    End Function
    Public Function getBalanceOtherLongTermLiabilities(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceOtherLongTermLiabilities
        Return getDataHelperFunction("Other Liabilities", _balanceData)
    End Function
    Public Function getBalanceOtherShortTermLiabilities(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceOtherShortTermLiabilities
        Return getDataHelperFunction("Other Current Liabilities", _balanceData)
    End Function
    Public Function getBalanceShortTermDebt(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceShortTermDebt
        Return getDataHelperFunction("Short-Term Debt", _balanceData)
    End Function
    Public Function getBalanceShortTermInvestments(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceShortTermInvestments
        Return getDataHelperFunction("Short-Term Investments", _balanceData)
    End Function
    Public Function getBalanceTaxesPayable(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceTaxesPayable
        Return getDataHelperFunction("Income Taxes Payable", _balanceData)
    End Function
    Public Function getBalanceTotalAssets(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceTotalAssets
        Return getDataHelperFunction("Total Assets", _balanceData)
    End Function
    Public Function getBalanceTotalCurrentAssets(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceTotalCurrentAssets
        Return getDataHelperFunction("Total Current Assets", _balanceData)
    End Function
    Public Function getBalanceTotalCurrentLiabilities(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceTotalCurrentLiabilities
        Return getDataHelperFunction("Total Current Liabilities", _balanceData)
    End Function
    Public Function getBalanceTotalEquity(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceTotalEquity
        Return getDataHelperFunction("Total Equity", _balanceData)
    End Function
    Public Function getBalanceTotalLiabilities(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceTotalLiabilities
        Return getDataHelperFunction("Total Liabilities", _balanceData)
    End Function
    Public Function getBalanceTotalLiabilitiesEquity(ByVal key As String) As String() Implements NortavikHttpBalanceTenYears.getBalanceTotalLiabilitiesEquity
        Return getDataHelperFunction("Total Liabilities & Equity", _balanceData)
    End Function
    ''' <summary>
    ''' Reads eleven consecutive figures for one row. It finds the label followed by
    ''' "&lt;SUP&gt;1&lt;/SUP&gt;&lt;/TD&gt;", or failing that by plain "&lt;/TD&gt;", searching
    ''' from offset. It then reads one cell per pass in page order, each search starting where the
    ''' previous cell ended. Rows found with the superscript read cells tagged align="NumData", and
    ''' the others read align="NumDataRoundingMark". Returns Nothing when data is empty or Nothing;
    ''' otherwise it returns an eleven-element array, indices 0 to 10.
    ''' </summary>
    Private Function getDataHelperFunction(ByVal label As String, ByVal data As String, _
        Optional ByVal offset As Integer = 1) As String()
        Dim myData(10) As String
        If data <> String.Empty Then
            ' getPosLabel returns a 1-based position (typed String, converted back to Integer
            ' here), or 0 when the text is absent. Example: if "Total Assets<SUP>1</SUP></TD>"
            ' starts at character 4200, tableStart1 is 4200 and sup1Method stays True.
            Dim tableStart1 As Integer = nortavikHttpDataUtils.getPosLabel(data, label & "<SUP>1</SUP></TD>", offset)
            Dim sup1Method As Boolean = True
            ' The plain form is tried only when the superscript form does not occur from offset
            ' onward. If this search also fails, tableStart1 stays 0.
            If tableStart1 = 0 Then
                tableStart1 = nortavikHttpDataUtils.getPosLabel(data, label & "</TD>", offset)
                sup1Method = False
            End If
            ' tableStart is passed both as the ByRef end position and as the ByVal search start.
            ' When a cell is found, tableStart moves to that cell's closing "</TD>", so the next
            ' call finds the following cell.
            Dim tableStart As Integer = tableStart1
            Dim i As Integer
            For i = 0 To 10
                ' isString is False, so "." becomes the culture's decimal separator. A cell that
                ' is not found comes back as Integer 0 and is stored as "0". A start of 0 (label
                ' missing) makes InStr throw inside getValueWithOffset, whose catch also returns
                ' 0, so a missing label gives eleven "0" entries. Cells are taken in page order
                ' without stopping at the row's end.
                myData(i) = nortavikHttpDataUtils.getValueWithOffset(tableStart, tableStart, data, "<TD nowrap align=" & _
                    IIf(sup1Method, """NumData", """NumDataRoundingMark") & """>", 0, "</TD>", False)
            Next
            Return myData
        Else
            Return Nothing
        End If
    End Function
    Public Function getIncomeAcctgChanges(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeAcctgChanges
        Return getDataHelperFunction("Accounting Change", _incomeData)
    End Function
    Public Function getIncomeCOGS(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeCOGS
        Return getDataHelperFunction("Cost of Goods", _incomeData)
    End Function
    ''' <summary>
    ''' Checks the key, then replaces _incomeData with the income statement for ticker. A failed
    ''' request leaves String.Empty, and the getIncome* getters then return Nothing.
    ''' </summary>
    Public Sub getIncomeData(ByVal ticker As String, ByVal key As String) Implements NortavikHttpIncomeTenYears.getIncomeData
        validateKey(key)
        Dim url As String = "http://quicktake.morningstar.com/Stock/IncomeStatement.aspx?ticker=" & ticker
        _incomeData = nortavikHttpDataUtils.getWeb(url)
    End Sub
    Public Function getIncomeDilutedEPS(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeDilutedEPS
        Return getDataHelperFunction("Total Dilution Adjusted EPS", _incomeData)
    End Function
    Public Function getIncomeDilutedEPSContOps(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeDilutedEPSContOps
        Return getDataHelperFunction("Total Dilution Adjusted EPS", _incomeData)
    End Function
    Public Function getIncomeDiscOperations(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeDiscOperations
        Return getDataHelperFunction("Discontinued Operations", _incomeData)
    End Function
    Public Function getIncomeEarningsAfterTaxes(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeEarningsAfterTaxes
        Return getDataHelperFunction("Net Earnings", _incomeData)
    End Function
    Public Function getIncomeEarningsBeforeTaxes(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeEarningsBeforeTaxes
        Return getDataHelperFunction("Earnings From Cont Ops bef Taxes", _incomeData)
    End Function
    Public Function getIncomeExtItems(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeExtItems
        Return getDataHelperFunction("Extraordinary Items - Gain Loss", _incomeData)
    End Function
    Public Function getIncomeGrossProfit(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeGrossProfit
        Return getDataHelperFunction("Net Sales or Revenues less Cost of Goods Sold", _incomeData)
    End Function
    Public Function getIncomeIncomeTaxes(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeIncomeTaxes
        Return getDataHelperFunction("Income Taxes", _incomeData)
    End Function
    Public Function getIncomeNetIncome(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeNetIncome
        Return getDataHelperFunction("Net Income", _incomeData)
    End Function
    Public Function getIncomeNetIntIncOther(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeNetIntIncOther
        Return getDataHelperFunction("Net Income From Nonrecurring Items", _incomeData)
    End Function
    Public Function getIncomeOperatingIncome(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeOperatingIncome
        Return getDataHelperFunction("Operating Earnings", _incomeData)
    End Function
    ''' <summary>
    ''' No offset is passed, so the search runs from the page start. The first
    ''' "Other&lt;SUP&gt;1&lt;/SUP&gt;&lt;/TD&gt;" wins, or failing that the first
    ''' "Other&lt;/TD&gt;", which also matches the end of a longer label ending in "Other".
    ''' </summary>
    Public Function getIncomeOther(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeOther
        Return getDataHelperFunction("Other", _incomeData)
    End Function
    Public Function getIncomeRD(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeRD
        Return getDataHelperFunction("Research and Devel Expense", _incomeData)
    End Function
    Public Function getIncomeRevenue(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeRevenue
        Return getDataHelperFunction("Total Revenue", _incomeData)
    End Function
    Public Function getIncomeSGA(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeSGA
        Return getDataHelperFunction("Selling, General, & Admin Expense", _incomeData)
    End Function
    Public Function getIncomeShares(ByVal key As String) As String() Implements NortavikHttpIncomeTenYears.getIncomeShares
        Return getDataHelperFunction("Avg. Diluted Shares", _incomeData)
    End Function
#Region "CashFlowInterface"
    ''' <summary>
    ''' Every getter in this region reads _cashFlowData, which only getCashFlowData fills.
    ''' </summary>
    Public Function getCashFlowCapEx(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowCapEx
        Return getDataHelperFunction("Capital Spending", _cashFlowData)
    End Function
    Public Function getCashFlowCashFromFinancing(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowCashFromFinancing
        Return getDataHelperFunction("Net Cash Flow-Financing Activities", _cashFlowData)
    End Function
    Public Function getCashFlowCashFromInvesting(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowCashFromInvesting
        Return getDataHelperFunction("Net Cash Flow-Invest Activities", _cashFlowData)
    End Function
    Public Function getCashFlowCashFromOperations(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowCashFromOperations
        Return getDataHelperFunction("Net Cash Flow-Operating Activities", _cashFlowData)
    End Function
    Public Function getCashFlowChangeInCash(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowChangeInCash
        Return getDataHelperFunction("Net Change in Cash", _cashFlowData)
    End Function
    Public Function getCashFlowCurrencyAdj(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowCurrencyAdj
        Return getDataHelperFunction("Effect of Exchange Rate", _cashFlowData)
    End Function
    ''' <summary>
    ''' Checks the key before downloading. On a failed request _cashFlowData becomes String.Empty
    ''' and the cash-flow getters return Nothing.
    ''' </summary>
    Public Sub getCashFlowData(ByVal ticker As String, ByVal key As String) Implements NortavikHttpCashFlowTenYears.getCashFlowData
        validateKey(key)
        Dim url As String = "http://quicktake.morningstar.com/Stock/CashFlow.aspx?ticker=" & ticker
        _cashFlowData = nortavikHttpDataUtils.getWeb(url)
    End Sub
    Public Function getCashFlowDeferredTaxes(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowDeferredTaxes
        Return getDataHelperFunction("Deferred Taxes", _cashFlowData)
    End Function
    Public Function getCashFlowDeprAmort(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowDeprAmort
        Return getDataHelperFunction("Depreciation & Amortization", _cashFlowData)
    End Function
    Public Function getCashFlowDividends(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowDividends
        Return getDataHelperFunction("Common Dividends Paid", _cashFlowData)
    End Function
    Public Function getCashFlowFreeCashFlow(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowFreeCashFlow
        ' Matching is by substring, so this also matches the end of any longer label finishing in
        ' "Cash Flow" before "</TD>". The first such row in the page is used.
        Return getDataHelperFunction("Cash Flow", _cashFlowData)
    End Function
    Public Function getCashFlowNetIncome(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowNetIncome
        Return getDataHelperFunction("Net Income", _cashFlowData)
    End Function
    Public Function getCashFlowNetIssuanceOfDebt(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowNetIssuanceOfDebt
        Return getDataHelperFunction("Debt Issued/(Retired)", _cashFlowData)
    End Function
    Public Function getCashFlowNetIssuanceOfStock(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowNetIssuanceOfStock
        Return getDataHelperFunction("Stock Issued/(Repurchased)", _cashFlowData)
    End Function
    ''' <summary>
    ''' The three Other* cash-flow getters all pass the label "Other". Each first finds a distinct
    ''' section label and uses its position as the search start, so it reads the first "Other" row
    ''' after that point. Example: if "Other Non-Cash Adjustments" begins at 3100, the helper looks
    ''' for "Other&lt;SUP&gt;1&lt;/SUP&gt;&lt;/TD&gt;" from 3100 on, then falls back to
    ''' "Other&lt;/TD&gt;". The section label itself does not match, since more words follow "Other"
    ''' there.
    ''' </summary>
    Public Function getCashFlowOtherFin(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowOtherFin
        Dim pos As Integer = nortavikHttpDataUtils.getPosLabel(_cashFlowData, "Other Non-Cash Adjustments", 1)
        ' When the section label is absent, the function reaches its end without a Return and
        ' yields Nothing.
        If pos > 0 Then
            Return getDataHelperFunction("Other", _cashFlowData, pos)
        End If
    End Function
    Public Function getCashFlowOtherInv(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowOtherInv
        Dim pos As Integer = nortavikHttpDataUtils.getPosLabel(_cashFlowData, "Other Investing Activities", 1)
        If pos > 0 Then
            Return getDataHelperFunction("Other", _cashFlowData, pos)
        End If
    End Function
    Public Function getCashFlowOtherOper(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowOtherOper
        Dim pos As Integer = nortavikHttpDataUtils.getPosLabel(_cashFlowData, "Other Operating Activities", 1)
        If pos > 0 Then
            Return getDataHelperFunction("Other", _cashFlowData, pos)
        End If
    End Function
    Public Function getCashFlowPurchaseOfBusiness(ByVal key As String) As String() Implements NortavikHttpCashFlowTenYears.getCashFlowPurchaseOfBusiness
        Return getDataHelperFunction("Purchases of Businesses", _cashFlowData)
    End Function
#End Region
    ''' <summary>
    ''' The full label cell is located first, and its position becomes the helper's search start, so
    ''' the search for "Price/Book&lt;SUP&gt;0&lt;/SUP&gt;" begins at this cell. If the cell is
    ''' missing, the function ends without a Return and yields Nothing.
    ''' </summary>
    Public Function getValuationTenPB(ByVal key As String) As String() Implements NortavikHttpValuationTenYears.getValuationTenPB
        Dim pos As Integer = nortavikHttpDataUtils.getPosLabel(_tenValuationData, "<TD class=""rpttablerowlabel"">Price/Book<SUP>0</SUP></TD>", 1)
        If pos > 0 Then
            ' At pos the label is directly followed by "</TD>". Unless the superscript-1 form
            ' occurs further on, the fallback matches and cells tagged align="NumDataRoundingMark"
            ' are read.
            Return getDataHelperFunction("Price/Book<SUP>0</SUP>", _tenValuationData, pos)
        End If
    End Function
    Public Function getValuationTenPCF(ByVal key As String) As String() Implements NortavikHttpValuationTenYears.getValuationTenPCF
        Dim pos As Integer = nortavikHttpDataUtils.getPosLabel(_tenValuationData, "<TD class=""rpttablerowlabel"">Price/Cash Flow<SUP>0</SUP></TD>", 1)
        If pos > 0 Then
            Return getDataHelperFunction("Price/Cash Flow<SUP>0</SUP>", _tenValuationData, pos)
        End If
    End Function
    Public Function getValuationTenPE(ByVal key As String) As String() Implements NortavikHttpValuationTenYears.getValuationTenPE
        Dim pos As Integer = nortavikHttpDataUtils.getPosLabel(_tenValuationData, "<TD class=""rpttablerowlabel"">Price/Earnings<SUP>0</SUP></TD>", 1)
        If pos > 0 Then
            Return getDataHelperFunction("Price/Earnings<SUP>0</SUP>", _tenValuationData, pos)
        End If
    End Function
    Public Function getValuationTenPS(ByVal key As String) As String() Implements NortavikHttpValuationTenYears.getValuationTenPS
        Dim pos As Integer = nortavikHttpDataUtils.getPosLabel(_tenValuationData, "<TD class=""rpttablerowlabel"">Price/Sales<SUP>0</SUP></TD>", 1)
        If pos > 0 Then
            Return getDataHelperFunction("Price/Sales<SUP>0</SUP>", _tenValuationData, pos)
        End If
    End Function
    ''' <summary>
    ''' Checks the key, then stores the ten-year valuation page that the four getValuationTen*
    ''' getters read.
    ''' </summary>
    Public Sub getValuationTenYearsData(ByVal ticker As String, ByVal key As String) Implements NortavikHttpValuationTenYears.getValuationTenYearsData
        validateKey(key)
        Dim url As String = "http://quicktake.morningstar.com/Stock/Valuations10yr.aspx?ticker=" & ticker
        _tenValuationData = nortavikHttpDataUtils.getWeb(url)
    End Sub
End Class
