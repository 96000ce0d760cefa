' A topmost form that shows a portfolio's operations, its current components valued with quotes
' from a monitor, and three pie charts of weightings. Load fills both grids and the charts, then
' hands every ticker to the monitor. A saved operation is merged into the operations grid and
' refreshes the other views. Each monitor tick refreshes the components grid on the UI thread. The
' form or its header can be dragged to move the window.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Drawing
Imports DortaRio
Imports MelmeNia
Imports BrateBex
Imports SelbeNorUserControls


Public Class miPortfolio
    Inherits Form

    ''' <summary>
    ''' port lists operations and raises saveItem; portActual lists current components.
    ''' </summary>
    Public WithEvents port As New TickersGridUC
    Public WithEvents portActual As New TickersGridUC
    Private p As New Portfolio
    ''' <summary>
    ''' Assigned only in Load, so the tick handler and fillDataActual rely on Load having run first.
    ''' </summary>
    Private WithEvents mon As MelmeNia.MelmeNia

    ''' <summary>
    ''' Drag state shared by the form and header mouse handlers; iniX and iniY hold the grab point.
    ''' </summary>
    Private moveForm As Boolean = False
    Dim iniX As Integer
    Dim iniY As Integer


#Region "PrivateMEthods"
    Private Sub miPortfolio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.mon = miFabrica.getMonitor()
        Me.TopMost = True

        Dim g As New guiS
        Dim ar As String = g.getParam
        Dim colores() As String
        ' getParam must yield at least three comma-separated integers, such as "30,60,90", or the
        ' indexing or CInt calls throw.
        colores = ar.Split(","c)
        panHeader.BackColor = Color.FromArgb(CInt(colores(0)), CInt(colores(1)), CInt(colores(2)))

        port.type = tickerGridType.operations
        portActual.type = tickerGridType.portfolioactual
        port.showHeader = False
        portActual.showHeader = False

        port.fillGrid(p.getOperations.Tables(0))

        Me.panPortfolio.Controls.Add(port)
        Me.panComponentes.Controls.Add(portActual)
        ' Must follow the monitor assignment, since it reads the monitor's quotes.
        fillDataActual()
        calculateM()
        Dim ql As ArrayList = p.getTickers

        mon.addTickersToMonitor(ql)
    End Sub

    Private Sub agregoTicker(ByVal obj As PortfolioOperation) Handles port.saveItem
        mon.addTickerToMonitor(obj.getTicker)
        Dim dt As DataTable
        dt = obj.getDt
        Dim dta As DataTable = port.data
        ' Merge appends the new operation's rows to the grid's own table, which then feeds the
        ' charts.
        dta.Merge(dt)
        port.fillGrid(dta)
        p.saveAsXML()
        fillDataActual()
        calculateM()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Me.Hide()
        Me.Dispose()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
    ''' <summary>
    ''' Each chart call returns a file path that is loaded into a picture box and then deleted; all
    ''' three charts share one config.
    ''' </summary>
    Private Sub calculateM()
        Dim col As DataTable = p.getPonderationByTicker(DateTime.MinValue, port.data)
        Dim pcc As New pieChartConfig
        pcc.spaceBetweenLabels = 160
        pcc.xValues = 170
        pcc.radio = 110
        pcc.valueField = "Ponderacion"
        pcc.codeField = "PonderationBy"
        picPonderacionTickers.Load(CStr(dibujar.dibujarGraficoTorta(col, pcc)))
        dibujar.deleteLastFile()
        col = p.getPonderationBy("country", DateTime.MinValue, port.data)
        picPonderationCountry.Load(CStr(dibujar.dibujarGraficoTorta(col, pcc)))
        dibujar.deleteLastFile()
        col = p.getPonderationBy("Ins_currencies", DateTime.MinValue, port.data)
        picPonderationInstrument.Load(CStr(dibujar.dibujarGraficoTorta(col, pcc)))
        dibujar.deleteLastFile()
    End Sub

    ''' <summary>
    ''' Ticks may arrive off the UI thread, so the refresh is marshalled through Invoke.
    ''' </summary>
    Private Sub mon_tick() Handles mon.tick
        If Me.InvokeRequired Then
            Dim d As New updateDelegate(AddressOf fillDataActual)
            Me.Invoke(d)
        Else
            fillDataActual()
        End If
    End Sub

    Private Sub fillDataActual()
        ' Components are rebuilt from the stored operations table and the monitor's current
        ' quotes.
        portActual.fillGrid(p.getComponents(DateTime.MinValue, p.getOperations.Tables(0), Me.mon.getHtQuotes))
    End Sub
    Private Sub miPortfolio_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        moveForm = True
        iniX = e.Location.X
        iniY = e.Location.Y
    End Sub

    Private Sub miPortfolio_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If moveForm Then

            ' The form moves by the cursor's shift from the grab point. For example, Top 100, grabbed at
            ' Y 10, cursor now at Y 25 gives Top 115. A move past the screen's top or left edge is dropped.
            Dim newTop As Integer = Me.Top + e.Location.Y - iniY

            Dim newLeft As Integer = Me.Left + e.Location.X - iniX

            If (newLeft >= 0) Then Me.Left = newLeft
            If (newTop >= 0) Then Me.Top = newTop

        End If
    End Sub

    Private Sub miPortfolio_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        moveForm = False
    End Sub

    ''' <summary>
    ''' Same drag logic as the form; only the cursor's shift matters, so panel-relative coordinates
    ''' work.
    ''' </summary>
    Private Sub panHeader_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panHeader.MouseDown
        moveForm = True
        iniX = e.Location.X
        iniY = e.Location.Y
    End Sub

    Private Sub panHeader_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panHeader.MouseMove
        If moveForm Then

            Dim newTop As Integer = Me.Top + e.Location.Y - iniY

            Dim newLeft As Integer = Me.Left + e.Location.X - iniX

            If (newLeft >= 0) Then Me.Left = newLeft
            If (newTop >= 0) Then Me.Top = newTop

        End If
    End Sub

    Private Sub panHeader_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panHeader.MouseUp
        moveForm = False
    End Sub

    Private Sub Panel2_Paint_1(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub


    Private Sub panMetricas_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panMetricas.Paint

    End Sub
#End Region

    ''' <summary>
    ''' Signature used to marshal fillDataActual in mon_tick.
    ''' </summary>
    Public Delegate Sub updateDelegate()

End Class
