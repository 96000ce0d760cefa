' A user control that shows one portfolio, keyed by portfolioId, across details, grids, pie charts
' and metric tabs. fill reads the portfolio row into the name, description and benchmark fields,
' then calls fillGrids, which loads the operations and components grids and draws the
' diversification charts. A save raised by the operations grid refills the grids. Changing tabs
' refills the metric controls, and the save button writes the edited fields back.
Imports RenveDex
Imports DortaRio
Imports BrateBex

Public Class PortfolioUC

    ''' <summary>
    ''' Every data call and child control uses this id, so set it before the control loads and
    ''' before calling fill.
    ''' </summary>
    Public portfolioId As Integer

    ''' <summary>
    ''' Only the first returned row is read. If no row comes back, the text fields stay as they
    ''' were, but the grids are still filled.
    ''' </summary>
    Public Sub fill()
        Dim portfolio As Portfolio
        Dim portfolioList As System.Data.DataTable
        portfolio = New Portfolio(portfolioId)
        portfolioList = PortfolioDAL.getPortfolioById(portfolioId)
        If portfolioList.Rows.Count > 0 Then
            txtNombre.Text = portfolioList.Rows(0)(PortfoliosListFields.portfolioName)
            txtDescripcion.Text = portfolioList.Rows(0)(PortfoliosListFields.description)

            ' The benchmark column may be DB null; when present it is trimmed before it is shown
            ' and added to the returns graph.
            If Not IsDBNull(portfolioList.Rows(0)(PortfoliosListFields.benchmarkTicker)) Then
                tickerBenchmark.ticker.Text = Trim(portfolioList.Rows(0)(PortfoliosListFields.benchmarkTicker))
                ReturnsGraphUC1.addReturn(Trim(portfolioList.Rows(0)(PortfoliosListFields.benchmarkTicker)))
            End If

        End If

        ' This runs whether or not a portfolio row was found.
        fillGrids()

    End Sub

    Public Sub fillGrids()
        Dim portfolio As Portfolio
        Dim componentList As DataTable
        Dim operationList As DataTable
        portfolio = New Portfolio(portfolioId)
        GridOperaciones.type = tickerGridType.operations
        ' Operations are fetched as of the current time and filtered by the OPERACIONES_VIGENTES
        ' flag.
        operationList = PortfolioDAL.getOperationsByPortfolioID(portfolioId, Now(), portfolioDAL.OPERACIONES_VIGENTES)
        GridOperaciones.id = portfolioId
        GridOperaciones.pageSize = 7
        GridOperaciones.fillGrid(operationList)

        gridComponents.type = tickerGridType.portfolioComponents
        componentList = portfolio.getComponents(Nothing, Nothing, Nothing)
        gridComponents.fillGrid(componentList)

        ' An empty show value makes the charts group by ticker; see codeField below.
        loadDiversificatedGraphs(String.Empty)

    End Sub

    ''' <summary>
    ''' Refills after the operations grid raises saveItem, so edits show up at once.
    ''' </summary>
    Public Sub saveItem() Handles GridOperaciones.saveItem
        fillGrids()
    End Sub

    Private Sub cmbShow_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Copies the id into the child controls at load time, which is why portfolioId must already be
    ''' set.
    ''' </summary>
    Private Sub PortfolioUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PortfolioMetrics1.portfolioId = portfolioId
        ReturnsGraphUC1.portfolioId = portfolioId
        ReturnsGraphUC1.refreshControl()
    End Sub

    Private Sub TabPage6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage6.Click

    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' Only "Capital Neto" selects NET_CAP; any other item, or no selection, uses MARKET_CAP.
        loadDiversificatedGraphs(IIf(cmbMostrar.SelectedItem = "Capital Neto", metrics.NET_CAP, metrics.MARKET_CAP))
    End Sub

    ''' <summary>
    ''' Draws two pie charts from the same config: component counts, then weighted shares. Each
    ''' picture box loads the returned chart before deleteLastFile is called.
    ''' </summary>
    Public Sub loadDiversificatedGraphs(ByVal show As String)
        Dim config As pieChartConfig
        Dim componentList As DataTable = PortfolioDAL.getComponentsSector(Me.portfolioId, show)

        config = New pieChartConfig
        config.spaceBetweenLabels = 160
        config.xValues = 450
        config.valueField = "instrumentsPrice"
        ' Empty show groups by "ticker"; otherwise the metric name itself is the code field, for
        ' example metrics.NET_CAP.
        config.codeField = IIf(show = String.Empty, "ticker", show)

        picNumeroTickers.Load(dibujar.dibujarGraficoTorta(componentList, config))
        dibujar.deleteLastFile()

        ' The config is reused, so the label spacing and value settings carry over; only the unit
        ' and unit spacing are added.
        componentList = PortfolioDAL.getComponentsSectorPonderated(portfolioId, show)
        config.unit = "%"
        config.spaceBetweenUnits = 120
        picPonderacion.Load(dibujar.dibujarGraficoTorta(componentList, config))
        dibujar.deleteLastFile()

    End Sub

    Private Sub tabBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabBalance.Click

    End Sub

    ''' <summary>
    ''' Both tab controls route here; refreshMetrics acts only when the metrics tab is selected.
    ''' </summary>
    Private Sub tabControlMetrics_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControlMetrics.SelectedIndexChanged
        refreshMetrics()
    End Sub

    Private Sub tabPortfolio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabPortfolio.SelectedIndexChanged
        refreshMetrics()
    End Sub

    Private Sub refreshMetrics()

        ' The tab is matched by its Name string, so renaming it in the designer stops the refresh.
        If tabPortfolio.SelectedTab.Name = "tabMetrics" Then

            PortfolioMetrics1.portfolioId = portfolioId

            'Agregar las tasas
            PortfolioMetrics1.metrics.Add(New metric(metrics.VALUATION_RATIOS, metrics.EV_CAP, "EV/CAP"))
            PortfolioMetrics1.metrics.Add(New metric(metrics.VALUATION_RATIOS, metrics.PRICE_CAP, "PRICE/CAP"))
            PortfolioMetrics1.metrics.Add(New metric(metrics.VALUATION_RATIOS, metrics.PRICE_EARNINGS, "Price/Earnings"))
            PortfolioMetrics1.metrics.Add(New metric(metrics.VALUATION_RATIOS, metrics.DIVIDEND_YIELD, "Dvd Yield"))

            ' fill is called after the ratios are added, so it sees all four.
            PortfolioMetrics1.fill()

            metBalance.portfolioId = portfolioId

            metBalance.metrics.Add(New metric(metrics.BALANCE_SHEET, metrics.NET_CAP, "TotalEquity"))
            metBalance.metrics.Add(New metric(metrics.BALANCE_SHEET, metrics.NET_CAP_TITLE, "Patrimonio"))

            metBalance.fill()

        End If

    End Sub

    Private Sub GridOperaciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdGuardarPortfolio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGuardarPortfolio.Click
        ' Saves the current text of the three fields, with the benchmark exactly as typed in the
        ' ticker box.
        PortfolioDAL.updatePortfolio(portfolioId, txtNombre.Text, txtDescripcion.Text, tickerBenchmark.ticker.Text)
    End Sub

    Private Sub ReturnsGraphUC1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnsGraphUC1.Load

    End Sub
End Class
