' Accepts bond tickers dragged onto the control and places one marker control per bond, positioned
' from the bond's duration and rate. Whenever at least four markers exist, it refits a
' least-squares cubic of rate against duration. Both the drop and delete handlers call graph,
' which runs getCurve to solve the normal equations by Cramer's rule into y0–y3. graph then
' samples that polynomial into a table and loads the rendered chart file as the background. The
' markers are kept in Controls itself, so every child must be a BarTickersHeaderRowUC for the
' loops to cast it.
Imports SelbeNorUtils
Imports BrateBex
''' <summary>
''' Drop target that places a marker per dropped bond and, once four markers are present, draws a
''' fitted cubic curve as the background image.
''' </summary>
Public Class BondRatesCurve
    ''' <summary>
    ''' Fitted cubic coefficients (y0 constant, y1 linear, y2 quadratic, y3 cubic), written by
    ''' getCurve and read by graph when sampling.
    ''' </summary>
    Private y0 As Double = 0
    Private y1 As Double = 0
    Private y2 As Double = 0
    Private y3 As Double = 0
    ''' <summary>
    ''' minY is the rate in percent that spans the full height in toScreenCoord; minX is the
    ''' duration that spans the full width in toScreenCoordHorizontal.
    ''' </summary>
    Private minY = 15
    Private minX = 10
    Private Sub BondRatesCurve_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    Private Sub BondRatesCurve_DragEnter(ByVal sender As Object, _
                          ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Every drag is accepted as a move so that DragDrop fires; the payload is only read in
        ' DragDrop.
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub BondRatesCurve_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DragLeave

    End Sub

    Private Sub BondRatesCurve_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop

        ' The dropped data is read as a plain string and used as the bond ticker.
        Dim tickerBono As String = e.Data.GetData(GetType(String))
        Dim bono As New DortaRio.Bono(tickerBono)
        Dim bgi As New BondGeneralInfo(bono)
        Dim t As Double = bono.getTir(0, Nothing)
        Dim bt As New BarTickersHeaderRowUC
        ' The label shows the ticker and the rate as a percentage, e.g. t = 0.0525 gives "XYZ
        ' 05.25%".
        bt.tick = New tickerOnGraph(0, String.Empty, tickerBono, tickerBono & " " & Format(t * 100, "00.00") & "%", Brushes.Blue, Nothing, Nothing)
        ' The bond is kept in Tag so bcd can read its duration and rate back on every refit.
        bt.Tag = bono
        ' For example, Height 300 and t = 0.06 give 300 - (6/15)*300 - 15 = 165, so higher rates
        ' sit higher.
        bt.Top = toScreenCoord(bono, t)
        bt.Left = toScreenCoordHorizontal(bono)
        ' A marker is removed through its own deleteItem event, handled by deleteTickerOnGraph.
        AddHandler bt.deleteItem, AddressOf deleteTickerOnGraph
        Controls.Add(bt)
        ' Fitting and drawing only run once four or more markers are present, as a cubic has four
        ' coefficients.
        If Controls.Count >= 4 Then
            graph()
        End If

    End Sub
    Private Sub deleteTickerOnGraph(ByVal ti As tickerOnGraph)
        Dim i As Byte = 0
        ' i tracks the position in Controls so the match can be removed by index. Exiting right
        ' after removal avoids iterating a changed collection, and only the first marker with that
        ' ticker is removed.
        For Each u As BarTickersHeaderRowUC In Controls
            If u.tick.ticker = ti.ticker Then
                Controls.RemoveAt(i)
                Exit For
            End If
            i = i + 1
        Next

        ' Below four markers the curve image is cleared instead of refitted.
        If Controls.Count < 4 Then
            BackgroundImage = Nothing
        Else
            graph()
        End If
    End Sub
    Private Function toScreenCoord(ByVal b As DortaRio.Bono, ByVal t As Double)


        ' The rate is scaled to percent, divided by minY and taken as a fraction of Height, with a
        ' 15-pixel offset.
        Return Height - (t * 100 / minY) * Height - 15
    End Function
    Private Function toScreenCoordHorizontal(ByVal b As DortaRio.Bono)
        ' For example, Width 400 and a duration of 5 give (5/10)*400 + 50 = 250.
        Return (b.getMDuration / minX) * Width + 50
    End Function

    Private Function bcd() As Double(,)


        ' Row 0 holds durations and row 1 rates, one column per marker in Controls order.
        Dim d(1, Controls.Count - 1) As Double
        Dim i As Byte

        For Each u As BarTickersHeaderRowUC In Controls
            Dim b As DortaRio.Bono = u.Tag

            d(0, i) = b.getMDuration
            d(1, i) = b.getTir(0, Nothing)
            i = i + 1
        Next
        Return d
    End Function
    Public Function getCurve()
        Dim d As Double(,) = bcd()
        Dim i As Integer = 0

        Dim sumX As Double = 0
        Dim sumY As Double = 0
        Dim sumX2 As Double = 0
        Dim sumX3 As Double = 0
        Dim sumX4 As Double = 0
        Dim sumX5 As Double = 0
        Dim sumX6 As Double = 0
        Dim sumXY As Double = 0
        Dim sumX2Y As Double = 0
        Dim sumX3y As Double = 0

        ' Accumulates the power sums of the least-squares normal equations for a cubic: sums of
        ' x^0 to x^6 and of y·x^0 to y·x^3.
        For i = 0 To d.GetLength(1) - 1
            sumX = sumX + d(0, i)
            sumY = sumY + d(1, i)
            sumX2 = sumX2 + (d(0, i) ^ 2)
            sumX3 = sumX3 + (d(0, i) ^ 3)
            sumX4 = sumX4 + (d(0, i) ^ 4)
            sumX5 = sumX5 + (d(0, i) ^ 5)
            sumX6 = sumX6 + (d(0, i) ^ 6)
            sumXY = sumXY + d(0, i) * d(1, i)
            sumX2Y = sumX2Y + (d(0, i) ^ 2 * d(1, i))
            sumX3y = sumX3y + (d(0, i) ^ 3 * d(1, i))
        Next
        ' Element (r,c) is the sum of x^(r+c), so the matrix is symmetric and its orientation does
        ' not change the system.
        Dim f1(3, 3) As Double

        f1(0, 0) = d.GetLength(1)
        f1(1, 0) = sumX
        f1(2, 0) = sumX2
        f1(3, 0) = sumX3

        f1(0, 1) = sumX
        f1(1, 1) = sumX2
        f1(2, 1) = sumX3
        f1(3, 1) = sumX4

        f1(0, 2) = sumX2
        f1(1, 2) = sumX3
        f1(2, 2) = sumX4
        f1(3, 2) = sumX5

        f1(0, 3) = sumX3
        f1(1, 3) = sumX4
        f1(2, 3) = sumX5
        f1(3, 3) = sumX6
        Dim d1(3) As Double
        d1(0) = sumY
        d1(1) = sumXY
        d1(2) = sumX2Y
        d1(3) = sumX3y
        Dim a(3, 3) As Double
        Dim aux As Double(,)
        Dim [as](3, 3) As Double
        Dim ax(3, 3) As Double
        Dim axx(3, 3) As Double

        ' By Cramer's rule, coefficient k is det(f1 with column k replaced by d1) / det(f1); f1 is
        ' cloned each time so it stays as the shared denominator. With fewer than four distinct
        ' durations, det(f1) is zero or nearly so, and Double division then gives infinity or NaN
        ' rather than throwing.
        aux = f1.Clone
        a = Cramer.replaceColumn(0, d1, aux)
        aux = f1.Clone
        [as] = Cramer.replaceColumn(1, d1, aux)
        aux = f1.Clone
        ax = Cramer.replaceColumn(2, d1, aux)
        aux = f1.Clone
        axx = Cramer.replaceColumn(3, d1, aux)

        y0 = Cramer.getDeterminante(a) / Cramer.getDeterminante(f1)
        y1 = Cramer.getDeterminante([as]) / Cramer.getDeterminante(f1)
        y2 = Cramer.getDeterminante(ax) / Cramer.getDeterminante(f1)
        y3 = Cramer.getDeterminante(axx) / Cramer.getDeterminante(f1)
    End Function


    Public Function graph() As interactiveGraph
        getCurve()

        Dim dtM As New DataTable
        Dim dtX As New DataTable

        dtM.Columns.Add("M", GetType(Double))
        dtM.Columns.Add("yM", GetType(Double))


        Dim i As Integer
        Dim newRow As DataRow
        Dim cGrafico As interactiveGraph
        Dim x As Double = 0.3


        ' Samples 8001 points, with x running from 0.301 to 8.301 in steps of 0.001, since x is
        ' incremented before each use.
        For i = 0 To (8000)
            x = x + 0.001
            Dim y = y0 + y1 * x + y2 * (x * x) + y3 * (x * x * x)
            newRow = dtM.NewRow()

            newRow("M") = x
            newRow("yM") = y

            dtM.Rows.Add(newRow)

        Next
        cGrafico = New interactiveGraph
        Dim cc As New pointChartConfig
        Dim corr As New covarianceStructure
        corr.startIndex1 = 0
        corr.startIndex2 = 0
        corr.endIndex1 = dtM.Rows.Count - 1
        corr.endIndex2 = dtX.Rows.Count - 1
        corr.variable1 = "M"
        corr.variable2 = "yM"
        cc.maxValue = 10
        cc.maxValueY = 0.15
        cc.ejeCentrado = False
        cc.startY = 0
        cc.endY = Height
        cc.ejeYLabel = "Expected"
        cc.ejeXLabel = "Duration"
        cc.startX = 0
        cc.startY = 0
        cc.endX = Width
        cc.endY = 500
        cc.eje = 400
        cc.penNormal.Color = Color.FromArgb(0, 121, 158)
        cc.factorX = 18
        cc.ejeX = 500
        cc.ejeY = 50
        cc.corr = corr
        cGrafico.dibujarPointGraph(dtM, dtM, "M", "yM", cc, Nothing)
        BackgroundImage = Nothing
        ' The chart is drawn to a file whose path is cGrafico.img, and the background is loaded
        ' from that file.
        BackgroundImage = Image.FromFile(cGrafico.img)
    End Function


End Class
