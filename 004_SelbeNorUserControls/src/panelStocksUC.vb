' Hosts a grid of per-instrument item controls inside panStocks and relays their button events to
' the form that holds it. New entries come from the Add button, a text drag-drop or the equation
' dialog, all through addTicker, which builds an item, wires its events, appends it to stocks and
' places it at slot cont. The stocks list, the cont counter and the panel's controls must stay in
' step: deletion removes from both collections, lowers cont and repacks the slots, while the list
' and detail buttons rebuild the panel from stocks. One MelmeNia monitor, created on first add if
' none is set, is handed to each panelStocksItemUC that addTicker builds.
Imports MelmeNia
Imports SelbeNorOperatorManager
Imports EvtaTra
Imports DortaRio
Public Class panelStocksUC
    ''' <summary>
    ''' Every item control added, in add order; the panel is cleared and refilled from this list
    ''' when the view changes, so a removed item has to leave it too.
    ''' </summary>
    Private stocks As ArrayList = New ArrayList

    ''' <summary>
    ''' positioning
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public colsPerRow As Byte = 6
    ''' <summary>
    ''' Display type given to new items and reapplied to all items on each rebuild; the view buttons
    ''' pair detail with 6 columns and list with 3.
    ''' </summary>
    Public type As panelStockItemType = panelStockItemType.detail
    ''' <summary>
    ''' Created by addTicker only if still Nothing, so a host may assign its own before the first
    ''' add; each string ticker added is registered on it.
    ''' </summary>
    Public monitor As MelmeNia.MelmeNia

    ''' <summary>
    ''' Slot index for the next addTicker, equal to the number of placed items; addTicker raises it,
    ''' deletion lowers it and filPanStocks resets and recounts it.
    ''' </summary>
    Private cont As Integer = 0

    ''' <summary>
    ''' When True, addTicker builds a variableDefinidaUC from the object's text instead of a
    ''' panelStocksItemUC, and no item events are wired.
    ''' </summary>
    Public showVariablesDef As Boolean = False

    ''' <summary>
    ''' Handed to each panelStocksItemUC before its fill call.
    ''' </summary>
    Public configItem As panelStocksItemConfig


#Region "events pasthrow"
    ''' <summary>
    ''' Items raise these with themselves as argument; the private handlers below re-raise them
    ''' unchanged, so a host subscribes once here instead of on each item.
    ''' </summary>
    Public Event buy(ByVal tick As panelStocksItemUC)
    Public Event sell(ByVal tick As panelStocksItemUC)
    Public Event sms(ByVal tick As panelStocksItemUC)
    Public Event mail(ByVal tick As panelStocksItemUC)

    ''' <summary>
    ''' aqui lo lanzamos
    ''' </summary>
    ''' <param name="tick"></param>
    ''' <remarks></remarks>
    Public Event sound(ByVal tick As panelStocksItemUC)

    Public Event showItem(ByVal tick As panelStocksItemUC)
#End Region


#Region "properties"
    Public Property operationVisible() As Boolean
        Get
            Return cmdOperacion.Visible
        End Get
        Set(ByVal value As Boolean)
            cmdOperacion.Visible = value
        End Set
    End Property

    Public Property enabledSearch() As Boolean
        Get
            Return Me.TickerSelectionUC1.enabledSearch
        End Get
        Set(ByVal value As Boolean)
            Me.TickerSelectionUC1.enabledSearch = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base Height so the stock panel follows, keeping 50 pixels for the header: 400
    ''' gives a 350 panel.
    ''' </summary>
    Public Overloads Property Height() As Integer
        Get
            Return MyBase.Height
        End Get
        Set(ByVal value As Integer)
            MyBase.Height = value
            Me.panStocks.Height = value - 50
        End Set
    End Property

    Public Property showHeader() As Boolean
        Get
            Return Me.panHeader.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.panHeader.Visible = value
            ' Without the header the panel fills the control from its corner; with it the panel
            ' starts 52 down and 3 in and loses 50 in height, matching the Height setter.
            If value = False Then
                Me.panStocks.Top = 0
                Me.panStocks.Left = 0
                Me.panStocks.Height = Me.Height
            Else
                Me.panStocks.Top = 52
                Me.panStocks.Left = 3
                Me.panStocks.Height = Me.Height - 50
            End If
        End Set
    End Property

    Public Property showFooter() As Boolean
        Get

        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

#End Region

#Region "elements"

    ''' <summary>
    ''' Calls endTicker on each displayed item before the panel is emptied.
    ''' </summary>
    Public Sub closeAndDispose()
        Dim item As panelStocksItemUC
        For Each item In panStocks.Controls
            item.endTicker()
        Next
        panStocks.Controls.Clear()
    End Sub

    Private Sub panelStockUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TickerSelectionUC1.widthTicker = 140
        Me.TickerSelectionUC1.tickerExists = True
    End Sub

    Private Sub filPanStocks()
        Dim obj As Object
        Me.panStocks.Controls.Clear()
        ' Restarting cont here and raising it per item leaves it equal to stocks.Count, so later
        ' adds continue after the rebuilt grid.
        cont = 0
        For Each obj In stocks
            ' The view buttons call this, so each item takes the new type before it is placed.
            DirectCast(obj, panelStocksItemUC).type = type
            DirectCast(obj, panelStocksItemUC).configureType()
            positionate(obj, cont)
            Me.panStocks.Controls.Add(obj)
            cont += 1
        Next

    End Sub

    ''' <summary>
    ''' repinto todos los items
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub reDraw()
        Me.panStocks.Controls.Clear()
        ' Unlike filPanStocks, this counts with a local and leaves the cont field untouched.
        Dim cont As Byte = 0
        For Each elem In stocks
            DirectCast(elem, panelStocksItemUC).type = type
            DirectCast(elem, panelStocksItemUC).configureType()

            positionate(elem, cont)
            Me.panStocks.Controls.Add(elem)
            cont += 1
        Next
    End Sub


    Public Sub addTicker(ByVal obj As Object)
        ' Lazy creation keeps a monitor assigned by the host, and ensures addEquation can use the
        ' monitor once this returns.
        If monitor Is Nothing Then
            monitor = New MelmeNia.MelmeNia
        End If
        ' Only plain strings are registered here; the equation handlers register an operation's
        ' tickers themselves.
        If (TypeName(obj).ToLower = "string") Then
            monitor.addTickerToMonitor(obj)
        End If


        Dim tick As Object
        If showVariablesDef = False Then
            Dim item As New panelStocksItemUC
            item.config = configItem
            item.monitor = Me.monitor
            AddHandler item.showItem, AddressOf Me.reportsampixTicker
            AddHandler item.deleteItem, AddressOf Me.delNortavikTicker
            AddHandler item.sell, AddressOf Me.sellTicker
            AddHandler item.buy, AddressOf Me.buyTicker
            AddHandler item.edit, AddressOf editTicker
            AddHandler item.sms, AddressOf Me.sendSmsTicker
            AddHandler item.mail, AddressOf Me.sendMailTicker
            AddHandler item.sound, AddressOf Me.sendSoundTicker
            ' Strings and tickers become a quoted instrument; anything else, such as a
            ' NortavikOperation from the equation dialog, is stored as oper.
            If TypeName(obj).ToLower = "string" Or
            TypeName(obj).ToLower = "ticker" Then
                item.ticker = obj

                ' Text containing USD is treated as a currency pair: "EURUSD" gives fx, "AAPL"
                ' gives stock. The check is case-sensitive.
                item.instrumentType = IIf(obj.ToString.Contains("USD"), panelStockInstrumentType.fx, panelStockInstrumentType.stock)
            Else

                item.oper = obj
                item.instrumentType = panelStockInstrumentType.stock
            End If
            item.type = type
            item.fill()
            tick = item
        Else
            Dim item As New variableDefinidaUC(New variableDefinida(obj.ToString))
            tick = item
        End If


        ' The new item is appended to stocks and placed at slot cont, then cont moves on; with 6
        ' columns and 7 items present, the eighth lands in row 1, column 1.
        Me.stocks.Add(tick)


        positionate(tick, cont)
        Me.panStocks.Controls.Add(tick)
        cont += 1



    End Sub

    Public Function getLastObjectAddedClone() As panelStocksItemUC
        ' Takes the last control in the panel, the most recently placed one, so at least one item
        ' must be present; returns its clone rather than the shown item.
        Return DirectCast(Me.panStocks.Controls.Item(Me.panStocks.Controls.Count - 1), panelStocksItemUC).clone
    End Function


    ''' <summary>
    ''' posiciona pasandole el numero de ticker que se puede pintar
    ''' </summary>
    ''' <param name="tickerUC"></param>
    ''' <param name="_cont"></param>
    ''' <remarks></remarks>
    Public Sub positionate(ByRef tickerUC As Object, ByVal _cont As Integer)

        Dim rows As Byte = 0
        Dim columns As Byte = 0

        ' Row-major layout: with colsPerRow 6, index 8 gives row 1, column 2; with 3 columns it
        ' gives row 2, column 2. Each cell is the item's own size plus a 5 pixel gap, so the grid
        ' lines up only when items share a size.
        rows = Math.Floor((_cont) / colsPerRow)
        columns = _cont Mod colsPerRow

        tickerUC.Visible()

        tickerUC.Top = rows * (tickerUC.Height + 5)
        tickerUC.Left = columns * (tickerUC.Width + 5)

    End Sub

    Private Sub agregar(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAgregar.Click
        ' The text box entry is upper-cased and ignored when empty.
        Dim ticker As String = UCase(Me.TickerSelectionUC1.ticker.Text)
        If ticker <> String.Empty Then
            addTicker(ticker)
        End If


    End Sub

    ''' <summary>
    ''' rescatamos los tickers guardados con anterioridad
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getTickers() As ArrayList
        Dim tickers As New ArrayList
        Dim tickerUC As panelStocksItemUC
        For Each tickerUC In Me.panStocks.Controls
            'se puede realizar el comparador elemento de la clase ticker
            If tickerUC.ticker = String.Empty Then
                tickers.Add(tickerUC.oper)
            Else

                tickers.Add(tickerUC.ticker)
            End If
        Next

        Return tickers
    End Function


    Private Sub reportsampixTicker(ByVal tick As panelStocksItemUC)
        RaiseEvent showItem(tick)
    End Sub

    Private Sub delNortavikTicker(ByVal tick As panelStocksItemUC)
        ' Removing from both the panel and stocks keeps a later view change from bringing the item
        ' back; repositionate then packs the rest so the freed slot is reused: deleting the third
        ' of five leaves slots 0 to 3 and cont at 4.
        panStocks.Controls.Remove(tick)
        stocks.Remove(tick)
        cont -= 1

        'necesitamos volver a pintar todos
        repositionate()

    End Sub

    ''' <summary>
    ''' reposicionar
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub repositionate()
        Dim cont As Integer = 0
        For Each elem As panelStocksItemUC In panStocks.Controls
            positionate(elem, cont)
            cont += 1
        Next
    End Sub

    Private Sub mostrarItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panStocks.DragEnter
        ' Move has to be set on enter or the panel refuses the drop; the beige back colour marks
        ' the panel as a drop target until the drag leaves.
        e.Effect = DragDropEffects.Move
        Me.BackColor = Color.Beige
    End Sub

    Private Sub desmostrarItem(ByVal sender As Object, ByVal e As System.EventArgs) Handles panStocks.DragLeave
        Me.BackColor = Color.Transparent
    End Sub

    Private Sub cmdListado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdListado.Click
        ' List view shows 3 items per row, detail view 6; both rebuild the whole grid from stocks.
        panStocks.Controls.Clear()
        type = panelStockItemType.list
        colsPerRow = 3
        cont = 0

        filPanStocks()

    End Sub

    Private Sub cmdDetalles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDetalles.Click
        panStocks.Controls.Clear()
        type = panelStockItemType.detail
        colsPerRow = 6
        cont = 0

        filPanStocks()
    End Sub

    Private Sub colocarItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panStocks.DragDrop

        ' Only string data is read from the drop; a drop without text, such as files, adds nothing.
        If e.Data.GetData(GetType(System.String)) Is Nothing Then Exit Sub
        ' The dropped text goes to addTicker as-is, so it is registered with the monitor and shown
        ' as a ticker item.
        addTicker(e.Data.GetData(GetType(System.String)))
    End Sub

    Private Sub sellTicker(ByVal tick As panelStocksItemUC)
        RaiseEvent sell(tick)
    End Sub

    Private Sub buyTicker(ByVal tick As panelStocksItemUC)
        RaiseEvent buy(tick)
    End Sub

    Private Sub sendSmsTicker(ByVal tick As panelStocksItemUC)
        RaiseEvent sms(tick)
    End Sub

    Private Sub sendMailTicker(ByVal tick As panelStocksItemUC)
        RaiseEvent mail(tick)
    End Sub

    Private Sub sendSoundTicker(ByVal tick As panelStocksItemUC)
        RaiseEvent sound(tick)
    End Sub

    ''' <summary>
    ''' edita/resetea la definicion del ticker
    ''' </summary>
    ''' <param name="tick"></param>
    ''' <remarks></remarks>
    Private Sub editTicker(ByVal tick As panelStocksItemUC)
        ' The dialog opens preloaded with the item's operation and blocks until closed; only a
        ' returned ratio replaces the item's oper, after which fill rebuilds the item and the
        ' ratio's tickers are added to the monitor.
        Dim s As New equationRatioForm(tick.oper)
        s.ShowDialog()
        If s.ratio IsNot Nothing Then
            ' recargamos el ratio
            tick.oper = s.ratio

            ' resetamos el item
            tick.fill()
            Dim tickers As System.Collections.ArrayList = s.tickers
            monitor.addTickersToMonitor(s.tickers)


        End If
    End Sub

    ''' <summary>
    ''' lanza un manager de equations
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub addEquation(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOperacion.Click
        Dim s As New equationRatioForm()
        s.ShowDialog()
        Dim ratio As NortavikOperation = s.ratio

        If ratio IsNot Nothing Then

            Dim tickers As System.Collections.ArrayList = s.tickers
            ' addTicker runs first because it creates the monitor when missing; the ratio is not a
            ' string, so it becomes an operation item of stock type.
            addTicker(ratio)
            monitor.addTickersToMonitor(s.tickers)

        End If
    End Sub

#End Region


End Class
