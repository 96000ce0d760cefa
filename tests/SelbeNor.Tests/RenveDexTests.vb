Imports RenveDex
Imports System.Data.SqlClient

' One test per DAL job against the SQL Server stand-in. Each writes its own rows (unique tickers
' and ids); where the given SQL fails on SQL Server, the test shows what the caller gets instead.
Public Class RenveDexTests
    Private Shared Sub Run(sql As String)
        ' Setup SQL runs through the same ejecucion call as the DAL, so it reaches the database
        ' that config.xml names.
        NortavikDataFunctions.ejecucion(sql)
    End Sub

    <Fact>
    Public Sub ConnectsThroughConfigXml()
        ' Deleting first lets the insert succeed when the tests run again on the same database.
        Run("DELETE FROM tickers WHERE tick = 'CONN'")
        Run("INSERT INTO tickers (tick, name) VALUES ('CONN', 'Connection test')")
        Dim ds As DataSet = NortavikDataFunctions.consulta("SELECT name FROM tickers WHERE tick = 'CONN'")
        ' consulta returns a DataSet whose first table holds the query rows.
        Assert.Equal("Connection test", ds.Tables(0).Rows(0)("name"))
    End Sub

    <Fact>
    Public Sub GatewayTickerFallsBackToTickerList()
        ' The placeholder SQL always fails; the catch reads TickerList.txt (countryId, instrument).
        Dim dt As DataTable = gatewayDAL.getTicker("EUR/USD")
        ' Both columns come back as Short values.
        Assert.Equal(CShort(1), dt.Rows(0)("countryId"))
        Assert.Equal(CShort(6), dt.Rows(0)("instrument"))
        ' A name missing from the list gives Nothing rather than an empty table.
        Assert.Null(gatewayDAL.getTicker("J2NONE"))
    End Sub

    <Fact>
    Public Sub IntradayQuoteIsStoredAndTheLastStoredOneIsRead()
        Run("INSERT INTO intraday_returns (ticker, price, dat) VALUES ('J3', 10.5, '2021-03-07 10:00:00'), ('J3', 11.25, '2021-03-07 15:30:00')")
        tickerDAL.insertIntraDayReturn("J3", "12,5", "2021-03-08")
        Dim price As String = "", fecha As String = ""
        ' price and fecha are filled through ByRef arguments from the newest stored row, which is
        ' the one just inserted.
        tickerDAL.getIntraDayReturn("J3", price, fecha)
        Assert.Equal(12.5, CDbl(price))
        Assert.Equal(#3/8/2021#, CDate(fecha))
    End Sub

    <Fact>
    Public Sub InstrumentColourAndFlagName()
        Run("INSERT INTO instrumentTypes (id, colorR, colorG, colorB) VALUES (44, 1, 2, 3)")
        Run("INSERT INTO country (id, imgName) VALUES (44, 'j4land.png')")
        Dim r, g, b As Integer
        ' The three colour components come back through ByRef arguments.
        instrumentDAL.getColorByInstrumentId(44, r, g, b)
        Assert.Equal({1, 2, 3}, {r, g, b})
        Assert.Equal("j4land.png", instrumentDAL.getImgNameByCountryId(44))
        ' A country id with no row gives the default image name.
        Assert.Equal("noflag.png", instrumentDAL.getImgNameByCountryId(45))
    End Sub

    <Fact>
    Public Sub YearlyFiguresReturnsAndNews()
        ' Eleven yearly cells; a value in parentheses is stored as a negative, so "(11)" becomes
        ' -11.
        tickerDAL.insertData("J5", "Balance", "Cash", {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "(11)"})
        Dim data As DataTable = tickerDAL.getData("J5", "Balance", "Cash")
        ' One row per cell, so eleven rows.
        Assert.Equal(11, data.Rows.Count)
        Assert.Equal(-11D, CDec(data.Rows(10)("valor")))
        Run("INSERT INTO retornos (ticker, fecha, [close]) VALUES ('J5', '2021-03-05', 9.5), ('J5', '2021-03-08', 10)")
        ' Row 0 holds 10, the later day's close, so returns are listed newest first.
        Assert.Equal(10.0, CDbl(tickerDAL.getReturns("J5").Rows(0)("close")))
        Assert.True(tickerDAL.hasTickerReturns("J5"))
        tickerDAL.saveNews("J5", "title", "source", "2021-03-08", "note", "<p/>")
        ' Empty filters return every news item for the ticker; the columns map title, source,
        ' summary and content in the order saveNews took them.
        Dim news As DataRow = tickerDAL.getNews("J5", "", "", "").Rows(0)
        Assert.Equal({"title", "source", "note", "<p/>"}, {news("cabecera"), news("fuente"), news("resumen"), news("contenido")})
    End Sub

    <Fact>
    Public Sub PortfolioOperationsAndLastPrice()
        PortfolioDAL.insertOperation(606, "j6", #3/1/2021#, 10, 5.5, 0)
        PortfolioDAL.insertOperation(606, "j6", #3/7/2021#, 20, 6.5, 0)
        Dim ops As DataTable = PortfolioDAL.getOperationsByPortfolioID(606, #3/10/2021#, PortfolioDAL.OPERACIONES_VIGENTES)
        Assert.Equal(2, ops.Rows.Count)
        ' Row 0 holds the later operation's price.
        Assert.Equal(6.5, CDbl(ops.Rows(0)("price")))
        ' The instrument row is created first for updateLastPrice to write into.
        Run("INSERT INTO instrument (ticker) VALUES ('J6')")
        PortfolioDAL.updateLastPrice("J6", 10.5, 1.25)
        ' getLastPrice reads back the 10.5 written by updateLastPrice.
        Assert.Equal(10.5, CDbl(PortfolioDAL.getLastPrice("J6").Rows(0)("lastPrice")))
        ' benchmarkId=GOOG is unquoted.
        Assert.Throws(Of SqlException)(Sub() PortfolioDAL.updatePortfolio(606, "J6", "", "GOOG"))
    End Sub

    <Fact>
    Public Sub BondIssueTerms()
        Run("INSERT INTO bonos_cartera_v (ticker) VALUES ('J8')")
        ' The issue terms are read from bonos_cartera_v by ticker.
        Assert.Equal("J8", bonoDAL.getCondicionesEmision("J8").Rows(0)("ticker"))
    End Sub

    <Fact>
    Public Sub StockSimulatorDateLimits()
        Run("INSERT INTO Stock_Return (sr_ticker, sr_date) VALUES ('J10', '2021-03-09'), ('J10', '2021-03-05')")
        ' The last date leaves out the date 2999-12-31.
        Run("INSERT INTO Stock_Return (sr_ticker, sr_date) VALUES ('J10', '2999-12-31')")
        ' Rows inserted out of order still give the right minimum and maximum, returned as text in
        ' yyyy.MM.dd form.
        Assert.Equal({"2021.03.05", "2021.03.09"}, {StockSimulatorDAL.getMinDateReturnByTicker("J10"), StockSimulatorDAL.getMaxDateReturnByTicker("J10")})
        Run("INSERT INTO Stock_Data (sd_ticker, sd_type, sd_date) VALUES ('J10', '2011', '2011-02-01'), ('J10', '2011', '2011-06-30')")
        ' Data dates come back as the default date-to-text form, hence CStr on the expected
        ' values; only rows of the given sd_type count.
        Assert.Equal({CStr(#2/1/2011#), CStr(#6/30/2011#)}, {StockSimulatorDAL.getMinDateDataByTicker("J10", "2011"), StockSimulatorDAL.getMaxDateDataByTicker("J10", "2011")})
    End Sub

    <Fact>
    Public Sub UserDefinedVariable()
        ' addVariableDefinida returns the new id that the other calls take.
        Dim id As Integer = VariablesDefinidasDal.addVariableDefinida("J11 var", "serie")
        VariablesDefinidasDal.addVariableDefinidaData(id, "2021-03-07", "1.5")
        Assert.Equal(id, VariablesDefinidasDal.getIdByNombreVariable("J11 var"))
        Dim row As DataRow = VariablesDefinidasDal.getVariableDefinidaData(id).Rows(0)
        ' Date and value come back as the text that was given.
        Assert.Equal({"2021-03-07", "1.5"}, {row("FechaDato"), row("Valor")})
    End Sub

    <Fact>
    Public Sub IndexComposition()
        Dim dt As New DataTable
        dt.Columns.Add("Ticker")
        ' A one-column table with one row per component ticker.
        For Each t In {"J12A", "J12B", "J12C"} : dt.Rows.Add(t) : Next
        IndexDAL.insertIndex("J12", "Index twelve")
        IndexDAL.insertIndexComponents("J12", dt)
        ' colNombre names the column that holds the index name.
        Assert.Equal("Index twelve", IndexDAL.getIndexByIndexId("J12").Rows(0)(IndexDAL.colNombre))
        ' Sorting on tickerSimb keeps the check independent of insert order.
        Assert.Equal({"J12A", "J12B", "J12C"}, IndexDAL.getComponentsByIndex("J12").Select("", "tickerSimb").Select(Function(r) r("tickerSimb").ToString()))
    End Sub

    <Fact>
    Public Sub WebAlertAddedListedAndEnded()
        alertasWeb.addAlert("J13 alert", True)
        ' getAlerts(0, True) lists alerts that endAlert has not yet closed, so the new one appears
        ' once.
        Dim rows = alertasWeb.getAlerts(0, True).Select("stl = 'J13 alert'")
        Assert.Single(rows)
        alertasWeb.endAlert(rows(0)("id"))
        Assert.Empty(alertasWeb.getAlerts(0, True).Select("stl = 'J13 alert'"))
    End Sub

    <Fact>
    Public Sub SmsQueueAndReplyRule()
        smsDAL.saveSMS(" J14 hello ", "+1400")
        ' The saved message is waiting in getSMSToSend and is found by its number.
        Dim id As Integer = smsDAL.getSMSToSend().Select("sms_number = '+1400'")(0)("sms_id")
        smsDAL.markSMSasSended(id)
        ' Once marked as sent, the message moves to the reply queue.
        Assert.Single(smsDAL.getSMSTOReply().Select("sms_id = " & id))
        smsDAL.markSMSasReplied(id)
        Assert.True(smsDAL.isSMSReplied(id))
        smsDAL.SMSMessageConfigAdd("J14HELP", "J14 answer")
        ' The partial request "J14H" finds the rule stored as "J14HELP".
        Assert.Equal("J14 answer", smsDAL.getResponseByRequest("J14H").Rows(0)("sc_response"))
    End Sub

    <Fact>
    Public Sub SmsAlertConfigKeepsOneRowAndFindsTheUser()
        Run("CREATE TABLE usuariosJ15 (id int NOT NULL, telefono nvarchar(50) NULL)")
        Run("INSERT INTO usuariosJ15 (id, telefono) VALUES (7, '555')")
        ' A first save with throwaway values; the second save replaces it, as the single row below
        ' shows.
        Alertas.saveConfig("old", "db", "x", "u", "p", "id", "tel")
        ' The user table is read through the connection that the stored row names.
        Dim cfg As New Xml.XmlDocument
        cfg.Load(AppDomain.CurrentDomain.BaseDirectory & "config.xml")
        Dim tag = Function(name As String) cfg.GetElementsByTagName(name)(0).InnerText
        ' The second save points at the server, database and credentials from config.xml, plus
        ' this test's table and its id and phone columns.
        Alertas.saveConfig(tag("servidor"), tag("baseDeDatos"), "usuariosJ15", tag("Usuario"), tag("Password"), "id", "telefono")
        Assert.Single(Alertas.getConfig().Tables(0).Rows)
        ' getIdByNumber finds the user by phone and returns the id as text.
        Assert.Equal("7", Alertas.getIdByNumber("555"))
    End Sub

    <Fact>
    Public Sub SoundAlerts()
        soundAlertsDAL.addAlert()
        ' addAlert creates an alert of level 1.
        Assert.Single(soundAlertsDAL.getAlerts().Tables(0).Select("alert_level = 1"))
        Run("INSERT INTO dc_alerts (alert_created_date, alert_level, alert_received) VALUES ('2021-03-07', 16, 0)")
        Dim id As Integer = soundAlertsDAL.getAlerts().Tables(0).Select("alert_level = 16")(0)("alert_id")
        soundAlertsDAL.alertReceived(id)
        ' After alertReceived the alert is no longer listed by getAlerts.
        Assert.Empty(soundAlertsDAL.getAlerts().Tables(0).Select("alert_level = 16"))
    End Sub

    <Fact>
    Public Sub BrokerBackOffice()
        ENortavikInvestors.insertInvestor(17, "Ana", "Diaz", "Calle 1", "555", "ana", "pw", "ana@j17.test", True)
        Assert.Equal({"ana@j17.test"}, ENortavikInvestors.getMailInvestorsByBrokerId(17).ToArray())
        ' insertReport returns the new report id that the following calls take.
        Dim rep As Integer = ENortavikReports.insertReport(17, "Weekly", "2021-03-07", "text", "", True)
        Assert.Equal("Weekly", ENortavikReports.getReportById(rep).Tables(0).Rows(0)("title"))
        ENortavikReports.updateReport(rep, "Analyst's weekly", "2021-03-08", "text", "", True)
        ' The apostrophe in the new title survives the update and the read back.
        Assert.Equal("Analyst's weekly", ENortavikReports.getReportById(rep).Tables(0).Rows(0)("title"))
        Dim tit As Integer = ENortavikTitulos.insertTitulo(17, "J17 SA", "", "MERV", "AR", "Bancos", True, "J17")
        Assert.Equal("J17 SA", ENortavikTitulos.getTituloById(tit).Tables(0).Rows(0)("nombre"))
        ENortavikTitulos.updateTitulo(tit, "J17 Holding SA", "", "MERV", "AR", "Bancos", True, "J17")
        Assert.Equal("J17 Holding SA", ENortavikTitulos.getTituloById(tit).Tables(0).Rows(0)("nombre"))
        Dim link As Integer = ENortavikLinks.insertLink(17, "J17 link", "2021-03-07", "web", True, "j17.test")
        Assert.Equal("J17 link", ENortavikLinks.getLinkById(link).Tables(0).Rows(0)("titulo"))
        Run("INSERT INTO mensajes (groupId, brokerId, leido, respondido) VALUES (170, 17, 0, 1)")
        ' One unread message row for the broker gives one new-message row.
        Assert.Single(ENortavikSupport.getNewMessages(17).Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub TickerListNamedTrueFailsAndAllTickersFollowTheInstrumentBoxes()
        ' SQL Server reads the bare true as a column name.
        Assert.Contains("'true'", Assert.Throws(Of SqlException)(Function() tickerDAL.getTickersWithoutName()).Message)
        ' Fixing instrument ids 1 and 2 gives the names the getAllTickers filter relies on.
        Run("DELETE FROM instruments WHERE Idinstrument IN (1, 2)")
        Run("INSERT INTO instruments (Idinstrument, instrument) VALUES (1, 'Accion'), (2, 'Bono Soberano')")
        Run("INSERT INTO tickers (tick, countryId, tickers_activo) VALUES ('J16A', 2, 1), ('J16B', 2, 1)")
        Run("INSERT INTO tickers_instrument (ticker, instrument) VALUES ('J16A', 1), ('J16B', 2)")
        ' The first argument limits the result to this test's tickers; the second turns the Accion
        ' instruments on or off, with the other flags held fixed.
        Dim ticks = Function(acciones As Boolean) tickerDAL.getAllTickers("J16", acciones, True, False, False, False, False, False).Select("", "tick").Select(Function(r) r("tick").ToString())
        Assert.Equal({"J16A", "J16B"}, ticks(True))
        ' Without acciones only the Bono Soberano ticker remains.
        Assert.Equal({"J16B"}, ticks(False))
    End Sub

    <Fact>
    Public Sub EPortalPriceCache()
        EPortalDAL.updateTicker("J18", "J18type", 12.5, -0.5, #3/7/2021#)
        EPortalDAL.updateTicker("J18", "J18type", 13.5, 0.25, #3/8/2021#)
        Dim price As String = "", variation As String = ""
        EPortalDAL.getDataByTicker("J18", price, variation)
        ' The second update for the same ticker replaces the first, so the later price and
        ' variation are read back.
        Assert.Equal({13.5, 0.25}, {CDbl(price), CDbl(variation)})
        ' One row per ticker for the type, even after two updates.
        Assert.Single(EPortalDAL.getTickersByType("J18type").Rows)
    End Sub

    <Fact>
    Public Sub GlobalStrategyDayReturns()
        Run("CREATE TABLE J19PAIR (O1 datetime NOT NULL, bid float NULL)")
        Run("INSERT INTO J19PAIR (O1, bid) VALUES ('2021-03-07 09:00:00', 1), ('2021-03-07 18:00:00', 2), ('2021-03-08 09:00:00', 3)")
        ' Only the two quotes on the given day are returned, whatever their hour.
        Assert.Equal(2, EstrategiasGlobalesDAL.getDayReturns("J19PAIR", #3/7/2021#).Rows.Count)
        ' hour() is not T-SQL.
        Assert.Throws(Of SqlException)(Function() EstrategiasGlobalesDAL.getDayReturnsAfterHour("J19PAIR", #3/7/2021#, 12))
    End Sub

    <Fact>
    Public Sub VisitLogged()
        web.logIngresos("10.0.0.20", "J20sess", "home", "ref", "AR")
        ' logIngresos writes a loguin row keyed by session id, with the section in seccion.
        Assert.Equal("home", NortavikDataFunctions.consulta("SELECT seccion FROM loguin WHERE SessionId = 'J20sess'").Tables(0).Rows(0)(0))
    End Sub
End Class
