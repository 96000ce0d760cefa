' Renders charts to image files in the application base directory and returns each file's path for
' the caller to load. Most functions start from a template bitmap, a copy of a caller's image or a
' blank bitmap. They pass its Graphics to a drawing routine in another module, save, dispose the
' Graphics and then the bitmap, and return the path. GenerateChart must run before
' dibujarPunteroMouse, which reopens its save.jpg. escalaBinomial and pic are module state shared
' between calls.
Imports System.Drawing
Imports DortaRio

Public Module dibujar
    Public bResultante As Boolean = False

    Public nav As Integer = 0

    ''' <summary>
    ''' Zoom passed to the binomial tree drawing; it starts at 1 and is changed here only by
    ''' recortarImagen.
    ''' </summary>
    Public escalaBinomial As Double = 1

    ''' <summary>
    ''' Last randomly named chart file, set by the bar, histogram, Gaussian, pie and point functions
    ''' and deleted by deleteLastFile; parameters named pic in other functions shadow it and leave
    ''' it unchanged.
    ''' </summary>
    Private pic As String = String.Empty

    ''' <summary>
    ''' Draws each instrument from getCartera in list order onto one Graphics, so later instruments
    ''' paint over earlier ones.
    ''' </summary>
    Private Sub dibujarCarteraEnImagen(ByVal imagen As Graphics, ByVal payoff_ As Boolean)

        For Each o As instrumento In Portfolio.MyPortfolio.getCartera
            dibujarIntrumentoEnImagen(o, imagen, payoff_)
        Next


    End Sub

    ''' <summary>
    ''' Layers the portfolio chart onto grafico.bmp loaded from disk: grid, instruments, axis
    ''' values, optional combined cashflow and binomial curve, info, axes and last the pointer,
    ''' which therefore sits on top. The template file itself is never saved over.
    ''' </summary>
    Public Function GenerateChart(Optional resultante As Boolean = False, Optional payoff As Boolean = False, Optional binomial As Boolean = False, Optional cuadricula As Boolean = True, Optional x As Integer = 0, Optional y As Integer = 0)

        ' The template must exist or the Bitmap constructor throws; GDI+ keeps the file locked
        ' while imagen is alive.
        Dim imagen As New Bitmap(System.AppDomain.CurrentDomain.BaseDirectory + "grafico.bmp")
        Dim Graficos As Graphics = Graphics.FromImage(imagen)
        If cuadricula Then Graph.dibujarCuadricula(True, Graficos)

        dibujarCarteraEnImagen(Graficos, payoff)
        If cuadricula Then Graph.dibujarValoresEjes(True, Graficos)
        If resultante Then Options.dibujarCashflow(Portfolio.MyPortfolio, Graficos, payoff)
        ' Requires instrumentos(0) to be a Derivado whose getBinomialCurve returns an ArrayList;
        ' otherwise a cast throws.
        If binomial Then Graph.dibujarCashflow(Pens.CadetBlue, CType(CType(Portfolio.MyPortfolio.instrumentos(0), Derivado).getBinomialCurve(True, 3, 0.95558386356606, 1.04648062627197, 1 + (Broker.yield.getTasaInterpolacionLineal(23) / 365), 0.0127777777777778), ArrayList), Graficos, Portfolio.MyPortfolio.instrumentos(0), payoff)
        Options.dibujarInfoCartera(Portfolio.MyPortfolio, Graficos)

        Graph.dibujarEjes("darkMode", CStr(IIf(payoff, "payoff", "precio")), Graficos)
        ' Skipped only when both coordinates are zero: (0, 0) means no pointer, while (0, 35)
        ' still draws one.
        If x <> 0 Or y <> 0 Then
            Graph.dibujarPunteroMouse(x, y, Graficos)
        End If
        ' The BMP path is returned; save.jpg stores the same finished image as the base that
        ' dibujarPunteroMouse adds a pointer to.
        imagen.Save(System.AppDomain.CurrentDomain.BaseDirectory + "grafico_interactivo_from_dibujarValoresCartera_ESCALA.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
        imagen.Save(System.AppDomain.CurrentDomain.BaseDirectory + "save.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
        Graficos.Dispose()
        imagen.Dispose()
        Return System.AppDomain.CurrentDomain.BaseDirectory + "grafico_interactivo_from_dibujarValoresCartera_ESCALA.bmp"

    End Function
    ''' <summary>
    ''' Reloads save.jpg from the last GenerateChart call, draws the pointer at (x, y) and writes
    ''' graficoMouseOver.jpg without redrawing the portfolio; it throws if save.jpg is missing.
    ''' </summary>
    Public Function dibujarPunteroMouse(x As Integer, y As Integer)

        Dim imagen As New Bitmap(System.AppDomain.CurrentDomain.BaseDirectory + "save.jpg")
        Dim Graficos As Graphics = Graphics.FromImage(imagen)

        If x <> 0 Or y <> 0 Then
            Graph.dibujarPunteroMouse(x, y, Graficos)
        End If
        imagen.Save(System.AppDomain.CurrentDomain.BaseDirectory + "graficoMouseOver.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
        Graficos.Dispose()
        imagen.Dispose()
        Return System.AppDomain.CurrentDomain.BaseDirectory + "graficoMouseOver.jpg"

    End Function
    ''' <summary>
    ''' Every instrument gets a ticker and a cashflow; only ACCION types first get the underlying
    ''' price, drawn beneath them.
    ''' </summary>
    Private Sub dibujarIntrumentoEnImagen(ByVal o As instrumento, ByVal imagen As Graphics, ByVal payoff As Boolean)

        If o.getInstrumentTypeCode = instrumento.INSTRUMENT_TYPES.ACCION Then
            Options.dibujarPrecioSubyacente(o, imagen)
        End If
        Options.dibujarTickerReferencia(o, imagen)
        Options.dibujarCashflow(o, imagen, payoff)

    End Sub
    ''' <summary>
    ''' Draws the tree on a white 1200 by 600 canvas scaled by escalaBinomial and saves it to the
    ''' same BMP path as GenerateChart, so the two overwrite each other.
    ''' </summary>
    Public Function dibujarArbolBinomial(ByVal nodoInicial As NodoBinomial, Optional maxLevel As Integer = 15)
        Dim imagen As New Bitmap(1200, 600, 0, System.Drawing.Imaging.PixelFormat.Format64bppPArgb, Nothing)
        Dim Graficos As Graphics = Graphics.FromImage(imagen)
        Graficos.Clear(Color.White)
        Graph.levelInit = -1
        Graph.dibujarNodoBinomial(nodoInicial, 1, 1, 0, Graficos, escalaBinomial, maxLevel)

        imagen.Save(System.AppDomain.CurrentDomain.BaseDirectory + "grafico_interactivo_from_dibujarValoresCartera_ESCALA.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
        Graficos.Dispose()
        imagen.Dispose()
        Return System.AppDomain.CurrentDomain.BaseDirectory + "grafico_interactivo_from_dibujarValoresCartera_ESCALA.bmp"

    End Function
    ''' <summary>
    ''' A nonzero escala replaces the zoom outright; otherwise mas steps it by 0.1, so from 1 two
    ''' calls with mas False give about 0.8, which takes effect on the next tree drawing.
    ''' </summary>
    Public Sub recortarImagen(mas As Boolean, Optional escala As Single = 0)
        If escala <> 0 Then
            escalaBinomial = escala
            Exit Sub
        End If
        escalaBinomial += IIf(mas, 0.1, -0.1)
    End Sub
    ''' <summary>
    ''' Always writes curvaRendimientos.bmp. With continueDrawing True it draws onto a copy of pic,
    ''' which must then be given, letting a caller stack curves with different pens; otherwise it
    ''' starts from emptyTasasGraph.bmp.
    ''' </summary>
    Public Function dibujarTasas(ByVal points As ArrayList, ByVal interpolacionLineal As Boolean, Optional pointsExtra As ArrayList = Nothing, Optional continueDrawing As Boolean = False, Optional pen As Pen = Nothing, Optional pic As Image = Nothing) As Object

        '--' plotear grafico tasas 
        Dim imagen As Bitmap
        If continueDrawing Then
            imagen = New Bitmap(pic)
        Else
            imagen = New Bitmap(System.AppDomain.CurrentDomain.BaseDirectory + "emptyTasasGraph.bmp")
        End If
        Dim Graficos As Graphics = Graphics.FromImage(imagen)
        Graph.dibujarTasas(points, Graficos, interpolacionLineal, pointsExtra, pen)

        imagen.Save(System.AppDomain.CurrentDomain.BaseDirectory + "curvaRendimientos.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
        Graficos.Dispose()
        imagen.Dispose()
        Return System.AppDomain.CurrentDomain.BaseDirectory + "curvaRendimientos.bmp"

    End Function
    ''' <summary>
    ''' Starts the same way as dibujarTasas but writes curvaFuturos.bmp; the curve is drawn only
    ''' when curvaFuturos is True, so the default call saves the starting image unchanged.
    ''' </summary>
    Public Function dibujarFuturos(ByVal carteras As ArrayList, ByVal interpolacionLineal As Boolean, Optional curvaFuturos As Boolean = False, Optional pointsExtra As ArrayList = Nothing, Optional precioTeorico As Boolean = True, Optional tasas As yieldCurve = Nothing, Optional precioAlmacenamiento As Boolean = True, Optional showConvenienceYield As Boolean = True, Optional continueDrawing As Boolean = False, Optional gr As System.Drawing.Graphics = Nothing, Optional tasasOriginales As yieldCurve = Nothing, Optional escenarioTasa As escenarioYieldCurve = Nothing, Optional absoluto As Boolean = False, Optional x As Integer = 0, Optional y As Integer = 0, Optional pic As Image = Nothing) As Object

        Dim imagen As Bitmap = Nothing
        If continueDrawing Then
            imagen = New Bitmap(pic)
        Else
            imagen = New Bitmap(System.AppDomain.CurrentDomain.BaseDirectory + "emptyTasasGraph.bmp")
        End If
        gr = Graphics.FromImage(imagen)
        If curvaFuturos Then
            Graph.dibujarCurvaFuturos(carteras, gr, interpolacionLineal, pointsExtra, precioTeorico, tasas, precioAlmacenamiento, showConvenienceYield, continueDrawing, tasasOriginales, escenarioTasa, absoluto, x, y)
        End If

        imagen.Save(System.AppDomain.CurrentDomain.BaseDirectory + "curvaFuturos.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
        gr.Dispose()
        imagen.Dispose()
        Return System.AppDomain.CurrentDomain.BaseDirectory + "curvaFuturos.bmp"

    End Function
    Public Function dibujarRetornos(ByVal retornos As System.Data.DataTable, ByVal config As ReturnsConfig, Optional arrRetornos As ArrayList = Nothing, Optional pic As Image = Nothing, Optional continueDrawing As Boolean = False, Optional functions As ArrayList = Nothing, Optional rangos As System.Data.DataTable = Nothing) As String

        ' A lone retornos table becomes a one-item list when arrRetornos is not given.
        If arrRetornos Is Nothing Then
            arrRetornos = New ArrayList
            arrRetornos.Add(retornos)
        End If
        Dim imagen As Bitmap
        ' Uses a copy of pic when continuing, the axes template when showEjes is set, and
        ' otherwise a blank 1000 by 600 bitmap; only the blank one is cleared to backcolor, so
        ' earlier content survives.
        If continueDrawing Then
            imagen = New Bitmap(pic)
        ElseIf config.showEjes Then
            imagen = New Bitmap(System.AppDomain.CurrentDomain.BaseDirectory + "emptyReturnsGraph.bmp")
        Else
            imagen = New Bitmap(1000, 600)
        End If

        Dim Graficos As Graphics = Graphics.FromImage(imagen)
        If Not continueDrawing AndAlso Not config.showEjes Then Graficos.Clear(config.backcolor)
        Dim nr As Short
        Dim tramoAuxList As ArrayList = New ArrayList
        Dim cont As Integer = 0
        graphVolatilidades.dibujarVolatilidades(Graficos, retornos, config, arrRetornos, functions, rangos)

        ' Rnd(1) is below 1, so nr rounds to a value from 0 through 1000 and names
        ' ReturnsGraph<nr>.bmp; a repeated number overwrites an earlier file, and these files are
        ' not kept in pic for deleteLastFile.
        Randomize()
        nr = Rnd(1) * 1000

        imagen.Save(System.AppDomain.CurrentDomain.BaseDirectory + "ReturnsGraph" & CStr(nr) & ".bmp", System.Drawing.Imaging.ImageFormat.Bmp)
        Graficos.Dispose()
        imagen.Dispose()
        Return System.AppDomain.CurrentDomain.BaseDirectory + "ReturnsGraph" & CStr(nr) & ".bmp"

    End Function
    ''' <summary>
    ''' Axes are off and the curve starts at x 50; the curve and the price line get the same minVol
    ''' and maxVol, so they share one vertical scale. Output is always VolSmile.bmp.
    ''' </summary>
    Public Function dibujarVolSmile(ByVal volatilities As ArrayList, price As Double) As Object

        Dim imagen As Bitmap
        imagen = New Bitmap(System.AppDomain.CurrentDomain.BaseDirectory + "emptyReturnsGraph.bmp")


        Dim Graficos As Graphics = Graphics.FromImage(imagen)

        ' The two calls differ only in the first flag: False feeds maxVol and True feeds minVol.
        Dim maxVol As Double = graphVolatilidades.getMaxMinPointF(False, True, volatilities)
        Dim minVol As Double = graphVolatilidades.getMaxMinPointF(True, True, volatilities)

        Dim config As New ReturnsConfig
        config.showEjeY = False
        config.showEjeX = False
        config.StartXVolatilidades = 50

        graphVolatilidades.dibujarLineaRetornos(volatilities, volatilities, volatilities, Graficos, Pens.DarkMagenta, config, Nothing, DateTime.MinValue, DateTime.MinValue, maxVol, minVol, Nothing)
        graphVolatilidades.dibujarLineaVerticalByPrice(price, minVol, maxVol, Graficos, config)
        imagen.Save(System.AppDomain.CurrentDomain.BaseDirectory + "VolSmile.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
        Graficos.Dispose()
        imagen.Dispose()
        Return System.AppDomain.CurrentDomain.BaseDirectory + "VolSmile.bmp"

    End Function
    Public Function dibujarMatriz(ByVal arr As ArrayList, ByVal type As Integer) As Object

        ' Fixed canvas and fixed name matriz.bmp, so each call overwrites the last one, and pic is
        ' not updated.
        Dim imagen As Bitmap = New Bitmap(2600, 500)
        Dim Graficos As Graphics = Graphics.FromImage(imagen)
        Graficos.Clear(Color.White)
        GraphContable.dibujarMatrix(arr, Graficos, type)
        imagen.Save(System.AppDomain.CurrentDomain.BaseDirectory + "matriz.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
        Graficos.Dispose()
        imagen.Dispose()
        Return System.AppDomain.CurrentDomain.BaseDirectory + "matriz.bmp"
    End Function
    Public Function dibujarGraficoBarras(ByVal variablesOut As ArrayList, ByVal variablesIn As ArrayList, ByVal anos As ArrayList, ByVal valores As ArrayList, ByVal coloresOut As ArrayList, ByVal config As BarChartConfig) As Object
        Dim imagen As Bitmap = New Bitmap(2600, 500)
        Dim Graficos As Graphics = Graphics.FromImage(imagen)
        Graficos.Clear(Color.White)
        GraphContable.drawGraficoBarras(variablesOut, variablesIn, anos, valores, Graficos, coloresOut, config)

        Randomize()


        ' Commas and dots are stripped so no culture's decimal separator reaches the name:
        ' 1234.5678 becomes matriz12345678.bmp. Replacing pic loses track of the previous file.
        pic = System.AppDomain.CurrentDomain.BaseDirectory + "matriz" & (Rnd(1) * 10000).ToString.Replace(",", String.Empty).Replace(".", "") & ".bmp"

        imagen.Save(pic, System.Drawing.Imaging.ImageFormat.Bmp)
        Graficos.Dispose()
        imagen.Dispose()
        Return pic
    End Function
    ''' <summary>
    ''' Follows the same save flow as dibujarGraficoBarras, drawing through
    ''' histogramGraph.drawHistogram.
    ''' </summary>
    Public Function dibujarHistograma(ByVal valores As System.Data.DataTable, ByVal config As histogramChartConfig) As Object
        Dim imagen As Bitmap = New Bitmap(2600, 500)
        Dim Graficos As Graphics = Graphics.FromImage(imagen)
        Graficos.Clear(Color.White)
        histogramGraph.drawHistogram(valores, Graficos, config)

        Randomize()


        pic = System.AppDomain.CurrentDomain.BaseDirectory + "matriz" & (Rnd(1) * 10000).ToString.Replace(",", String.Empty).Replace(".", "") & ".bmp"

        imagen.Save(pic, System.Drawing.Imaging.ImageFormat.Bmp)
        Graficos.Dispose()
        imagen.Dispose()
        Return pic
    End Function
    Public Function dibujarGaussiana(ByVal desv As Double, ByVal mean As Double, ByVal conf As gaussChartConfig) As Object
        ' conf.x and conf.y size the bitmap, so both must be positive or the constructor throws.
        Dim imagen As Bitmap = New Bitmap(conf.x, conf.y)
        Dim Graficos As Graphics = Graphics.FromImage(imagen)
        Graficos.Clear(Color.White)
        gaussGraph.drawGaussFunction(desv, mean, Graficos, conf)
        Randomize()


        pic = System.AppDomain.CurrentDomain.BaseDirectory + "matriz" & (Rnd(1) * 10000).ToString.Replace(",", String.Empty).Replace(".", "") & ".bmp"

        imagen.Save(pic, System.Drawing.Imaging.ImageFormat.Bmp)
        Graficos.Dispose()
        imagen.Dispose()
        Return pic
    End Function
    Public Function dibujarGraficoTorta(ByVal dt As System.Data.DataTable, ByVal conf As pieChartConfig) As Object
        Dim imagen As Bitmap = New Bitmap(1200, 800)
        Dim Graficos As Graphics = Graphics.FromImage(imagen)
        Graficos.Clear(Color.White)
        pieGraph.drawPie(dt, conf, Graficos)
        Randomize()


        pic = System.AppDomain.CurrentDomain.BaseDirectory + "matriz" & (Rnd(1) * 10000).ToString.Replace(",", String.Empty).Replace(".", "") & ".bmp"

        imagen.Save(pic, System.Drawing.Imaging.ImageFormat.Bmp)
        Graficos.Dispose()
        imagen.Dispose()
        Return pic
    End Function
    Public Function dibujarPointGraph(ByVal dt1 As System.Data.DataTable, ByVal dt2 As System.Data.DataTable, ByVal value As String, ByVal conf As pointChartConfig, Optional hiperSpecialPoints As ArrayList = Nothing, Optional ByRef clickableObjects As System.Data.DataTable = Nothing) As Object
        ' Passes value as both value and value2 of the full overload.
        Return dibujarPointGraph(dt1, dt2, value, value, conf, hiperSpecialPoints, clickableObjects)
    End Function
    Public Function dibujarPointGraph(ByVal dt1 As System.Data.DataTable, ByVal dt2 As System.Data.DataTable, ByVal value As String, ByVal value2 As String, ByVal conf As pointChartConfig, Optional hiperSpecialPoints As ArrayList = Nothing, Optional ByRef clickableObjects As System.Data.DataTable = Nothing) As Object
        ' Square canvas whose side is twice conf.eje: an eje of 300 gives 600 by 600.
        Dim imagen As Bitmap = New Bitmap(conf.eje * 2, conf.eje * 2)
        Dim Graficos As Graphics = Graphics.FromImage(imagen)
        Graficos.Clear(Color.White)
        pointsGraph.drawPointGraph(dt1, dt2, conf, value, value2, Graficos, hiperSpecialPoints, clickableObjects)
        Randomize()


        pic = System.AppDomain.CurrentDomain.BaseDirectory + "matriz" & (Rnd(1) * 10000).ToString.Replace(",", String.Empty).Replace(".", "") & ".bmp"

        imagen.Save(pic, System.Drawing.Imaging.ImageFormat.Bmp)
        Graficos.Dispose()
        imagen.Dispose()
        Return pic
    End Function


    ''' <summary>
    ''' pic is not cleared after deletion, so repeated calls find no file and do nothing until
    ''' another chart is saved.
    ''' </summary>
    Public Sub deleteLastFile()
        If pic <> String.Empty Then
            If System.IO.File.Exists(pic) Then
                System.IO.File.Delete(pic)
            End If
        End If

    End Sub

End Module
