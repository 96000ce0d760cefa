Imports SelbeNorOperatorManager
Imports SelbeNorSMSbll

''' <summary>
''' The example's own sample rows (a fresh stand-in database is empty): March 2021 prices of GOOG
''' and IBM, a portfolio holding both, fundamentals, news, an index, the ticker tree, SMS and SMS
''' rules. Written through the DAL where it has an insert, else with constant SQL.
''' </summary>
Public Module SampleData
    ''' <summary>
    ''' The two sample tickers; the price, return and fundamentals loops all run over them.
    ''' </summary>
    Private ReadOnly Tickers As String() = {"GOOG", "IBM"}

    ' Values go in as parameters @p0, @p1, ...
    Private Sub Run(sql As String, ParamArray values As Object())
        ' Makes a new connection and command for each statement, and both are disposed when it
        ' ends.
        Using cn As SqlClient.SqlConnection = NortavikDataFunctions.conexion(), cmd As New SqlClient.SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                ' The position gives the name, so values(0) is @p0; the SQL may use a name twice,
                ' as @p2 for close and adj_close, while the value is passed once.
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Price(ticker As String, day As Integer) As Double
        ' The price is fixed for each day and rounded to cents: GOOG day 1 is 100 + 4·sin(1/3) +
        ' 0.3 = 101.61, and IBM day 1 is 50 + 2·cos(0.5) − 0.1 = 51.66; day 0 gives 100 and 52 as
        ' the base before March 1.
        Return Math.Round(If(ticker = "GOOG", 100 + 4 * Math.Sin(day / 3) + day * 0.3, 50 + 2 * Math.Cos(day / 2) - day * 0.1), 2)
    End Function

    Public Sub Write()
        ' Rows are deleted before being inserted, here and below, so Write can run again on each
        ' start without duplicating them.
        Run("DELETE FROM retornos WHERE ticker IN ('GOOG', 'IBM')")
        Run("DELETE FROM returns_view WHERE ticker IN ('GOOG', 'IBM')")
        For Each t In Tickers
            ' Days 1 to 30 of March, weekends included, give 30 rows per ticker in each table.
            For d As Integer = 1 To 30
                Dim day As New Date(2021, 3, d)
                ' change is the ratio to the day before minus 1; GOOG day 1 gives 101.61 / 100 − 1
                ' = 0.0161.
                Dim p As Double = Price(t, d), change As Double = p / Price(t, d - 1) - 1
                ' Open is the previous day's price, high and low are p ± 1, and volume is 1000
                ' times the day number.
                Run("INSERT INTO retornos (ticker, fecha, [close], adj_close, open_, high, low, volume) VALUES (@p0, @p1, @p2, @p2, @p3, @p4, @p5, @p6)", t, day, p, Price(t, d - 1), p + 1, p - 1, 1000 * d)
                ' wd is DayOfWeek + 1, from Sunday 1 to Saturday 7; March 1, 2021, a Monday, gets
                ' 2.
                Run("INSERT INTO returns_view (ticker, [day], [year], [month], [return], wd) VALUES (@p0, @p1, 2021, 3, @p2, @p3)", t, day, change, CInt(day.DayOfWeek) + 1)
            Next
        Next
        Run("DELETE FROM Stock_Return WHERE sr_ticker = 'GOOG'")
        Run("INSERT INTO Stock_Return (sr_ticker, sr_date) VALUES ('GOOG', '2021-03-01'), ('GOOG', '2021-03-15'), ('GOOG', '2021-03-31')")

        ' The child rows are deleted first, while the subquery can still find the portfolio they
        ' belong to.
        Run("DELETE FROM operations WHERE id_portfolio IN (SELECT id FROM portfolios WHERE name = 'Cartera ejemplo')")
        Run("DELETE FROM operationDates WHERE portfolio IN (SELECT id FROM portfolios WHERE name = 'Cartera ejemplo')")
        Run("DELETE FROM portfolios WHERE name = 'Cartera ejemplo'")
        Run("INSERT INTO portfolios (name, description, benchmarkId) VALUES ('Cartera ejemplo', 'GOOG e IBM desde marzo 2021', 'IBM')")
        ' PortfolioId reads back by name the id just inserted; this buys 10 GOOG and 20 IBM at
        ' their March 1 prices, 101.61 and 51.66.
        PortfolioDAL.insertOperation(PortfolioId, "GOOG", #3/1/2021#, 10, Price("GOOG", 1), 1)
        PortfolioDAL.insertOperation(PortfolioId, "IBM", #3/1/2021#, 20, Price("IBM", 1), 1)
        Run("INSERT INTO operationDates (portfolio, dateIndex, fecha) SELECT id, 1, '2021-03-01' FROM portfolios WHERE name = 'Cartera ejemplo'")
        Run("DELETE FROM instrument WHERE ticker IN ('GOOG', 'IBM')")
        Run("INSERT INTO instrument (ticker, lastPrice, change1, sector, marketCap, netCap) VALUES ('GOOG', 108.6, 0.5, 'Tecnologia', 'Grande', 'Alto'), ('IBM', 48.2, -0.3, 'Servicios', 'Grande', 'Medio')")

        Run("DELETE FROM historico WHERE tick IN ('GOOG', 'IBM')")
        For Each t In Tickers
            For y As Integer = 2019 To 2021
                ' TotalEquity is y − 2000 + ticker length (GOOG 2019 gives 23, IBM 2021 gives 24),
                ' and PE is y − 1995 (24 to 26).
                tickerDAL.insertData(t, y, "Balance", "TotalEquity", CStr(y - 2000 + Len(t)))
                tickerDAL.insertData(t, y, "Ratio", "PE", CStr(y - 1995))
            Next
        Next

        Run("DELETE FROM news WHERE Tick = 'GOOG'")
        tickerDAL.saveNews("GOOG", "Resultados trimestrales", "Ejemplo", "2021-03-04", "Beneficio por encima de lo esperado", "")
        tickerDAL.saveNews("GOOG", "Nuevo producto", "Ejemplo", "2021-03-15", "Presenta un servicio nuevo", "")
        tickerDAL.saveNews("GOOG", "Dividendo", "Ejemplo", "2021-03-26", "Anuncia su primer dividendo", "")

        IndexDAL.insertIndex("^IBEX", "Ibex 35")
        Dim components As New DataTable
        components.Columns.Add("Ticker")
        For Each t In {"SAN.MC", "BBVA.MC", "ITX.MC"} : components.Rows.Add(t) : Next
        IndexDAL.insertIndexComponents("^IBEX", components)
        Run("DELETE FROM ticker WHERE SIMBOLO IN ('SAN.MC', 'BBVA.MC', 'ITX.MC')")
        Run("INSERT INTO ticker (SIMBOLO, code, value) VALUES ('SAN.MC', 'Banca', 40), ('BBVA.MC', 'Banca', 35), ('ITX.MC', 'Textil', 25)")

        Run("DELETE FROM tickers WHERE tick IN ('GOOG', 'IBM', 'SAN.MC', 'BBVA.MC', 'ITX.MC')")
        Run("INSERT INTO tickers (tick, name, sector1, sector2) VALUES ('SAN.MC', 'Banco Santander', 'Banca', 'Minorista'), ('BBVA.MC', 'BBVA', 'Banca', 'Minorista'), ('ITX.MC', 'Inditex', 'Textil', 'Moda')")
        Run("DELETE FROM tickers_instrument WHERE ticker IN ('GOOG', 'IBM')")
        Run("DELETE FROM instruments WHERE Idinstrument = 1")
        Run("INSERT INTO tickers (tick, name, countryId, tickers_activo) VALUES ('GOOG', 'Alphabet', 8, 1), ('IBM', 'IBM', 8, 1)")
        ' Instrument 1 is inserted before the links that name it.
        Run("INSERT INTO instruments (Idinstrument, instrument) VALUES (1, 'Accion')")
        Run("INSERT INTO tickers_instrument (ticker, instrument) VALUES ('GOOG', 1), ('IBM', 1)")

        ' Clears the whole sms table, not only the sample rows; the rules are likewise emptied
        ' before the two new rules are added.
        Run("DELETE FROM sms")
        smsDAL.saveSMS("Consulta de saldo", "movistar 1155550000")
        smsDAL.saveSMS("Comprar GOOG 10", "claro 1166660000")
        smsDAL.SMSMessageConfigDelete()
        smsDAL.SMSMessageConfigAdd("SALDO", "Su saldo es 1000")
        smsDAL.SMSMessageConfigAdd("GOOG", "GOOG cotiza a 108.6")
    End Sub

    Public Function PortfolioId() As Integer
        ' Takes the first column of the first row; with no portfolio of this name the row index
        ' throws.
        Return CInt(NortavikDataFunctions.consulta("SELECT id FROM portfolios WHERE name = 'Cartera ejemplo'").Tables(0).Rows(0)(0))
    End Function

    ''' <summary>A cartera that buys 10 GOOG on the first day of its stored returns and follows them.</summary>
    Public Function Cartera(Optional c As CarteraTradingDinamico = Nothing) As CarteraTradingDinamico
        ' Passing c lets the Cuenta tab fill the instance its control holds; the Log tab and
        ' Strategy get a fresh cartera, replayed over all returns.
        If c Is Nothing Then c = New CarteraTradingDinamico(carteraType.automatedTrading)
        Dim s As New stock With {.ticker = "GOOG"}
        Dim rows As DataTable = tickerDAL.getReturns("GOOG")
        ' Walks from the last row back to row 0. The buy on the first pass, i = Count − 1, falls
        ' on that last row's day, and each day then adds its return, ticks and closes; with no
        ' rows nothing is bought and c returns unchanged.
        For i As Integer = rows.Rows.Count - 1 To 0 Step -1
            Dim r As DataRow = rows.Rows(i), day As Date = CDate(r("fecha"))
            s.AutomatedTradingMonitorAddReturn(New stockReturn(r("close"), r("adj_close"), r("open_"), r("high"), r("low"), day, r("volume"), 0))
            If i = rows.Rows.Count - 1 Then c.buy(New NortavikAction("GOOG", 10, NortavikActionType.buy, 0), New ArrayList From {s}, day, False)
            c.tickMonitor(New ArrayList From {s})
            c.closeDay(day)
        Next
        Return c
    End Function

    Public Function Strategy() As AutomatedTraderStrategyItem
        ' Each call runs Cartera() again, replaying every stored GOOG return.
        Return New AutomatedTraderStrategyItem With {.id = 1, .tickers = New ArrayList From {New stock With {.ticker = "GOOG"}, New stock With {.ticker = "IBM"}}, .cartera = Cartera(),
            .tradingInstructions = New ArrayList From {New NortavikTradingInstruction With {.actions = New ArrayList From {New NortavikAction("GOOG", 10, NortavikActionType.buy, 0)}}}}
    End Function

    Public Function SmsRules() As ArrayList
        Dim rules As New ArrayList
        For Each r As DataRow In smsDAL.getSMSMessageConfig().Tables(0).Rows
            ' CInt and CStr throw if a column holds DBNull.
            rules.Add(New SelbeNorSMSMessageConfig(CInt(r("sc_id")), CStr(r("sc_request")), CStr(r("sc_response"))))
        Next
        Return rules
    End Function

    ''' <summary>GOOG's daily change per day and month, in the columns simulationResultsByDate reads.</summary>
    Public Function ResultsByDate() As DataTable
        Dim dt As New DataTable
        ' The columns are untyped, and every value goes in as text.
        For Each c In {"day", "month", "Yield", "YieldBPs", "YieldAnnualized"} : dt.Columns.Add(c) : Next
        Dim rows As DataTable = tickerDAL.getReturns("GOOG")
        ' Row i is taken as the day before row i − 1, which holds when getReturns lists the newest
        ' row first; the last row serves only as a previous day.
        For i As Integer = rows.Rows.Count - 1 To 1 Step -1
            Dim day As Date = CDate(rows.Rows(i - 1)("fecha"))
            ' The percent change is rounded to two places: GOOG from March 1 to March 2 gives
            ' 103.07 / 101.61 − 1 → 1.44, so 144 basis points and about 362.9 annualized over 252
            ' days.
            Dim y As Double = Math.Round((rows.Rows(i - 1)("close") / rows.Rows(i)("close") - 1) * 100, 2)
            dt.Rows.Add(CStr(day.Day), CStr(day.Month), CStr(y), CStr(y * 100), CStr(y * 252))
        Next
        Return dt
    End Function
End Module
