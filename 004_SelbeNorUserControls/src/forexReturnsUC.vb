' Hosts a forex returns chart: the selected currency pair's historic returns are drawn in the main
' picture box with moving-average lines over them, RSI entries go to a separate oscillator picture
' box, and a ticker bar lists what is shown. Two lists hold the state between redraws: one of
' six-letter pair symbols and one of "NAME,period,colorName" indicator entries. Dropping toolbox
' buttons on the ticker bar, deleting ticker rows and the apply-date button all edit those lists
' and then call dibujar. dibujar rebuilds every derived table through calculateReturns before
' painting.
Imports SelbeNorUtils.SelbeNorUtils
Imports DortaRio
Imports BrateBex

Public Class ForexReturnsUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Indicator entries kept as text; calculateReturns parses them on every redraw, so they are
    ''' the only lasting record of what is overlaid.
    ''' </summary>
    Private currentFunctionsOnChart As New ArrayList
    ''' <summary>
    ''' Six-letter pair symbols, e.g. "EURUSD"; the first three letters are the base currency and
    ''' the last three the quote.
    ''' </summary>
    Private currentFunctionCharts As New ArrayList
    ''' <summary>
    ''' Index into colors for the next added item; it only grows, by one for each accepted drop,
    ''' whether an indicator or a pair was dropped.
    ''' </summary>
    Private colorIndex As Integer
    ''' <summary>
    ''' Holds the returns table of the last pair fetched in calculateReturns.
    ''' </summary>
    Private returns As DataTable
    ''' <summary>
    ''' SMA and EMA lines for the main chart, rebuilt on each calculateReturns.
    ''' </summary>
    Private drawingfunctions As New ArrayList
    ''' <summary>
    ''' RSI lines for the oscillator panel, rebuilt on each calculateReturns.
    ''' </summary>
    Private loscfunc As New ArrayList
    ''' <summary>
    ''' Returns tables, one per pair in the order of currentFunctionCharts; the first one is the
    ''' main chart's base table.
    ''' </summary>
    Private tickersReturns As New ArrayList
    ''' <summary>
    ''' One functionOnGraph per pair, listed on the ticker bar as rows with id 0.
    ''' </summary>
    Private lminfunc As New ArrayList

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

    Private Sub BarTickers_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles BarTickers.DragDrop
        ' Ignores drops that do not carry a toolbox item.
        If e.Data.GetData(GetType(toolboxItemUC)) Is Nothing Then Exit Sub
        Dim droppedButton As SelbeNorUserControls.buttonToolbox = CType(e.Data.GetData(GetType(toolboxItemUC)).buttonType, SelbeNorUserControls.buttonToolbox)

        Dim symbol As String = String.Empty
        Dim fxId As Integer = 0
        Dim title As String = String.Empty

        ' SMA and EMA ask for a period and become overlay entries; every other button id is passed
        ' on as a pair id.
        Select Case droppedButton
            Case SelbeNorUserControls.buttonToolbox.ema
                'consutlar la periodicidad del sma
                title = InputBox("Introduce periodo de tiempo en número de barras")
                symbol = "EMA"
            Case SelbeNorUserControls.buttonToolbox.sma
                'consutlar la periodicidad del sma
                title = InputBox("Introduce periodo de tiempo en número de barras")
                symbol = "SMA"
            Case Else
                fxId = droppedButton
        End Select
        ' A cancelled prompt stores nothing. The entry is split on commas, so a decimal comma in
        ' the period is kept as a dot, which EMA and RSI turn back into a comma.
        If symbol <> String.Empty AndAlso title = String.Empty Then Exit Sub
        title = title.Replace(",", ".")

        If symbol <> String.Empty Then
            ' Entries take the form "NAME,period,colorName", e.g. "EMA,20,Red".
            currentFunctionsOnChart.Add(symbol + "," + title + "," + colors(colorIndex))
        Else
            ' Dropping a pair replaces the chart's pair rather than adding one, so the list keeps
            ' a single symbol.
            currentFunctionCharts.Clear()
            currentFunctionCharts.Add(SelbeNorUserControls.ToolboxUC.getFxPairByToolboxId(CType(fxId, SelbeNorUserControls.buttonToolbox)))
        End If


        colorIndex += 1

        dibujar()
    End Sub

    Private Sub BarTickers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles BarTickers.Load

    End Sub

    Private Sub BarTickers_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles BarTickers.DragEnter
        ' Setting an effect other than None is what lets DragDrop fire for this control.
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub BarTickers_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BarTickers.DragLeave

    End Sub

    Private Sub cmdAplicarDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAplicarDate.Click
        dibujar()
    End Sub

#Region "STARTS"
    ''' <summary>
    ''' Seeds four EMAs (20, 30, 100, 200) with colors 1 to 4 and the EURUSD pair. fillCombos must
    ''' run before calculateReturns because the periodicity is read from the combo's current
    ''' selection.
    ''' </summary>
    Private Sub start(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        currentFunctionsOnChart.Add("EMA,20," + colors(1))
        currentFunctionsOnChart.Add("EMA,30," + colors(2))
        currentFunctionsOnChart.Add("EMA,100," + colors(3))
        currentFunctionsOnChart.Add("EMA,200," + colors(4))
        currentFunctionCharts.Add("EURUSD")
        colorIndex = 5 ' el cero es blanco ya para el precio
        fillCombos()
        buildToolbox()
        calculateReturns()
        dibujar()
    End Sub
    Private Sub fillCombos()
        cmbPeriodicidad.Items.Add("minutos")
        cmbPeriodicidad.Items.Add("horas")
        cmbPeriodicidad.Items.Add("1 día")
        cmbPeriodicidad.Items.Add("semanal")
        cmbPeriodicidad.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Maps the combo text to a periodicity, ignoring case; any other text matches no case and the
    ''' function returns the enum's default value.
    ''' </summary>
    Private Function getPeriodicity(ByVal selectedItem As String) As DortaRio.FXPeriodicity
        Select Case LCase(selectedItem)
            Case "minutos"
                Return FXPeriodicity.minuto1
            Case "horas"
                Return FXPeriodicity.hora1
            Case "1 día"
                Return FXPeriodicity.dia1
            Case "semanal"
                Return FXPeriodicity.semanal1
        End Select
    End Function

    ''' <summary>
    ''' Builds two toolboxes in panToolboxAT: the indicators in two columns, then the currency pairs
    ''' placed 50 pixels to the right of the first box's right edge, which is read after fill.
    ''' </summary>
    Private Sub buildToolbox()
        'crear el toolbox
        'crear el barra de botones
        'hay lso oscilator sobre los retornos y los price, las emas por ejemplo, en el gráfico principal
        Dim t As ToolboxUC = New ToolboxUC("")
        t.colsPerRow = 2

        t.buttons.Add(New toolboxItemUC(SelbeNorUserControls.buttonToolbox.sma, "", "", 25, 74, 0)) 'esto no es super elegante pero es lo más sencillo
        t.buttons.Add(New toolboxItemUC(SelbeNorUserControls.buttonToolbox.ema, "", "", 25, 74, 0))
        t.buttons.Add(New toolboxItemUC(SelbeNorUserControls.buttonToolbox.boll, "", "", 25, 74, 0))
        t.buttons.Add(New toolboxItemUC(SelbeNorUserControls.buttonToolbox.macd, "", "", 25, 74, 0))
        t.buttons.Add(New toolboxItemUC(SelbeNorUserControls.buttonToolbox.rsi, "", "", 25, 74, 0))
        t.buttons.Add(New toolboxItemUC(SelbeNorUserControls.buttonToolbox.fib, "", "", 25, 74, 0))
        t.buttons.Add(New toolboxItemUC(SelbeNorUserControls.buttonToolbox.stoc, "", "", 25, 74, 0))

        t.fill()
        Dim nextPos As Integer = t.Left + t.Width
        Me.panToolboxAT.Controls.Add(t)

        t = New ToolboxUC("")
        t.Left = nextPos + 50
        t.buttons.Add(New toolboxItemUC(SelbeNorUserControls.buttonToolbox.fxEurUsd, "EUR/USD", "", 25, 74, 0))
        t.buttons.Add(New toolboxItemUC(SelbeNorUserControls.buttonToolbox.fxGbpUsd, "GBP/USD", "", 25, 74, 0))
        t.buttons.Add(New toolboxItemUC(SelbeNorUserControls.buttonToolbox.fxUsdChf, "USD/CHF", "", 25, 74, 0))
        t.buttons.Add(New toolboxItemUC(SelbeNorUserControls.buttonToolbox.fxUsdJpy, "USD/JPY", "", 25, 74, 0))
        t.buttons.Add(New toolboxItemUC(SelbeNorUserControls.buttonToolbox.fxAudUsd, "AUD/USD", "", 25, 74, 0))
        t.buttons.Add(New toolboxItemUC(SelbeNorUserControls.buttonToolbox.fxXauUsd, "XAU/USD", "", 25, 74, 0))
        t.fill()
        Me.panToolboxAT.Controls.Add(t)
    End Sub

    ''' <summary>
    ''' Recalculates every table, then repaints the main chart, the oscillator panel when RSI lines
    ''' exist, and the ticker bar. tickersReturns must hold at least one table, since its first
    ''' entry is the main chart's base.
    ''' </summary>
    Private Sub dibujar()
        calculateReturns()
        Dim confReturns As BrateBex.ReturnsConfig = New BrateBex.ReturnsConfig
        ' The main drawing area runs from x 10 to 910 and from y 10 to 198.
        confReturns.EndXVolatilidades = 910
        confReturns.EndXVolatilidadesCuadricula = 910
        confReturns.EndYVolatilidades = 198
        confReturns.StartXVolatilidades = 10
        confReturns.StartYVolatilidades = 10
        confReturns.showEjeX = True
        confReturns.showEjeY = True
        confReturns.showCuadricula = True

        confReturns.cFormatPrices = "0.00000"
        confReturns.cFormatDate = "0.00"
        confReturns.priceField = "precioCierre"

        confReturns.showEjes = False
        confReturns.showCuadricula = True
        confReturns.dateInterval = DateInterval.Second

        confReturns.colorReturns = Brushes.Blue
        confReturns.penWidth = 3

        Me.picRetornos.Load(BrateBex.dibujar.dibujarRetornos(CType(Me.tickersReturns(0), DataTable), confReturns, Me.tickersReturns, Nothing, False, Me.drawingfunctions, Nothing))

        '----- funciones osciladores --- variantes y volatilidades ------

        If Me.loscfunc.Count > 0 Then

            ' A fresh config for the oscillator: no axes, a thinner yellow line, 84 high, plotting
            ' the "retornos" field; the first RSI table serves as the base.
            confReturns = New BrateBex.ReturnsConfig
            confReturns.EndXVolatilidades = 910
            confReturns.EndXVolatilidadesCuadricula = 910
            confReturns.StartXVolatilidades = 10
            confReturns.StartYVolatilidades = 10
            confReturns.showEjeY = False
            confReturns.showEjeX = False
            confReturns.showEjes = False
            confReturns.showCuadricula = True
            confReturns.dateInterval = DateInterval.Second
            confReturns.colorReturns = Brushes.Yellow
            confReturns.penWidth = 1
            confReturns.orderReturns = "True"
            confReturns.EndYVolatilidades = 84
            confReturns.priceField = "retornos"

            Me.picOscilator.Load(BrateBex.dibujar.dibujarRetornos(CType(Me.loscfunc.Item(0).data, DataTable), confReturns, Nothing, Nothing, False, Me.loscfunc, Nothing))

        End If

        '----- variantes y volatilidades ------

        Me.BarTickers.tickers = New ArrayList()

        ' Rows are rebuilt from scratch: pairs get id 0 and carry their returns, overlay lines get
        ' id 1, which is the id removeFunctionFromChart checks.
        Dim f As BrateBex.functionOnGraph
        For Each f In Me.lminfunc
            Me.BarTickers.tickers.Add(New tickerOnGraph(0, "", UCase(f.description), UCase(f.description), Brushes.Yellow, f.returns, Nothing))
        Next
        For Each f In Me.drawingfunctions
            Me.BarTickers.tickers.Add(New tickerOnGraph(1, "", UCase(f.description), UCase(f.description), f.color, Nothing, Nothing))
        Next

        'agregar las funciones de indicadores
        Me.BarTickers.fillGrid()

    End Sub
    ''' <summary>
    ''' Clears all derived lists, then for each pair fetches its returns between the two date boxes
    ''' at the chosen periodicity and computes each indicator entry against that same pair.
    ''' </summary>
    Private Sub calculateReturns()
        Me.drawingfunctions.Clear()
        Me.loscfunc.Clear()
        Me.lminfunc.Clear()
        Me.tickersReturns.Clear()

        Dim ind As DataTable = Nothing
        Dim f As BrateBex.functionOnGraph = Nothing

        For Each symbol As String In Me.currentFunctionCharts
            ' e.g. "EURUSD" splits into "EUR" and "USD", and the line's label becomes "EUR/USD".
            Dim fx As New DortaRio.FXPair(symbol.Substring(0, 3), symbol.Substring(3, 3))
            returns = fx.getHistoricReturns(Me.txtStartDate.Text, Me.txtEndDate.Text, Me.getPeriodicity(Me.cmbPeriodicidad.SelectedItem))

            ' The pair's line takes the color at the current colorIndex.
            f = New BrateBex.functionOnGraph(returns, New Pen(System.Drawing.Color.FromName(colors(colorIndex))).Brush, symbol.Substring(0, 3) + "/" + symbol.Substring(3, 3))

            Me.lminfunc.Add(f)
            ' como currentFunctionsOnChart lista las agrupaciones de funciones en la forma nombrefuncion,param1,param2....
            ' agrupamos según el tipo de función 
            tickersReturns.Add(returns)
            For Each priceFunction As String In currentFunctionsOnChart
                ' agrupado según tipo de funcion
                'no calculamos primero todas las smas, luego las emas, etc para ver que resultados hay primero las smas de 20, 30 y 50 y luego las smas y emas de 20
                'es por el orden de paint
                Dim array As String() = priceFunction.Split(",")
                ' A name other than SMA, EMA or RSI matches no case and leaves ind holding its
                ' previous table.
                Select Case array(0)
                    Case "SMA"
                        ind = fx.SMA(Me.txtStartDate.Text, Me.txtEndDate.Text, Me.getPeriodicity(Me.cmbPeriodicidad.SelectedItem), array(1))
                    Case "EMA"
                        ind = fx.EMA(Me.txtStartDate.Text, Me.txtEndDate.Text, Me.getPeriodicity(Me.cmbPeriodicidad.SelectedItem), array(1).Replace(".", ","))
                    Case "RSI"
                        ind = fx.RSI(Me.txtStartDate.Text, Me.txtEndDate.Text, Me.getPeriodicity(Me.cmbPeriodicidad.SelectedItem), array(1).Replace(".", ","))
                End Select
                ' Empty results are dropped; the label is "NAME,period", e.g. "EMA,20", which
                ' removal later rebuilds from the entry to find it.
                If ind.Rows.Count > 0 Then
                    f = New BrateBex.functionOnGraph(ind, New Pen(System.Drawing.Color.FromName(array(2)), 1).Brush, array(0) + "," + array(1))
                    Select Case array(0)
                        Case "RSI"
                            Me.loscfunc.Add(f)
                        Case Else
                            Me.drawingfunctions.Add(f)
                    End Select
                End If
            Next
        Next
    End Sub

#End Region
#Region "TICKERS"

    ''' <summary>
    ''' Only rows with a non-zero id are overlay entries; pair rows just trigger a redraw. The entry
    ''' whose first two fields match the row's description is removed.
    ''' </summary>
    Private Sub removeFunctionFromChart(ByVal t As tickerOnGraph) Handles BarTickers.deleteItem
        If t.portfolioId <> 0 Then
            For Each item As String In Me.currentFunctionsOnChart
                Dim array As String() = Split(item, ",")
                If array(0) + "," + array(1) = t.description Then
                    Me.currentFunctionsOnChart.Remove(item)
                    ' Leaving the loop right after Remove keeps the enumerator from moving over
                    ' the changed list, which would throw.
                    Exit For
                End If
            Next
        End If
        dibujar()

    End Sub

#End Region


End Class
