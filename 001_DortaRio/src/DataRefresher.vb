Imports PrileLia
Imports SelbeNorUtils

Namespace Global.SelbeNorDataRefresher
    ''' <summary>
    ''' Downloads what the database lacks, ticker by ticker, through the PrileLia sources and stores
    ''' it through RenveDex. Every batch ends by raising doRefresh with its type, also when its list
    ''' query fails. A ticker that fails is skipped; detener stops a running batch before its next
    ''' ticker and is cleared when a batch starts.
    ''' </summary>
    Public Class DataRefresher
        Public detener As Boolean
        Public Event doRefresh(ByVal type As SelbeNorUtils.refreshType)

        ''' <summary>
        ''' Per statement kind: the Morningstar fetch, then "historico subtype|getter" pairs. The
        ''' subtypes are the row names Balance, IncomeStatement, cashflow and Ratios read; nothing in
        ''' the code pairs them with the getters, so this table is that pairing.
        ''' </summary>
        Private Shared Function statement(ByVal kind As String) As String()
            Select Case kind
                Case snapixDataObjConstants.balances
                    Return {"getBalanceData", "Activo fijo neto|getBalanceNetPPE", "Intangibles fijos|getBalanceIntangibles", "Inventarios|getBalanceInventory", "Cuentas por cobrar|getBalanceAcctsRec", "Otros activos corrientes|getBalanceOtherCurrentAssets", "Préstamos corto plazo|getBalanceShortTermDebt", "Cuentas por pagar|getBalanceAcctsPayable", "Otros pasivos corrientes|getBalanceOtherShortTermLiabilities", "Deuda largo plazo|getBalanceLongTermDebt", "Otros pasivos no corrientes|getBalanceOtherLongTermLiabilities", "Patrimonio total|getBalanceTotalEquity", "Deuda + Patrimonio|getBalanceTotalLiabilitiesEquity"}
                Case snapixDataObjConstants.cashflows
                    Return {"getCashFlowData", "Depreciation/Depletion|getCashFlowDeprAmort", "Deferred Taxes|getCashFlowDeferredTaxes", "Cash from Operations|getCashFlowCashFromOperations", "Cash from Investing|getCashFlowCashFromInvesting", "Cash from Financing|getCashFlowCashFromFinancing", "Net Changes in Cash|getCashFlowChangeInCash", "Issuance of Stock|getCashFlowNetIssuanceOfStock", "Payment of Dividend|getCashFlowDividends", "Change in Total Debt|getCashFlowNetIssuanceOfDebt"}
                Case snapixDataObjConstants.earnings
                    Return {"getIncomeData", "Ingresos por Ventas|getIncomeRevenue", "Costo de Ventas|getIncomeCOGS", "Gross Profit(Loss)|getIncomeGrossProfit", "Operating Earnings(Loss)|getIncomeOperatingIncome", "Before Tax|getIncomeEarningsBeforeTaxes", "Taxes on Profit|getIncomeIncomeTaxes", "Net Income|getIncomeNetIncome"}
                Case snapixDataObjConstants.ratios
                    Return {"getValuationTenYearsData", "PE|getValuationTenPE", "P/BV|getValuationTenPB"}
            End Select
            Throw New ArgumentException(kind)
        End Function

        ''' <summary>Runs work for each ticker in the first column of list's table.</summary>
        Private Sub batch(ByVal list As Func(Of DataTable), ByVal work As Action(Of String), ByVal type As refreshType)
            detener = False
            Try
                For Each row As DataRow In list().Rows
                    If detener Then Exit For
                    Try
                        work(CStr(row(0)))
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
            RaiseEvent doRefresh(type)
        End Sub

        Public Sub refreshTickersWithout(ByVal kind As String)
            Dim st As String() = statement(kind)
            Dim list As Func(Of DataTable)
            Dim type As refreshType
            Select Case kind
                Case snapixDataObjConstants.balances
                    list = AddressOf tickerDAL.getTickersWithoutBalance : type = refreshType.BALANCES
                Case snapixDataObjConstants.cashflows
                    list = AddressOf tickerDAL.getTickersWithoutCashflow : type = refreshType.CASHFLOWS
                Case snapixDataObjConstants.earnings
                    list = AddressOf tickerDAL.getTickersWithoutIncome : type = refreshType.ERESULTADOS
                Case Else
                    list = AddressOf tickerDAL.getTickersWithoutValuation : type = refreshType.RATIOS
            End Select
            batch(list, Sub(ticker)
                            Dim ms As New Morningstar
                            CallByName(ms, st(0), CallType.Method, ticker, DortaRio.utils.getKey())
                            For i As Integer = 1 To st.Length - 1
                                Dim p As String() = st(i).Split("|"c)
                                tickerDAL.insertData(ticker, kind, p(0), CType(CallByName(ms, p(1), CallType.Method, DortaRio.utils.getKey()), String()))
                            Next
                        End Sub, type)
        End Sub

        Public Sub refreshTickersWithoutName()
            batch(AddressOf tickerDAL.getTickersWithoutName, Sub(ticker)
                                                                  Dim y As New yahoo
                                                                  Dim key As String = DortaRio.utils.getKey()
                                                                  y.getDataProfile(ticker, key)
                                                                  tickerDAL.updateTicker(ticker, y.getName(key), y.getSector(key), y.getIndustry(key))
                                                              End Sub, refreshType.EMPRESAS)
        End Sub

        ''' <summary>lastFiveYears (the button's "últimos 5 años") limits the download to five years.</summary>
        Public Sub refreshTickersWithoutReturns(ByVal lastFiveYears As Boolean)
            batch(AddressOf tickerDAL.getTickersWithoutReturns, Sub(ticker) saveReturns(ticker, lastFiveYears), refreshType.RETORNOS_DIARIOS)
        End Sub

        Public Sub refreshReturns(ByVal ticker As String)
            Dim one As New DataTable
            one.Columns.Add("ticker")
            one.Rows.Add(ticker)
            batch(Function() one, Sub(t) saveReturns(t, False), refreshType.RETORNOS_DIARIOS)
        End Sub

        ''' <summary>Daily history from 1990 (or the last five years) to today into retornos.</summary>
        Private Shared Sub saveReturns(ByVal ticker As String, ByVal lastFiveYears As Boolean)
            Dim y As New yahoo
            Dim key As String = DortaRio.utils.getKey()
            Dim first As Date = If(lastFiveYears, Today.AddYears(-5), New Date(1990, 1, 1))
            y.getHistoricReturns(first.Day, first.Month, first.Year, Today.Day, Today.Month, Today.Year, "1d", ticker, key)
            tickerDAL.saveReturns(y.getReturns(key), ticker)
        End Sub

        Public Sub refreshIndexes(ByVal index As String)
            Try
                IndexDAL.insertIndexComponents(index, New yahoo().getIndexesData(index, DortaRio.utils.getKey()))
            Catch ex As Exception
            End Try
            RaiseEvent doRefresh(refreshType.EMPRESAS)
        End Sub
    End Class
End Namespace
