' Keeps a list of return series (portfolio snapshots, tickers or defined variables) and draws
' their curves into picRetornos. Entries are built by getPortfolioToGraph or getTickerOnGraph from
' the date text boxes and go through addReturn, which also hands the list to BarTickers and
' redraws when drawInstant is set. BarTickers events remove or highlight an entry and then redraw.
' The apply-dates button rebuilds every entry for the new range. portfolioId must be set before
' refreshControl or the compare button is used.
Imports BrateBex
Public Class returnsGraphUC
    ''' <summary>
    ''' Portfolio whose operation dates fill cmbPortfolioAl and whose snapshots refreshControl and
    ''' the compare button add.
    ''' </summary>
    Public portfolioId As Integer
    ''' <summary>
    ''' The three axis flags are copied into the config, and only the first drawn curve gets them.
    ''' </summary>
    Public showEjes As Boolean = False
    Public showEjeX As Boolean = False
    Public showEjeY As Boolean = False
    ''' <summary>
    ''' Shared list of graphed entries. Its Count picks the next colour, so the first entry gets
    ''' definirColor(0) and the second definirColor(1).
    ''' </summary>
    Private tickersOnGraph As ArrayList = New ArrayList
    ''' <summary>
    ''' When False, addReturn only records the entry and updates BarTickers, and drawing waits for
    ''' an explicit loadGraphicReturns call.
    ''' </summary>
    Public drawInstant As Boolean = True

#Region "Properties"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Untyped property backed by the text box, so the range stays as text until loadGraphicReturns
    ''' converts it.
    ''' </summary>
    Public Property startDate()
        Get
            Return txtStartDate.Text
        End Get
        Set(ByVal value)
            txtStartDate.Text = value
        End Set
    End Property

    Public Property endDate()
        Get
            Return txtEndDate.Text
        End Get
        Set(ByVal value)
            txtEndDate.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Every call adds another snapshot entry for the first combo date and keeps the earlier
    ''' entries.
    ''' </summary>
    Public Sub refreshControl()
        loadCombo()
        cmbPortfolioAl.SelectedIndex = 0
        Dim tickOn As tickerOnGraph = getPortfolioToGraph(tickersOnGraph.Count, portfolioId, cmbPortfolioAl.SelectedItem, txtStartDate.Text, txtEndDate.Text)
        addReturn(tickOn)
    End Sub


#End Region

#Region "Events"
    Private Sub loadCombo()

        Dim dt As DataTable = RenveDex.PortfolioDAL.getOperationDates(portfolioId)
        SelbeNorUtils.SelbeNorUtils.fillCombo(cmbPortfolioAl, dt, "fecha", "fecha")

    End Sub

    Private Sub cmdMostrarComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrarComp.Click
        Dim tickOn As tickerOnGraph = getPortfolioToGraph(tickersOnGraph.Count, portfolioId, cmbPortfolioAl.SelectedItem, txtStartDate.Text, txtEndDate.Text)
        addReturn(tickOn)
    End Sub

    ''' <summary>
    ''' The entry has an empty ticker and uses the snapshot date as fecha. refreshGraph relies on
    ''' that empty ticker to rebuild it as a portfolio entry.
    ''' </summary>
    Public Function getPortfolioToGraph(ByVal count As Integer, ByVal portfolioId As Integer, ByVal fechaPortfolio As Date, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "") As tickerOnGraph
        Dim DT As DataTable
        Dim port As New DortaRio.Portfolio(portfolioId)
        DT = port.getReturnsByComponentsDate(fechaPortfolio, startDate, endDate)
        Dim tickOn As New tickerOnGraph(portfolioId, CStr(fechaPortfolio), String.Empty, "Portfolio " & CStr(fechaPortfolio), SelbeNorUtils.SelbeNorUtils.definirColor(count).Brush, DT, Nothing)
        Return tickOn
    End Function

    ''' <summary>
    ''' An entry matches on portfolioId, ticker and fecha, and only the first match is removed.
    ''' </summary>
    Private Sub deleteGraphFromItem(ByVal itm As tickerOnGraph) Handles BarTickers.deleteItem

        For Each t As tickerOnGraph In tickersOnGraph
            If (t.portfolioId = itm.portfolioId And t.ticker = itm.ticker And itm.fecha = t.fecha) Then
                tickersOnGraph.Remove(t)
                ' Leaving the loop right after Remove avoids continuing to enumerate a list that
                ' has just changed.
                Exit For
            End If
        Next
        BarTickers.tickers = tickersOnGraph
        loadGraphicReturns()
    End Sub

    ''' <summary>
    ''' Clears every selection first, so only matching entries get selected and are drawn with pen
    ''' width 3.
    ''' </summary>
    Private Sub showGraphFromItem(ByVal itm As tickerOnGraph) Handles BarTickers.showItem
        For Each t As tickerOnGraph In tickersOnGraph
            t.selected = False
            If (t.portfolioId = itm.portfolioId And t.ticker = itm.ticker And itm.fecha = t.fecha) Then
                t.selected = True
            End If
        Next
        loadGraphicReturns()
    End Sub

    Public Sub addReturn(ByVal tick As tickerOnGraph)
        tickersOnGraph.Add(tick)
        BarTickers.tickers = tickersOnGraph
        If (drawInstant) Then loadGraphicReturns()
    End Sub

    ''' <summary>
    ''' The name fills the ticker slot. refreshGraph therefore rebuilds this entry through
    ''' getTickerOnGraph by that name and does not keep the given table.
    ''' </summary>
    Public Sub addReturn(ByVal nombre As String, ByVal dt As DataTable)
        Dim tickOn As New tickerOnGraph(0, String.Empty, nombre, nombre, Brushes.Black, dt, Nothing)
        addReturn(tickOn)
    End Sub

    Public Sub addReturn(ByVal ticker As String)

        Dim tickOn As tickerOnGraph = getTickerOnGraph(tickersOnGraph.Count, ticker, txtStartDate.Text, txtEndDate.Text)
        addReturn(tickOn)

    End Sub

    ''' <summary>
    ''' Each curve is drawn in turn on top of the previous image. Every call receives the full set
    ''' of curve tables plus the range table.
    ''' </summary>
    Public Sub loadGraphicReturns(Optional ByVal strStartDate As String = "", Optional ByVal strEndDate As String = "")

        Dim config As New ReturnsConfig
        config.EndXVolatilidades = 882
        config.EndXVolatilidadesCuadricula = 882
        config.EndYVolatilidades = 198
        config.StartXVolatilidades = 10
        config.StartYVolatilidades = 10
        config.priceField = "Price"
        config.showEjes = showEjes
        config.showEjeY = showEjeY
        config.showEjeX = showEjeX
        config.showCuadricula = True

        ' An empty string leaves the config date unset, and CDate throws on text it cannot parse.
        If (strStartDate <> String.Empty) Then config.startDate = CDate(strStartDate)
        If (strEndDate <> String.Empty) Then config.endDate = CDate(strEndDate)

        ' Clearing the image makes the first curve take the branch that passes Nothing and False.
        picRetornos.Image = Nothing

        Dim retornoMax As ArrayList = New ArrayList
        For Each tickOn As tickerOnGraph In tickersOnGraph
            ' Entries carrying a defined variable are not drawn as curves and are not in this set.
            If (IsNothing(tickOn.variableDefinida)) Then
                retornoMax.Add(tickOn.retornos)
            End If
        Next

        Dim rango As DataTable = Nothing
        ' If several entries have type "o", the last one supplies rango.
        For Each tickOn As tickerOnGraph In tickersOnGraph
            If (Not IsNothing(tickOn.variableDefinida) AndAlso Trim(tickOn.variableDefinida.tipo).ToLower = "o") Then
                Dim variable As DortaRio.variableDefinida = tickOn.variableDefinida
                rango = variable.getRangos()
            End If
        Next

        For Each tickOn As tickerOnGraph In tickersOnGraph
            If (IsNothing(tickOn.variableDefinida)) Then
                config.colorReturns = tickOn.color
                If (tickOn.selected) Then
                    config.penWidth = 3
                Else
                    config.penWidth = 1
                End If

                If Not IsNothing(picRetornos.Image) Then
                    picRetornos.Load(BrateBex.dibujar.dibujarRetornos(tickOn.retornos, config, retornoMax, picRetornos.Image, True, Nothing, rango))
                Else
                    picRetornos.Load(BrateBex.dibujar.dibujarRetornos(tickOn.retornos, config, retornoMax, Nothing, False, Nothing, rango))
                End If


                ' Turning the axes off after the first drawn curve keeps them from being drawn
                ' more than once.
                config.showEjes = False
                config.showEjeY = False
                config.showEjeX = False
            End If
        Next


    End Sub

    ''' <summary>
    ''' A name that exists as a defined variable is loaded and attached to the entry. Any other name
    ''' becomes a stock with id 0 and that ticker. Both are used late-bound through Object for
    ''' getReturns and Ticker, and the label is upper-cased.
    ''' </summary>
    Private Function getTickerOnGraph(ByVal idNumber As Integer, ByVal ticker As String, ByVal strStartDate As String, ByVal strEndDate As String) As tickerOnGraph
        Dim DT As DataTable
        Dim objeto As Object
        Dim tipo As Char

        Dim varDef As DortaRio.variableDefinida = Nothing
        If (DortaRio.variableDefinida.existe(ticker)) Then
            objeto = New DortaRio.variableDefinida(ticker)
            With CType(objeto, DortaRio.variableDefinida)
                tipo = .tipo
                varDef = objeto
            End With
        Else
            objeto = New DortaRio.stock(0)
            objeto.Ticker = ticker
            tipo = "t"c
        End If

        DT = objeto.getReturns(strStartDate, strEndDate)
        getTickerOnGraph = New tickerOnGraph(0, String.Empty, objeto.Ticker, UCase(objeto.Ticker), SelbeNorUtils.SelbeNorUtils.definirColor(idNumber).Brush, DT, varDef)
    End Function

    ''' <summary>
    ''' Builds a new list, so colours are reassigned by position in it. The dates are passed on so
    ''' the config also receives them.
    ''' </summary>
    Private Sub refreshGraph(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAplicarDate.Click
        Dim tickersOn As ArrayList = New ArrayList
        Dim tickOn As tickerOnGraph
        For Each tck As tickerOnGraph In tickersOnGraph
            If tck.ticker = String.Empty Then
                tickOn = getPortfolioToGraph(tickersOn.Count, tck.portfolioId, tck.fecha, txtStartDate.Text, txtEndDate.Text)
            Else
                tickOn = getTickerOnGraph(tickersOn.Count, tck.ticker, txtStartDate.Text, txtEndDate.Text)
            End If
            tickersOn.Add(tickOn)
        Next
        tickersOnGraph = tickersOn
        loadGraphicReturns(txtStartDate.Text, txtEndDate.Text)
    End Sub
#End Region


    ''' <summary>
    ''' Including variables lets the selector supply names that getTickerOnGraph resolves as defined
    ''' variables.
    ''' </summary>
    Private Sub returnsGraphUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TickerSelectionUC1.widthTicker = 120
        TickerSelectionUC1.includeVariables = True

    End Sub

    ''' <summary>
    ''' Adds whatever text is in the selector's ticker box, coloured by the current entry count.
    ''' </summary>
    Private Sub cmdAgregarTicker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregarTicker.Click
        Dim tickOn As tickerOnGraph = getTickerOnGraph(tickersOnGraph.Count, TickerSelectionUC1.ticker.Text, txtStartDate.Text, txtEndDate.Text)
        addReturn(tickOn)
    End Sub
End Class
