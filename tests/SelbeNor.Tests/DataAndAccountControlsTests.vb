Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports DortaRio
Imports RenveDex
Imports SelbeNorOperatorManager
Imports SelbeNorUserControls

' 004's data, news and account controls (data report, timeline, FX, index, ticker tree, account,
' support grid, progress dialog, web block, tab), each on a form under Xvfb; database rows go
' through the SQL Server stand-in.
Public Class DataAndAccountControlsTests
    ''' <summary>
    ''' Every seeding insert and delete in this class goes through this one helper, so all rows
    ''' reach the database through the connection that NortavikDataFunctions.ejecucion opens.
    ''' </summary>
    Private Shared Sub Run(sql As String)
        NortavikDataFunctions.ejecucion(sql)
    End Sub

    ''' <summary>
    ''' Calls a protected On* method of Control by reflection, so the control's own handlers run
    ''' without real mouse input. The method is looked up on Control by name alone, and the argument
    ''' array is passed as its single parameter.
    ''' </summary>
    Private Shared Sub Invoke(c As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' Each group button should re-read only its own count. The test seeds one balance row, one
    ''' cashflow row and one ticker, then checks which labels moved by exactly one.
    ''' </summary>
    <Fact>
    Public Sub DataReportCountsAndRefreshesTheGroupWhoseBatchEnded()
        Dim rep As New DataReportUC
        Dim frm As Form = Host(rep)
        ' F searches the control tree by name, including nested children. The count labels hold
        ' plain integers as text, which CInt parses.
        Dim bal As Label = F(Of Label)(rep, "labBalances"), cf As Label = F(Of Label)(rep, "labCashflows"), emp As Label = F(Of Label)(rep, "labEmpresas")
        ' These are the baseline counts. The assertions compare against baseline plus one, so rows
        ' left in the database by earlier runs do not change the outcome.
        Dim b0 As Integer = CInt(bal.Text), c0 As Integer = CInt(cf.Text), e0 As Integer = CInt(emp.Text)
        ' Each count stands beside its caption: ratios by "Ratios Fi", income statements by "E/Res".
        Assert.Equal({"Ratios Fi", "E/Res"}, {"labRatios", "labEResult"}.Select(Function(n) rep.Controls.OfType(Of Label).Single(Function(c) c.Left > 200 AndAlso c.Left < 300 AndAlso Math.Abs(c.Top - F(Of Label)(rep, n).Top) < 5).Text))
        ' A cashflow row for DR1 is added along with the balance row. Only the balance count may
        ' change, which shows that the cashflow group was not read again.
        Run("INSERT INTO historico (tick, ano, type, subtype, valor) VALUES ('DR1', 2021, 'Balance', 'Patrimonio total', 1), ('DR1', 2021, 'Cashflow', 'Deferred Taxes', 2)")
        ' This new ticker is what raises the companies count once the index button makes that
        ' group read again.
        Run("INSERT INTO tickers (tick) VALUES ('DR1')")
        ' The balances batch ends at once (its list query fails) and raises doRefresh(BALANCES):
        ' only the balance count is read again.
        F(Of Button)(rep, "cmdRefreshBalances").PerformClick()
        ' Pump runs the message loop until the label shows b0 + 1, or until 8 s pass. The refresh
        ' can arrive through queued messages, so reading the label at once could see the old text.
        Assert.True(Pump(Function() bal.Text = CStr(b0 + 1)))
        ' The cashflow label still shows its baseline even though a cashflow row was inserted.
        Assert.Equal({CStr(c0), CStr(e0)}, {cf.Text, emp.Text})
        ' The index download stops at the licence check; the companies group is read again.
        F(Of Button)(rep, "cmdIndice").PerformClick()
        ' This is read without pumping, so the companies refresh must finish before PerformClick
        ' returns.
        Assert.Equal(CStr(e0 + 1), emp.Text)
        Dim news As String = Nothing
        ' The loadNews event carries a start date, an end date and a ticker. They are joined as
        ' "yyyy-MM-dd yyyy-MM-dd ticker" so one string comparison checks all three.
        AddHandler rep.loadNews, Sub(a, b, t) news = a.ToString("yyyy-MM-dd") & " " & b.ToString("yyyy-MM-dd") & " " & t
        ' Each entry is "textbox=value". Splitting on '=' gives the control name at index 0 and
        ' its text at index 1. Here the start is 1 March 2021 and the end is 5 March 2021.
        For Each kv In {"txtYear=2021", "txtMonth=3", "txtDay=1", "txtYearEnd=2021", "txtMonthEnd=3", "txtDayEnd=5", "txtTicker=DR1"}
            F(Of TextBox)(rep, kv.Split("="c)(0)).Text = kv.Split("="c)(1)
        Next
        F(Of Button)(rep, "cmdNewsComplete").PerformClick()
        Assert.Equal("2021-03-01 2021-03-05 DR1", news)
        frm.Close()
    End Sub

    ''' <summary>
    ''' There are three notes. The two dated 1 January share one item above the line, and the 16
    ''' January note sits alone below it.
    ''' </summary>
    <Fact>
    Public Sub TimelineGroupsSameDayNewsAlternatesSidesShowsAndRemovesNotes()
        Dim news As New DataTable
        ' Columns added by name default to String. Fecha is switched to Date before any rows are
        ' added, so the date literals are stored as dates.
        For Each c In {"Fecha", "Title", "Id", "Note", "Source"} : news.Columns.Add(c) : Next
        news.Columns("Fecha").DataType = GetType(Date)
        news.Rows.Add(#1/1/2021#, "Uno", 1, "nota 1", "EFE")
        news.Rows.Add(#1/1/2021#, "Dos", 2, "nota 2", "EFE")
        news.Rows.Add(#1/16/2021#, "Tres", 3, "nota 3", "Reuters")
        ' firstDate to endDate spans 30 days. This span is the divisor for an item's horizontal
        ' position.
        Dim tl As New TimeLineUC With {.news = news, .firstDate = #1/1/2021#, .endDate = #1/31/2021#}
        Dim frm As Form = Host(tl)
        tl.fill()
        ' Single fails unless each side holds exactly one item, which proves the same-day notes
        ' were merged into one item.
        Dim up As TimeLineItemUC = F(Of Panel)(tl, "panNewsUp").Controls.OfType(Of TimeLineItemUC).Single()
        Dim down As TimeLineItemUC = F(Of Panel)(tl, "panNews").Controls.OfType(Of TimeLineItemUC).Single()
        ' The upper item sits at x 0, because its date is firstDate. It is 36 high for two notes.
        ' Its top is 232 minus its height, so its bottom stays at 232 whatever its height.
        Assert.Equal({0, 36, 232 - 36}, {up.Left, up.Height, up.Top})
        ' The lower item's x is the timeline width / 30 * 15, because 16 January is 15 of the 30
        ' days after firstDate. With one note it is 23 high, so each extra note adds 13 (23 + 13 =
        ' 36). Its type is 1.
        Assert.Equal({CInt(F(Of Label)(tl, "timeLine").Width / 30 * 15), 23, 1}, {down.Left, down.Height, down.type})
        ' Each row: close button, title, line; the lower side's button sits 4 px below its line.
        Dim items As Control.ControlCollection = F(Of Panel)(down, "panItems").Controls
        Dim cmd As Control = F(Of Button)(down, "cmdCerrar")
        Assert.Equal(cmd.Top + 4, items(0).Top)
        Dim title As Label = CType(items(1), Label)
        ' Hovering the title should recolour it to the same blue used elsewhere in these controls.
        Invoke(title, "OnMouseEnter", EventArgs.Empty)
        Assert.Equal(Color.FromArgb(255, 0, 121, 158), title.ForeColor)
        Invoke(title, "OnMouseLeave", EventArgs.Empty)
        ' Only the alpha is checked after the mouse leaves, so any fully opaque colour passes.
        Assert.Equal(255, title.ForeColor.A)
        ' Clicking a title opens the detail panel and fills it from that note's row.
        Invoke(title, "OnClick", EventArgs.Empty)
        Assert.True(F(Of Panel)(tl, "panNoticia").Visible)
        ' The clicked title belongs to the lower item, so the panel shows the 16 January note's
        ' title, note and source.
        Assert.Equal({"Tres", "nota 3", "Reuters"}, {"panNewsTitle", "panNewsNote", "panNewsSource"}.Select(Function(n) F(Of TextBox)(tl, n).Text))
        ' Closing one of the two grouped notes shrinks the item and keeps it on the line.
        CType(F(Of Panel)(up, "panItems").Controls(0), Button).PerformClick()
        ' With one note left, the height returns to 23 and the top to 232 - 23, so the bottom edge
        ' does not move.
        Assert.Equal({23, 232 - 23}, {up.Height, up.Top})
        ' The remaining title is the second note's, now at index 1 of the item list.
        Assert.Equal("Dos", F(Of Panel)(up, "panItems").Controls(1).Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ForexViewStopsAtThePairTableQuery()
        ' With the designer's yyyymmdd dates the view asks fxDAL, whose given SQL reads a table named
        ' after the pair ("SELECT * from EUR/USD ..."), which SQL Server rejects; nothing in FXPair or
        ' the view catches it, so the view's Load ends there (the message loop hands it to
        ' Application.ThreadException) after building its two toolboxes.
        Dim seen As Exception = Nothing
        ' Application.ThreadException receives exceptions thrown by handlers that run inside the
        ' message loop. Host pumps events, so the Load handler's exception lands here rather than
        ' in the test.
        Dim h As New ThreadExceptionEventHandler(Sub(o, e) seen = e.Exception)
        AddHandler Application.ThreadException, h
        Dim fx As New ForexReturnsUC
        Dim frm As Form = Host(fx)
        ' The handler is detached as soon as the form is shown. ThreadException is a shared static
        ' event, and a later test's exception must not overwrite seen.
        RemoveHandler Application.ThreadException, h
        Assert.IsType(Of SqlException)(seen)
        ' The slash comes from the currency pair in the SQL text, which ties this exception to the
        ' pair-table query.
        Assert.Contains("/", seen.Message)
        Assert.Equal(2, F(Of Panel)(fx, "panToolboxAT").Controls.Count)
        frm.Close()
    End Sub

    <Fact>
    Public Sub IndexInfoListsItsComponentsWithNamesAndSectorsAndDrawsTheSectorPie()
        ' Deleting first lets the test run again against a database that kept earlier rows.
        Run("DELETE FROM tickers WHERE tick IN ('II1A', 'II1B')")
        Run("INSERT INTO tickers (tick, name, sector1, sector2) VALUES ('II1A', 'Uno A', 'Banca', 'Minorista'), ('II1B', 'Uno B', 'Energia', 'Gas')")
        ' Rows are seeded only for II1A and II1B. II1C gets no row here or in tickers.
        Run("DELETE FROM ticker WHERE SIMBOLO IN ('II1A', 'II1B', 'II1C')")
        Run("INSERT INTO ticker (SIMBOLO, code, value) VALUES ('II1A', 'Banca', 60), ('II1B', 'Energia', 40)")
        IndexDAL.insertIndex("^II1", "Indice Uno")
        Dim comps As New DataTable
        comps.Columns.Add("Ticker")
        For Each t In {"II1A", "II1B", "II1C"} : comps.Rows.Add(t) : Next
        ' Three components are stored, including II1C, which tickers does not hold.
        IndexDAL.insertIndexComponents("^II1", comps)
        Dim ii As New indexInfo With {.indexId = "^II1"}
        Dim frm As Form = Host(ii)
        ii.fill()
        ' labCant counts every stored component, so II1C counts toward the 3 even without a
        ' tickers row.
        Assert.Equal({"Indice Uno", "^II1", "3"}, {"labName", "labTicker", "labCant"}.Select(Function(n) F(Of Label)(ii, n).Text))
        ' A component that tickers does not hold is listed with its ticker alone.
        Dim rows = F(Of Panel)(ii, "panTickers").Controls.Cast(Of Control).OrderBy(Function(r) r.Top)
        ' Rows are ordered by Top, and each row's four labels are joined with spaces. II1C's three
        ' empty labels leave it as "II1C" followed by three spaces.
        Assert.Equal({"II1A Uno A Banca Minorista", "II1B Uno B Energia Gas", "II1C   "}, rows.Select(Function(r) String.Join(" ", {"chkTicker", "labName", "labSector1", "labSector2"}.Select(Function(n) r.Controls.Find(n, True)(0).Text))))
        Dim pic As PictureBox = F(Of PictureBox)(ii, "picSectors")
        Assert.Equal(1200, pic.Image.Width)
        ' File.Exists is False both when ImageLocation is unset and when it names no existing
        ' file. Either way, the image in pic.Image is what is shown.
        Assert.False(File.Exists(pic.ImageLocation))
        frm.Close()
    End Sub

    <Fact>
    Public Sub TickerTreeColoursItsInstrumentsAndListsEachGroupsTickers()
        ' Each seed deletes before it inserts, so TT1 has exactly one instrument link, instrument
        ' 2 has one name, and TT1 is active with country 2.
        Run("DELETE FROM tickers_instrument WHERE ticker = 'TT1'")
        Run("INSERT INTO tickers_instrument (ticker, instrument) VALUES ('TT1', 2)")
        Run("DELETE FROM instruments WHERE Idinstrument = 2")
        Run("INSERT INTO instruments (Idinstrument, instrument) VALUES (2, 'Bono Soberano')")
        Run("DELETE FROM tickers WHERE tick = 'TT1'")
        Run("INSERT INTO tickers (tick, countryId, tickers_activo) VALUES ('TT1', 2, 1)")
        ' The designer's checked boxes build the tree while it is made: the instrument colours, a
        ' group per ticker and instrument, then each group's list with its country flags, here of
        ' the tickers that start with the searched text.
        Dim uc As New tickerTreeUC
        Dim frm As Form = Host(uc)
        F(Of TextBox)(uc, "txtTicker").Text = "TT1"
        F(Of Button)(uc, "cmdBuscar").PerformClick()
        Dim tree As TreeView = F(Of TreeView)(uc, "tree")
        ' The group node is a top-level node whose text is the ticker.
        Dim group As TreeNode = tree.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "TT1")
        ' The group's image key is "InstrumentId" followed by the instrument id seeded for TT1.
        Assert.Equal("InstrumentId2", group.ImageKey)
        Assert.Contains("TT1", group.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' TT1's instrument and its country were both seeded as 2, and the image list must hold an
        ' entry under that key.
        Assert.True(tree.ImageList.Images.ContainsKey("2"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub AccountSummaryFollowsTheCarterasChangeFromAWorkerThread()
        Dim d As Date = #3/8/2021#
        Dim m As New stock With {.ticker = "AC1"}
        ' The quote at 12 is the price at which the buy and the sell below are valued.
        m.AutomatedTradingMonitorAddReturn(New stockReturn(12, 12, 12, 12, 12, d, 1, 0))
        Dim tickers As New ArrayList From {m}
        Dim c As New CarteraTradingDinamico(carteraType.carteraTrading)
        Dim acc As New accountDetailsUC("Ana", "0042", c)
        Dim frm As Form = Host(acc)
        ' Before any trade, the balance label shows the starting 50000 with its currency.
        Assert.Equal({"Ana", "0042", "50000 USD"}, {"labNombre", "labNroCuenta", "labSaldo"}.Select(Function(n) F(Of Label)(acc, n).Text))
        c.buy(New NortavikAction("AC1", 5, NortavikActionType.long, 0.01), tickers, d, False)
        c.sell(New NortavikAction("AC1", 2, "sell", 0.01), tickers, d, False)
        m.AutomatedTradingMonitorAddReturn(New stockReturn(13, 13, 13, 13, 13, d, 1, 0))
        c.tickMonitor(tickers)
        ' closeDay runs off the UI thread. Any change the control hands to the UI thread only runs
        ' while the loop is pumped, so the test pumps until the worker ends instead of calling
        ' Join.
        Dim worker As New Thread(Sub() c.closeDay(d))
        worker.Start()
        Assert.True(Pump(Function() Not worker.IsAlive))
        ' The labels show these values. Long 5 at 12 is 60 and short 2 at 12 is 24. At 13 the
        ' result is +5 - 2 = 3.00, and after commissions of 0.60 and 0.24 it is 2.16. The
        ' available figure is 50000 + 2.16.
        Assert.Equal({"50000", "50002.16", "60", "24", "5", "2", "3.00", "2.16"},
                     {"labSaldo", "labDisponible", "labAbiertas", "labAbiertasShort", "labCompradas", "labVendidas", "labResult", "labResultWithComisions"}.Select(Function(n) F(Of Label)(acc, n).Text))
        frm.Close()
    End Sub

    <Fact>
    Public Sub SupportGridStacksOneRowPerMessage()
        ' All columns are strings, so the dates pass through as text without any date conversion.
        Dim ds As New DataSet
        ds.Tables.Add()
        For Each c In {"name", "timestamp", "response"} : ds.Tables(0).Columns.Add(c) : Next
        ds.Tables(0).Rows.Add("Ana", "01/03/2021", "Hola")
        ds.Tables(0).Rows.Add("Luis", "02/03/2021", "Gracias")
        Dim grid As New SupportGridUC
        Dim frm As Form = Host(grid)
        grid.fill(ds)
        Dim rows = grid.Controls.OfType(Of SupportGridRowUC).ToList()
        ' The rows stack with no gap: the first at top 0, the second at the first row's height.
        Assert.Equal({0, rows(0).Height}, rows.Select(Function(r) r.Top))
        Assert.Equal({"Luis", "02/03/2021", "Gracias"}, {"labNombre", "labFecha", "labMensaje"}.Select(Function(n) F(Of Label)(rows(1), n).Text))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ProgressDialogTakesProgressFromAWorkerAndCancels()
        ' The dialog is shown as its own window rather than hosted on a form.
        Dim pw As New processWorking
        pw.Show()
        Application.DoEvents()
        ' setProcess is called from a non-UI thread 11 times, with values 10, 20, … 110 out of
        ' 200.
        Dim worker As New Thread(Sub()
                                     For i = 1 To 11
                                         pw.setProcess(i * 10, 200, "dia " & i, False)
                                         Thread.Sleep(5)
                                     Next
                                 End Sub)
        worker.Start()
        Assert.True(Pump(Function() Not worker.IsAlive))
        Dim bar As ProgressBar = F(Of ProgressBar)(pw, "progressProcess")
        ' The bar keeps the last call's value, 110 of 200.
        Assert.Equal({110, 200}, {bar.Value, bar.Maximum})
        Assert.Equal("dia 11", F(Of Label)(pw, "labSubtitulo").Text)
        Assert.EndsWith(" segundos restantes", F(Of Label)(pw, "labEstimateTime").Text)
        ' Cancelling should both set cancelled and dispose the dialog.
        F(Of Button)(pw, "cmdCancelar").PerformClick()
        Assert.True(pw.cancelled AndAlso pw.IsDisposed)
    End Sub

    <Fact>
    Public Sub WebBlockRaisesDeleteWithItself()
        Dim w As New webUc
        Dim frm As Form = Host(w)
        Dim gone As Control = Nothing
        ' The delete event passes the control itself, so whoever handles it knows which block to
        ' remove.
        AddHandler w.delete, Sub(c) gone = c
        F(Of Button)(w, "cmdDelete").PerformClick()
        Assert.Same(w, gone)
        Assert.Equal(True, w.saveSourceCode())
        frm.Close()
    End Sub

    <Fact>
    Public Sub OwnerDrawnTabPaintsItsTabsBlue()
        ' OwnerDrawFixed makes the tab control run its own tab painting instead of the default
        ' look.
        Dim tab As New selbeNorTab With {.DrawMode = TabDrawMode.OwnerDrawFixed, .Width = 300, .Height = 200}
        tab.TabPages.Add("Uno")
        tab.TabPages.Add("Dos")
        Dim frm As Form = Host(tab)
        ' The bitmap is as large as the form, but only the tab's rectangle is drawn into it.
        Using bmp As New Bitmap(frm.Width, frm.Height)
            tab.DrawToBitmap(bmp, New Rectangle(0, 0, tab.Width, tab.Height))
            ' GetTabRect(1) is the second, unselected tab. The pixel 3 px inside its corner is
            ' clear of the border.
            Dim r As Rectangle = tab.GetTabRect(1)
            ' Colours are compared by ToArgb because Color equality also compares how a colour was
            ' named.
            Assert.Equal(Color.FromArgb(0, 121, 158).ToArgb(), bmp.GetPixel(r.X + 3, r.Y + 3).ToArgb())
        End Using
        frm.Close()
    End Sub
End Class
