Imports SelbeNorOperatorManager
Imports SelbeNorUserControlsC.MiviDex
Imports SelbeNorUserControlsC.SelbeNorAlertas

''' <summary>
''' One tab per library control of 004 and 007, each built the first time its tab is shown and fed
''' from the database.
''' </summary>
Public Class ExampleForm
    Inherits Form

    ''' <summary>
    ''' Public WithEvents so the Handles clause below binds to it and outside code can walk the
    ''' pages; Multiline wraps the 24 tabs into rows.
    ''' </summary>
    Public WithEvents tabs As New TabControl With {.Dock = DockStyle.Fill, .Multiline = True}
    ''' <summary>
    ''' A field, not built inside its maker, so OnFormClosed can end the same instance that the
    ''' Estrategia tab shows.
    ''' </summary>
    Private editor As New EquationConstructorUC
    ''' <summary>
    ''' Holds make and feed for each page not yet built; ShowPage removes the entry before building,
    ''' so each page is built at most once.
    ''' </summary>
    Private makers As New Dictionary(Of TabPage, Tuple(Of Func(Of Control), Action(Of Control)))

    Public Sub New()
        Text = "SelbeNor controls example"
        Bounds = New Rectangle(0, 0, 1270, 1000)
        StartPosition = FormStartPosition.Manual
        Controls.Add(tabs)
        ' The rows are written before any tab exists, so every maker and feed reads them; an
        ' exception here escapes New and no form is made.
        SampleData.Write()
        ' A control whose Load runs later, in the message loop, reports here.
        AddHandler Application.ThreadException, AddressOf OnThreadException
        AddTab("Estrategia", Function() editor)
        AddTab("Ratio", Function() Opener("Abrir equationRatioForm", Sub() Call New equationRatioForm().ShowDialog()))
        AddTab("Portfolio", Function() New PortfolioUC With {.portfolioId = SampleData.PortfolioId}, Sub(c) CType(c, PortfolioUC).fill())
        AddTab("Retornos", Function() New returnsGraphUC With {.startDate = "2021-03-01", .endDate = "2021-03-31"}, Sub(c) Array.ForEach({"GOOG", "IBM"}, AddressOf CType(c, returnsGraphUC).addReturn))
        AddTab("Markowitz", AddressOf MakeCovarMatrix)
        AddTab("Covarianza", Function() New CovarianceUC, AddressOf CalcCovariance)
        AddTab("Datos", Function() New DataReportUC)
        AddTab("Timeline", AddressOf MakeTimeLine)
        AddTab("FX", Function() New ForexReturnsUC)
        AddTab("Indice", Function() New indexInfo With {.indexId = "^IBEX"}, Sub(c) CType(c, indexInfo).fill())
        AddTab("Arbol", Function() New tickerTreeUC, Sub(c)
                                                         FindIn(Of TextBox)(c, "txtTicker").Text = String.Empty
                                                         FindIn(Of Button)(c, "cmdBuscar").PerformClick()
                                                     End Sub)
        AddTab("ArbolForm", Function() Opener("Abrir tickerTreeForm", Sub(b) b.Text = "Elegido: " & ShowTree()))
        ' The maker and the feed share this cartera, so SampleData.Cartera fills the very object
        ' that the accountDetailsUC holds.
        Dim cuenta As New CarteraTradingDinamico(carteraType.automatedTrading)
        AddTab("Cuenta", Function() New accountDetailsUC("Cuenta ejemplo", "0001", cuenta), Sub(c) SampleData.Cartera(cuenta))
        AddTab("Soporte", Function() New SupportGridUC, Sub(c) CType(c, SupportGridUC).fill(NortavikDataFunctions.consulta("SELECT sms_number AS name, sms_created_date AS timestamp, sms_message AS response FROM sms")))
        AddTab("Progreso", Function() Opener("Abrir processWorking", AddressOf ShowProgress))
        AddTab("Web", Function() New webUc)
        AddTab("selbeNorTab", AddressOf MakeSelbeNorTab)
        AddTab("Diseño", AddressOf MakeDesignerOnly)
        AddTab("TrayBar", AddressOf MakeTrayBars)
        AddTab("Estrategias", Function() New AutomatedTraderGlobalStrategyUC, Sub(c) CType(c, AutomatedTraderGlobalStrategyUC).fill(New ArrayList From {SampleData.Strategy()}))
        AddTab("Log", Function() New AutomatedTraderLogUC, Sub(c) CType(c, AutomatedTraderLogUC).fill(SampleData.Cartera().getLog()))
        AddTab("SMS", Function() New AlertasMessageUC, Sub(c) CType(c, AlertasMessageUC).fill(SampleData.SmsRules()))
        AddTab("Simulador", AddressOf MakeStockSimulator)
        AddTab("Resultados", Function() New simulationResultsByDate With {.results = SampleData.ResultsByDate()})
    End Sub

    ''' <summary>make creates the control; feed, when given, runs once it is on its page and loaded.</summary>
    Private Sub AddTab(title As String, make As Func(Of Control), Optional feed As Action(Of Control) = Nothing)
        Dim page As New TabPage(title) With {.AutoScroll = True}
        makers(page) = Tuple.Create(make, feed)
        tabs.TabPages.Add(page)
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        ' The tab selected at startup raises no SelectedIndexChanged, so it is built here, once
        ' the form is visible.
        ShowPage(tabs.SelectedTab)
    End Sub

    ' The editor's ticker tile runs a price loop that only closeAndDispose ends.
    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        editor.closeAndDispose()
        ' Application.ThreadException is application-wide; if the handler stayed attached, later
        ' exceptions would still add notes to this closed form.
        RemoveHandler Application.ThreadException, AddressOf OnThreadException
        MyBase.OnFormClosed(e)
    End Sub

    ' Built after the switch, when the page is visible, so that the control's Load runs inside ShowPage.
    Private Sub tabs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabs.SelectedIndexChanged
        ' SelectedTab is read now, so the queued call builds the page that was selected at this
        ' event, even if the selection moves before the call runs.
        BeginInvoke(New Action(Of TabPage)(AddressOf ShowPage), tabs.SelectedTab)
    End Sub

    ''' <summary>Builds the page once. An exception from the control's Load or feed is shown under
    ''' it, as a host would, and the control keeps what it could show.</summary>
    Public Sub ShowPage(page As TabPage)
        ' A page with no entry is already built, so repeated calls, such as one right after the
        ' queued call, do nothing.
        If page Is Nothing OrElse Not makers.ContainsKey(page) Then Return
        Dim m = makers(page), c As Control = Nothing
        ' The entry is removed before building, so a page whose build throws is not retried on a
        ' later selection.
        makers.Remove(page)
        ' Each step has its own Try, so a failure is noted and later steps still run while a
        ' control exists. If make throws, c stays Nothing and only a note remains, as for
        ' Markowitz in the test. If feed throws, the control stays with a note below it, as
        ' Covarianza does.
        For Each [step] As Action In {Sub() c = m.Item1.Invoke(), Sub() page.Controls.Add(c), Sub() If m.Item2 IsNot Nothing Then m.Item2.Invoke(c)}
            Try
                [step]()
            Catch ex As Exception
                Note(page, ex)
                ' Only make can leave c as Nothing; Add and feed are then skipped.
                If c Is Nothing Then Return
            End Try
        Next
    End Sub

    Private Sub OnThreadException(sender As Object, e As Threading.ThreadExceptionEventArgs)
        ' The note goes on whichever tab is selected when the exception arrives.
        Note(tabs.SelectedTab, e.Exception)
    End Sub

    Private Shared Sub Note(page As TabPage, ex As Exception)
        ' Takes the lowest bottom edge on the page, or 0 when the page is empty, so each note sits
        ' 4 pixels below everything already there, earlier notes included; a control ending at 300
        ' puts the note at 304.
        Dim bottom As Integer = page.Controls.Cast(Of Control).Select(Function(x) x.Bottom).DefaultIfEmpty(0).Max()
        ' The text starts with the type name and a colon, and the test splits on the colon to read
        ' the type back.
        page.Controls.Add(New Label With {.Text = ex.GetType().Name & ": " & ex.Message, .ForeColor = Color.DarkRed, .Top = bottom + 4, .Left = 4, .AutoSize = True})
    End Sub

    Private Shared Function FindIn(Of T As Control)(c As Control, name As String) As T
        ' Searches all descendants by name; no match makes (0) throw IndexOutOfRangeException, and
        ' a control of another type makes CType throw, both noted by ShowPage.
        Return CType(c.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Function Opener(text As String, click As Action(Of Button)) As Control
        Dim b As New Button With {.Text = text, .Width = 260, .Height = 30, .Left = 10, .Top = 10}
        ' The button itself is passed to the action, so ArbolForm's action can write its result
        ' onto it.
        AddHandler b.Click, Sub() click(b)
        Return b
    End Function

    Private Shared Function ShowTree() As String
        Using f As New tickerTreeForm
            f.ShowDialog()
            Return f.ticker
        End Using
    End Function

    Private Shared Sub ShowProgress(b As Button)
        Dim p As New processWorking
        p.setTitles("Cargando retornos")
        p.Show()
        Dim rows As DataTable = tickerDAL.getReturns("GOOG")
        ' Step i reads row i - 1, so the sample's 30 GOOG rows report 1 of 30 through 30 of 30;
        ' DoEvents lets the window repaint while the loop holds the UI thread.
        For i As Integer = 1 To rows.Rows.Count
            p.setProcess(i, rows.Rows.Count, "GOOG " & CDate(rows.Rows(i - 1)("fecha")).ToShortDateString, False)
            Application.DoEvents()
        Next
    End Sub

    Private Shared Function MakeCovarMatrix() As Control
        Dim m As New covarMatrixUC
        ' Tickers and year are set before return, so they are in place when Load runs on Add.
        m.tickers.AddRange({"GOOG", "IBM"})
        FindIn(Of TextBox)(m, "txtAno").Text = "2021"
        Return m
    End Function

    Private Shared Sub CalcCovariance(c As Control)
        FindIn(Of TextBox)(FindIn(Of Control)(c, "TickerSelectionUC1"), "ticker").Text = "GOOG"
        FindIn(Of TextBox)(FindIn(Of Control)(c, "TickerSelectionUC2"), "ticker").Text = "IBM"
        FindIn(Of TextBox)(c, "txtFechaComienzo").Text = "2021-03-01"
        FindIn(Of TextBox)(c, "txtFechaFin").Text = "2021-03-31"
        For Each n In {"cmbVariable1", "cmbVariable2"}
            Dim cmb As ComboBox = FindIn(Of ComboBox)(c, n)
            If cmb.Items.Count > 0 Then cmb.SelectedIndex = 0
        Next
        ' PerformClick runs the calculation synchronously, so its exception reaches ShowPage's
        ' catch for the feed step.
        FindIn(Of Button)(c, "cmdCalcular").PerformClick()
    End Sub

    ''' <summary>The news of GOOG under the column names the timeline reads.</summary>
    Private Shared Function MakeTimeLine() As Control
        Dim news As DataTable = tickerDAL.getNews("GOOG", "", "", "")
        For Each pair In {"Idnews:Id", "cabecera:Title", "resumen:Note", "fecha:Fecha", "fuente:Source"}
            ' Each pair is source:target, so Idnews becomes Id; a missing source column makes
            ' Columns(...) return Nothing and the rename throws.
            news.Columns(pair.Split(":"c)(0)).ColumnName = pair.Split(":"c)(1)
        Next
        ' VB date literals are month/day/year, so the range is March 1 to 31, 2021, the month of
        ' the sample news.
        Dim t As New TimeLineUC With {.news = news, .firstDate = #3/1/2021#, .endDate = #3/31/2021#, .Width = 1100}
        t.fill()
        Return t
    End Function

    Private Shared Function MakeSelbeNorTab() As Control
        Dim t As New selbeNorTab With {.Width = 600, .Height = 300}
        For Each ticker In {"GOOG", "IBM"}
            Dim page As New TabPage(ticker)
            page.Controls.Add(New Label With {.Text = ticker & ": " & tickerDAL.getReturns(ticker).Rows.Count & " retornos", .AutoSize = True})
            t.TabPages.Add(page)
        Next
        Return t
    End Function

    Private Shared Function MakeDesignerOnly() As Control
        Dim flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        flow.Controls.AddRange({New SMSPhoneList, New MarkowitzUC, New movableUC, New InformeUserControl})
        flow.Controls.Add(Opener("Abrir releaseNews", Sub() Call New releaseNews().ShowDialog()))
        flow.Controls.Add(Opener("Abrir modalGraph", Sub() Call New modalGraph().ShowDialog()))
        Return flow
    End Function

    ''' <summary>The stock, bond and option panels side by side; the bond stops at 001's hidden strings.</summary>
    Private Shared Function MakeTrayBars() As Control
        Dim flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        Dim stockPanel As Control = TrayBarInfoObjectUtils.getTrayBarObject(1)
        flow.Controls.AddRange({stockPanel, TrayBarInfoObjectUtils.getTrayBarObject(2), TrayBarInfoObjectUtils.getTrayBarObject(3)})
        ' This call is outside the Try, so a failure of the stock refresh escapes to ShowPage and
        ' the tab holds only a note.
        CType(stockPanel, iTrayBarInfoObject).refresh(New stock With {.ticker = "GOOG"})
        Try
            ' Controls(1) is the panel from getTrayBarObject(2); if its refresh fails, a label is
            ' added at the end of the flow and the other panels stay.
            CType(flow.Controls(1), iTrayBarInfoObject).refresh(New Bono(0))
        Catch ex As Exception
            flow.Controls.Add(New Label With {.Text = "Bono: " & ex.Message, .AutoSize = True})
        End Try
        Return flow
    End Function

    ''' <summary>The coverage is filled on Load with no ticker, then with the sample's tickers: the
    ''' given max-date SQL fails after each first row, so the rows stop there.</summary>
    Private Shared Function MakeStockSimulator() As Control
        Dim uc As New StockSimulatorDataUC With {.tickers = New ArrayList}
        ' Attached after construction, so it runs after any Load handler the control attaches
        ' itself; GOOG is then added and Fill runs again.
        AddHandler uc.Load, Sub()
                                uc.tickers.Add(New stock With {.ticker = "GOOG"})
                                uc.Fill()
                            End Sub
        Return uc
    End Function
End Class
