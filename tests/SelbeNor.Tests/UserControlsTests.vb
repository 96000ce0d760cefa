Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports DortaRio
Imports RenveDex
Imports SelbeNorUserControls

' 004's controls that MiviDex uses, each on a form shown under Xvfb and driven through its public
' calls and events (designer controls found by name). Quotes: BBVA.MC is in TickerList.txt
' (country 1 = afghanistan.png, instrument 1); the tests hand the monitor its quote directly.
Public Class UserControlsTests
    ''' <summary>
    ''' Gives the monitor's stock one quote, using price for both of the first two values; the tile
    ''' test expects labOpen to show the 9.5, and change to appear as a signed percentage.
    ''' </summary>
    Private Shared Sub Quote(m As MelmeNia.MelmeNia, ticker As String, price As Double, change As Double)
        m.getStock(ticker).AutomatedTradingMonitorAddReturn(New stockReturn(price, price, 9.5, 0, 0, Now, 100, change))
    End Sub

    <Fact>
    Public Sub StockPanelAddsByTextAndDropLaysOutRemovesAndPassesTileEventsOn()
        ' The panel gets its own monitor and a fresh config, and closeAndDispose in Finally
        ' releases the tiles it creates.
        Dim panel As New panelStocksUC With {.monitor = New MelmeNia.MelmeNia, .configItem = New panelStocksItemConfig}
        Dim frm As Form = Host(panel)
        Dim events As New List(Of String)
        ' Each handler records its tile event in order, so one assertion checks both which event
        ' fired and which tile raised it.
        AddHandler panel.buy, Sub(t) events.Add("buy " & t.ticker)
        AddHandler panel.sell, Sub(t) events.Add("sell " & t.ticker)
        AddHandler panel.showItem, Sub(t) events.Add("show " & t.ticker)
        Try
            ' The ticker is typed in lower case, and the first expected value shows the tile
            ' holding it upper-cased.
            F(Of TextBox)(panel, "ticker").Text = "bbva.mc"
            F(Of Button)(panel, "cmdAgregar").PerformClick()
            ' A dropped ticker takes the next slot (the handler no longer counts it twice).
            Dim stocks As Panel = F(Of Panel)(panel, "panStocks")
            ' OnDragDrop is protected, so reflection calls it to raise the panel's DragDrop event
            ' with a text payload, with no real mouse drag.
            GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(stocks,
                {New DragEventArgs(New DataObject("GOOG"), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
            ' A drop that carries no text, such as files, adds nothing.
            GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(stocks,
                {New DragEventArgs(New DataObject(DataFormats.FileDrop, {"a.txt"}), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
            ' A ticker containing a slash is added directly and becomes an fx instrument, as
            ' checked below.
            panel.addTicker("EUR/USD")
            Dim tiles = stocks.Controls.Cast(Of panelStocksItemUC).ToList()
            Assert.Equal({"BBVA.MC", "GOOG", "EUR/USD"}, tiles.Select(Function(t) t.ticker))
            ' The default layout puts the tiles 154 px apart on one row: 0, 154, 308.
            Assert.Equal({0, 154, 308}, tiles.Select(Function(t) t.Left))
            Assert.Equal("BBVA.MC", F(Of Label)(tiles(0), "labTicker").Text)
            Assert.Equal(panelStockInstrumentType.fx, tiles(2).instrumentType)

            F(Of Button)(tiles(0), "cmdBuy").PerformClick()
            F(Of Button)(tiles(1), "cmdSell").PerformClick()
            ' A double-click on the third tile is simulated the same way, through the protected
            ' OnDoubleClick.
            GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tiles(2), {EventArgs.Empty})
            Assert.Equal({"buy BBVA.MC", "sell GOOG", "show EUR/USD"}, events)

            ' Removing the first tile packs the rest; the list layout has 3 columns of 299 x 24 rows.
            F(Of Button)(tiles(0), "cmdCerrar").PerformClick()
            ' GOOG slides from 154 to 0 and EUR/USD from 308 to 154.
            Assert.Equal({0, 154}, stocks.Controls.Cast(Of panelStocksItemUC).Select(Function(t) t.Left))
            F(Of Button)(panel, "cmdListado").PerformClick()
            ' The tiles already shown take the list layout too.
            Assert.Equal({299, 299}, stocks.Controls.Cast(Of panelStocksItemUC).Select(Function(t) t.Width))
            ' GOOG is added again while it is already present, and the count of 4 below shows that
            ' the repeat is kept rather than refused.
            panel.addTicker("GOOG")
            panel.addTicker("^GDAXI")
            Dim last As panelStocksItemUC = stocks.Controls.Cast(Of panelStocksItemUC).Last()
            ' With four tiles in 3 columns, the fourth (index 3) wraps to column 0 of the second
            ' row, which starts at Top 29.
            Assert.Equal({299, 24, 0, 29}, {last.Width, last.Height, last.Left, last.Top})
            F(Of Button)(panel, "cmdDetalles").PerformClick()
            ' Switching to the detailed layout sets six columns per row, and the existing four
            ' tickers stay.
            Assert.Equal(6, panel.colsPerRow)
            Assert.Equal(4, panel.getTickers().Count)
        Finally
            panel.closeAndDispose()
            Pump(Function() False, 3500) ' the tiles' price loops end
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TileShowsInstrumentColourFlagAndTheMonitorsQuoteAndClones()
        Dim m As New MelmeNia.MelmeNia
        ' The tile is built with only a ticker and a monitor; fill is what gives it the colour and
        ' flag that are checked next.
        Dim tile As New panelStocksItemUC With {.ticker = "BBVA.MC", .monitor = m}
        Dim frm As Form = Host(tile)
        Dim copy As panelStocksItemUC = Nothing
        Try
            tile.fill()
            Dim r, g, b As Integer
            ' r, g and b are filled by reference with instrument 1's colour, and comparing ToArgb
            ' values ignores the Color name that Color equality would also compare.
            instrumentDAL.getColorByInstrumentId(1, r, g, b)
            Assert.Equal(Color.FromArgb(r, g, b).ToArgb(), tile.BackColor.ToArgb())
            ' Only the end of the flag path is checked, since the folder before "countries"
            ' depends on where the tests run.
            Assert.EndsWith("countries" & Path.DirectorySeparatorChar & "afghanistan.png.png", F(Of PictureBox)(tile, "imgCountry").ImageLocation)

            Quote(m, "BBVA.MC", 9.75, 1.5)
            ' The labels may change only after Quote returns, so each one is polled instead of
            ' being read once.
            Assert.True(Pump(Function() F(Of Label)(tile, "labPrice").Text = "9.75"))
            Assert.True(Pump(Function() F(Of Label)(tile, "labChange").Text = "+1.5%"))
            Assert.Equal("9.5", F(Of Label)(tile, "labOpen").Text)
            Assert.Equal(9.75, tile.lastPrice)

            ' The clone takes the list form: its type reads "list", its close button is hidden and
            ' it has the list layout's 299 px width.
            copy = tile.clone()
            Assert.Equal({"list", "BBVA.MC", "False"}, {copy.type.ToString(), F(Of Label)(copy, "labTicker").Text, F(Of Button)(copy, "cmdCerrar").Visible.ToString()})
            Assert.Equal(299, copy.Width)
        Finally
            ' Both tickers are ended, the clone's only if it was created, before the wait that
            ' lets their loops stop.
            tile.endTicker()
            If copy IsNot Nothing Then copy.endTicker()
            Pump(Function() False, 3500)
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TickerPickerMarksTickersWithReturnsOk()
        ' One retornos row for UC3 is enough for the OK icon, while UC3NONE has no rows and gets
        ' the error icon.
        NortavikDataFunctions.ejecucion("INSERT INTO retornos (ticker, fecha, [close]) VALUES ('UC3', '2021-03-05', 9.5)")
        Dim picker As New tickerSelectionUC
        Dim frm As Form = Host(picker)
        Dim box As TextBox = F(Of TextBox)(picker, "ticker")
        ' Setting Text alone triggers the check, with no button press.
        box.Text = "UC3"
        Assert.Equal({True, False}, {F(Of PictureBox)(picker, "picTick1Ok").Visible, F(Of PictureBox)(picker, "picTick1Error").Visible})
        box.Text = "UC3NONE"
        Assert.Equal({False, True}, {F(Of PictureBox)(picker, "picTick1Ok").Visible, F(Of PictureBox)(picker, "picTick1Error").Visible})
        frm.Close()
    End Sub

    <Fact>
    Public Sub AssistantShowsMovesAndHides()
        ' The assistant is a form itself, so it is shown directly instead of being hosted.
        Dim a As New SelbeNorAsistente
        a.Show()
        Application.DoEvents()
        ' setMessage is called from another thread, and the test waits for that thread to end
        ' before reading the label it set.
        Dim worker As New Thread(Sub() a.setMessage("Pulse aqui"))
        worker.Start()
        Assert.True(Pump(Function() Not worker.IsAlive))
        Assert.Equal("Pulse aqui", F(Of Label)(a, "labMessage").Text)
        a.setXY(40, 30)
        Assert.Equal({40, 30}, {a.Left, a.Top})
        ' hideMessage hides the whole form, not only its label.
        a.hideMessage()
        Assert.False(a.Visible)
        a.Close()
    End Sub

    <Fact>
    Public Sub PortfolioGridPagesSavesOperationsAndChartsTheExpandedRow()
        ' Holdings as MiviDex's portfolio window lists them: Portfolio.getComponents of the
        ' operations (each PortfolioOperation.getDt merged in), 120 tickers on pages of 50.
        Dim holdings = Function(tickers As IEnumerable(Of String))
                           Dim opsDt As New DataTable
                           ' Each ticker contributes one "compra" operation row, so every ticker
                           ' becomes one holding.
                           For Each t In tickers : opsDt.Merge(New PortfolioOperation(0, t, #3/1/2021#, 10, 5, 0, "compra").getDt()) : Next
                           Return New Portfolio(0).getComponents(Date.MinValue, opsDt)
                       End Function
        Dim grid As New TickersGridUC With {.type = tickerGridType.portfolioactual, .showHeader = True}
        Dim frm As Form = Host(grid)
        ' The tickers run from T001 to T120, zero-padded to three digits.
        grid.fillGrid(holdings(Enumerable.Range(1, 120).Select(Function(i) "T" & i.ToString("000"))))
        Dim rows As Panel = F(Of Panel)(grid, "panTickers")
        ' 120 rows on pages of 50 show 50 at a time over 3 pages (50, 50, 20).
        Assert.Equal({50, 3}, {rows.Controls.Count, grid.pageCount})
        F(Of Button)(grid, "bDerecha").PerformClick()
        ' One move to the right shows the second page, which starts at the 51st ticker.
        Assert.Equal("T051", F(Of CheckBox)(rows.Controls(0), "chkTicker").Text)
        Assert.True(F(Of Button)(grid, "bIzquierda").Enabled)
        frm.Close()

        ' An operation typed into the add row is saved (SelbeNor.xml says useDB) and passed on.
        NortavikDataFunctions.ejecucion("DELETE FROM operations WHERE id_portfolio = 404")
        Dim ops As New TickersGridUC With {.type = tickerGridType.operations, .id = "404"}
        frm = Host(ops)
        Dim saved As PortfolioOperation = Nothing
        AddHandler ops.saveItem, Sub(o) saved = o
        ' An empty table leaves only the add row, at index 0.
        ops.fillGrid(New DataTable)
        Dim addRow As Control = F(Of Panel)(ops, "panTickers").Controls(0)
        F(Of TextBox)(addRow, "ticker").Text = "uc4"
        F(Of TextBox)(addRow, "txtFechaOper").Text = "2021/03/05"
        F(Of TextBox)(addRow, "txtCantidadOper").Text = "10"
        F(Of TextBox)(addRow, "txtPrecioOper").Text = "5.5"
        F(Of ComboBox)(addRow, "cmbOperacion").SelectedItem = "compra"
        F(Of Button)(addRow, "cmdGuardar").PerformClick()
        ' The event passes the ticker as it was typed, while the database holds it upper-cased,
        ' with amount and price reading back as 10 and 5.5.
        Assert.Equal("uc4", saved.getTicker)
        Dim row As DataRow = NortavikDataFunctions.consulta("SELECT ticker, amount, price FROM operations WHERE id_portfolio = 404").Tables(0).Rows(0)
        Assert.Equal({"UC4", "10", "5.5"}, {row(0).ToString(), row(1).ToString(), row(2).ToString()})
        frm.Close()

        ' The expanded row draws the selected tab's chart through BuildedGraphs and deletes the file.
        NortavikDataFunctions.ejecucion("DELETE FROM historico WHERE tick = 'UC5'")
        ' UC5's history is cleared first, so exactly two P/E points are charted.
        NortavikDataFunctions.ejecucion("INSERT INTO historico (tick, ano, type, subtype, valor) VALUES ('UC5', 2020, 'P/E', 'PE', 12), ('UC5', 2021, 'P/E', 'PE', 15)")
        ' Four consecutive adjusted closes give the three daily returns that the histogram check
        ' depends on.
        NortavikDataFunctions.ejecucion("INSERT INTO retornos (ticker, fecha, adj_close) VALUES ('UC5', '2021-03-01', 10), ('UC5', '2021-03-02', 10.5), ('UC5', '2021-03-03', 10.2), ('UC5', '2021-03-04', 10.4)")
        Dim one As New TickersGridUC With {.type = tickerGridType.portfolioactual}
        frm = Host(one)
        ' A single holding is shown as an expanded row, so its chart tabs are under the control at
        ' index 0.
        one.fillGrid(holdings({"UC5"}))
        Dim expanded As Control = F(Of Panel)(one, "panTickers").Controls(0)
        Dim tabs As TabControl = F(Of TabControl)(expanded, "tabGraphics")
        tabs.SelectedTab = F(Of TabPage)(expanded, "tabPE")
        Dim pe As PictureBox = F(Of PictureBox)(expanded, "picPE")
        ' A width of 2600 shows the chart was drawn and loaded, and the missing file at
        ' ImageLocation shows the image no longer depends on it.
        Assert.Equal(2600, pe.Image.Width)
        Assert.False(File.Exists(pe.ImageLocation))
        tabs.SelectedTab = F(Of TabPage)(expanded, "ReturnsDistribution")
        ' Returns +5%, -2.9% and +2% fill bins 5, -2 and 1: three full bars of 8 px in the chart's colour.
        Dim hist As Bitmap = F(Of PictureBox)(expanded, "picDistribution").Image
        ' The pixels in row 99 from x 0 to 999 that exactly match RGB 0,121,158 are counted, and 3
        ' bars of 8 px make 24.
        Assert.Equal(24, Enumerable.Range(0, 1000).Count(Function(x) hist.GetPixel(x, 99).ToArgb() = Color.FromArgb(0, 121, 158).ToArgb()))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ToolboxSoundAndMailButtonsLoadTheirOwnImages()
        ' The two items differ only in button type, with every other argument the same, so the
        ' image file follows from the type alone.
        Dim sound As New toolboxItemUC(buttonToolbox.sound, "", "", 25, 74, 0)
        Dim mail As New toolboxItemUC(buttonToolbox.mail, "", "", 25, 74, 0)
        Assert.EndsWith("soundAction.bmp", F(Of PictureBox)(sound, "imgItem").ImageLocation)
        Assert.EndsWith("emailAction.bmp", F(Of PictureBox)(mail, "imgItem").ImageLocation)
    End Sub

    <Fact>
    Public Sub EquationEditorSavesAndLoadsANestedOperation()
        ' stDev(GGAL) + 2 > 5, built by drops as in the editor, saved and loaded into a new editor.
        Dim canvas As New EquationConstructorUC
        ' A larger host leaves room for the nested operation controls that are dropped at 400,300.
        Dim frm As Form = Host(canvas, 1100, 800)
        ' Every drop goes through the protected OnDragDrop at point 400,300, carrying either a
        ' toolbox button or a plain string.
        Dim drop = Sub(target As Control, data As Object) GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target,
            {New DragEventArgs(New DataObject(data), 0, 400, 300, DragDropEffects.Move, DragDropEffects.Move)})
        ' Finds the first toolbox button of the requested type among all toolboxes placed on the
        ' canvas.
        Dim tool = Function(b As buttonToolbox) canvas.Controls.OfType(Of ToolboxUC)().SelectMany(Function(t) t.buttons.Cast(Of toolboxItemUC)()).First(Function(i) i.buttonType = b)
        ' GetTempFileName creates the file, save then writes it and Finally deletes it.
        Dim file As String = Path.GetTempFileName()
        Try
            drop(canvas, tool(buttonToolbox.condition))
            Dim cond As OperationUC = canvas.Controls.OfType(Of OperationUC).Single()
            drop(cond.panOperator, tool(buttonToolbox.mayor))
            drop(cond.panOperando1, tool(buttonToolbox.operation))
            drop(cond.panOperando2, tool(buttonToolbox.constante))
            CType(cond.panOperando2.Controls(0), ConstantUC).setValue("5")
            ' The operation dropped on the first operand becomes that panel's first control,
            ' nested under the condition.
            Dim inner As OperationUC = cond.panOperando1.Controls(0)
            drop(inner.panOperator, tool(buttonToolbox.suma))
            drop(inner.panOperando1, tool(buttonToolbox.tickerValue))
            drop(inner.panOperando2, tool(buttonToolbox.constante))
            CType(inner.panOperando2.Controls(0), ConstantUC).setValue("2")
            Dim tv As TickerValueUC = inner.panOperando1.Controls(0)
            ' A plain string dropped on the ticker label sets the ticker, and a stDev button
            ' dropped on the value label picks the measure.
            drop(F(Of Label)(tv, "labTicker"), "GGAL")
            drop(F(Of Label)(tv, "labValue"), tool(buttonToolbox.stDev))
            F(Of TextBox)(canvas, "txtNombre").Text = "suma GGAL"
            canvas.save(file)

            Dim loaded As New EquationConstructorUC
            ' The loaded editor is never hosted, and loadSource rebuilds the whole tree without a
            ' shown form.
            loaded.loadSource(file)
            Dim op As OperationUC = loaded.Controls.OfType(Of OperationUC).Single()
            Dim nested As OperationUC = op.panOperando1.Controls(0)
            Dim tv2 As TickerValueUC = nested.panOperando1.Controls(0)
            Assert.Equal({buttonToolbox.mayor, buttonToolbox.suma}, {op._operator.buttonType, nested._operator.buttonType})
            Assert.Equal({"5", "2"}, {F(Of TextBox)(op.panOperando2, "txtConstant").Text, F(Of TextBox)(nested.panOperando2, "txtConstant").Text})
            ' The parameter keys are ordered by length (3, 8 and 12 characters), so the join is
            ' stable whatever order getParameters returns.
            Assert.Equal({"GGAL", "STDEV", "lag intraday observations"}, {F(Of Label)(tv2, "labTicker").Text, F(Of Label)(tv2, "labValue").Text, String.Join(" ", tv2.getParameters().Keys.Cast(Of String).OrderBy(Function(k) k.Length))})
            Assert.Equal("suma GGAL", F(Of TextBox)(loaded, "txtNombre").Text)
        Finally
            IO.File.Delete(file)
            ' The canvas is disposed through its own closeAndDispose before its host form is
            ' closed.
            canvas.closeAndDispose()
            frm.Close()
        End Try
    End Sub
End Class
