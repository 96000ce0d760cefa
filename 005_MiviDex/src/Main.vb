' Runs the main quote window: on load it checks a remote version string, opens an assistant
' window, lays out the form from a Config and fills a quotes panel with five fixed tickers fed by
' a monitor object, then places an icon in the notification area. The whole layout is recomputed
' by the Config overload of _newConfig, which the F1–F4 keys, the tray menu entries and the guided
' demo all reach by building a Config from a number. The tray icon, the close button and F5 only
' hide or show the form; the application ends through End in _quitMe or in the version check. The
' guided demo runs on a worker thread and changes the form only through Invoke with the delegates
' declared near the end.
Imports SelbeNorUserControls
Imports SelbeNorUserControls.panelStocksItemUC
Imports SelbeNorUserControls.panelStocksUC
Imports PrileLia.nortavikHttpDataUtils
Imports MelmeNia
Imports BrateBex
Imports System.Threading

Public Class Main

#Region "Atributos"

    ''' <summary>
    ''' Compared with the string fetched in _checkVersion; a match lets start-up continue.
    ''' </summary>
    Private _dataServerDate = "SelbeNor"
    ''' <summary>
    ''' Declared WithEvents so the DoubleClick and MouseClick handlers below attach when the
    ''' constructor assigns it.
    ''' </summary>
    Private WithEvents _trayIcon As NotifyIcon
    Private WithEvents panel As panelStocksUC
    ''' <summary>
    ''' Created once in the constructor and never reassigned, so the settings dialog always loads
    ''' this Config and not the one most recently applied.
    ''' </summary>
    Private _config As Config
    Private _status As String = String.Empty
    ''' <summary>
    ''' Drag state shared by the form and header mouse handlers: the flag is set on press and
    ''' cleared on release, and the coordinates hold the press point.
    ''' </summary>
    Private _mouseDown As Boolean
    Private _moveX As Integer
    Private _moveY As Integer
    ''' <summary>
    ''' Replaced by a new assistant window on each call to _createAsistente or _startSimulation;
    ''' worker threads call its messages through this field.
    ''' </summary>
    Private cNortavikAsistente As SelbeNorUserControls.SelbeNorAsistente

#End Region

#Region "constructors"

    ''' <summary>
    ''' The tray icon, panel and Config are built before InitializeComponent so they exist when the
    ''' Load handler uses them.
    ''' </summary>
    Public Sub New()
        _trayIcon = New NotifyIcon
        panel = New panelStocksUC

        _config = New Config()

        Me.InitializeComponent()

    End Sub

    Private Sub _keyUpEvent(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp


        ' F1 to F7 have key values 112 to 118, so subtracting 111 gives 1 to 7; for example F3
        ' gives 3 and F6 gives 6. The integer binds to the String overload of _newConfig.
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.F2 Or e.KeyCode = Keys.F3 Or e.KeyCode = Keys.F4 Or e.KeyCode = Keys.F5 Or e.KeyCode = Keys.F6 Or e.KeyCode = Keys.F7 Then
            Call _newConfig(e.KeyValue - 111)
        End If

    End Sub

    Public Sub setNewConfig(_conf As Config)

        Call _newConfig(_conf)

    End Sub

    ''' <summary>
    ''' Dispatches a numeric code: 1 to 4 apply a preset Config, 5 hides the form, 6 opens the
    ''' settings dialog and 7 starts the guided demo. Non-numeric text and numbers above 7 do
    ''' nothing.
    ''' </summary>
    Private Sub _newConfig(val As String)

        If IsNumeric(val) Then

            If CInt(val) < 5 Then
                ' The numeric text goes straight to the Config constructor, the same way the menu
                ' handlers pass integers 1 to 4.
                Dim _newConf As New Config(val)

                Call _newConfig(_newConf)
            Else

                If CInt(val) = 5 Then 'ESCONDER MONITOR
                    Me.Hide()
                End If

                If CInt(val) = 6 Then
                    Call _configTray()
                End If

                If CInt(val) = 7 Then   'NUEVO ASISTENTE
                    Call _startSimulation()

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' The order matters: the version check may end the process before anything is shown, the
    ''' layout runs before the tray panel is made visible, and the monitor is assigned to the panel
    ''' before tickers are added and monitoring starts.
    ''' </summary>
    Private Sub _Initialize(sender As Object, e As EventArgs) Handles Me.Load

        Call _checkVersion()

        Call _createAsistente()

        Call _newConfig(_config)

        ' Hides all three content panels, so only the quotes tray panel is visible after the next
        ' step.
        Call _hidePanels()

        panTray.Visible = True

        ' The icon file is read from the application's base folder; a missing file makes the Icon
        ' constructor throw during Load.
        _trayIcon.Icon = New Icon(AppDomain.CurrentDomain.BaseDirectory & "\traybar.ico")
        _trayIcon.Visible = True

        appGlobals.traderMonitor = New MelmeNia.MelmeNia()
        panel.monitor = appGlobals.traderMonitor

        ' Item options for every ticker: buy and sell icons are on, mail, SMS and sound are off.
        Dim _cfg As New panelStocksItemConfig
        _cfg.showBuy = True
        _cfg.showMail = False
        _cfg.showSell = True
        _cfg.showSms = False
        _cfg.showSound = False
        panel.configItem = _cfg

        panel.addTicker("EUR/USD")
        panel.addTicker("BBVA.MC")
        panel.addTicker("GOOG")
        panel.addTicker("^GDAXI")
        panel.addTicker("^STOXX50E")

        appGlobals.traderMonitor.startMonitor()

        panTray.Controls.Add(panel)

        Dim _mtr As New Monitor
        ' Shows the default instance of the Monitor form, not the instance created on the previous
        ' line.
        My.Forms.Monitor.Show()

    End Sub

    ''' <summary>
    ''' Returns True when the fetched text equals the stored value or is empty; for any other text
    ''' it shows a message, opens the download page and ends the application with End, so it never
    ''' returns False.
    ''' </summary>
    Private Function _checkVersion() As Boolean

        Dim lastVersion = getWeb("http://updates.example/version.php")

        If lastVersion = _dataServerDate Then
            Return True
        End If

        If lastVersion = String.Empty Then
            Return True
        End If

        MsgBox("Actualice sus datos", MsgBoxStyle.OkOnly)

        System.Diagnostics.Process.Start("http://updates.example/download", "ubicacion del inicio")

        End

    End Function

    ''' <summary>
    ''' Raised by the panel for an item; a clone is placed in its own small desktop window, so the
    ''' original stays in the panel.
    ''' </summary>
    Private Sub addTickerOnDesktop(i As panelStocksItemUC) Handles panel.showItem

        Dim _mw As New desktopTicker()

        _mw.setControl(i.clone)

        _mw.Show()

        ' The window is 24 pixels high and placed at 100,100 from the top left of the screen.
        _mw.ShowInTaskbar = False
        _mw.Height = 24

        _mw.Top = 100
        _mw.Left = 100

    End Sub

    ''' <summary>
    ''' Buy and sell open the same modal Order dialog, configured from the clicked item.
    ''' </summary>
    Private Sub showBuy(i As panelStocksItemUC) Handles panel.buy

        Dim _bi As New Order

        _bi.configureOrder(i)

        _bi.ShowDialog()

    End Sub

    Private Sub showsell(i As panelStocksItemUC) Handles panel.sell

        Dim _bi As New Order

        _bi.configureOrder(i)

        _bi.ShowDialog()

    End Sub

    ''' <summary>
    ''' Recomputes the whole window from a Config. The three color settings are "r,g,b" text, so
    ''' "30,30,30" splits into three parts that convert to the FromArgb arguments; fewer than three
    ''' parts throws.
    ''' </summary>
    Private Sub _newConfig(_conf As Config)

        panel.enabledSearch = False


        labTitle.Text = _conf.labTitle

        panel.colsPerRow = _conf.colsPerRow

        ' Type 0 selects items with a dialog; any other value selects items without one.
        panel.type = IIf(_conf.type = 0, panelStockItemType.itemWithDialog, panelStockItemType.itemWithoutDialog)

        Dim _backColor As String() = _conf.backColor.Split(",")
        Dim _newsColor As String() = _conf.newsColor.Split(",")
        Dim _header As String() = _conf.header.Split(",")

        Me.BackColor = Color.FromArgb(_backColor(0), _backColor(1), _backColor(2))

        panNews.BackColor = Color.FromArgb(_newsColor(0), _newsColor(1), _newsColor(2))

        panHeader.BackColor = Color.FromArgb(_header(0), _header(1), _header(2))

        panLeft.BackColor = panHeader.BackColor

        panRight.BackColor = panHeader.BackColor

        panBottom.BackColor = panHeader.BackColor

        panel.operationVisible = False

        cmdDelete.BackColor = Color.FromArgb(_header(0), _header(1), _header(2))

        picLogo.Image = Image.FromFile(_conf.pathImage)

        Me.Width = _conf.width

        Me.Height = _conf.height

        ' Right-aligns the three header buttons with one pixel between them: with width 300 and
        ' button width 20, delete sits at 279, move at 258 and config at 237.
        cmdDelete.Left = _conf.width() - 1 - cmdDelete.Width

        cmdMove.Left = _conf.width - 2 - (cmdDelete.Width * 2)

        cmdConfig.Left = _conf.width - 3 - (cmdDelete.Width * 3)

        panTray.Width = Me.Width - (_conf.borderWidth * 2)

        ' The content height loses the border, 15 pixels for an active header and 120 for the
        ' logo: a height of 400 with border 5, header and logo gives 260.
        panTray.Height = Me.Height - _conf.borderWidth - IIf(_conf.headerActive, 15, 0) - IIf(_conf.logo, 120, 0)

        panel.Width = panTray.Width

        panel.height = panTray.Height

        panel.showHeader = IIf(_conf.headerSize = 0, False, True)

        panel.panStocks.Width = panel.Width

        panNews.Left = _conf.borderWidth

        panPortfolio.Left = _conf.borderWidth

        panTray.Left = _conf.borderWidth

        ' Content starts below the header when it is active; otherwise it starts 22 pixels down
        ' when there is no border and the panel type is 0. The border width is added in both
        ' cases.
        panNews.Top = IIf(_conf.headerActive, panHeader.Height, IIf(_conf.borderWidth = 0 And panel.type = 0, 22, 0)) + _conf.borderWidth

        panPortfolio.Top = IIf(_conf.headerActive, panHeader.Height, IIf(_conf.borderWidth = 0 And panel.type = 0, 22, 0)) + _conf.borderWidth

        panTray.Top = IIf(_conf.headerActive, panHeader.Height, IIf(_conf.borderWidth = 0 And panel.type = 0, 22, 0)) + _conf.borderWidth

        panHeader.Visible = _conf.headerActive

        panNews.Width = panel.Width

        panNews.Height = panel.height

        panPortfolio.Width = panel.Width

        panPortfolio.Height = panel.height

        panBottom.Top = Me.Height - panBottom.Height

        panLeft.Left = 0

        panRight.Left = Me.Width - panRight.Width

        ' The logo sits 30 pixels above the bottom edge, and the three counter panels sit 40
        ' pixels below the logo's top.
        picLogo.Top = Me.Height - picLogo.Height - 30

        panNewsCount.Top = picLogo.Top + 40

        panPortfolioCount.Top = picLogo.Top + 40

        panIndicadoresCount.Top = picLogo.Top + 40

        picLogo.Visible = _conf.logo

        panNewsCount.Visible = False

        panPortfolioCount.Visible = False

        panIndicadoresCount.Visible = False

        panNewsCount.Left = _conf.borderWidth

        panPortfolioCount.Left = 50 + _conf.borderWidth

        panIndicadoresCount.Left = 95 + _conf.borderWidth

        picLogo.Left = Me.Width - picLogo.Width - _conf.borderWidth + 1

        Me.TopMost = IIf(_conf.alwaysOnTop = 0, False, True)

        Dim _screen_width As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim _screen_height As Integer = Screen.PrimaryScreen.Bounds.Height

        ' Docks the window to a corner of the primary screen; the bottom position leaves 35 pixels
        ' below the window.
        If _conf.tray_position_top Then
            Me.Top = 0
        Else
            Me.Top = _screen_height - Me.Height - 35
        End If

        If _conf.tray_position_right Then
            Me.Left = _screen_width - Me.Width
        Else
            Me.Left = 0
        End If

        panLeft.Visible = _conf.panelLeftRightBottomVisible

        panRight.Visible = _conf.panelLeftRightBottomVisible

        panBottom.Visible = _conf.panelLeftRightBottomVisible

        panel.panStocks.AutoScroll = _conf.panelAutoScroll

        ' Redraws after every size and option is set, so the panel lays out with the new values.
        panel.reDraw()


    End Sub

    Private Sub SetIconToTrayContextMenu(sender As Object, e As EventArgs) Handles _trayIcon.DoubleClick

        Me.Show()

        Me.Activate()

    End Sub

    Private Sub _trayIconClicked(sender As Object, e As MouseEventArgs) Handles _trayIcon.MouseClick

        ' A new context menu is built on every right click. The parameterless handlers fit the
        ' menu's event handler type through Visual Basic's relaxed delegate conversion.
        If e.Button = Windows.Forms.MouseButtons.Right Then

            If Not Me.Visible Then
                Me.Show()
            End If

            Dim _menuEmergente As New ContextMenu()


            ' "Lanzar monitor" and "Activar" both open the tutorial page.
            _menuEmergente.MenuItems.Add("Lanzar monitor", AddressOf _show_tutorial)
            _menuEmergente.MenuItems.Add("Selbenor y redes sociales", AddressOf _open_about)

            _menuEmergente.MenuItems.Add("-")

            _menuEmergente.MenuItems.Add("Activar", AddressOf _show_tutorial)

            _menuEmergente.MenuItems.Add("Blogger", AddressOf _startSimulation)

            _menuEmergente.MenuItems.Add("-")

            _menuEmergente.MenuItems.Add("Portfolio", AddressOf _show_portfolio)

            _menuEmergente.MenuItems.Add("-")
            ' Each of these four entries applies one preset Config, numbered 2, 1, 3 and 4 in menu
            ' order.
            _menuEmergente.MenuItems.Add("Tutorial", AddressOf _newAsistente2)

            _menuEmergente.MenuItems.Add("Configuración", AddressOf _newAsistente)

            _menuEmergente.MenuItems.Add("Asistente", AddressOf _newAsistente3)

            _menuEmergente.MenuItems.Add("Espacio de trabajo", AddressOf _newAsistente4)
            _menuEmergente.MenuItems.Add("-")

            _menuEmergente.MenuItems.Add("Salir", AddressOf _quitMe)

            Dim _width As Integer = Screen.PrimaryScreen.Bounds.Width
            Dim _height As Integer = Screen.PrimaryScreen.Bounds.Height

            ' The menu position comes from the primary screen size: 150 pixels left of its right
            ' edge and 40 above its bottom.
            Dim _pos As New Point(_width - 150, _height - 40)

            _menuEmergente.Show(Me, _pos)

        End If

    End Sub

    Private Sub _open_about()

        Dim _fb As New feedbackUC
        _fb.ShowDialog()

    End Sub

    Private Sub _show_portfolio()

        Dim _port As New miPortfolio
        _port.ShowDialog()

    End Sub

    Private Sub _newAsistente2()

        Dim _conf As New Config(2)

        Call _newConfig(_conf)

    End Sub

    Private Sub _newAsistente()

        Dim _conf As New Config(1)

        Call _newConfig(_conf)

    End Sub

    Private Sub _newAsistente3()

        Dim _conf As New Config(3)

        Call _newConfig(_conf)

    End Sub

    Private Sub _newAsistente4()

        Dim _conf As New Config(4)

        Call _newConfig(_conf)

    End Sub

    Private Sub _show_tutorial()

        System.Diagnostics.Process.Start("https://tutorial.example/channel")

    End Sub

    ''' <summary>
    ''' Hides and disposes the tray icon before End, so the notification area holds no icon after
    ''' the process ends; End skips the form's closing events.
    ''' </summary>
    Private Sub _quitMe()

        _trayIcon.Visible = False
        _trayIcon.Dispose()
        _trayIcon = Nothing

        End

    End Sub

#End Region


#Region "movement"

    ''' <summary>
    ''' Stores the press point within the form; while the button is held, each move shifts the form
    ''' by how far the pointer has left that point.
    ''' </summary>
    Private Sub _startMoveTray(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        _mouseDown = True
        _moveX = e.Location.X
        _moveY = e.Location.Y
    End Sub

    Private Sub _mouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove

        If _mouseDown Then

            ' Example: pressed at 10,5 with the pointer now at 14,5 gives Left plus 4 and Top
            ' unchanged. Each axis is applied only when it stays non-negative, so the window
            ' cannot be dragged past the top or left screen edge.
            Dim iTop As Integer = Me.Top + e.Location.Y - _moveY
            Dim iLeft As Integer = Me.Left + e.Location.X - _moveX

            If iLeft >= 0 Then Me.Left = iLeft
            If iTop >= 0 Then Me.Top = iTop

        End If

    End Sub

    Private Sub _stopMoveTray(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        _mouseDown = False
    End Sub

    ''' <summary>
    ''' Same drag logic for the header; both press and move use header coordinates here, so the
    ''' offsets stay consistent.
    ''' </summary>
    Private Sub startMoveTray(sender As Object, e As MouseEventArgs) Handles panHeader.MouseDown
        _mouseDown = True
        _moveX = e.Location.X
        _moveY = e.Location.Y
    End Sub

    Private Sub mouseMoveTray(sender As Object, e As MouseEventArgs) Handles panHeader.MouseMove

        If _mouseDown Then

            Dim iTop As Integer = Me.Top + e.Location.Y - _moveY
            Dim iLeft As Integer = Me.Left + e.Location.X - _moveX

            If iLeft >= 0 Then Me.Left = iLeft
            If iTop >= 0 Then Me.Top = iTop

        End If

    End Sub

    Private Sub stopMoveTray(sender As Object, e As MouseEventArgs) Handles panHeader.MouseUp
        _mouseDown = False
    End Sub
#End Region

#Region "Menu-panel"


    ''' <summary>
    ''' Only hides the form; the tray icon keeps the application running and can show it again.
    ''' </summary>
    Private Sub _closeMonitor(sender As Object, e As EventArgs) Handles cmdDelete.Click

        Me.Hide()

    End Sub

    Private Sub _showMainPanel(sender As Object, e As EventArgs) Handles panNewsCount.Click

        Call _hidePanels()

        panNews.Visible = True

    End Sub

    ''' <summary>
    ''' Each panel-switch handler calls this first and then shows one panel, so only one of the
    ''' three content panels is visible at a time.
    ''' </summary>
    Private Sub _hidePanels()

        panNews.Visible = False

        panPortfolio.Visible = False

        panTray.Visible = False

    End Sub

    Private Sub _showPortfolioPanel(sender As Object, e As EventArgs) Handles panPortfolioCount.Click
        Call _hidePanels()

        panPortfolio.Visible = True

    End Sub

    Private Sub _showIndicadores(sender As Object, e As EventArgs) Handles panIndicadoresCount.Click

        Call _hidePanels()

        panTray.Visible = True

    End Sub

    Private Sub _showPortfolioPicture(sender As Object, e As EventArgs) Handles picPortfolio.Click

        Call _hidePanels()

        panPortfolio.Visible = True

    End Sub

    Private Sub _showTray(sender As Object, e As EventArgs) Handles picIndicadores.Click

        Call _hidePanels()

        panTray.Visible = True
    End Sub

    Private Sub _showNewsPanel(sender As Object, e As EventArgs) Handles picNoticias.Click

        Call _hidePanels()

        panNews.Visible = True


    End Sub

    Private Sub _newsPaint(sender As Object, e As PaintEventArgs) Handles panNews.Paint

    End Sub

    Private Sub cmdConfig_Click(sender As Object, e As EventArgs) Handles cmdConfig.Click

        Call _configTray()

    End Sub
    ''' <summary>
    ''' Opens the settings dialog modally with the Config field created in the constructor.
    ''' </summary>
    Private Sub _configTray()

        Dim _cfTry As New ConfigTray

        _cfTry.loadConfig(_config)

        _cfTry.ShowDialog()

    End Sub
    'Asistente virtual

    Private Sub _startSimulation()

        ' A fresh assistant window is created for each demo run, replacing the one the field held
        ' before.
        cNortavikAsistente = New SelbeNorUserControls.SelbeNorAsistente

        cNortavikAsistente.Show()

        cNortavikAsistente.setMessage("Bienvenidos al simulador Nortavik.")

        Dim simulationThread As New Threading.Thread(AddressOf _simulation)

        simulationThread.Name = "asdadda"

        simulationThread.Start()


    End Sub

    ''' <summary>
    ''' Shows the start-up assistant; its hint is shown and hidden on a separate thread so Load does
    ''' not wait the six seconds.
    ''' </summary>
    Private Sub _createAsistente()

        cNortavikAsistente = New SelbeNorUserControls.SelbeNorAsistente

        cNortavikAsistente.Show()

        Dim assistantThread As New Threading.Thread(AddressOf _llamadaTh)

        assistantThread.Name = "asdadda"

        assistantThread.Start()

    End Sub

    Private Sub _llamadaTh()


        cNortavikAsistente.setMessage("Recuerde que puede acceder al escritorio, pinchando sobre el Icono de Nortavik en la parte inferior.")

        Thread.Sleep(6000)

        cNortavikAsistente.hideMessage()

        Thread.CurrentThread.Abort()

    End Sub

    ''' <summary>
    ''' Signatures used with Invoke so the demo thread can run form and window changes on the thread
    ''' that owns the form.
    ''' </summary>
    Public Delegate Sub cambiarPosiciones(ByVal itemST As Object, x As Integer, y As Integer)
    Public Delegate Sub hidePanelHandle()

    Public Delegate Sub setTicker(item As Object)

    ''' <summary>
    ''' Clones the first item in the panel's stock container, so at least one ticker must have been
    ''' added; the calls on the Object parameter are late-bound desktopTicker members.
    ''' </summary>
    Private Sub setNewTicker(ByVal _item As Object)

        Dim _panelStock As panelStocksItemUC = CType(panel.panStocks.Controls.Item(0), panelStocksItemUC)

        _item.setControl(_panelStock.clone)
        _item.desktopMode()

        _item.showTitle = False
        _item.Height = 24
        _item.Top = 100
        _item.Left = 100


    End Sub

    ''' <summary>
    ''' Shifts the control by the given horizontal and vertical steps, in pixels.
    ''' </summary>
    Private Sub moverPosiciones(ByVal item As Object, de As Integer, al As Integer)

        item.Left = item.Left + de
        item.Top = item.Top + al

    End Sub

    ''' <summary>
    ''' Runs on a worker thread: messages and sleeps pace the demo, and every change to the form,
    ''' such as each preset Config or hiding and showing it, goes through Invoke.
    ''' </summary>
    Public Sub _simulation()

        cNortavikAsistente.setMessage("1) Muestra todas las cotizaciones globales directamente en tu escritorio")

        Thread.Sleep(5000)

        cNortavikAsistente.setMessage("2) Crea como máximo 2 alertas (próxima versión ilimitadas), para recibir avisos por cualquier variación en los precios.")

        Thread.Sleep(5000)

        cNortavikAsistente.setMessage("GRATUITO!!!")

        Thread.Sleep(2000)

        Invoke(New hidePanelHandle(AddressOf _newAsistente2))

        cNortavikAsistente.hideMessage()

        Thread.Sleep(3000)

        cNortavikAsistente.setMessage("3) Para crear alertas pasaremos el cursor por encima de los índices y nos aparecerán los iconos de sonido/email y compra/venta.")

        Thread.Sleep(2000)

        Invoke(New hidePanelHandle(AddressOf _newAsistente3))

        Thread.Sleep(3000)

        cNortavikAsistente.setMessage("")

        Thread.Sleep(1000)

        Invoke(New hidePanelHandle(AddressOf _newAsistente4))

        Thread.Sleep(2000)

        Invoke(New hidePanelHandle(AddressOf _newAsistente))

        Thread.Sleep(2000)

        Invoke(New hidePanelHandle(AddressOf _newAsistente3))

        Thread.Sleep(2000)

        cNortavikAsistente.setMessage("OPCIONES PREMIUM!! ")

        Thread.Sleep(5000)

        cNortavikAsistente.setMessage("4) Para añadir cotizaciones en tu escritorio de forma individual debemos hacer click en el icono superior derecho de cada una.")

        Thread.Sleep(5000)

        ' Created on the worker thread; it is set up through Invoke with setNewTicker and then
        ' moved through Invoke.
        Dim _tk As New desktopTicker

        'insertamos nuevo ticker fuera del Panel de cotizaciones, para que sea visible en toda la pantalla
        Invoke(New setTicker(AddressOf setNewTicker), _tk)

        cNortavikAsistente.setMessage("")

        Thread.Sleep(5000)

        Dim _mover As New cambiarPosiciones(AddressOf moverPosiciones)

        Dim icont As Integer = 0

        ' Each loop runs 51 times, at about 10 milliseconds a step. This one and the next move the
        ' ticker 102 pixels down in total and back to its starting left edge, from a Top of 100 to
        ' 202.
        While icont <= 50

            Invoke(_mover, _tk, 1, 1)
            Thread.Sleep(10)

            icont = icont + 1

        End While

        icont = 0

        While icont <= 50

            Invoke(_mover, _tk, -1, 1)
            Thread.Sleep(10)

            icont = icont + 1

        End While

        cNortavikAsistente.setMessage("5) Para cerrar la ventana de monitor de cotizaciones pulsa sobre la X, el programa seguira funcionando en segundo plano, para acceder a la ventana, pulsa sobre el icono de Nortavik en la parte inferior.")

        Thread.Sleep(5000)

        ' The form is hidden while the ticker slides 301 more pixels down, from a Top of 202 to
        ' 503.
        Invoke(New hidePanelHandle(AddressOf ocultarPanelTray))

        icont = 0

        While icont <= 300

            Invoke(_mover, _tk, 0, 1)
            Thread.Sleep(10)

            icont = icont + 1

        End While

        cNortavikAsistente.setMessage("OS ESPERO adentrar en el mundo de la inversión financiera a través de nortavik.")

        Thread.Sleep(5000)

        ' Shows the form again before the closing messages, and the demo ends by applying preset
        ' 1.
        Invoke(New hidePanelHandle(AddressOf Me.Show))

        cNortavikAsistente.hideMessage()

        Thread.Sleep(2000)

        'Despedida "los resultados son evidentes"

        cNortavikAsistente.setMessage("Una vez probado, tú y sólo tú podrás apreciar las MEJORAS ")

        Thread.Sleep(5000)

        cNortavikAsistente.setMessage("que aportan estos datos en tus inversiones, con esto no te garantizamos ser rico, pero esta información hará que minimices tus riesgos, que invirtamos con la misma, o mas información que los Brokers, pues con esta forma sencilla y realista invertimos todos los traders de Nortavik. ")

        Thread.Sleep(3000)

        cNortavikAsistente.hideMessage()

        Invoke(New hidePanelHandle(AddressOf _newAsistente))

        Thread.CurrentThread.Abort()


    End Sub

    Private Sub ocultarPanelTray()

        Me.Hide()

    End Sub

#End Region

    Dim WithEvents pr As New Printing.PrintDocument()

End Class
