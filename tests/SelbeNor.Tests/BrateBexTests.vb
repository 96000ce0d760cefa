Imports BrateBex
Imports DortaRio
Imports System.Threading

' One test per 011 chart job: each draws from data made here, then checks the saved file's size and
' pixels that the data must colour (with one pixel of slack for line rasterising).
Public Class BrateBexTests
    Private Shared Function Near(b As Bitmap, x As Integer, y As Integer, c As Color) As Boolean
        For dx = -1 To 1
            For dy = -1 To 1
                If b.GetPixel(x + dx, y + dy).ToArgb = c.ToArgb Then Return True
            Next
        Next
        Return False
    End Function

    ' Reads a saved chart into memory and deletes the file.
    Private Shared Function Saved(path As String) As Bitmap
        Dim b As Bitmap
        Using f As New Bitmap(path)
            b = New Bitmap(f)
        End Using
        File.Delete(path)
        Return b
    End Function

    ' Any pixel in r that is not white (text).
    Private Shared Function Inked(b As Bitmap, r As Rectangle) As Boolean
        For x = r.Left To r.Right
            For y = r.Top To r.Bottom
                If b.GetPixel(x, y).ToArgb <> Color.White.ToArgb Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub PieChartOfPortfolioWeights()
        ' As miPortfolio: weights by ticker from Portfolio.getPonderationByTicker.
        Dim ops As New DataTable
        For Each c In {"Ticker", "Fecha", "Tipo"}
            ops.Columns.Add(c)
        Next
        ops.Columns.Add("Cantidad", GetType(Integer))
        ops.Columns.Add("Precio", GetType(Double))
        ops.Rows.Add("J11A", "2021-03-01", "compra", 10, 100.0)
        ops.Rows.Add("J11B", "2021-03-01", "compra", 5, 100.0)
        ops.Rows.Add("J11C", "2021-03-01", "compra", 1, 10.0)
        Dim pcc As New pieChartConfig With {.radio = 110, .valueField = "Ponderacion", .codeField = "PonderationBy"}
        Dim b As Bitmap = Saved(dibujar.dibujarGraficoTorta(New Portfolio(0).getPonderationByTicker(DateTime.MinValue, ops), pcc))
        Assert.Equal(New Size(1200, 800), b.Size)
        ' 66 % from 0 degrees clockwise, then 33 %; the 0.7 % slice joins "no relev.".
        Assert.True(Near(b, 105, 145, SelbeNorUtils.SelbeNorUtils.definirColor(0).Color))
        Assert.True(Near(b, 125, 70, SelbeNorUtils.SelbeNorUtils.definirColor(1).Color))
    End Sub

    <Fact>
    Public Sub ReturnsChartWithOverlayAndRange()
        Dim ret As New DataTable, ovl As New DataTable, rangos As New DataTable
        ret.Columns.Add("fecha", GetType(Date))
        ret.Columns.Add("close", GetType(Double))
        ovl.Columns.Add("precio_cierre_d", GetType(Double))
        rangos.Columns.Add("fecha_i", GetType(Date))
        rangos.Columns.Add("fecha_fin", GetType(Date))
        rangos.Columns.Add("nombre")
        ' Newest first, as the DAL gives them: 15, 20 and 10, 10 to 30 days ago.
        For Each d In {10, 20, 30}
            ret.Rows.Add(Date.Today.AddDays(-d), If(d = 10, 15.0, If(d = 20, 20.0, 10.0)))
            ovl.Rows.Add(12.0)
        Next
        rangos.Rows.Add(Date.Today.AddDays(-25), Date.Today.AddDays(-5), "crisis")
        Dim b As Bitmap = Saved(dibujar.dibujarRetornos(ret, New ReturnsConfig, functions:=New ArrayList From {New functionOnGraph(ovl, Brushes.Green, "media")}, rangos:=rangos))
        Assert.Equal(New Size(1000, 600), b.Size)
        ' Days 30, 20, 10 map to x 98, 240, 382; prices 10..20 to rows 150..98.
        Assert.True(Near(b, 169, 124, Color.FromArgb(0, 121, 158)))
        Assert.True(Near(b, 301, 140, Color.Green))
        ' The range covers day 20 and shades its column in the first range colour.
        Assert.True(Near(b, 240, 1, Color.Blue))
    End Sub

    <Fact>
    Public Sub PointsChartFillsClickableObjects()
        Dim dt As New DataTable
        dt.Columns.Add("r", GetType(Double))
        dt.Columns.Add("s", GetType(Double))
        dt.Rows.Add(0.05, 0.05)
        dt.Rows.Add(-0.05, -0.05)
        Dim conf As New pointChartConfig With {.corr = New SelbeNorUtils.covarianceStructure With {.endIndex1 = 1}}
        Dim clk As DataTable = Nothing
        Dim b As Bitmap = Saved(dibujar.dibujarPointGraph(dt, dt, "r", "s", conf, New ArrayList From {"-0.05---0.05"}, clk))
        Assert.Equal(New Size(400, 400), b.Size)
        ' (0.05, 0.05) lands at (300, 100), where interactiveGraph looks it up on a click.
        Dim hit As DataRow = clk.Select("xCoord >= 300 and xCoord <= 300 and yCoord >= 100 and yCoord <= 100").Single()
        Assert.StartsWith("0.05", CStr(hit("texto")))
        Assert.True(Near(b, 300, 100, Color.Chocolate))
        Assert.True(Near(b, 105, 105, Color.DarkMagenta))
    End Sub

    <Fact>
    Public Sub BarChartScalesBarsToTheLargestValue()
        ' As PortfolioMetrics and BondCouponInfo: one brush per series.
        Dim vals As New ArrayList From {New ArrayList From {New ArrayList From {50.0, 100.0}}}
        Dim b As Bitmap = Saved(dibujar.dibujarGraficoBarras(New ArrayList From {"Ventas"}, New ArrayList From {"J11"}, New ArrayList From {"2020", "2021"}, vals, New ArrayList From {Brushes.Orange}, New BarChartConfig))
        Assert.Equal(New Size(2600, 500), b.Size)
        ' Baseline 330: 100 reaches row 80 (bar at x 145), 50 row 205 (bar at x 100).
        Assert.True(Near(b, 152, 100, Color.Orange))
        Assert.False(Near(b, 107, 100, Color.Orange))
        Assert.True(Near(b, 107, 250, Color.Orange))
    End Sub

    <Fact>
    Public Sub GaussianCurvePeaksAtTheMean()
        ' As TickersRowUC: sigma 1.3 over -5..5 on 880 x 140, shifted 350.
        Dim b As Bitmap = Saved(dibujar.dibujarGaussiana(1.3, 0, New gaussChartConfig With {.x = 880, .y = 140, .desplazamientoX = 350}))
        Assert.Equal(New Size(880, 140), b.Size)
        Assert.True(Near(b, 791, 101, Color.Black))
        Assert.False(Near(b, 791, 130, Color.Black))
    End Sub

    <Fact>
    Public Sub HistogramCentresCodeZero()
        Dim dt As New DataTable
        dt.Columns.Add("code", GetType(Integer))
        dt.Columns.Add("stdev", GetType(Double))
        dt.Rows.Add(-1, 0.5)
        dt.Rows.Add(0, 2.0)
        dt.Rows.Add(1, 1.0)
        Dim b As Bitmap = Saved(dibujar.dibujarHistograma(dt, New histogramChartConfig))
        Assert.Equal(New Size(2600, 500), b.Size)
        ' Code 0 takes slot 31 (x 465) at full height; code -1 (x 450) a quarter of it.
        Dim c As Color = Color.FromArgb(0, 121, 158)
        Assert.True(Near(b, 468, 52, c))
        Assert.True(Near(b, 453, 90, c))
        Assert.False(Near(b, 453, 62, c))
    End Sub

    <Fact>
    Public Sub FinancialStatementMatrixDrawsEveryYearAndNote()
        RenveDex.tickerDAL.insertData("J11M", "Balance", "Activo fijo", {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11"})
        Dim bal As New Balance("J11M", 11, 2009, 0)
        bal.anotaciones.Add(New SelbeNorUtils.Anotacion With {.PositionX = 1500, .PositionY = 300, .nroAnotacion = 1, .text = "nota"})
        Dim b As Bitmap = Saved(dibujar.dibujarMatriz(New ArrayList From {bal}, 0))
        Assert.Equal(New Size(2600, 500), b.Size)
        ' 1999 is the last column (11): x = 11 * 10 + 10 * 65 + 100 = 860, row 5 ("Activo fijo") at y 50.
        Assert.True(Inked(b, New Rectangle(860, 50, 30, 9)))
        Assert.True(Inked(b, New Rectangle(1500, 300, 20, 10)))
    End Sub

    <Fact>
    Public Sub YieldCurveOnTheTemplate()
        Dim b As Bitmap = Saved(dibujar.dibujarTasas(New ArrayList From {New PointF(3, 2), New PointF(12, 4), New PointF(120, 5)}, True))
        Assert.Equal(New Size(880, 480), b.Size)
        ' 12 and 120 months sit at x 59 and 235; yields 0..10 fill rows 180..0.
        Assert.True(Near(b, 147, 99, Color.Chocolate))
    End Sub

    <Fact>
    Public Sub FuturesCurveByMaturity()
        Dim c As New Cartera
        c.instrumentos.Add(New Futuro(1) With {.ticker = "J11F1", .vencimiento = 90, .precio = 100, .spot = 100})
        c.instrumentos.Add(New Futuro(2) With {.ticker = "J11F2", .vencimiento = 180, .precio = 110, .spot = 100})
        Dim tasas As New yieldCurve(False) With {.ThreeMonths = 2, .SixMonths = 3}
        Dim b As Bitmap = Saved(dibujar.dibujarFuturos(New ArrayList From {c}, True, True, precioAlmacenamiento:=False, showConvenienceYield:=False, tasas:=tasas))
        Assert.Equal(New Size(880, 480), b.Size)
        ' 90 and 180 days map to x 489 and 849; prices 100 and 110 (range padded to 90..121) to rows 306 and 161.
        Assert.True(Near(b, 669, 234, Color.Chocolate))
    End Sub

    <Fact>
    Public Sub VolatilitySmileWithPriceLine()
        Dim vols As New ArrayList From {New PointF(80, 0.3), New PointF(100, 0.2), New PointF(120, 0.35)}
        Dim b As Bitmap = Saved(dibujar.dibujarVolSmile(vols, 110))
        Assert.Equal(New Size(400, 210), b.Size)
        Assert.True(Near(b, 100, 122, Color.DarkMagenta))
        Assert.True(Near(b, 299, 100, Color.Firebrick))
    End Sub

    <Fact>
    Public Sub ReturnsAnimationFollowsTheLine()
        Dim path As String = AppDomain.CurrentDomain.BaseDirectory & "J11anim.bmp"
        Using b As New Bitmap(120, 40), g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.White)
            g.DrawLine(Pens.Crimson, 0, 30, 119, 10)
            b.Save(path, Imaging.ImageFormat.Bmp)
        End Using
        Dim frames As New List(Of Bitmap), done As New ManualResetEventSlim
        Dim anim As New returnsAnimation
        AddHandler anim.animateTic, Sub(p As Bitmap)
                                        frames.Add(If(p Is Nothing, Nothing, CType(p.Clone(), Bitmap)))
                                        If frames.Count = 60 Then done.Set()
                                    End Sub
        anim.animate(path, New ReturnsConfig, New returnsAnimationConfig)
        Assert.True(done.Wait(30000))
        ' Frame n marks the line at x = 2n with a cross-hair in its colour: frame 25 at row 21.
        Assert.NotNull(frames(0))
        Assert.True(Near(frames(24), 3, 21, Color.Crimson))
        ' Frame 1's mark (row 29) is not left on the base image.
        Assert.False(Near(frames(40), 100, 29, Color.Crimson))
    End Sub

    <Fact>
    Public Sub ColourSwatch()
        Using b As Bitmap = graphUtils.getColorImage(Color.Teal)
            Assert.Equal(New Size(25, 16), b.Size)
            Assert.Equal(Color.Teal.ToArgb, b.GetPixel(12, 8).ToArgb)
        End Using
    End Sub
End Class
