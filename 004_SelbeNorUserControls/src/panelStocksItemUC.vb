' A Windows Forms tile that shows one quoted instrument, or, when no ticker is set, the result of
' evaluating an operation, and keeps it current from a background loop. fill runs once: it reads
' instrument data, colours and labels the tile, registers the ticker with the monitor and queues
' updatePriceLoop on the thread pool. The loop polls every two seconds until finish is set by
' endTicker or the close button. It pushes values to the labels across threads and flashes the
' ticker label when the price moves. Buttons and double clicks only raise events that carry the
' tile itself.
Imports DortaRio
Imports System.Threading
Imports System.Drawing
Imports SelbeNorGetDataGateway
Imports SelbeNorUtils
Imports SelbeNorOperatorManager
Imports EvtaTra

Public Class panelStocksItemUC

    Public config As panelStocksItemConfig
    Public ticker As String
    ''' <summary>
    ''' Used only when ticker is empty: its nombreVariable becomes the tile label, and the loop
    ''' evaluates it each cycle in place of reading quotes from the monitor.
    ''' </summary>
    Public oper As NortavikOperation = Nothing

    ''' <summary>
    ''' Set on the UI thread and read by the worker loop. It is checked only at the top of each
    ''' cycle, so the loop can run up to about three seconds after the stop: one second of flash
    ''' plus two of sleep.
    ''' </summary>
    Dim finish As Boolean
    ''' <summary>
    ''' fill stores instrument and country image from this gateway. The loop passes its instrument
    ''' to showPrice each cycle and forces it to 1 for operation tiles.
    ''' </summary>
    Dim dataGateway As SelbeNorGetDataGateway.SelbeNorGetDataGateway = New SelbeNorGetDataGateway.SelbeNorGetDataGateway

    ''' <summary>
    ''' Set by a double click on the inner panel and cleared by normalColor. While it is true, every
    ''' price refresh raises updateSelecetedItem.
    ''' </summary>
    Public selected As Boolean = False

    Public Event showItem(ByVal ticker As panelStocksItemUC)
    Public Event deleteItem(ByVal item As panelStocksItemUC)
    Public Event updateSelecetedItem(ByVal ticker As panelStocksItemUC)

    Public Event buy(ByVal ticker As panelStocksItemUC)
    Public Event sell(ByVal ticker As panelStocksItemUC)

    Public Event edit(ByVal ticker As panelStocksItemUC)
    Public Event sound(ByVal ticker As panelStocksItemUC)
    Public Event sms(ByVal ticker As panelStocksItemUC)
    Public Event mail(ByVal ticker As panelStocksItemUC)
    Public type As panelStockItemType = panelStockItemType.detail
    Public instrumentType As panelStockInstrumentType = panelStockInstrumentType.stock

    Private countryImage As String
    Private instrument_ As Byte

    Public ReadOnly Property instrument() As Byte
        Get
            Return instrument_
        End Get
    End Property
    Public ReadOnly Property lastPrice() As Double
        Get
            Return lastPrice_
        End Get
    End Property

    ''' <summary>
    ''' Supplies the last return per ticker. The loop calls it whenever ticker is non-empty, so it
    ''' must be assigned before fill for quoted tiles.
    ''' </summary>
    Public monitor As MelmeNia.MelmeNia
    ''' <summary>
    ''' Guards fill so that only one worker loop is ever started per tile.
    ''' </summary>
    Dim loaded As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub endTicker()
        finish = True
    End Sub

    Public Sub normalColor()
        Me.BackColor = System.Drawing.Color.Wheat
        Me.panCotizacionOnline.BackColor = System.Drawing.Color.Wheat
        Me.selected = False
    End Sub


    Private Sub panelStocksItemUC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick

        RaiseEvent showItem(Me)
    End Sub

    Private lastPrice_ As Double
    Private color_ As System.Drawing.Color

    ''' <summary>
    ''' Builds a list-layout copy that shares monitor, ticker and the same config object, with its
    ''' close button hidden. fill starts the copy's own loop thread, so the copy needs its own
    ''' endTicker.
    ''' </summary>
    Public Function clone() As panelStocksItemUC
        Dim p As New panelStocksItemUC()
        p.cmdCerrar.Visible = False
        p.type = panelStockItemType.list
        p.monitor = monitor
        p.ticker = Me.ticker
        p.config = Me.config
        p.reset()
        p.fill()
        Return p
    End Function

    Public Sub fill()

        ' reset reads the show flags from config, so a default is created before reset runs.
        If IsNothing(Me.config) Then Me.config = New panelStocksItemConfig()

        If Not loaded Then
            reset()

            If ticker <> "" Then
                dataGateway.getInfoTicker(ticker)
                instrument_ = dataGateway.instrument
                countryImage = dataGateway.countryImg
                colorByInstrument(dataGateway.countryImg, dataGateway.instrument)
            Else
                colorByInstrument(String.Empty, 0)
            End If

            If ticker <> String.Empty Then
                Me.labTicker.Text = ticker
            Else
                Me.labTicker.Text = oper.nombreVariable
            End If

            loaded = True
            ' loaded is already true here, so a later fill call cannot queue a second loop.
            System.Threading.ThreadPool.QueueUserWorkItem(New System.Threading.WaitCallback(AddressOf updatePriceLoop))

            If Not monitor Is Nothing AndAlso ticker <> String.Empty Then
                ' The stock object only carries the ticker string to addTickerToMonitor.
                Dim s As stock = New stock(0)
                s.ticker = ticker
                monitor.addTickerToMonitor(s.ticker)
            End If
        End If
    End Sub
    Private Sub updatePriceLoop(ByVal state As Object)
        ' "RRRR" marks "no price yet". It is shown as "-" and is not numeric, so the first cycle
        ' never flashes. change and open use -1 the same way, so a real value of -1 also displays
        ' "-".
        Dim price As String = "RRRR"
        Dim change As Double
        Dim open As Double

        change = -1
        open = -1
        Do Until finish
            Dim oldPrice As String = price
            Dim item As stockReturn = Nothing

            If ticker <> String.Empty Then
                item = monitor.getLastReturn(ticker)

                ' When the monitor has no return yet, the previous price, change and open are kept
                ' and shown again.
                If Not item Is Nothing Then
                    price = item.close
                    change = item.change
                    open = item.open
                End If
                item = Nothing
            Else
                Dim hs As New Hashtable
                hs.Add("SQLDateTime", Date.Now)

                ' This local shadows the oper field; the field, Me.oper, is what gets evaluated.
                Dim oper As New EvtaTra.EvtaTra
                oper.monitor = Me.monitor
                price = oper.evaluarOperacion(Me.oper)

                Me.dataGateway.instrument = 1
            End If

            ' lastPrice_ keeps the last numeric price, so the lastPrice property never sees "RRRR"
            ' or other text.
            If IsNumeric(price) Then lastPrice_ = price

            showPrice(IIf(price <> "RRRR", price, "-"), IIf(change <> -1, change, "-"), IIf(open <> -1, open, "-"), countryImage, dataGateway.instrument)

            ' A flash needs a numeric, positive previous price. For example, 10.5 then 10.7 gives
            ' green for one second, 10.7 then 10.5 gives red, and an equal price gives no flash.
            If IsNumeric(oldPrice) AndAlso oldPrice > 0 Then
                Dim t As Color = Color.Transparent

                If CDbl(price) > CDbl(oldPrice) Then
                    t = Color.Green

                ElseIf CDbl(price) < CDbl(oldPrice) Then
                    t = Color.Red
                End If

                If t <> Color.Transparent Then
                    Threads.SetProperty(Me.labTicker, "BackColor", t)
                    System.Threading.Thread.Sleep(1000)
                    Threads.SetProperty(Me.labTicker, "BackColor", Color.Transparent)
                End If
            End If

            System.Threading.Thread.Sleep(2000)
        Loop
        Thread.CurrentThread.Abort()
    End Sub


    ''' <summary>
    ''' Gets the RGB parts through RenveDex.instrumentDAL by instrument id and paints the whole tile
    ''' with them. Ids 4, 5 and 7 also get a bold 8-pixel Arial ticker label.
    ''' </summary>
    Private Sub colorByInstrument(ByVal img As String, ByVal instrument As Integer)

        Dim r, g, c As Integer
        RenveDex.instrumentDAL.getColorByInstrumentId(instrument, r, g, c)

        Dim instrumentColor As Color = System.Drawing.Color.FromArgb(r, g, c)

        If instrument = 4 Or instrument = 5 Or instrument = 7 Then
            Threads.SetProperty(Me.labTicker, "Font", New Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte)))
        End If

        Threads.SetProperty(Me, "BackColor", instrumentColor)

        ' The flag path is BaseDirectory plus "\Resources\images\countries\" plus img plus ".png";
        ' for img "abc" the file is abc.png. Operation tiles and the "country.bmp" image load no
        ' flag.
        If Me.ticker <> String.Empty AndAlso img.ToLower <> "country.bmp" Then
            setImage(System.AppDomain.CurrentDomain.BaseDirectory & "\Resources\images\countries\" & img & ".png")
        End If

    End Sub


    Delegate Sub SetImageCallback(ByVal [image] As String)

    ''' <summary>
    ''' When called off the UI thread, it re-enters itself there through Invoke. Backslashes become
    ''' the platform separator so the built path resolves on any OS.
    ''' </summary>
    Private Sub setImage(ByVal [image] As String)
        If Me.imgCountry.InvokeRequired Then
            Dim d As New SetImageCallback(AddressOf setImage)
            Call Me.imgCountry.Invoke(d, New Object() {[image]})
        Else
            Me.imgCountry.Load([image].Replace("\", IO.Path.DirectorySeparatorChar))
        End If
    End Sub


    Delegate Sub SetChangeCallback(ByVal [change] As String)

    ''' <summary>
    ''' Sets price and open text and the change label. A price longer than 6 characters, such as
    ''' "1234.567", switches to a 10-pixel bold font, and nothing here switches it back.
    ''' </summary>
    Private Sub showPrice(ByVal precio As String, ByVal change As String, ByVal open As String, ByVal countryImage As String, ByVal instrument As Integer)

        Threads.SetProperty(labPrice, "Text", precio)

        If precio.Length > 6 Then
            Threads.SetProperty(labPrice, "Font", New Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte)))
        End If

        colorByChange(change)
        Threads.SetProperty(labOpen, "Text", open)


        ' RaiseEvent runs handlers synchronously, so updateSelecetedItem handlers run on the
        ' worker thread.
        If Me.selected Then
            RaiseEvent updateSelecetedItem(Me)
        End If

    End Sub

    Private Sub colorByChange(ByVal change As String)
        ' This is called from the worker thread, so it re-enters itself on the UI thread through
        ' Invoke while the label has a handle (a closed tile's label is set directly, as on .NET).
        If labChange.IsHandleCreated AndAlso labChange.InvokeRequired Then
            Dim d As New SetChangeCallback(AddressOf colorByChange)
            Call Me.labChange.Invoke(d, New Object() {change})


        ElseIf IsNumeric(change) Then
            ' A numeric change of 1.5 shows "+1.5%", -0.8 shows "-0.8%" and 0 shows "0%". A
            ' non-numeric value such as "-" leaves the label as it was.
            Me.labChange.Text = IIf(change > 0, "+", String.Empty) & change & "%"
            SelbeNorUtils.SelbeNorUtils.setColorByPositiveOrNegative(change, Me.labChange)
        End If

    End Sub

    ''' <summary>
    ''' Stops the loop before telling the host, which is expected to remove the tile.
    ''' </summary>
    Private Sub closeTicker(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        finish = True
        RaiseEvent deleteItem(Me)

    End Sub


    Private Sub selectItem(ByVal sender As Object, ByVal e As System.EventArgs) Handles panCotizacionOnline.DoubleClick
        Me.selected = True
        RaiseEvent showItem(Me)
    End Sub

    ''' <summary>
    ''' Clears the labels to "-" and applies the button flags from config and the layout for type.
    ''' It must run after config is set.
    ''' </summary>
    Private Sub reset()

        labPrice.Text = "-"
        labChange.Text = "-"
        labOpen.Text = "-"
        labTicker.Text = String.Empty

        ' TypeName of an unset String is "Nothing", not "String". So a tile whose ticker was never
        ' assigned hides open and change, while any assigned ticker, even an empty one, hides the
        ' edit button.
        If TypeName(Me.ticker).ToLower = "string" Then
            Me.cmdEdit.Visible = False
        Else
            Me.labOpen.Visible = False
            Me.Label2.Visible = False
            Me.labChange.Visible = False
        End If

        Me.cmdBuy.Visible = Me.config.showBuy
        Me.cmdSell.Visible = Me.config.showSell

        Me.cmdSMS.Visible = Me.config.showSms
        Me.cmdMail.Visible = Me.config.showMail
        Me.cmdSound.Visible = Me.config.showSound


        configureType()

    End Sub

    ''' <summary>
    ''' The detail layout is fixed at 149 by 102. The list layout takes its size and close-button
    ''' left from config; buy and sell sit at 169 and 194, which is the 264 panel width minus 95 and
    ''' minus 70.
    ''' </summary>
    Public Sub configureType()
        Select Case Me.type
            Case panelStockItemType.detail

                Me.labTicker.Location = New Point(4, 4)
                Me.labPrice.Location = New Point(69, CInt(0 + 3))
                Me.labChange.Location = New Point(89, CInt(0 + 27))

                Me.Label2.Location = New Point(6, CInt(41 + 39))
                Me.labOpen.Location = New Point(1 + 45, CInt(41 + 39))

                Me.cmdCerrar.Location = New Point(123, 80)

                Me.panCotizacionOnline.Location = New Point(-1, -4)
                Me.panCotizacionOnline.Height = 132
                Me.panCotizacionOnline.Width = 147


                Me.cmdSound.Location = New Point(10, 55)
                Me.cmdSMS.Location = New Point(35, 55)
                Me.cmdMail.Location = New Point(60, 55)
                Me.cmdBuy.Location = New Point(85, 55)
                Me.cmdSell.Location = New Point(110, 55)
                Me.cmdEdit.Location = New Point(10, 80)
                Me.imgCountry.Location = New Point(12, CInt(10 + 15))

                Me.Width = 149
                Me.Height = 102

            Case panelStockItemType.list
                Me.panCotizacionOnline.Location = New Point(0 + 55, 0 - 1)
                Me.panCotizacionOnline.Height = 24
                Me.panCotizacionOnline.Width = 0 + 264


                Me.labTicker.Location = New Point(0 - 1, 1 + 0)
                Me.labPrice.Location = New Point(0 + 90, 0)
                Me.labChange.Location = New Point(0 + 30, 0)

                Me.Label2.Location = New Point(0 + 0, 0 + 41)
                Me.labOpen.Location = New Point(0 + 40, 0 + 41)

                Me.cmdCerrar.Location = New Point(0 + 238, 0 + 3)
                Me.cmdBuy.Location = New Point(Me.panCotizacionOnline.Width - 95, CInt(0 + 3))
                Me.cmdSell.Location = New Point(Me.panCotizacionOnline.Width - 70, CInt(0 + 3))

                Me.imgCountry.Location = New Point(0, 2)

                Me.Width = config.width
                Me.Height = config.height
                ' Overrides the X of the 238 location set above, so config decides where the close
                ' button ends up in list mode.
                Me.cmdCerrar.Left = config.leftClose

        End Select
    End Sub

    ''' <summary>
    ''' This handler and the ones below only raise the matching event with this tile; the host
    ''' performs the action.
    ''' </summary>
    Private Sub buyT(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuy.Click
        RaiseEvent buy(Me)
    End Sub

    Private Sub sellT(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSell.Click
        RaiseEvent sell(Me)
    End Sub


    Private Sub editT(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        RaiseEvent edit(Me)
    End Sub

    Private Sub toogleSMS(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSMS.Click
        RaiseEvent sms(Me)
    End Sub

    Private Sub toogleMail(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMail.Click
        RaiseEvent mail(Me)
    End Sub


    Private Sub toogleSound(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSound.Click
        RaiseEvent sound(Me)
    End Sub

    Private Sub panelStocksItemUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
