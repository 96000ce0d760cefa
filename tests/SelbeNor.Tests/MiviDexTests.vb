Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports DortaRio
Imports RenveDex
Imports SelbeNorUserControls
Imports MiviDex

' MiviDex's Main started as the program starts it, in an AppDomain of its own per test (unloading it
' ends the threads the code never stops: the news poller's loop, the portfolio rows' refresh).
' Input: the web stand-in's files ($SELBENOR_WEB_DATA), rows through the SQL stand-in, the files
' next to the exe (TickerList.txt, Portfolio.xml, alertas); quotes handed to the running monitor.
Public Class MiviDexTests
    ''' <summary>
    ''' Every path is built as Dir &amp; "name", not with Path.Combine, so this relies on
    ''' BaseDirectory ending in a directory separator.
    ''' </summary>
    Private Shared ReadOnly Dir As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' Read once per domain. Tests build files under it with Path.Combine, which throws
    ''' ArgumentNullException if the variable is unset.
    ''' </summary>
    Private Shared ReadOnly Web As String = Environment.GetEnvironmentVariable("SELBENOR_WEB_DATA")
    ''' <summary>
    ''' Public and non-public instance members only, so Run and the GetField calls reach private
    ''' handlers and fields. Static scenarios are not matched, which is why Enter passes its own
    ''' flags.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ' Calls a member the program reaches through an event (handlers, protected On... raisers).
    Private Shared Function Run(o As Object, name As String, ParamArray args() As Object) As Object
        ' A name with no match makes GetMethod return Nothing and the call fail with
        ' NullReferenceException. Anything the target throws arrives wrapped in
        ' TargetInvocationException.
        Return o.GetType().GetMethod(name, Flags).Invoke(o, args)
    End Function

    Private Shared Function Open(Of T As Form)() As T
        ' The last T in OpenForms order, so a form of the same type opened later wins. Nothing
        ' when no T is open.
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    ' Runs show (which opens a T with ShowDialog); once T is up, look reads it and T is closed.
    Private Shared Function Modal(Of T As Form)(show As Action, look As Func(Of T, Object)) As Object
        ' Both are captured by the tick handler and read only after show returns. The exception is
        ' carried out instead of being thrown inside the tick, where it would surface in the
        ' dialog's message loop rather than in the test.
        Dim result As Object = Nothing, err As Exception = Nothing
        ' A WinForms timer ticks on this thread's message loop, which ShowDialog's modal loop
        ' keeps pumping, so the handler reaches the dialog while show is still blocked.
        Dim tm As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler tm.Tick, Sub()
                                Dim frm As T = Open(Of T)()
                                ' Ticks that come before the dialog exists or is shown do nothing,
                                ' and polling continues.
                                If frm Is Nothing OrElse Not frm.Visible Then Return
                                ' Stopped before look runs, so a look that pumps messages or waits
                                ' is not re-entered by later ticks.
                                tm.Stop()
                                Try
                                    result = look(frm)
                                Catch ex As Exception
                                    err = ex
                                End Try
                                ' Closing the modal form ends ShowDialog, so show returns. This
                                ' also happens when look failed.
                                frm.Close()
                            End Sub
        tm.Start()
        show()
        ' Stopped again for the case where show returned without a T ever becoming visible, so the
        ' timer cannot fire later.
        tm.Stop()
        ' A failure inside look surfaces here, on the test's own call path.
        If err IsNot Nothing Then Throw err
        Return result
    End Function

    Private Shared Sub InDomain(scenario As String)
        ' The new domain copies the current setup, so it has the same base directory and
        ' configuration and loads the program's assemblies from the same folder.
        Dim d As AppDomain = AppDomain.CreateDomain("MiviDex", Nothing, AppDomain.CurrentDomain.SetupInformation)
        ' DoCallBack passes no arguments, so the scenario name crosses the boundary as domain
        ' data, and Enter reads it back with GetData.
        d.SetData("scenario", scenario)
        Try
            ' Enter is Shared, so the callback runs inside d. Whatever escapes it must serialize
            ' to cross back, which is why Enter rethrows a plain Exception.
            d.DoCallBack(AddressOf Enter)
        Finally
            ' Unloaded whether the scenario passed or failed, so each test gets fresh appGlobals
            ' and open forms, and the program's endless threads go with the domain.
            AppDomain.Unload(d)
        End Try
    End Sub

    ' Runs the scenario in the new domain; its failure comes back as a plain (serializable) exception.
    ' The tiles' price loops end first (one still running when its tile is gone throws on its thread).
    Private Shared Sub Enter()
        Try
            ' Scenarios are found by name among non-public static methods, so each must be Private
            ' Shared with no parameters.
            GetType(MiviDexTests).GetMethod(AppDomain.CurrentDomain.GetData("scenario"), BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
        Catch ex As TargetInvocationException
            ' Only the text survives: ToString carries the inner exception's type, message and
            ' stack. Exceptions of other types, such as a missing scenario name, propagate
            ' unchanged.
            Throw New Exception(ex.InnerException.ToString())
        Finally
            ' ToList snapshots OpenForms so the collection cannot change under the loop while
            ' tiles end.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                ' Find searches the whole control tree for both panel names, but only tiles that
                ' are direct children of those panels are taken.
                For Each t In f.Controls.Find("panTicker", True).Concat(f.Controls.Find("panStocks", True)).SelectMany(Function(c) c.Controls.OfType(Of panelStocksItemUC))
                    t.endTicker()
                Next
            Next
            ' A condition that never holds turns this into a plain wait of up to 3500, giving the
            ' ended loops time to stop before Unload.
            Pump(Function() False, 3500)
        End Try
    End Sub

    Private Shared Function Start() As Main
        ' Appends the two extra tickers only when "|OPC1," is absent. Since every test shares the
        ' output folder, repeated starts leave a single copy.
        If Not File.ReadAllText(Dir & "TickerList.txt").Contains("|OPC1,") Then File.AppendAllText(Dir & "TickerList.txt", "|SAN.MC,11;|OPC1,13;")
        Dim m As New Main
        m.Show()
        ' Lets the messages queued by Show run before any scenario inspects the window.
        Application.DoEvents()
        Return m
    End Function

    Private Shared Function Stocks(m As Main) As panelStocksUC
        ' First throws InvalidOperationException if panTray holds no panelStocksUC.
        Return F(Of Panel)(m, "panTray").Controls.OfType(Of panelStocksUC)().First()
    End Function

    Private Shared Function Tiles(m As Main) As List(Of panelStocksItemUC)
        ' Follows the Controls collection order; scenarios index by position, e.g. Tiles(m)(2) is
        ' GOOG in the start layout.
        Return F(Of Panel)(m, "panStocks").Controls.OfType(Of panelStocksItemUC)().ToList()
    End Function

    Private Shared Sub Quote(ticker As String, price As Double)
        ' The price fills the first three arguments and the remaining values are the same for
        ' every quote. Scenarios then wait for a tile or the portfolio to show it.
        appGlobals.traderMonitor.getStock(ticker).AutomatedTradingMonitorAddReturn(New stockReturn(price, price, price, 0, 0, Now, 100, 1.5))
    End Sub

    ' The program in a process of its own through a small launcher that dismisses message boxes and,
    ' given "salir", calls the tray menu's Salir once the window is up. Returns the browser log.
    Private Shared Function RunProgram(ParamArray args() As String) As String
        Dim launcher As String = Dir & "MiviDexRun.exe"
        ' Compiled once and cached beside the tests: while MiviDexRun.exe exists, an edited source
        ' here is not recompiled.
        If Not File.Exists(launcher) Then
            Dim options As New CodeDom.Compiler.CompilerParameters({"System.dll", "System.Windows.Forms.dll"}, launcher) With {.GenerateExecutable = True}
            ' A compile error fails the test here. On each tick the launcher first closes a
            ' MessageBoxForm; with any argument at all, not only "salir", it calls _quitMe on a
            ' visible Main. ExecuteAssembly runs MiviDex.exe on the launcher's STA thread, whose
            ' message loop drives the timer.
            Assert.False(New Microsoft.CSharp.CSharpCodeProvider().CompileAssemblyFromSource(options,
                "using System; using System.Windows.Forms; class P { [STAThread] static void Main(string[] a) { var t = new Timer { Interval = 500 };" &
                " t.Tick += (s, e) => { foreach (Form f in Application.OpenForms) { if (f.GetType().Name == ""MessageBoxForm"") { f.Close(); return; }" &
                " if (a.Length > 0 && f.GetType().Name == ""Main"" && f.Visible) { f.GetType().GetMethod(""_quitMe"", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(f, null); return; } } };" &
                " t.Start(); AppDomain.CurrentDomain.ExecuteAssembly(AppDomain.CurrentDomain.BaseDirectory + ""MiviDex.exe""); } }").Errors.HasErrors)
        End If
        ' GetTempFileName creates the file empty, so the result is "" if nothing is logged.
        Dim log As String = Path.GetTempFileName()
        ' Arguments are joined with spaces and not quoted, so an argument containing a space would
        ' reach the launcher split.
        Dim info As New ProcessStartInfo("mono", """" & launcher & """ " & String.Join(" ", args)) With {.UseShellExecute = False}
        ' Programs in stubs/bin take precedence over same-named ones on PATH. The ':' separator is
        ' the Unix one.
        info.EnvironmentVariables("PATH") = Path.GetFullPath(Dir & "../../../../stubs/bin") & ":" & Environment.GetEnvironmentVariable("PATH")
        ' The child gets the log path through SELBENOR_BROWSER_LOG; the file read afterwards is
        ' what RunProgram returns.
        info.EnvironmentVariables("SELBENOR_BROWSER_LOG") = log
        Dim p As Process = Process.Start(info)
        Dim ended As Boolean = p.WaitForExit(90000)
        ' Killed before the assertion, so a hung program does not outlive the failed test.
        If Not ended Then p.Kill()
        Assert.True(ended)
        Return File.ReadAllText(log)
    End Function

    <Fact>
    Public Sub StartChecksTheVersionThenShowsTheStartLayoutTickersMonitorAndAssistant()
        Dim version As String = Path.Combine(Web, "updates.example/version.php")
        Try
            ' An empty answer lets startup go on, which StartScenario depends on.
            File.WriteAllText(version, "")
            InDomain(NameOf(StartScenario))
            ' Another version: the message, the download page, and the program ends.
            File.WriteAllText(version, "2.0")
            Assert.Contains("updates.example/download", RunProgram())
        Finally
            ' StartScenario deletes the version file, so it is written back here with the matching
            ' content for later runs.
            File.WriteAllText(version, "SelbeNor")
        End Try
    End Sub

    Private Shared Sub StartScenario()
        Dim m As Main = Start()
        Assert.Equal({"EUR/USD", "BBVA.MC", "GOOG", "^GDAXI", "^STOXX50E"}, Tiles(m).Select(Function(t) t.ticker))
        Assert.True(appGlobals.traderMonitor.isStarted)
        Assert.Equal(5, appGlobals.traderMonitor.tickersToMonitorize.Count)
        Assert.True(Open(Of MiviDex.Monitor)().Visible)
        ' Mixed values are compared as strings in one array: size, title, logo visibility and
        ' column count.
        Assert.Equal({"325", "452", "SelbeNor", "True", "2"}, {m.Width, m.Height, F(Of Label)(m, "labTitle").Text, F(Of PictureBox)(m, "picLogo").Visible, Stocks(m).colsPerRow}.Select(Function(v) v.ToString()))
        ' Compared as ARGB integers because Color equality also compares names, so FromArgb and a
        ' named color could differ.
        Assert.Equal(Color.FromArgb(254, 141, 3).ToArgb(), m.Controls("panHeader").BackColor.ToArgb())
        Dim asistente As SelbeNorAsistente = Open(Of SelbeNorAsistente)()
        Assert.True(Pump(Function() F(Of Label)(asistente, "labMessage").Text.StartsWith("Recuerde")))
        Assert.True(Pump(Function() Not asistente.Visible))
        ' The same version and no answer go on as the empty answer did.
        Dim version As String = Path.Combine(Web, "updates.example/version.php")
        File.WriteAllText(version, "SelbeNor")
        ' _checkVersion is expected to return True twice: once with the matching version and once
        ' with no file at all.
        Assert.True(Run(m, "_checkVersion"))
        File.Delete(version)
        Assert.True(Run(m, "_checkVersion"))
    End Sub

    <Fact>
    Public Sub LayoutKeysTrayMenuHideShowAndConfigTrayApply()
        InDomain(NameOf(LayoutScenario))
    End Sub

    Private Shared Sub LayoutScenario()
        Dim m As Main = Start()
        ' One string per layout, e.g. F2 gives "650 260 False 4 True True False": width, height,
        ' logo, columns, dialog item type, header, docked at top.
        Dim look = Function() String.Join(" ", m.Width, m.Height, F(Of PictureBox)(m, "picLogo").Visible, Stocks(m).colsPerRow, Stocks(m).type = panelStockItemType.itemWithDialog, Stocks(m).showHeader, m.Top = 0)
        Dim home As String = look()
        ' The fourth entry is the layout captured at start, so F1 and _newAsistente must both
        ' restore it.
        Dim layouts As String() = {"650 260 False 4 True True False", "325 452 True 1 False False False", "800 560 True 5 True True True", home}
        ' Each key is paired with its layout. F1 comes last, so the menu loop below starts again
        ' from the home layout.
        For Each k In {Keys.F2, Keys.F3, Keys.F4, Keys.F1}.Zip(layouts, Function(a, b) {a, b})
            Run(m, "OnKeyUp", New KeyEventArgs(k(0)))
            Assert.Equal(k(1), look())
        Next
        ' The same four layouts reached through the assistant methods must match the ones the keys
        ' give.
        For Each item In {"_newAsistente2", "_newAsistente3", "_newAsistente4", "_newAsistente"}.Zip(layouts, Function(a, b) {a, b})
            Run(m, item(0))
            Assert.Equal(item(1), look())
        Next
        Run(m, "OnKeyUp", New KeyEventArgs(Keys.F5))
        Assert.False(m.Visible)
        ' Invoking the tray handler with a sender and empty args brings back the window that F5
        ' hid.
        Run(m, "SetIconToTrayContextMenu", m, EventArgs.Empty)
        Assert.True(m.Visible)
        ' F6: ConfigTray shows the running layout; Apply gives the window the edited one.
        Dim shown = Modal(Of ConfigTray)(Sub() Run(m, "OnKeyUp", New KeyEventArgs(Keys.F6)),
            Function(c)
                Dim before = {F(Of TextBox)(c, "txtAncho").Text, F(Of TextBox)(c, "txtHeaderColor").Text, F(Of CheckBox)(c, "chkArriba").Checked.ToString()}
                F(Of TextBox)(c, "txtAncho").Text = "400"
                F(Of TextBox)(c, "txtTitulo").Text = "Mis cotizaciones"
                F(Of TextBox)(c, "txtHeaderColor").Text = "10,20,30"
                F(Of CheckBox)(c, "chkArriba").Checked = False
                F(Of Button)(c, "cmdAplicar").PerformClick()
                Return before
            End Function)
        ' The header color is shown as "R,G,B" text, matching panHeader's starting 254,141,3.
        Assert.Equal({"325", "254,141,3", "True"}, shown)
        ' Unchecking chkArriba turns off TopMost.
        Assert.Equal({"400", "Mis cotizaciones", "False"}, {m.Width.ToString(), F(Of Label)(m, "labTitle").Text, m.TopMost.ToString()})
        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), m.Controls("panHeader").BackColor.ToArgb())
    End Sub

    <Fact>
    Public Sub TickerPanelAddsRemovesAndShowsTheMonitorsQuotes()
        InDomain(NameOf(PanelScenario))
    End Sub

    Private Shared Sub PanelScenario()
        Dim m As Main = Start()
        ' Typed in lower case; the tile is expected upper case.
        F(Of TextBox)(Stocks(m), "ticker").Text = "san.mc"
        F(Of Button)(Stocks(m), "cmdAgregar").PerformClick()
        Assert.Equal("SAN.MC", Tiles(m).Last().ticker)
        Quote("SAN.MC", 4.25)
        Assert.True(Pump(Function() F(Of Label)(Tiles(m).Last(), "labPrice").Text = "4.25"))
        ' Closing the first tile removes EUR/USD, and the rest keep their order.
        Run(F(Of Button)(Tiles(m)(0), "cmdCerrar"), "OnClick", EventArgs.Empty)
        Assert.Equal({"BBVA.MC", "GOOG", "^GDAXI", "^STOXX50E", "SAN.MC"}, Tiles(m).Select(Function(t) t.ticker))
    End Sub

    <Fact>
    Public Sub DesktopTickerOpensMovesExpandsAndCloses()
        ' Three BBVA.MC closes are inserted from the test's domain into the same database the
        ' program reads.
        NortavikDataFunctions.ejecucion("INSERT INTO retornos (ticker, fecha, [close], adj_close) VALUES ('BBVA.MC', '2021-03-01', 9, 9), ('BBVA.MC', '2021-03-02', 9.2, 9.2), ('BBVA.MC', '2021-03-03', 9.1, 9.1)")
        InDomain(NameOf(DesktopScenario))
    End Sub

    Private Shared Sub DesktopScenario()
        Dim m As Main = Start()
        ' OPC1 is added, so the loop covers the BBVA.MC tile (index 1) and an option tile (last).
        Stocks(m).addTicker("OPC1")
        Dim parts As New List(Of String)
        For Each t As panelStocksItemUC In {Tiles(m)(1), Tiles(m).Last()}
            Run(t, "OnDoubleClick", EventArgs.Empty)
            Dim tk As desktopTicker = Open(Of desktopTicker)()
            ' A desktop ticker opens at 100,100, collapsed to height 24.
            Assert.Equal({True, 100, 100, 24}, {tk.Visible, tk.Left, tk.Top, tk.Height})
            Dim header As Control = F(Of Panel)(tk, "panHeader")
            Run(header, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Run(header, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 8, 7, 0))
            Run(header, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 8, 7, 0))
            ' Drag delta: from (5,5) to (8,7) is +3,+2, so 100+3=103 and 100+2=102.
            Assert.Equal({103, 102}, {tk.Left, tk.Top})
            Dim tile As Control = F(Of Panel)(tk, "panTicker").Controls(0)
            ' The first double-click adds an info control and grows the ticker; the second removes
            ' it.
            Run(tile, "OnDoubleClick", EventArgs.Empty)
            Dim info As Control = F(Of Panel)(tk, "panInfoObject").Controls(0)
            parts.Add(info.GetType().Name)
            Assert.True(tk.Height > 24)
            ' The volatility picture is checked only for the stock bar.
            If TypeOf info Is SelbeNorUserControlsC.MiviDex.trayBarStock Then Assert.NotNull(F(Of PictureBox)(info, "pic_Volat").Image)
            Run(tile, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(0, F(Of Panel)(tk, "panInfoObject").Controls.Count)
            F(Of Button)(tk, "cmdDelete").PerformClick()
            Assert.False(tk.Visible)
        Next
        ' BBVA.MC's bar comes first, then OPC1's.
        Assert.Equal({"trayBarStock", "trayBarOption"}, parts)
    End Sub

    <Fact>
    Public Sub BuyAndSellOpenTheOrderDialogForTheTileWhoseSimpleOrderBooksIntoThePortfolio()
        InDomain(NameOf(OrderScenario))
    End Sub

    Private Shared Sub OrderScenario()
        ' Starts from the repository's Portfolio.xml. It is copied back at the end, which a
        ' failing assertion skips.
        File.Copy(Dir & "../../../../001_DortaRio/src/Portfolio.xml", Dir & "Portfolio.xml", True)
        Dim m As Main = Start()
        Quote("GOOG", 101.5)
        Assert.True(Pump(Function() Tiles(m)(2).lastPrice = 101.5))
        ' The Sell dialog's title joins the tile's ticker and last price.
        Assert.Equal("GOOG 101.5", Modal(Of Order)(Sub() Run(F(Of Button)(Tiles(m)(2), "cmdSell"), "OnClick", EventArgs.Empty), Function(o) o.Text))
        ' Buy 7 from the tile's ticker and price: the booked operation closes the dialog.
        Dim order = Modal(Of Order)(Sub() Run(F(Of Button)(Tiles(m)(2), "cmdBuy"), "OnClick", EventArgs.Empty),
            Function(o)
                Dim page As TabPage = F(Of TabPage)(o, "pageSimple")
                F(Of TextBox)(page, "txtCantidadOper").Text = "7"
                F(Of ComboBox)(page, "cmbOperacion").SelectedItem = "compra"
                F(Of Button)(page, "cmdGuardar").PerformClick()
                Return {F(Of TextBox)(page, "txtTotalOper").Text, o.Visible.ToString()}
            End Function)
        ' 7 × 101.5 = 710.5, and Visible False shows that Guardar closed the dialog.
        Assert.Equal({"710.5", "False"}, order)
        ' The portfolio window lists it and values the holding at the monitor's quote.
        Quote("GOOG", 110.5)
        Dim seen = Modal(Of miPortfolio)(Sub() Run(m, "_show_portfolio"),
            Function(p)
                Dim h As DataRow = p.portActual.data.Rows(0)
                Return New Object() {p.port.data.Rows.Count, p.portActual.data.Rows.Count, h("Ticker"), h("Cantidad"), h("Precio"), h("Valor")}.Select(Function(v) v.ToString()).ToArray()
            End Function)
        ' Precio keeps the purchase price 101.5, and Valor equals the new 110.5 quote, not 7 ×
        ' 110.5.
        Assert.Equal({"1", "1", "GOOG", "7", "101.5", "110.5"}, seen)
        File.Copy(Dir & "../../../../001_DortaRio/src/Portfolio.xml", Dir & "Portfolio.xml", True)
    End Sub

    ' Closing the dialog disposes the tiles of its "Orden Avanzada" page while their price loops go on.
    ' In a process of its own, as a loop that ends the program would end the test run.
    <Fact>
    Public Sub ClosingTheOrderDialogAfterItsAdvancedPageLeavesTheProgramRunning()
        Dim launcher As String = Dir & "ScenarioRun.exe"
        If Not File.Exists(launcher) Then
            ' The runner finds the scenario by name in the test assembly. Exit(0) is reached only
            ' if it returns, so an exception, or a thread ending the process first, gives another
            ' exit code.
            Assert.False(New Microsoft.CSharp.CSharpCodeProvider().CompileAssemblyFromSource(New CodeDom.Compiler.CompilerParameters({"System.dll"}, launcher) With {.GenerateExecutable = True},
                "class P { [System.STAThread] static void Main(string[] a) { System.Type.GetType(""SelbeNor.Tests.MiviDexTests, SelbeNor.Tests"")" &
                ".GetMethod(a[0], System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Static).Invoke(null, null); System.Environment.Exit(0); } }").Errors.HasErrors)
        End If
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & launcher & """ " & NameOf(AdvancedScenario)) With {.UseShellExecute = False})
        Assert.True(p.WaitForExit(90000))
        Assert.Equal(0, p.ExitCode)
    End Sub

    Private Shared Sub AdvancedScenario()
        Dim m As Main = Start()
        Modal(Of Order)(Sub() Run(F(Of Button)(Tiles(m)(2), "cmdBuy"), "OnClick", EventArgs.Empty),
                        Function(o)
                            ' Showing the advanced page creates its tiles; the wait lets their
                            ' loops start before Modal closes the dialog.
                            F(Of TabControl)(o, "TabControl1").SelectedIndex = 1
                            Return Pump(Function() False, 3000)
                        End Function)
        ' Leaves time for any loop on a disposed tile to fail and end the process before Visible
        ' is checked.
        Pump(Function() False, 6000)
        Assert.True(m.Visible)
    End Sub

    <Fact>
    Public Sub NewsAlertFromTheDatabaseOrTheFeedShowsThePopupAndTheTrayListWhichOpensNews()
        NortavikDataFunctions.ejecucion("INSERT INTO alertas (content) VALUES ('BBVA presenta resultados')")
        ' Saved because the scenario rewrites alertas; restored even on failure.
        Dim alertas As String = File.ReadAllText(Dir & "alertas")
        Try
            InDomain(NameOf(NewsScenario))
        Finally
            File.WriteAllText(Dir & "alertas", alertas)
        End Try
    End Sub

    Private Shared Sub NewsScenario()
        Dim m As Main = Start()
        Dim mon As MiviDex.Monitor = Open(Of MiviDex.Monitor)()
        Dim t As Tray = Nothing
        ' Keeps only the text after the last " : " of each tray label. t is assigned inside the
        ' wait below.
        Dim lines = Function() t.Controls.OfType(Of FlowLayoutPanel)().First().Controls.OfType(Of Label)().Select(Function(l) l.Text.Substring(l.Text.LastIndexOf(" : ") + 3)).ToList()
        Assert.True(Pump(Function()
                             t = Open(Of Tray)()
                             Return t IsNot Nothing AndAlso lines().Contains("BBVA presenta resultados")
                         End Function))
        Assert.True(t.Visible)
        ' The tray's first Label holds the count of listed alerts.
        Assert.Equal(lines().Count.ToString(), t.Controls.OfType(Of Label)().First().Text)
        Assert.Contains(Application.OpenForms.OfType(Of TrayMessage)(), Function(p) F(Of Label)(p, "labNoticia").Text <> "")
        ' The feed: the alertas file says not to use the database; a record newer than the last seen.
        Dim alerts As MelmeNia.MelmeNiaWebAlerts = mon.GetType().GetField("_newsAlert", Flags).GetValue(mon)
        ' Private fields are read by reflection: the monitor's alerts reader and the last alert id
        ' it has seen.
        Dim last As Integer = alerts.GetType().GetField("lastAlertId", Flags).GetValue(alerts)
        ' A text replace flips every ">True<" in the file.
        File.WriteAllText(Dir & "alertas", File.ReadAllText(Dir & "alertas").Replace(">True<", ">False<"))
        ' Written as "id#text" with id last + 1, so it counts as newer than anything seen.
        File.WriteAllText(Path.Combine(Web, "203.0.113.10_810/alertas.php"), last + 1 & "#Comprar ACME por debajo de 40")
        ' monitorWebAlerts gets its own thread because it does not return; it ends when the domain
        ' is unloaded.
        Dim poll As New Thread(AddressOf alerts.monitorWebAlerts)
        poll.Start()
        Assert.True(Pump(Function() lines().Last() = "Comprar ACME por debajo de 40"))
        Dim pop As TrayMessage = Open(Of TrayMessage)()
        Assert.Equal("Comprar ACME por debajo de 40", F(Of Label)(pop, "labNoticia").Text)
        ' The popup must dispose itself within 8000.
        Assert.True(Pump(Function() pop.IsDisposed, 8000))
        ' The last label is the newest alert; clicking it opens News with the full line.
        Dim text = Modal(Of News)(Sub() Run(t.Controls.OfType(Of FlowLayoutPanel)().First().Controls(t.Controls.OfType(Of FlowLayoutPanel)().First().Controls.Count - 1), "OnClick", EventArgs.Empty),
                                  Function(n) F(Of Label)(n, "labNews").Text)
        Assert.EndsWith(" : Comprar ACME por debajo de 40", text)
    End Sub

    ' Operations written to Portfolio.xml; holdings valued with the running monitor's quotes.
    <Fact>
    Public Sub PortfolioShowsOperationsHoldingsAtTheMonitorsQuotesAndThreePies()
        InDomain(NameOf(PortfolioScenario))
    End Sub

    Private Shared Sub PortfolioScenario()
        Dim ops As New DataTable("Table1")
        ' The columns are strings and the table is written with its schema, so the program reads
        ' the same shape back.
        For Each c In {"Ticker", "Cantidad", "Precio", "Comision", "Fecha", "Tipo"} : ops.Columns.Add(c) : Next
        ops.Rows.Add("GOOG", "10", "100", "1", "2021/03/01", "compra")
        ops.Rows.Add("GOOG", "10", "130", "1", "2021/03/02", "compra")
        ops.Rows.Add("BBVA.MC", "5", "8", "1", "2021/03/03", "compra")
        ops.WriteXml(Dir & "Portfolio.xml", XmlWriteMode.WriteSchema)
        Dim m As Main = Start()
        Quote("GOOG", 138)
        Dim seen = Modal(Of miPortfolio)(Sub() Run(m, "_show_portfolio"),
            Function(p)
                Dim goog As DataRow = p.portActual.data.Select("Ticker = 'GOOG'")(0)
                ' Average GOOG price: (10×100 + 10×130)/20 = 115, with the commissions of 1 left
                ' out. Valor is the 138 quote, and Ganancia (138−115)/115 = 20%.
                Return New Object() {p.port.data.Rows.Count, p.portActual.data.Rows.Count, CDbl(goog("Precio")), CDbl(goog("Valor")), CDbl(goog("Ganancia")),
                                     {"picPonderacionTickers", "picPonderationCountry", "picPonderationInstrument"}.All(Function(n) F(Of PictureBox)(p, n).Image IsNot Nothing),
                                     p.Controls("panHeader").BackColor.ToArgb()}
            End Function)
        ' Three operations, two holdings (GOOG and BBVA.MC), all three pies drawn, and the header
        ' in the start color.
        Assert.Equal({3, 2, 115.0, 138.0, 20.0, True, Color.FromArgb(254, 141, 3).ToArgb()}, seen)
        File.Copy(Dir & "../../../../001_DortaRio/src/Portfolio.xml", Dir & "Portfolio.xml", True)
    End Sub

    <Fact>
    Public Sub TutorialRunsToItsEnd()
        InDomain(NameOf(TutorialScenario))
    End Sub

    Private Shared Sub TutorialScenario()
        Dim m As Main = Start()
        ' F7 starts the tutorial; each later wait uses a long limit because its steps are timed.
        Run(m, "OnKeyUp", New KeyEventArgs(Keys.F7))
        Dim a As SelbeNorAsistente = Open(Of SelbeNorAsistente)()
        Assert.Equal("Bienvenidos al simulador Nortavik.", F(Of Label)(a, "labMessage").Text)
        Assert.True(Pump(Function() Stocks(m).colsPerRow = 4, 20000))
        Dim tk As desktopTicker = Nothing
        Assert.True(Pump(Function()
                             tk = Open(Of desktopTicker)()
                             Return tk IsNot Nothing
                         End Function, 40000))
        ' The tutorial's desktop ticker is shown with its header hidden.
        Assert.Equal({True, False}, {tk.Visible, F(Of Panel)(tk, "panHeader").Visible})
        Assert.True(Pump(Function() Not m.Visible, 20000))
        Assert.True(Pump(Function() m.Visible AndAlso Not a.Visible AndAlso Stocks(m).colsPerRow = 2, 40000))
        ' By the end the ticker sits at 100,503.
        Assert.Equal({100, 503}, {tk.Left, tk.Top})
        Assert.StartsWith("que aportan", F(Of Label)(a, "labMessage").Text)
    End Sub

    <Fact>
    Public Sub SalirEndsTheProgram()
        ' Passes when the program exits within 90 seconds; the returned log is not checked.
        RunProgram("salir")
    End Sub
End Class
