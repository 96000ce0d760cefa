Imports DortaRio
Imports RenveDex
Imports SelbeNorUtils
Imports SelbeNorOperatorManager

' One test per 001 job; rows go through the SQL Server stand-in, each test with its own tickers.
Public Class DortaRioTests
    ''' <summary>
    ''' All lookups in this class are relative to this date, which is the newest quote that Quotes
    ''' seeds.
    ''' </summary>
    Friend Shared ReadOnly d As Date = #3/8/2021#

    ' retornos of one ticker, newest first (ordenGrupo 0..3 on 8..5 March): adj_close 110, 100,
    ' 105, 100; open 1 below, high and low 2 above and below, volume 1000..1003.
    Friend Shared Function Quotes(t As String) As stock
        Dim px As Integer() = {110, 100, 105, 100}
        ' Deleting first leaves exactly the four rows below for the ticker, whatever earlier runs
        ' stored.
        Using cn = NortavikDataFunctions.conexion(), cmd As New SqlClient.SqlCommand("DELETE FROM retornos WHERE ticker = @p0", cn)
            cmd.Parameters.AddWithValue("@p0", t)
            cmd.ExecuteNonQuery()
            ' The same command is reused for the inserts by swapping its text.
            cmd.CommandText = "INSERT INTO retornos (ticker, fecha, adj_close, open_, high, low, volume, ordenGrupo) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)"
            For i = 0 To 3
                ' Worked example: i = 1 gives date 2021-03-07, adj_close 100, open 99, high 102,
                ' low 98, volume 1001, ordenGrupo 1.
                Dim vals As Object() = {t, "2021-03-0" & (8 - i), px(i), px(i) - 1, px(i) + 2, px(i) - 2, 1000 + i, i}
                ' Without clearing, each pass would add a second @p0 to @p7 to the same command.
                cmd.Parameters.Clear()
                For k = 0 To 7 : cmd.Parameters.AddWithValue("@p" & k, vals(k)) : Next
                cmd.ExecuteNonQuery()
            Next
        End Using
        ' Only the ticker is set. Every getter used afterwards reads the rows seeded above.
        Return New stock With {.ticker = t}
    End Function

    ''' <summary>
    ''' Builds a Hashtable from alternating keys and values. An empty call gives an empty table. An
    ''' odd count throws IndexOutOfRangeException at the last key.
    ''' </summary>
    Private Shared Function Ht(ParamArray kv As Object()) As Hashtable
        Dim h As New Hashtable
        For i = 0 To kv.Length - 1 Step 2 : h(kv(i)) = kv(i + 1) : Next
        Return h
    End Function

    <Fact>
    Public Sub PricesStatisticsAndHistogramFromReturns()
        Dim s As stock = Quotes("K1")
        ' Offsets are in quote days back from d. Open on 8 March is 110 - 1 = 109, and 7 March
        ' gives 99. Adj close on 6 March is 105. High and low on 7 March are 102 and 98. Volume on
        ' 8 March is 1000.
        Assert.Equal({109.0, 99.0, 105.0, 102.0, 98.0, 1000.0}, {s.getOpen(d), s.getOpen(d, -1), s.getAdjClose(d, -2), s.getHigh(d, -1), s.getLow(d, -1), s.getVolume(d)})
        Assert.True(s.getExistCotization(d))
        ' There is no quote on 11 March.
        Assert.False(s.getExistCotization(d.AddDays(3)))
        ' The change is a ratio of closes, 110 / 100 = 1.1, not a percentage.
        Assert.Equal(1.1, s.getChange(d, 0, 0), 9)
        ' 0.0613015 is the population standard deviation of the returns 0.1, -0.0476 and 0.05
        ' (mean 0.0341). So observations 2 here covers three returns.
        Assert.Equal(0.0613015, s.getStDev(d, 2, 0, 0), 7)
        ' Returns 0.1, -0.0476 and 0.05 fall in bins 10, -4 and 5; the bins between count 0.
        Dim h As DataTable = s.getRetornosHistogramDistribution()
        Assert.Equal(15, h.Rows.Count)
        ' There are 15 bins, from -4 to 10. Counts of 1 sit at bin -4 (index 0), bin 5 (index 9)
        ' and bin 10 (index 14). -4.76 % lands in bin -4.
        Assert.Equal("1 0 0 0 0 0 0 0 0 1 0 0 0 0 1", String.Join(" ", h.Rows.Cast(Of DataRow).Select(Function(r) r("count"))))
        ' From 6 to 7 March: -0.0476 and 0.05 only.
        h = s.getRetornosHistogramDistribution("2021-03-06", "2021-03-07")
        ' Only the two returns inside the dates remain, so the bins run from -4 to 5.
        Assert.Equal({"-4", "5"}, {CStr(h.Rows(0)("bin")), CStr(h.Rows(h.Rows.Count - 1)("bin"))})
        ' Base 100 against the newest close, oldest first.
        Dim b As DataTable = s.getRetornosBase100()
        ' The oldest close is 100, and 100 * 100 / 110 = 90.909.
        Assert.Equal(100 / 1.1, CDbl(b.Rows(0)("precio")), 6)
        Assert.Equal(100.0, CDbl(b.Rows(3)("precio")))
    End Sub

    <Fact>
    Public Sub CatalogueAndEvaluationByName()
        Dim s As stock = Quotes("K2")
        ' 004 reads the catalogue late-bound; its parameter names are the evaluator's keys.
        Dim o As Object = s
        ' Calling through Object binds getValueDefinition at run time, the way 004 reads it.
        Dim f As OperationManagerFunction = o.getValueDefinition(TEIVariable.Retornos)
        Assert.Equal("return", f._name)
        Assert.Equal({"lag", "intraday"}, f._parameters.Cast(Of OperationManagerParameter).Select(Function(p) p._name))
        Dim env As Hashtable = Ht("date", d)
        ' open_ with lag -1 gives the same 99 as getOpen(d, -1).
        Assert.Equal(99.0, s.getValueOfVariable("open_", Ht("lag", -1), env))
        Assert.Equal(1.1, s.getValueOfVariable("return", Ht("lag", 0, "intraday", 0), env), 9)
        ' The catalogue's change, changes and volatilidadhfj: 100 / 105 a day back; st. dev. of 0.1, -0.048, 0.05.
        Assert.Equal({1.1, 100 / 105, 0.0613015}, {s.getValueOfVariable("change", Ht("lag", 0), env), s.getValueOfVariable("changes", Ht("lag", -1, "intraday", 0), env), Math.Round(s.getValueOfVariable("volatilidadhfj", Ht("observations", 2, "lag", 0), env), 7)})
        Assert.Equal("observations", o.getValueDefinition(TEIVariable.VolatilidadMFJ)._parameters(0)._name)
        ' An unknown variable name evaluates to 0.
        Assert.Equal(0.0, s.getValueOfVariable("nothing", Ht(), env))
        ' The upper-case name still finds the opening-price description.
        Assert.Equal("Opening price: K2", s.getDescOfVariable("OPEN_"))
    End Sub

    <Fact>
    Public Sub IntradayMonitorKeepsTheNewestQuoteFirst()
        Dim s As New stock With {.ticker = "K4"}
        s.AutomatedTradingMonitorStart()
        s.AutomatedTradingMonitorAddReturn(New stockReturn(10, 10.5, 10, 11, 9, d, 500, 0.01))
        s.AutomatedTradingMonitorAddReturn(New stockReturn(11, 12.6, 11, 13, 10, d, 700, 0.2))
        Dim r As stockReturn = s.AutomatedTradingMonitorGetLastReturn()
        ' close is read back from the adjusted close the monitor stores in both columns.
        Assert.Equal({12.6, 12.6, 11, 13, 10, 700, 0.2}, {r.close, r.adjClose, r.open, r.high, r.Low, r.volume, r.change})
        ' intraday 1 reads the monitor's quotes. One back from the newest is the earlier adjusted
        ' close, 10.5.
        Assert.Equal(10.5, s.getAdjClose(d, -1, 1))
        ' 12.6 / 10.5 = 1.2.
        Assert.Equal(1.2, s.getChange(d, 0, 1), 9)
    End Sub

    <Fact>
    Public Sub TradingAccountBuysSellsAndClosesTheDay()
        Dim m As New stock With {.ticker = "K5"}
        m.AutomatedTradingMonitorAddReturn(New stockReturn(12, 12, 12, 12, 12, d, 1, 0))
        Dim tickers As New ArrayList From {m}
        Dim c As New CarteraTradingDinamico(carteraType.carteraTrading)
        ' Long 5 at 12 is 60 of exposure, with a commission rate of 0.01.
        c.buy(New NortavikAction("K5", 5, NortavikActionType.long, 0.01), tickers, d, False)
        c.sell(New NortavikAction("K5", 2, "sell", 0.01), tickers, d, False)
        ' The sell is logged under the type "_sell".
        Assert.Equal({"buy", "_sell"}, c.getLog.Rows.Cast(Of DataRow).Select(Function(r) r("type")))
        ' Evaluated by the names its catalogue gives.
        Dim o As Object = c
        Assert.Equal("haveStock", o.getValueDefinition(TEIVariable.variable_numberOfStocks)._name)
        ' The net position is 5 - 2 = 3.
        Assert.Equal(3.0, c.getValueOfVariable("haveStock", Ht("ticker", "K5")))
        ' The net money is 60 - 24 = 36, which is 3 at 12.
        Assert.Equal(36.0, c.getValueOfVariable("getMoney", Ht("ticker", "K5")))
        ' Close at 13: long 5 gains 5, short 2 loses 2; commissions 0.01 of 60 and 24.
        m.AutomatedTradingMonitorAddReturn(New stockReturn(13, 13, 13, 13, 13, d, 1, 0))
        c.tickMonitor(tickers)
        c.closeDay(d)
        Assert.Equal(3.0, c.getMoney(), 9)
        Assert.Equal(2.16, c.getMoneyWithComisions(), 9)
        ' The price return 1/12 is scaled by gross 60 over net 36: 100 * (1 + 0.0833 * 1.667) ≈
        ' 113.89.
        Assert.Equal(100 * (1 + (13 / 12 - 1) * 60 / 36), c.getValueOfVariable("_return", Ht("lag", 0)), 9)
        ' The balance is the starting 50000 plus the day's result of 3.
        Assert.Equal(50003.0, New userAccount().getSaldo(c.getMoney()), 9)
        ' Back to 12: daily returns 1/12 * 60/36 and -1/13 * 65/39; value at risk on 1000 at 95 % (z 1.645).
        m.AutomatedTradingMonitorAddReturn(New stockReturn(12, 12, 12, 12, 12, d, 1, 0))
        c.tickMonitor(tickers)
        c.closeDay(d)
        ' a = 1/12 * 60/36 ≈ 0.1389 and b = 1/13 * 65/39 ≈ 0.1282. The sample standard deviation
        ' of {a, -b} is (a + b) / √2 ≈ 0.1889, so 1000 * 1.645 * 0.1889 ≈ 310.7.
        Assert.Equal(1000 * 1.645 * (60 / 36 / 12 + 65 / 39 / 13) / Math.Sqrt(2), c.getValueOfVariable("varOnMoney", Ht("lag", 0, "probability", 0.95, "dineroAcumulado", 1000)), 9)
        ' A third day, which lag 1 leaves out. At 99.9 % z is 3.091, the first z with P(Z <= z) >= 0.999.
        m.AutomatedTradingMonitorAddReturn(New stockReturn(13, 13, 13, 13, 13, d, 1, 0))
        c.tickMonitor(tickers)
        c.closeDay(d)
        ' Lag 1 drops the newest day, leaving the same two returns, so only z changes.
        Assert.Equal(1000 * 3.091 * (60 / 36 / 12 + 65 / 39 / 13) / Math.Sqrt(2), c.getValueOfVariable("varOnMoney", Ht("lag", 1, "probability", 0.999, "dineroAcumulado", 1000)), 9)
    End Sub

    <Fact>
    Public Sub PersonalPortfolioFromPortfolioXml()
        ' Operations as miPortfolio saves them; the last price comes from the database (useDB).
        NortavikDataFunctions.ejecucion("DELETE FROM instrument WHERE ticker = 'EUR/USD'")
        NortavikDataFunctions.ejecucion("INSERT INTO instrument (ticker) VALUES ('EUR/USD')")
        ' 138 is the last price that the EUR/USD gain is measured against.
        PortfolioDAL.updateLastPrice("EUR/USD", 138, 1.5)
        Dim ds As New DataSet
        ' The buys are EUR/USD 10 at 100 and 10 at 130, averaging 115, plus BBVA.MC 5 at 170.
        ds.Tables.Add(New PortfolioOperation(0, "EUR/USD", #3/1/2021#, 10, 100, 0, "Compra").getDt)
        ds.Tables(0).Merge(New PortfolioOperation(0, "BBVA.MC", #3/2/2021#, 5, 170, 0, "Compra").getDt)
        ds.Tables(0).Merge(New PortfolioOperation(0, "EUR/USD", #3/3/2021#, 10, 130, 0, "Compra").getDt)
        ds.WriteXml(AppDomain.CurrentDomain.BaseDirectory & "Portfolio.xml")
        Dim p As New Portfolio
        Dim ops As DataTable = p.getOperations.Tables(0)
        Dim c As DataTable = p.getPonderationByTicker(Nothing, ops)
        Assert.Equal({"BBVA.MC", "EUR/USD"}, c.Rows.Cast(Of DataRow).Select(Function(r) r("PonderationBy")))
        ' The price is the average buy price per ticker. EUR/USD is (1000 + 1300) / 20 = 115.
        Assert.Equal({170.0, 115.0}, c.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r("Precio"))))
        ' BBVA.MC holds 5 * 170 = 850 of a total 850 + 20 * 115 = 3150, which is 26.98 %.
        Assert.Equal(26.98, CDbl(c.Rows(0)("Ponderacion")), 2)
        ' EUR/USD gains 138 / 115 - 1 = 20 %. BBVA.MC, which has no last price stored, shows -100.
        Assert.Equal({-100.0, 20.0}, c.Rows.Cast(Of DataRow).Select(Function(r) Math.Round(CDbl(r("Ganancia")), 9)))
        ' TickerList.txt gives both country 1; BBVA.MC instrument 1, EUR/USD 6.
        Assert.Equal("Argentina", p.getPonderationBy("country", Nothing, ops).Rows(0)(0))
        Assert.Equal({"Commodity", "Indice"}, p.getPonderationBy("Ins_currencies", Nothing, ops).Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        ' Selling BBVA.MC's 5 closes that holding, so the reloaded portfolio keeps one ticker.
        ops.Merge(New PortfolioOperation(0, "BBVA.MC", #3/4/2021#, 5, 180, 0, "Venta").getDt)
        p.saveAsXML()
        Assert.Equal(1, New Portfolio().getTickers.Count)
    End Sub

    <Fact>
    Public Sub EfficientFrontierScan()
        ' Two assets; upper bounds of the asset count, as covarMatrixUC builds them.
        Dim cov(2, 2) As Double
        ' The matrix is 3×3 because Dim cov(2, 2) spans indices 0 to 2. The third row and column
        ' stay 0.
        cov(0, 0) = 0.04 : cov(0, 1) = 0.01 : cov(1, 0) = 0.01 : cov(1, 1) = 0.09
        Dim dt As DataTable = Markowitz.getMarkowitz(cov, {0.1, 0.2, 0})
        ' Weights from 0 to 100 in steps of 5 give 21 portfolios.
        Assert.Equal(21, dt.Rows.Count)
        Dim r As DataRow = dt.Select("tv = '50;50;'")(0)
        ' In percent weights the variance is 50² * 0.04 + 50² * 0.09 + 2 * 50² * 0.01 = 100 + 225
        ' + 50 = 375.
        Assert.Equal(375.0, CDbl(r("desvioonal")), 9)
        ' The mean is 50 * 0.1 + 50 * 0.2 = 15.
        Assert.Equal(15.0, CDbl(r("media")), 9)
    End Sub

    <Fact>
    Public Sub StatementsFromHistoricoWithADefinedVariable()
        NortavikDataFunctions.ejecucion("DELETE FROM historico WHERE tick = 'K8'")
        NortavikDataFunctions.ejecucion("INSERT INTO historico (tick, ano, type, subtype, valor) VALUES ('K8', 2020, 'Ratio', 'PE', 10), ('K8', 2019, 'Ratio', 'PE', 12), ('K8', 2020, 'Ratio', 'ROE', 0.15), ('K8', 2020, 'Balance', 'Inventarios', 40)")
        ' PE2 is defined as PE multiplied by 2.
        Dim pe2 As New NortavikOperation("PE2", "PE@", "2", TEIOperadorOperacion.multiplicacion)
        Dim r As New Ratios("K8", 10, 2020, 0, New ArrayList From {pe2})
        ' Values come back in the order the years are requested.
        Assert.Equal({10.0, 12.0}, r.getVariableRow("PE", New ArrayList From {"2020", "2019"}).Cast(Of Double))
        ' PE2 for 2020 is 10 * 2 = 20.
        Assert.Equal(20.0, r.getVariableRow("PE2", New ArrayList From {"2020"})(0))
        Dim b As New Balance("K8", 10, 2020, 0)
        Assert.Equal(40.0, b.getVariableRow("Inventarios", New ArrayList From {"2020"})(0))
    End Sub

    <Fact>
    Public Sub UserDefinedVariableByNameWithRanges()
        ' The returned id keys the data rows added next.
        Dim id As Integer = VariablesDefinidasDal.addVariableDefinida("K9 range", "RANGO")
        VariablesDefinidasDal.addVariableDefinidaData(id, "2021-03-01", "1.5")
        VariablesDefinidasDal.addVariableDefinidaData(id, "2021-03-05", "2")
        Dim v As New variableDefinida("K9 range")
        Assert.Equal("K9 range", v.ticker)
        ' Newest first; each row's nivel is the date of the row before it.
        Dim g As DataTable = v.getRangos()
        Assert.Equal({#3/5/2021#, #3/1/2021#}, g.Rows.Cast(Of DataRow).Select(Function(x) CDate(x("fecha"))))
        Assert.Equal(#3/5/2021#, CDate(g.Rows(1)("nivel")))
        ' kReal keeps the text exactly as it was stored.
        Assert.Equal("1.5", g.Rows(1)("kReal"))
        Assert.False(variableDefinida.existe("K9 none"))
    End Sub

    ''' <summary>
    ''' For example, "GFGC30.0JU" has C as its fourth character, so it is a call, and its strike is
    ''' 30.
    ''' </summary>
    <Fact>
    Public Sub OptionFromItsTickerIsACallOrAPut()
        ' The fourth character sets the type (C call, V put) and characters 5-8 the strike.
        Assert.Equal({"OC 30 p/1c CI", "OP 32 p/1c CI"}, {"GFGC30.0JU", "GFGV32.0JU"}.Select(Function(t) Derivado.getDerivadoByTicker(t).getInstrumentType()))
    End Sub
End Class
