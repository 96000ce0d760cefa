' Static GDI+ drawing helpers that paint charts onto a caller-supplied Graphics: payoff and
' cash-flow plots, binomial trees, yield curves and futures curves with click selection. Payoff
' drawing converts values to pixels and back through the shared maxima precioMaximo and
' cashflowMaximo, so callers must set both to nonzero values before any mapping or drawing call.
' The binomial tree is drawn by recursion that looks up child nodes by price and level, anchored
' on the shared levelInit. Futures curves keep selection state across calls in clickedPoints and
' selectedNode, while processedClicks only lives for one dibujarCurvaFuturos call, which clears it
' first.
Imports System.Drawing.Drawing2D
Imports DortaRio
Public Class Graph
    ''' <summary>
    ''' Plot rectangle in pixels: x runs from comienzo_X (170) to Fin_X (690) and y from fin_Y (21,
    ''' top) to comienzo_Y (453, bottom), so the width is 520 and the height is 432.
    ''' </summary>
    Public Const comienzo_X As Integer = 170
    Public Const fin_Y As Integer = 21
    Public Const comienzo_Y As Integer = 453
    ''' <summary>
    ''' Pixel row where a cash flow of zero is drawn; positive values go up from here and negative
    ''' values go down.
    ''' </summary>
    Public Const ceroY = 348
    Public Const Fin_X As Integer = 690

    ''' <summary>
    ''' Pixel spans used by every value-to-pixel mapping; they match the plot rectangle (690-170 and
    ''' 453-21), so changing the constants above needs these changed too.
    ''' </summary>
    Public Shared Xtotal = 520
    Public Shared Ytotal = 432

    ''' <summary>
    ''' Price drawn at the right edge and cash flow drawn Ytotal pixels above ceroY; e.g. with
    ''' precioMaximo 100 a price of 50 lands at x = 170 + 520*0.5 = 430.
    ''' </summary>
    Public Shared precioMaximo As Double
    Public Shared cashflowMaximo As Double

    ''' <summary>
    ''' clickedPoints holds the selected futures points across redraws, matched by ticker;
    ''' processedClicks records clicks already handled in the current dibujarCurvaFuturos call so
    ''' that one click toggles only once.
    ''' </summary>
    Public Shared clickedPoints As New ArrayList
    Public Shared processedClicks As New ArrayList

    'Profit & Loss Values
    Public Const YCostoCartera = 16
    ''' <summary>
    ''' Anchor positions of the profit-and-loss texts, all at x 750 and stacked 16 pixels apart;
    ''' YCostoCartera also serves as the line height in dibujarTramos.
    ''' </summary>
    Public Const XCostoCartera = 750
    Public Const YMaxGanancia = 32
    Public Const XMaxGanancia = 750
    Public Const YMaxPerdida = 48
    Public Const XMaxPerdida = 750
    Public Const YSituacion = 64
    Public Const XSituacion = 750
    Public Const XTramos = 750
    Public Const YTramos = 128


    'Descripcion Ejes
    Public Const xDescEjeX = 650
    Public Const yDescEjeX = 360
    Public Const xDescEjeY = 115
    Public Const yDescEjeY = 25

    ''' <summary>
    ''' Last point selected by a click in dibujarCurvaFuturos; getViewPos compares new clicks
    ''' against its y, and its instrument fills the detail panel.
    ''' </summary>
    Public Shared selectedNode As clickedPoint

#Region "Variables trabajo valores Binomial"
    ''' <summary>
    ''' Fill colors that mark binomial node states in dibujarNodoBinomial (gray, red, green, blue in
    ''' order of priority).
    ''' </summary>
    Private Shared rojo As New SolidBrush(Color.FromArgb(255, 0, 0))
    Private Shared verde As New SolidBrush(Color.FromArgb(5, 218, 100))
    Private Shared azul As New SolidBrush(Color.FromArgb(0, 121, 158))
    Private Shared gris As New SolidBrush(Color.FromArgb(101, 101, 101))
    Private Shared lapizVerde As New Pen(Color.FromArgb(5, 218, 100))
    Private Shared lapizBlue As New Pen(Color.FromArgb(149, 218, 230))
    Private Shared lapizChocolate As New Pen(Color.Chocolate, 2)
    Private Shared lapizSeleccion As New Pen(Color.DarkRed, 3)
    ''' <summary>
    ''' Screen origin of the binomial tree: the root is centered vertically around row 300, and
    ''' columns start at x 0.
    ''' </summary>
    Private Shared yScreenPoint As Integer = 300
    Private Shared xScreen As Integer = 0
#End Region
    Private Const fuentePrincipal As String = "Arial"
    ''' <summary>
    ''' Shared bold font for node and range texts; most other methods build a new Font on each call.
    ''' </summary>
    Private Shared fuente As New Font(fuentePrincipal, 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte))

    ''' <summary>
    ''' Draws a dashed vertical line at a price: 51 dashes, each 5 px long and spaced every 10 px,
    ''' going up from comienzo_Y. They reach y = 453 - 505 = -52, so the line runs past the top of
    ''' the plot.
    ''' </summary>
    Public Shared Function dibujarLineaPunteadaVertical(ByVal precio As Double, ByRef gr As Graphics)
        For y = 0 To 50
            Dim valorToScreen As Integer = comienzo_X + Xtotal * (precio / precioMaximo)
            gr.DrawLine(Pens.Blue, valorToScreen, comienzo_Y - y * 10, valorToScreen, comienzo_Y - y * 10 - 5)
        Next
        Return True
    End Function
    ''' <summary>
    ''' Draws a horizontal segment at height costo from precioDesde to precioHasta. A precioHasta of
    ''' Double.MaxValue stands for an open range and is clamped to the right edge. E.g. 20 to
    ''' MaxValue at cost 5, with maxima 100 and 10: x 274 to 690 at y = 348 - 216 = 132.
    ''' </summary>
    Public Shared Function dibujarLineaHorizontal(ByVal precioDesde As Double, ByVal precioHasta As Double, ByVal costo As Double, ByVal gr As Graphics)
        If precioHasta = Double.MaxValue Then
            precioHasta = precioMaximo
        End If
        Dim valX As Integer = comienzo_X + (precioDesde / precioMaximo) * Xtotal
        ' Despite its name, valY is the x coordinate where the segment ends.
        Dim valY As Integer = comienzo_X + (precioHasta / precioMaximo) * Xtotal
        Dim valorCosto As Integer = ceroY - (costo / cashflowMaximo) * Ytotal
        gr.DrawLine(Pens.Black, valX, valorCosto, valY, valorCosto)
        Return True
    End Function
#Region "locacion y valores"
    ''' <summary>
    ''' Price to pixel column, rounded to an Integer; the same formula appears inline in
    ''' dibujarLineaPunteadaVertical.
    ''' </summary>
    Private Shared Function getXLocation(ByVal x As Double) As Integer
        Return comienzo_X + (x / precioMaximo) * Xtotal
    End Function
    ''' <summary>
    ''' Inverse of getXLocation, giving a fractional price; e.g. x 430 with precioMaximo 100 gives
    ''' (260/520)*100 = 50. getPriceByXLocation computes the same value.
    ''' </summary>
    Private Shared Function getPriceLocation(ByVal x As Double) As Double
        Return ((x - comienzo_X) / Xtotal) * precioMaximo
    End Function
    ''' <summary>
    ''' Cash flow to pixel row, with screen y growing downward; e.g. 5 with cashflowMaximo 10 gives
    ''' 348 - 216 = 132, and -5 gives 564, below the plot, because there is no clipping.
    ''' </summary>
    Private Shared Function getCashFlowLocation(ByVal x As Double) As Integer
        Return ceroY - (x / cashflowMaximo) * Ytotal
    End Function

    ''' <summary>
    ''' Para un valor de X devuelve el price correspondiente
    ''' </summary>
    Public Shared Function getPriceByXLocation(ByVal x As Integer) As Double
        Return ((x - comienzo_X) / Xtotal) * precioMaximo
    End Function
    ''' <summary>
    ''' Inverse of getCashFlowLocation; it matches getCashflowByYLocation. E.g. y 132 with
    ''' cashflowMaximo 10 gives (216/432)*10 = 5.
    ''' </summary>
    Private Shared Function getCashflowByY(ByVal x As Integer) As Double
        Return ((-x + ceroY) / Ytotal) * cashflowMaximo
    End Function
    ''' <summary>
    ''' Joins the (price, cash flow) points in order with pen; prices above precioMaximo are left out.
    ''' </summary>
    Public Shared Function dibujarCashflow(ByVal pen As Pen, ByVal points As ArrayList, ByRef gr As Graphics, ByVal owner As Object, ByVal payoff As Boolean)
        ' Point.Empty, i.e. (0,0), marks that no previous point exists yet, so the first kept
        ' point draws no segment.
        Dim prev As Point = Nothing
        ' Each item must be a PointF of price and cash flow; any other item type fails the cast in
        ' the loop.
        For Each p As PointF In points
            ' A skipped point leaves prev unchanged, so the next kept point is joined straight to
            ' the last kept one.
            If p.X > precioMaximo Then Continue For
            Dim pt As New Point(getXLocation(p.X), getCashFlowLocation(p.Y))
            If Not prev.IsEmpty Then gr.DrawLine(pen, prev, pt)
            prev = pt
        Next
        Return True
    End Function
    ''' <summary>
    ''' Para un valor de Y devuelve el cashflow correspondiente
    ''' </summary>
    Public Shared Function getCashflowByYLocation(ByVal y As Integer) As Double
        Return ((ceroY - y) / Ytotal) * cashflowMaximo
    End Function

#End Region
#Region "Dibujos"
    ''' <summary>
    ''' Writes the two axis captions in red at the fixed positions xDescEjeX/yDescEjeX and
    ''' xDescEjeY/yDescEjeY.
    ''' </summary>
    Public Shared Function dibujarEjes(ByVal descripcionX As String, ByVal descripcionY As String, ByRef gr As Graphics)
        gr.DrawString(descripcionX, New Font(fuentePrincipal, 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Red, xDescEjeX, yDescEjeX)
        gr.DrawString(descripcionY, New Font(fuentePrincipal, 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Red, xDescEjeY, yDescEjeY)
        Return True
    End Function
    ''' <summary>
    ''' Ticker labels stack down the left edge 20 px apart: count 0 goes at y 70 and count 2 at y
    ''' 110.
    ''' </summary>
    Public Shared Function dibujarTickerReferencia(ByVal ticker As String, ByVal color As Brush, ByVal count As Integer, ByRef gr As Graphics)
        Dim fuenteTicker As New Font(fuentePrincipal, 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte))
        gr.DrawString(ticker, fuenteTicker, color, 0, 70 + count * 20)
        Return True
    End Function
    'PROFIT AND LOSS TEXTS
    Public Shared Function dibujarCostoCartera(ByVal costo As Double, ByRef gr As Graphics)
        ' The cost is turned into text with the current culture's number format.
        gr.DrawString("Costo: " & costo, New Font(fuentePrincipal, 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Black, XCostoCartera, YCostoCartera)
        Return True
    End Function
    Public Shared Function dibujarMaxCartera(ByVal max As String, ByRef gr As Graphics)
        gr.DrawString("Max Ret: " & max, New Font(fuentePrincipal, 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Black, XMaxGanancia, YMaxGanancia)
        Return True
    End Function
    Public Shared Function dibujarMinCartera(ByVal min As String, ByRef gr As Graphics)
        gr.DrawString("Max Loss: " & min, New Font(fuentePrincipal, 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Black, XMaxPerdida, YMaxPerdida)
        Return True
    End Function
    Public Shared Function dibujarSituacionPayoff(ByVal situacion As String, ByRef gr As Graphics)
        gr.DrawString("Profit&Loss: " & situacion, New Font(fuentePrincipal, 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Black, XSituacion, YSituacion)
        Return True
    End Function
    ''' <summary>
    ''' Written 16 px below the Profit&amp;Loss line, at y 80.
    ''' </summary>
    Public Shared Function dibujarSituacionProfit(ByVal situacion As String, ByRef gr As Graphics)
        gr.DrawString("Pos. Situation: " & situacion, New Font(fuentePrincipal, 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Black, XSituacion, YSituacion + 16)
        Return True
    End Function
    ''' <summary>
    ''' Lists the price ranges in three groups, in the order Out of the Money, Neutral, In the
    ''' Money. A heading appears only for a group that has entries, and none of the three lists may
    ''' be Nothing. Each heading adds 16 px before it and 24 px after it, and each entry adds 16 px.
    ''' E.g. 2 out-of-the-money entries and 1 in-the-money entry: headings at y 144 and 216, entries
    ''' at 168, 184 and 240.
    ''' </summary>
    Public Shared Function dibujarTramos(ByVal arrNeutral As ArrayList, ByVal arrOnTheMoney As ArrayList, ByVal arrOutOfTheMoney As ArrayList, ByRef gr As Graphics)
        Dim yCorrection = 0
        Dim escribioTitulo As Boolean = False
        Dim list As ArrayList = Nothing
        For tipo As Integer = 1 To 3
            escribioTitulo = False
            Select Case tipo
                Case 1
                    list = arrOutOfTheMoney
                Case 2
                    list = arrNeutral
                Case 3
                    list = arrOnTheMoney
            End Select
            For Each tramo As PointF In list
                If Not escribioTitulo Then
                    yCorrection += YCostoCartera
                    gr.DrawString(IIf(tipo = 1, "Out of the Money", IIf(tipo = 2, "Neutral", "In the Money")), New Font(fuentePrincipal, 10, FontStyle.Underline, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.RoyalBlue, XTramos, YTramos + yCorrection)
                    escribioTitulo = True
                    yCorrection += 24
                End If
                ' An entry shows X alone when X equals Y, and otherwise "X - Y". It shows
                ' "infinito" when the Single Y is not below Double.MaxValue, which means positive
                ' infinity, what Double.MaxValue becomes when stored in a PointF.
                gr.DrawString("" & tramo.X & IIf((Not tramo.Y = tramo.X), " - " & IIf(tramo.Y < Double.MaxValue, "" & tramo.Y, "infinito"), String.Empty), fuente, Brushes.Black, XTramos + 10, YTramos + yCorrection)
                yCorrection += YCostoCartera
            Next
        Next
        Return True
    End Function
#End Region

#Region "Curvas"

#Region "Payoffs"
#Region "Dibujar Nodo Binomial"

    ''' <summary>
    ''' -1 means unset. The first call stores the root's levelCode here, and nothing in this class
    ''' resets it, so later trees keep the first root's level unless it is set back to -1.
    ''' </summary>
    Public Shared levelInit As Integer = -1
    ''' <summary>
    ''' Recursive tree drawing. Depth 1 is the root at yScreenPoint, and each child sits 38/escala
    ''' px above (up = -1) or below (up = 1) its parent, in the column xScreen + depth*90/escala.
    ''' Recursion stops when iteracion reaches dibujarHasta, so the default draws depths 1 to 14.
    ''' Every path is drawn separately, so a full tree makes up to 2^14 - 1 calls. E.g. escala 2
    ''' gives a 19 px vertical step, 45 px columns and 42.5 px circles.
    ''' </summary>
    Public Shared Function dibujarNodoBinomial(ByRef nodo As NodoBinomial, ByVal iteracion As Integer, ByVal up As Integer, ByVal yParent As Integer, ByRef gr As Graphics, ByVal escala As Double, Optional ByVal dibujarHasta As Integer = 15) As Boolean
        If levelInit = -1 Then
            levelInit = nodo.levelCode
        End If
        If iteracion < dibujarHasta Then
            If iteracion = 1 Then
                yParent = yScreenPoint
            Else
                Dim yOrigin As Double = yParent
                Dim deltaY As Double = (350 - 312)
                deltaY = deltaY / escala
                yParent = yOrigin + deltaY * up
            End If
            ' Color priority: active barrier is gray; otherwise an American node with F = 0 is
            ' red; otherwise an exercised node is green; anything else is blue. IIf evaluates
            ' every branch, but only these fields are read.
            Dim brush As Brush = IIf(nodo.barreraActiva, gris, IIf(nodo.americano And nodo.F = 0, rojo, IIf(nodo.ejercido, verde, azul)))
            gr.FillEllipse(brush, New RectangleF(xScreen + iteracion * 90 / escala, yParent - 30, 85 / escala, 85 / escala))
            ' Text rows sit at offsets -10, 0, +10, +20 (and +30 for Fejer on American nodes) from
            ' yParent, each raised by (escala-1)*7 px as the circles shrink.
            gr.DrawString("S:" & Format(nodo.S, "#.##"), fuente, Brushes.White, xScreen + iteracion * 90 / escala + 5, yParent - 10 - (escala - 1) * 7)
            gr.DrawString("F:" & Format(nodo.F, "#.###"), fuente, Brushes.White, xScreen + iteracion * 90 / escala + 5, yParent - (escala - 1) * 7)
            gr.DrawString("Delta:" & Format(nodo.delta, "#.##"), fuente, Brushes.White, xScreen + iteracion * 90 / escala + 5, yParent + 10 - (escala - 1) * 7)
            gr.DrawString("Bond:" & Format(nodo.bond, "#.##"), fuente, Brushes.White, xScreen + iteracion * 90 / escala + 5, yParent + 20 - (escala - 1) * 7)
            If nodo.americano Then
                gr.DrawString("Fejer:" & Format(nodo.Fejercido, "#.##"), fuente, Brushes.White, xScreen + iteracion * 90 / escala + 5, yParent + 30 - (escala - 1) * 7)
            End If
            ' Children are found by their price (S times _u or _d) at level levelInit - iteracion;
            ' a Nothing result ends that branch.
            Dim nodoUp As NodoBinomial = NodoBinomial.getNodeByCode(nodo.S * nodo._u, levelInit - iteracion)
            If Not nodoUp Is Nothing Then
                dibujarNodoBinomial(nodoUp, iteracion + 1, -1, yParent, gr, escala, dibujarHasta)
            End If
            Dim nodoDown As NodoBinomial = NodoBinomial.getNodeByCode(nodo.S * nodo._d, levelInit - iteracion)
            If Not nodoDown Is Nothing Then
                dibujarNodoBinomial(nodoDown, iteracion + 1, 1, yParent, gr, escala, dibujarHasta)
            End If
        End If
    End Function
#End Region
#Region "Dibujar Axis"
    ''' <summary>
    ''' Vertical grid lines cover columns 171 to 690: a black dotted line every 25 px from
    ''' comienzo_X (195 to 670), plus beige dotted lines every 5 px only when mostrarValores is set.
    ''' The horizontal lines below follow the same 25/5 px pattern from fin_Y, but their beige lines
    ''' are drawn regardless of mostrarValores.
    ''' </summary>
    Public Shared Function dibujarCuadricula(ByVal mostrarValores As Boolean, ByRef gr As Graphics)
        Dim startX = comienzo_X + 1
        While startX <= Fin_X
            If (startX - comienzo_X) Mod yDescEjeY = 0 Then
                ' Each line gets its own Pen, disposed by Using right after drawing.
                Using myPen As New Pen(Drawing.Color.Black)
                    myPen.DashStyle = Drawing2D.DashStyle.Dot
                    gr.DrawLine(myPen, startX, comienzo_Y, startX, fin_Y)
                End Using
            Else
                If mostrarValores And (startX - comienzo_X) Mod 5 = 0 Then
                    Using myPen As New Pen(Drawing.Color.Beige)
                        myPen.DashStyle = Drawing2D.DashStyle.Dot
                        gr.DrawLine(myPen, startX, comienzo_Y, startX, fin_Y)
                    End Using
                End If
            End If
            startX = startX + 1
        End While

        Dim startY = fin_Y + 1
        While startY <= comienzo_Y
            If (startY - fin_Y) Mod yDescEjeY = 0 Then
                Using myPen As New Pen(Drawing.Color.Black)
                    myPen.DashStyle = Drawing2D.DashStyle.Dot
                    gr.DrawLine(myPen, comienzo_X, startY, Fin_X, startY)
                End Using
            ElseIf (startY - fin_Y) Mod 5 = 0 Then
                Using myPen As New Pen(Drawing.Color.Beige)
                    myPen.DashStyle = Drawing2D.DashStyle.Dot
                    gr.DrawLine(myPen, comienzo_X, startY, Fin_X, startY)
                End Using
            End If
            startY = startY + 1
        End While
    End Function
    ''' <summary>
    ''' Writes the price for every 50th column (x 220, 270, ..., 670) along the top at y 6, offset
    ''' 10 px left to roughly center it; e.g. with precioMaximo 104, x 220 reads 10.
    ''' </summary>
    Public Shared Function dibujarValoresEjes(ByVal mostrarValores As Boolean, ByRef gr As Graphics)
        Dim startX = comienzo_X + 1
        While startX <= Fin_X
            If (startX - comienzo_X) Mod 50 = 0 Then
                Using fuenteEje As New Font(fuentePrincipal, 8, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte), False)
                    gr.DrawString(Format(getPriceByXLocation(startX), "#.##"), fuenteEje, Brushes.Black, startX - 10, 6)
                End Using
            End If
            startX = startX + 1
        End While
        Return True
    End Function
#End Region
#Region "Dibujar Puntero"
    ''' <summary>
    ''' (x, y) is the top-left corner of the 10 px circle, so the circle sits below and to the right
    ''' of the given point.
    ''' </summary>
    Public Shared Function dibujarPunteroMouse(ByVal x As Integer, ByVal y As Integer, ByRef gr As Graphics)
        gr.DrawEllipse(Pens.Black, New RectangleF(x, y, 10, 10))
        Return True
    End Function
#End Region
#Region "Dibujar Pagos Tasa"
    ''' <summary>
    ''' Plots yield-curve points (X = maturity in months, Y = yield) through getPoint, using the
    ''' vertical scale from getMaxValueOnTheCurve. Consecutive points are joined when
    ''' interpolacionLineal is set, and pointsExtra are marked with blue 10 px crosses. A pen passed
    ''' in as pencil is used but never disposed here; pens created here are disposed.
    ''' </summary>
    Public Shared Function dibujarTasas(ByVal points As ArrayList, ByRef gr As Graphics, ByVal interpolacionLineal As Boolean, Optional ByVal pointsExtra As ArrayList = Nothing, Optional ByVal pencil As Pen = Nothing)
        Dim escalaTiempo As Double = getMaxValueOnTheCurve(points)
        Dim pen As Pen
        Dim startPoint As New PointF
        Dim prevPoint As PointF
        If pencil Is Nothing Then
            pen = New Pen(Color.Chocolate, 2)
        Else
            pen = pencil
        End If
        For Each prevPoint In points
            Dim solidPoint As PointF = getPoint(prevPoint, escalaTiempo)
            gr.DrawEllipse(Pens.Black, New RectangleF(solidPoint.X, solidPoint.Y, 5, 5))
            ' A PointF equal to Nothing, i.e. (0,0), means there is no earlier point to connect
            ' to.
            If Not startPoint = Nothing And interpolacionLineal Then
                gr.DrawLine(pen, startPoint.X, startPoint.Y, solidPoint.X, solidPoint.Y)
            End If
            startPoint = solidPoint
        Next
        If Not pointsExtra Is Nothing Then
            For Each prevPoint In pointsExtra
                Dim solidPoint As PointF = getPoint(prevPoint, escalaTiempo)
                ' Every extra point replaces the pen with a new blue one, disposing the previous
                ' pen unless it belongs to the caller.
                If Not pen Is pencil Then pen.Dispose()
                pen = New Pen(Color.Blue, 3)
                gr.DrawLine(pen, solidPoint.X - 5, solidPoint.Y - 5, solidPoint.X + 5, solidPoint.Y + 5)
                gr.DrawLine(pen, solidPoint.X + 5, solidPoint.Y - 5, solidPoint.X - 5, solidPoint.Y + 5)
            Next
        End If
        If Not pen Is pencil Then pen.Dispose()
        Return True
    End Function
    ''' <summary>
    ''' Maps a maturity in months to a column: 3, 6, 24, 36, 60, 120 and 360 have fixed columns, and
    ''' other values are interpolated linearly inside their band, with months below 3 interpolated
    ''' from 0 at x 11. E.g. 12 months: 47 + (37/18)*6 ≈ 59.3. A maturity above 360 matches no band,
    ''' leaving all bounds 0, so X becomes NaN (0/0).
    ''' </summary>
    Private Shared Function getPoint(ByVal yield As PointF, ByVal meses As Double) As PointF

        Dim point As New PointF
        Dim flechaDesde As Double = 0
        Dim flechaHasta As Double = 0
        Dim anioDesde As Double = 0
        Dim anioHasta As Double = 0

        Select Case yield.X
            Case 3
                point.X = 29
            Case 6
                point.X = 47
            Case 24
                point.X = 84
            Case 36
                point.X = 113
            Case 60
                point.X = 157
            Case 120
                point.X = 235
            Case 360
                point.X = 379
            Case Else
                Dim xReal As Double = yield.X
                If xReal < 3 Then
                    flechaDesde = 11
                    flechaHasta = 29
                    anioHasta = 3
                    anioDesde = 0
                End If
                If xReal > 3 And xReal <= 6 Then
                    flechaDesde = 29
                    flechaHasta = 47
                    anioHasta = 6
                    anioDesde = 3
                End If
                If xReal > 6 And xReal <= 24 Then
                    flechaDesde = 47
                    flechaHasta = 84
                    anioHasta = 24
                    anioDesde = 6
                End If
                If xReal > 24 And xReal <= 36 Then
                    flechaDesde = 84
                    flechaHasta = 113
                    anioHasta = 36
                    anioDesde = 24
                End If
                If xReal > 36 And xReal <= 60 Then
                    flechaDesde = 113
                    flechaHasta = 157
                    anioHasta = 60
                    anioDesde = 36
                End If
                If xReal > 60 And xReal <= 120 Then
                    flechaDesde = 157
                    flechaHasta = 235
                    anioHasta = 120
                    anioDesde = 60
                End If
                If xReal > 120 And xReal <= 360 Then
                    flechaDesde = 235
                    flechaHasta = 379
                    anioHasta = 360
                    anioDesde = 120
                End If

                point.X = flechaDesde + ((flechaHasta - flechaDesde) / (anioHasta - anioDesde)) * (xReal - anioDesde)
        End Select
        ' meses is the vertical scale maximum: the yield is drawn as that share of a 180 px
        ' height, e.g. yield 5 on scale 10 gives y 90, and a yield equal to the scale gives y 0.
        point.Y = 180 - (yield.Y / meses) * 180
        Return point
    End Function

#End Region
#Region "Tasas Futuro"
    ''' <summary>
    ''' Places a futures price vertically between the lowest price less 10% (bottom, y 449) and the
    ''' highest price plus 10% (top, y 0). The maturity sets the column, from x 130 up to 849 for
    ''' the longest maturity. E.g. prices 80 to 100 widen to 72 to 110, so a price of 91 gives y =
    ''' 449 - (19/38)*449 = 224.5.
    ''' </summary>
    Private Shared Function getPointFuturo(ByVal futuro As Futuro, ByVal futuroMasCercano As Double, ByVal anioMasCercano As Double, ByVal vencimientoMasCercano As Double, ByVal tir As Double, ByVal tasas As DortaRio.yieldCurve) As PointF
        Dim point As New PointF
        futuroMasCercano = futuroMasCercano * 1.1
        anioMasCercano = anioMasCercano * 0.9
        point.Y = 449 - ((tir - anioMasCercano) / (futuroMasCercano - anioMasCercano)) * 449
        point.X = futuro.vencimiento / vencimientoMasCercano * 719 + 130
        Return point
    End Function
#End Region
#Region "Dibujar Escala Tiempo"
    ''' <summary>
    ''' Writes the time-scale captions in red: "meses" near the bottom right at (793, 461) and
    ''' "años" near the top left at (57, 13).
    ''' </summary>
    Private Shared Function dibujarEscalaTiempo(ByRef gr As Graphics)
        Dim textoM As String = "meses"
        Dim textoA As String = "años"
        Dim posXa As Integer = 793
        Dim posXM As Integer = 57
        Dim posYA As Integer = 461
        Dim posYM As Integer = 13
        gr.DrawString(textoM, New Font(fuentePrincipal, 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Red, posXa, posYA)
        gr.DrawString(textoA, New Font(fuentePrincipal, 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Red, posXM, posYM)
        Return True
    End Function
#End Region
#Region "Dibujar Escenario Tasas"
    ''' <summary>
    ''' Scenario titles stack at x 10 starting at y 90, 15 px apart by escenario.count, in the
    ''' scenario pen's color.
    ''' </summary>
    Private Shared Function dibujarTituloEscenario(ByVal x As Graphics, ByVal escenario As escenarioYieldCurve)
        Dim posX As String = 10
        Dim posY = 90
        x.DrawString(escenario.descripcion, New Font(fuentePrincipal, 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), escenario.color.Brush, posX, (posY + escenario.count * 15))
        Return True
    End Function

#End Region
#Region "Obtener Maximo Valor Tasa"
    ''' <summary>
    ''' Largest Y in the list, with floors: below 10 returns 10, below 15 returns 15, otherwise the
    ''' maximum itself. E.g. 4.2 gives 10, 12 gives 15, and 18.5 gives 18.5 (so the top point
    ''' reaches y 0). An empty list gives 10.
    ''' </summary>
    Private Shared Function getMaxValueOnTheCurve(ByVal values As Object) As Object
        Dim maxValue As Double = 0
        For Each onePoint As PointF In values
            If onePoint.Y > maxValue Then
                maxValue = onePoint.Y
            End If
        Next
        If maxValue < 10 Then
            Return 10
        Else
            If maxValue < 15 Then
                Return 15
            End If
        End If
        Return maxValue
    End Function
#End Region
    ''' <summary>
    ''' Draws one futures curve per portfolio: market (or scenario) prices as circles joined in
    ''' chocolate, plus optional theoretical and storage-adjusted curves. A click near a point
    ''' toggles that ticker's selection. The maturity scale always spans all portfolios, and the
    ''' price scale does too when absoluto is set; otherwise each portfolio uses its own range.
    ''' Since processedClicks is cleared here, passing the same click on a later redraw toggles the
    ''' selection again.
    ''' </summary>
    Public Shared Function dibujarCurvaFuturos(ByVal carteras As ArrayList, ByRef gr As Graphics, ByVal interpolacionLineal As Boolean, Optional ByVal pointsExtra As ArrayList = Nothing, Optional ByVal precioTeorico As Boolean = True, Optional ByVal tasas As yieldCurve = Nothing, Optional ByVal precioConAlmacenamiento As Boolean = True, Optional ByVal showConvenienceYield As Boolean = True, Optional ByVal escenarioTasa As Boolean = False, Optional ByVal tasasOriginales As yieldCurve = Nothing, Optional ByVal tasasEscenario As escenarioYieldCurve = Nothing, Optional ByVal absoluto As Boolean = False, Optional ByVal clickX As Double = 0, Optional ByVal clickY As Double = 0)

        Dim vencimientoMasCercano As Double
        Dim futuroMasCercano As Double
        Dim anioMasCercano As Double

        processedClicks.Clear()

        Dim clicked As clickedPoint = Nothing
        If absoluto Then
            ' Despite the names, futuroMasCercano is the highest price and anioMasCercano the
            ' lowest; getPointFuturo uses them as the top and bottom of the vertical scale.
            futuroMasCercano = getFuturoMasCercano(carteras)
            anioMasCercano = getFuturoMaslejano(carteras)
        End If
        vencimientoMasCercano = getVencimientoMasCercano(carteras)
        For Each cartera As Cartera In carteras
            If Not absoluto Then
                futuroMasCercano = getFuturoMasCercano(cartera)
                anioMasCercano = getFuturoMaslejano(cartera)
            End If
            Dim startPoint As New PointF
            Dim startPointTeorico As New PointF
            Dim startPointTeoricoConAlmacenamiento As New PointF
            Dim pen As Pen = lapizChocolate
            Dim contador = 0
            ' The time-scale captions are drawn once per portfolio, each time at the same fixed
            ' position.
            If Not escenarioTasa Then
                dibujarEscalaTiempo(gr)
            End If
            If escenarioTasa Then
                dibujarTituloEscenario(gr, tasasEscenario)
            End If
            For Each instrumento In cartera.instrumentos
                Dim inst As Futuro = instrumento
                ' IIf evaluates both arguments, so getPrecioEscenario runs even when escenarioTasa
                ' is False.
                Dim prevPoint = getPointFuturo(inst, futuroMasCercano, anioMasCercano, vencimientoMasCercano, IIf(Not escenarioTasa, instrumento.precio, instrumento.getPrecioEscenario(tasasOriginales, tasas)), Nothing)
                If Not escenarioTasa Then
                    ' isAlreadyDone stops the same click from toggling twice in one call when
                    ' several points lie inside its 10 px window.
                    If isClick(clickX, clickY, prevPoint) And Not isAlreadyDone(clickX, clickY) Then
                        clicked = New clickedPoint(clickX, clickY, instrumento, True)
                        clicked.realXY = prevPoint
                        ' A ticker that is already selected is deselected; otherwise the click is
                        ' stored, becomes selectedNode, and its arrow is drawn.
                        If viewClick(instrumento) Then
                            pen = instrumento.getPen
                            removeOneClicked(instrumento)
                        Else
                            pen = lapizSeleccion
                            clickedPoints.Add(clicked)
                            selectedNode = clicked
                            dibujarLineas(getOneClicked(instrumento), gr)
                        End If
                        processedClicks.Add(clicked)
                    ElseIf viewClick(instrumento) Then
                        pen = lapizSeleccion
                        dibujarLineas(getOneClicked(instrumento), gr)
                    Else
                        pen = instrumento.getPen
                    End If
                    gr.DrawEllipse(pen, New RectangleF(prevPoint.X, prevPoint.Y, 5, 5))
                Else
                    pen = tasasEscenario.color
                    gr.FillEllipse(pen.Brush, New RectangleF(prevPoint.X, prevPoint.Y, 5, 5))
                End If
                ' The +2 offsets move the line to the center of the 5 px circle, whose corner is
                ' at the point; scenario curves use the scenario color.
                If Not startPoint = Nothing And interpolacionLineal Then
                    gr.DrawLine(CType(IIf(Not escenarioTasa, Pens.Chocolate, pen), Pen), startPoint.X, startPoint.Y + 2, prevPoint.X, prevPoint.Y + 2)
                End If
                startPoint = prevPoint
                'CODIGO PARA DIBUJAR TEORICO
                If precioTeorico Then
                    ' Theoretical prices come from the curve tasas and are drawn as 2 px dots with
                    ' their own chocolate polyline.
                    Dim solidPointTeorico As PointF = getPointFuturo(inst, futuroMasCercano, anioMasCercano, vencimientoMasCercano, instrumento.getPrecioTeorico(tasas), Nothing)
                    gr.DrawEllipse(Pens.Black, New RectangleF(solidPointTeorico.X, solidPointTeorico.Y, 2, 2))
                    If Not startPointTeorico = Nothing And interpolacionLineal Then
                        gr.DrawLine(Pens.Chocolate, startPointTeorico.X, startPointTeorico.Y, solidPointTeorico.X, solidPointTeorico.Y)
                    End If
                    startPointTeorico = solidPointTeorico
                End If
                'PRECIO TEORICO CON ALMACENAMIENTO
                If precioConAlmacenamiento Then
                    ' The instrument must be a Commodity here, or the CType cast throws.
                    Dim solidPointTeorico As PointF = getPointFuturo(instrumento, futuroMasCercano, anioMasCercano, vencimientoMasCercano, CType(instrumento, Commodity).getPrecioTeoricoConAlmacenamiento(tasas), Nothing)
                    gr.DrawEllipse(Pens.Black, New RectangleF(solidPointTeorico.X, solidPointTeorico.Y, 2, 2))
                    If Not startPointTeoricoConAlmacenamiento = Nothing And interpolacionLineal Then
                        gr.DrawLine(Pens.Chocolate, startPointTeoricoConAlmacenamiento.X, startPointTeoricoConAlmacenamiento.Y, solidPointTeorico.X, solidPointTeorico.Y)
                    End If
                    startPointTeoricoConAlmacenamiento = solidPointTeorico
                    'DIBUJAR CONVENIENCE YIELD
                    If showConvenienceYield Then
                        ' contador + 1 is passed, so the convenience-yield text appears for the
                        ' 3rd, 6th, 9th... instrument of each portfolio.
                        dibujarConvenienceYield(instrumento, prevPoint, startPointTeoricoConAlmacenamiento, gr, tasas, contador + 1)
                    End If
                End If
                contador = contador + 1
            Next
        Next
        ' A click that hit no point sets the arrow direction of the current selection: above
        ' selectedNode's click y points up (view 1), below points down (view -1). getViewPos
        ' returns 0 when there is no selection, so nothing is drawn then.
        If clicked Is Nothing And clickY > 0 Then
            Dim clickViewPos = getViewPos(clickY)
            If (clickViewPos <> 0) Then
                selectedNode.view = clickViewPos
                selectedNode.viewY = clickY
                dibujarLineas(selectedNode, gr)
            End If
        End If
        ' removeOneClicked does not clear selectedNode, so the detail panel keeps showing the last
        ' selected instrument once any click has selected one.
        If Not selectedNode Is Nothing Then
            Dim fut As Futuro = selectedNode.inst
            dibujarTickerReferenciaFuturo(selectedNode.inst.ticker, fut.strVencimiento, selectedNode.inst.color.Brush, 0, gr)
        End If
        Return True

    End Function
    ''' <summary>
    ''' Draws a 25 px arrow from the clicked point: green and upward for view 1, red and downward
    ''' for view -1, nothing for view 0. E.g. realXY.Y 200 with view 1: the tip is at 175 and the
    ''' head lines end at y 180, at x-3 and x+7.
    ''' </summary>
    Private Shared Function dibujarLineas(ByVal clicked As clickedPoint, ByRef gr As Graphics) As Boolean

        If clicked.view <> 0 Then
            Dim lapiz As Pen
            Dim lapiz2 As Pen
            If clicked.view = 1 Then
                lapiz = New Pen(Color.Green, 3)
                lapiz2 = New Pen(Color.Green, 2)
            Else
                lapiz = New Pen(Color.Red, 3)
                lapiz2 = New Pen(Color.Red, 2)
            End If
            Dim yArrow As Integer = clicked.realXY.Y + yDescEjeY * (0 - clicked.view)
            Dim yArrow2 As Integer = yArrow - 5 * (0 - clicked.view)

            gr.DrawLine(lapiz, clicked.realXY.X + 2, clicked.realXY.Y, clicked.realXY.X + 2, CSng(yArrow))
            gr.DrawLine(lapiz, clicked.realXY.X + 2, CSng(yArrow), clicked.realXY.X - 3, CSng(yArrow2))
            gr.DrawLine(lapiz, clicked.realXY.X + 2, CSng(yArrow), clicked.realXY.X + 7, CSng(yArrow2))

        End If

    End Function
    ''' <summary>
    ''' y is the market point and z the storage-adjusted theoretical point. A red vertical line
    ''' joins them, inset 10 px at the market end and 5 px at the other end, and is skipped when the
    ''' gap left is under 15 px. E.g. 100 and 160 give a line from 110 to 155.
    ''' </summary>
    Private Shared Function dibujarConvenienceYield(ByVal x As Commodity, ByVal y As PointF, ByVal z As PointF, ByRef gr As Graphics, ByVal tasas As yieldCurve, ByVal correction As Integer)
        Dim altYEnd As Integer
        Dim altYstart As Integer

        If y.Y < z.Y Then
            altYstart = (y.Y + 10)
            altYEnd = (z.Y - 5)
        Else
            altYstart = (z.Y + 5)
            altYEnd = (y.Y - 10)
        End If
        If Math.Abs(altYstart - altYEnd) < 15 Then

        Else
            gr.DrawLine(Pens.Red, y.X, CSng(altYstart), y.X, CSng(altYEnd))

        End If
        If correction Mod 3 = 0 Then
            ' The label sits on a fixed row, yDescEjeX + 70 = 430, below the point's column.
            gr.DrawString("c.y: " & Format(x.getConvenienceYield(tasas), "#.##") & "%", New Font(fuentePrincipal, 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Red, y.X + 2, yDescEjeX + 70)
        End If
        Return True

    End Function

    ''' <summary>
    ''' Highest futures price in one portfolio, or 0 when it has none; the ArrayList overload takes
    ''' the highest over all portfolios.
    ''' </summary>
    Private Shared Function getFuturoMasCercano(ByVal cartera As Cartera) As Object
        Dim maxValue As Double = 0
        For Each futuro As Futuro In cartera.instrumentos
            If futuro.precio > maxValue Then
                maxValue = futuro.precio
            End If
        Next
        Return maxValue
    End Function
    Private Shared Function getFuturoMasCercano(ByVal carteras As ArrayList) As Object
        Dim maxValue As Double = 0
        For Each cartera As Cartera In carteras
            Dim maxP As Double = getFuturoMasCercano(cartera)
            If maxP > maxValue Then
                maxValue = maxP
            End If
        Next
        Return maxValue
    End Function
    ''' <summary>
    ''' Lowest futures price in one portfolio, or Double.MaxValue when it has none; the ArrayList
    ''' overload takes the lowest over all portfolios.
    ''' </summary>
    Private Shared Function getFuturoMaslejano(ByVal cartera As Cartera) As Object
        Dim maxValue As Double = Double.MaxValue
        For Each futuro As Futuro In cartera.instrumentos
            If futuro.precio < maxValue Then
                maxValue = futuro.precio
            End If
        Next
        Return maxValue
    End Function
    Private Shared Function getFuturoMaslejano(ByVal carteras As ArrayList) As Object
        Dim maxValue As Double = Double.MaxValue
        For Each cartera As Cartera In carteras
            Dim maxP As Double = getFuturoMaslejano(cartera)
            If maxP < maxValue Then
                maxValue = maxP
            End If
        Next
        Return maxValue
    End Function
    ''' <summary>
    ''' Longest maturity in the portfolio(s); getPointFuturo divides by it, so at least one
    ''' instrument must have a maturity above 0.
    ''' </summary>
    Private Shared Function getVencimientoMasCercano(ByVal cartera As Cartera) As Object
        Dim maxValue As Double = 0
        For Each futuro As Futuro In cartera.instrumentos
            If futuro.vencimiento > maxValue Then
                maxValue = futuro.vencimiento
            End If
        Next
        Return maxValue
    End Function
    Private Shared Function getVencimientoMasCercano(ByVal carteras As ArrayList) As Object
        Dim maxValue As Double = 0
        For Each cartera As Cartera In carteras
            Dim maxP As Double = getVencimientoMasCercano(cartera)
            If maxP > maxValue Then
                maxValue = maxP
            End If
        Next
        Return maxValue
    End Function
    ''' <summary>
    ''' The color argument is replaced with black, so every text is black. Two gold panels are
    ''' filled: one at the top right with ticker and maturity, and one at the bottom with fixed
    ''' labels. Rows are 10 px apart, shifted down by count*15.
    ''' </summary>
    Public Shared Function dibujarTickerReferenciaFuturo(ByVal ticker As String, ByVal vencimiento As String, ByVal color As Brush, ByVal count As Integer, ByRef gr As Graphics)
        color = Brushes.Black
        Using fuenteDetalle As New Font(fuentePrincipal, 8, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte))
            gr.FillRectangle(Brushes.Gold, 890, 5, 400, 100)
            gr.DrawString("Ticker: " & ticker, fuenteDetalle, color, 900, 10 + count * 15)
            gr.DrawString("Vto: " & vencimiento, fuenteDetalle, color, 900, 20 + count * 15)
            gr.DrawString("Exchange: ", fuenteDetalle, color, 900, 30 + count * 15)
            gr.DrawString("Broker: ", fuenteDetalle, color, 900, 40 + count * 15)
            gr.DrawString("Instrumento: ", fuenteDetalle, color, 900, 50 + count * 15)
            gr.DrawString("Mercado: ", fuenteDetalle, color, 900, 60 + count * 15)
            gr.DrawString("Instrumento: ", fuenteDetalle, color, 900, 70 + count * 15)
            gr.FillRectangle(Brushes.Gold, 30, 468, 750, 130)
            gr.DrawString("Cantidad: ", fuenteDetalle, color, 40, 468 + count * 15)
            gr.DrawString("Precio: ", fuenteDetalle, color, 40, 478 + count * 15)
            gr.DrawString("Cashflow: ", fuenteDetalle, color, 40, 488 + count * 15)
            gr.DrawString("Tasa: ", fuenteDetalle, color, 40, 498 + count * 15)
            gr.DrawString("Accrued Interes: ", fuenteDetalle, color, 40, 508 + count * 15)
            gr.DrawString("Vto: ", fuenteDetalle, color, 40, 518 + count * 15)
            gr.DrawString("Carry: ", fuenteDetalle, color, 40, 528 + count * 15)
            gr.DrawString("Theta: ", fuenteDetalle, color, 40, 538 + count * 15)
            gr.DrawString("Gamma: ", fuenteDetalle, color, 40, 548 + count * 15)
        End Using
        Return True
    End Function
#End Region
#End Region
    ''' <summary>
    ''' Hit test on an open 20 px square centered on the point's corner; e.g. point (300, 200): a
    ''' click at (309, 195) hits, one at (310, 195) misses.
    ''' </summary>
    Private Shared Function isClick(ByVal clickX As Double, ByVal clickY As Double, ByVal point As PointF) As Object
        If Not clickX < point.X + 10 Then Return False
        If Not clickX > point.X - 10 Then Return False
        If clickY < point.Y + 10 AndAlso clickY > point.Y - 10 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' True when any stored selection has the same ticker; x is late-bound, so it only needs a
    ''' ticker member.
    ''' </summary>
    Private Shared Function viewClick(ByVal x As Object) As Object
        For Each one As clickedPoint In clickedPoints
            If one.inst.ticker = x.ticker Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' First stored selection with the same ticker, or Nothing.
    ''' </summary>
    Private Shared Function getOneClicked(ByVal x As Object) As Object
        For Each one As clickedPoint In clickedPoints
            If one.inst.ticker = x.ticker Then
                Return one
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' The Integer parameters round the caller's Double click coordinates before they are compared
    ''' with the stored x and y.
    ''' </summary>
    Private Shared Function isAlreadyDone(ByVal x As Integer, ByVal y As Integer)
        For Each one As clickedPoint In processedClicks
            Dim xval = one.x
            If xval = x And one.y = y Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Stops right after removing, because removing from an ArrayList during For Each makes the
    ''' next step of the enumeration throw.
    ''' </summary>
    Private Shared Function removeOneClicked(ByVal x As Object) As Object
        For Each one As clickedPoint In clickedPoints
            If one.inst.ticker = x.ticker Then
                clickedPoints.Remove(one)
                Exit For
            End If
        Next
        Return True
    End Function
#Region "ViewPos"
    ''' <summary>
    ''' Compares against the stored click y of the selection: a larger y (lower on screen) gives -1,
    ''' a smaller one gives 1, and equal or no selection gives 0.
    ''' </summary>
    Private Shared Function getViewPos(ByVal y As Integer) As Integer
        If Not selectedNode Is Nothing Then
            If y > selectedNode.y Then
                Return -1
            End If
            If y < selectedNode.y Then
                Return 1
            End If
        End If
        Return 0
    End Function
#End Region
End Class
