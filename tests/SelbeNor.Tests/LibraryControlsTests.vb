Imports System.Reflection
Imports System.Windows.Forms
Imports RenveDex
Imports SelbeNorUserControls

' 004's library controls (equation editor, ratio dialog, portfolio view, returns chart, Markowitz
' frontier), each on a form shown under Xvfb; drops and clicks go through the controls' own handlers.
Public Class LibraryControlsTests
    ''' <summary>
    ''' Fires a protected On* handler of Control by reflection, the same way the data-control tests
    ''' do.
    ''' </summary>
    Private Shared Sub Raise(c As Control, name As String, e As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    Private Shared Sub Drop(target As Control, data As Object)
        ' The data is wrapped in a DataObject so the drop handlers can read it by type. The point
        ' 400,300 and the Move effect are fixed for every drop.
        Raise(target, "OnDragDrop", New DragEventArgs(New DataObject(data), 0, 400, 300, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    ''' <summary>
    ''' Looks only at direct children, unlike F, which searches nested controls too.
    ''' </summary>
    Private Shared Function Blocks(Of T)(c As Control) As List(Of T)
        Return c.Controls.OfType(Of T)().ToList()
    End Function

    <Fact>
    Public Sub EquationEditorBuildsBlocksFromItsToolboxesSavesLoadsAndStopsAtTheHiddenCompile()
        Dim canvas As New EquationConstructorUC
        Dim frm As Form = Host(canvas, 1100, 800)
        Try
            ' Finds the toolbox item of the given button type across every toolbox on the canvas.
            ' First throws if none matches.
            Dim tool = Function(b As buttonToolbox) canvas.Controls.OfType(Of ToolboxUC)().SelectMany(Function(t) t.buttons.Cast(Of toolboxItemUC)()).First(Function(i) i.buttonType = b)
            Drop(canvas, tool(buttonToolbox.condition))
            Drop(canvas, tool(buttonToolbox.action))
            ' The action drop creates an ActionUC, so ops holds only the condition and the
            ' operation.
            Drop(canvas, tool(buttonToolbox.operation))
            Dim ops = Blocks(Of OperationUC)(canvas)
            Assert.Equal({"condition", "operation"}, ops.Select(Function(o) o.type.ToString()))
            ' Deleting the spare operation takes it off the canvas.
            F(Of Button)(ops(1), "cmdDelete").PerformClick()
            Assert.Single(Blocks(Of OperationUC)(canvas))

            ' Connect: stDev(GGAL) >= 5, then sell 10 GGAL.
            Dim cond As OperationUC = ops(0)
            ' The condition is built as operator, then left operand, then right operand, each
            ' dropped into its own panel.
            Drop(F(Of Panel)(cond, "panOperator"), tool(buttonToolbox.mayor))
            Drop(F(Of Panel)(cond, "panOperando1"), tool(buttonToolbox.tickerValue))
            Drop(F(Of Panel)(cond, "panOperando2"), tool(buttonToolbox.constante))
            Dim tv As TickerValueUC = F(Of Panel)(cond, "panOperando1").Controls.OfType(Of TickerValueUC).Single()
            Drop(F(Of Label)(tv, "labTicker"), "GGAL")
            Drop(F(Of Label)(tv, "labValue"), tool(buttonToolbox.stDev))
            ' stDev's parameters are listed in this order, so index 1 is lag, which is then set to
            ' 3.
            Assert.Equal({"observations", "lag", "intraday"}, F(Of Panel)(tv, "panParameters").Controls.Cast(Of ParameterUC).Select(Function(p) CStr(p.getParameterName())))
            CType(F(Of Panel)(tv, "panParameters").Controls(1), ParameterUC).txtValue.Text = "3"
            F(Of TextBox)(cond, "txtConstant").Text = "5"
            Dim act As ActionUC = Blocks(Of ActionUC)(canvas).Single()
            Drop(F(Of Panel)(act, "panAction"), tool(buttonToolbox.sell))
            Drop(F(Of Label)(act, "labTicker"), "GGAL")
            F(Of TextBox)(act, "txtCant").Text = "10"
            ' A sell shows the order panel and hides the SMS panel.
            Assert.Equal({True, False}, {F(Of Panel)(act, "panOper").Visible, F(Of Panel)(act, "panSMS").Visible})
            F(Of TextBox)(canvas, "txtNombre").Text = "venta GGAL"

            Dim file As String = Path.Combine(Path.GetTempPath(), "lc_strategy.dr")
            canvas.save(file)
            Dim loaded As New EquationConstructorUC
            loaded.loadSource(file)
            Dim op As OperationUC = Blocks(Of OperationUC)(loaded).Single()
            Assert.Equal(buttonToolbox.mayor, op._operator.buttonType)
            Dim tv2 As TickerValueUC = F(Of Panel)(op, "panOperando1").Controls.OfType(Of TickerValueUC).Single()
            ' After loading, the value label reads "STDEV" in upper case, and the lag parameter
            ' comes back as 3.
            Assert.Equal({"GGAL", "STDEV", "3"}, {F(Of Label)(tv2, "labTicker").Text, F(Of Label)(tv2, "labValue").Text, CStr(tv2.getParameters()("lag"))})
            Assert.Equal("5", F(Of TextBox)(op, "txtConstant").Text)
            Dim act2 As ActionUC = Blocks(Of ActionUC)(loaded).Single()
            ' The action keeps its type, ticker and quantity across save and load.
            Assert.Equal({"sell", "GGAL", "10"}, {act2.type.ToString(), act2.getTicker(), CStr(act2.getCant())})
            Assert.Equal("venta GGAL", F(Of TextBox)(loaded, "txtNombre").Text)
            IO.File.Delete(file)

            ' The compile into trading instructions rests on the hidden g.ah strings.
            Dim ex = Assert.Throws(Of InvalidOperationException)(Function() canvas.getGlobalStrategy(New ArrayList))
            Assert.Contains("Hidden string", ex.Message)
        Finally
            ' The canvas and form are released even when an assertion fails.
            canvas.closeAndDispose()
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RatioDialogLoadsTheRatiosSourceAndStopsAtTheHiddenCompile()
        Dim canvas As New EquationConstructorUC
        Dim op As New OperationUC
        ' This builds "< 7" in code, with no drag and drop.
        op.addOperator(SelbeNorOperatorManager.TEIOperadorOperacion.MENOR)
        Dim c As New ConstantUC
        c.setValue("7")
        op.addOperando(F(Of Panel)(op, "panOperando2"), Nothing, c)
        canvas.Controls.Add(op)
        Dim file As String = Path.Combine(Path.GetTempPath(), "lc_ratio.dr")
        canvas.save(file)
        ' The dialog loads the ratio's source from the saved file.
        Dim ratio As New SelbeNorOperatorManager.NortavikOperation("r", Nothing, Nothing, SelbeNorOperatorManager.TEIOperadorOperacion.MENOR) With {.sourceCode = file}
        Dim dlg As New equationRatioForm(ratio)
        dlg.Show()
        Application.DoEvents()
        Try
            Dim shown As OperationUC = dlg.Controls.OfType(Of EquationConstructorUC).Single().Controls.OfType(Of OperationUC).Single()
            Assert.Equal(buttonToolbox.menor, shown._operator.buttonType)
            Assert.Equal("7", F(Of TextBox)(shown, "txtConstant").Text)
            ' Adding the ratio compiles it, which throws.
            Assert.Throws(Of InvalidOperationException)(Sub() F(Of Button)(dlg, "cmdAgregar").PerformClick())
            Assert.Null(dlg.ratio) ' the tile keeps its ratio
        Finally
            dlg.Close()
            IO.File.Delete(file)
        End Try
    End Sub

    Private Shared Function RowTexts(grid As Control, ParamArray names As String()) As String()
        Return F(Of Panel)(grid, "panTickers").Controls.Cast(Of Control).OrderBy(Function(r) r.Top).Select(Function(r) String.Join(" ", names.Select(Function(n) r.Controls.Find(n, True)(0).Text))).ToArray()
    End Function

    <Fact>
    Public Sub PortfolioViewListsItsHoldingsAndOperationsFromTheDatabaseAndItsReturnsChartStopsAtTheGivenSql()
        NortavikDataFunctions.ejecucion("DELETE FROM portfolios WHERE name = 'LC cartera'")
        NortavikDataFunctions.ejecucion("INSERT INTO portfolios (name, description) VALUES ('LC cartera', 'bancos')")
        ' The id is read back by name so that operations can be attached to this portfolio.
        Dim id As Integer = NortavikDataFunctions.consulta("SELECT id FROM portfolios WHERE name = 'LC cartera'").Tables(0).Rows(0)(0)
        NortavikDataFunctions.ejecucion("INSERT INTO operationDates (portfolio, dateIndex, fecha) SELECT id, 1, '2021-03-02' FROM portfolios WHERE name = 'LC cartera'")
        NortavikDataFunctions.ejecucion("DELETE FROM instrument WHERE ticker IN ('LCA', 'LCB')")
        NortavikDataFunctions.ejecucion("INSERT INTO instrument (ticker, lastPrice, change1, sector) VALUES ('LCA', 30, 1.5, 'Banca'), ('LCB', 36, -2, 'Energia')")
        PortfolioDAL.insertOperation(id, "LCA", #3/1/2021#, 10, 20, 1)
        PortfolioDAL.insertOperation(id, "LCB", #3/2/2021#, 5, 40, 1)
        ' A sale of 4 LCA leaves LCA at 10 - 4 = 6, with LCB at 5.
        Call New DortaRio.PortfolioOperation(id, "LCA", #3/3/2021#, 4, 25, 0, "venta").save()
        Dim uc As New PortfolioUC With {.portfolioId = id}
        uc.fill()
        Assert.Equal({"LC cartera", "bancos"}, {F(Of TextBox)(uc, "txtNombre").Text, F(Of TextBox)(uc, "txtDescripcion").Text})
        Assert.Equal({"LCA 6", "LCB 5"}, RowTexts(F(Of TickersGridUC)(uc, "gridComponents"), "labTickerComponents", "labCantComponents"))
        ' Newest first, then the row that adds an operation.
        Assert.Equal({"LCA -4 25", "LCB 5 40", "LCA 10 20", "  "}, RowTexts(F(Of TickersGridUC)(uc, "GridOperaciones"), "ticker", "txtCantidadOper", "txtPrecioOper"))
        ' Loading draws the portfolio's returns; PortfolioDAL.getReturnsByComponents fails as given.
        Dim err As Exception = Nothing
        Dim h As New Threading.ThreadExceptionEventHandler(Sub(s, e) err = e.Exception)
        AddHandler Application.ThreadException, h
        ' Showing the form runs its Load handler. The form is then closed at once, and only the
        ' captured exception matters.
        Host(uc, 1100, 800).Close()
        RemoveHandler Application.ThreadException, h
        Assert.IsType(Of SqlClient.SqlException)(err)
        Assert.Contains("getReturnsByComponents", err.StackTrace)
    End Sub

    <Fact>
    Public Sub ReturnsChartDrawsEachStoredSeriesInItsDatesAndItsLegendHighlightsAndRemovesThem()
        NortavikDataFunctions.ejecucion("DELETE FROM retornos WHERE ticker IN ('LRA', 'LRB')")
        ' LRA's 1 April row falls outside March and should not appear in its series.
        NortavikDataFunctions.ejecucion("INSERT INTO retornos (ticker, fecha, adj_close) VALUES ('LRA', '2021-03-01', 10), ('LRA', '2021-03-02', 11), ('LRA', '2021-03-03', 12), ('LRA', '2021-04-01', 13), ('LRB', '2021-03-01', 20), ('LRB', '2021-03-03', 21)")
        Dim varId As Integer = VariablesDefinidasDal.addVariableDefinida("LR var", "serie")
        VariablesDefinidasDal.addVariableDefinidaData(varId, "2021-03-02", "1.5")
        Dim g As New returnsGraphUC With {.startDate = "2021-03-01", .endDate = "2021-03-31"}
        Dim frm As Form = Host(g, 1100, 800)
        For Each t In {"LRA", "LRB", "LR var", "LRNONE"} : g.addReturn(t) : Next
        Dim legend As Panel = F(Of Panel)(F(Of BarTickersHeaderUC)(g, "BarTickers"), "panTickers")
        Dim rows = legend.Controls.Cast(Of BarTickersHeaderRowUC).ToList()
        ' Each series holds its rows inside the dates, newest first; an unknown ticker has none.
        Assert.Equal({"LRA 12 11 10", "LRB 21 20", "LR VAR 1.5", "LRNONE"}, rows.Select(Function(r) String.Join(" ", {F(Of Label)(r, "labTicker").Text}.Concat(r.tick.retornos.Rows.Cast(Of DataRow).Select(Function(x) CStr(x("Price")))))))
        Dim pic As Bitmap = F(Of PictureBox)(g, "picRetornos").Image
        Dim lineColour As Integer = SelbeNorUtils.SelbeNorUtils.definirColor(0).Color.ToArgb()
        ' The test scans every pixel for the first series' colour, which proves at least one line
        ' was drawn.
        Assert.Contains(Enumerable.Range(0, pic.Width * pic.Height).Select(Function(k) pic.GetPixel(k Mod pic.Width, k \ pic.Width).ToArgb()), Function(c) c = lineColour)
        ' Clicking the second row's ticker selects that series alone.
        Raise(F(Of Label)(rows(1), "labTicker"), "OnClick", EventArgs.Empty)
        Assert.Equal({False, True, False, False}, rows.Select(Function(r) r.tick.selected))
        F(Of Button)(rows(0), "cmdCerrar").PerformClick()
        ' Closing the first row removes LRA, and the other rows keep their order.
        Assert.Equal({"LRB", "LR VAR", "LRNONE"}, legend.Controls.Cast(Of BarTickersHeaderRowUC).Select(Function(r) r.tick.description))
        frm.Close()
    End Sub

    <Fact>
    Public Sub MarkowitzFrontierShowsTheClickedPortfoliosWeightsAndMean()
        Dim m As New covarMatrixUC
        Dim frm As Form = Host(m, 1100, 800)
        m.tickers.AddRange({"LCA", "LCB"})
        ' The third row and column are zeros, because the scan takes one more bound than the asset
        ' count.
        m.matCovar = New Double(,) {{0.0004, 0.00005, 0}, {0.00005, 0.0001, 0}, {0, 0, 0}}
        m.vecMedias = {0.02, 0.01, 0}
        m.processMarkowitz()
        Dim pan As Panel = F(Of Panel)(m, "panMarkowitz")
        Dim graph As interactiveGraph = pan.Controls.OfType(Of interactiveGraph).Single()
        ' The plotted points are read from the graph's private auxDt field.
        Dim points As DataTable = GetType(interactiveGraph).GetField("auxDt", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(graph)
        Assert.Equal(21, points.Rows.Count) ' weights 0..100 by 5 for LCA, LCB taking the rest
        Dim pt As DataRow = points.Rows(5)
        ' The click lands on point 5's own coordinates, so that portfolio opens.
        Raise(F(Of PictureBox)(graph, "image"), "OnClick", New MouseEventArgs(MouseButtons.Left, 1, pt("xCoord"), pt("yCoord"), 0))
        Dim mk As markowitzPoint = pan.Controls.OfType(Of markowitzPoint).Single()
        ' The first line of texto holds the weights as "LCA;LCB".
        Dim w() As String = Split(pt("texto"), vbCrLf)(0).Split(";"c)
        Assert.Equal({"LCA = " & w(0), "LCB = " & w(1)}, F(Of Panel)(mk, "panPonderadores").Controls.Cast(Of Label).Select(Function(l) l.Text))
        Assert.Equal(100, CInt(w(0)) + CInt(w(1)))
        ' The mean is each weight times its asset's mean. For example, weights 25 and 75 would
        ' give 0.5 + 0.75 = 1.25.
        Assert.Equal(Format(CInt(w(0)) * 0.02 + CInt(w(1)) * 0.01, "0.00"), F(Of Label)(mk, "labMedia").Text)
        Assert.Equal("A", pan.Controls.OfType(Of Label).Single().Text)
        F(Of Button)(mk, "cmdCerrar").PerformClick()
        ' Closing hides the point panel without removing it.
        Assert.False(mk.Visible)
        ' The Retornos button reads the year's (2010) returns through tickerDAL's given date-filtered
        ' SQL, whose double-quoted dates SQL Server refuses.
        Assert.Contains("tickerDAL.getReturns", Assert.Throws(Of SqlClient.SqlException)(Sub() F(Of Button)(m, "cmdReturns").PerformClick()).StackTrace)
        frm.Close()
    End Sub

    ' SQL Server rejects CovarianceDAL.getReturnsByTicker's unbracketed keyword return, so every
    ' covariance and correlation button stops there.
    <Fact>
    Public Sub PairCovarianceStopsAtTheGivenReturnsSql()
        Dim uc As New CovarianceUC
        Dim frm As Form = Host(uc, 1100, 800)
        ' Both ticker boxes are filled so the calculation reaches its returns query.
        F(Of tickerSelectionUC)(uc, "TickerSelectionUC1").ticker.Text = "LCA"
        F(Of tickerSelectionUC)(uc, "TickerSelectionUC2").ticker.Text = "LCB"
        Assert.Throws(Of SqlClient.SqlException)(Sub() F(Of Button)(uc, "cmdCalcular").PerformClick())
        frm.Close()
    End Sub
End Class
