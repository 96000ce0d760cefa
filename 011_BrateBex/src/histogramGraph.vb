' Draws a bar chart from a DataTable onto a Graphics surface, taking field names, font, colour and
' bar height from histogramChartConfig. drawHistogram first scans the rows for the largest value
' and for the row whose code is 0. It then draws dotted gridlines and places a label and a bar for
' each row at 15-pixel steps, so that the code-0 row lands at a fixed x position.
Imports SelbeNorUtils.SelbeNorUtils

Public Class histogramChartConfig
    Public valueField As String = "stdev"
    Public codeField As String = "code"
    Public fontLabel As New Font("Eurostile", 7, FontStyle.Bold, GraphicsUnit.Pixel, 0, True)
    Public brushLabel As Brush = New Pen(Color.FromArgb(0, 121, 158)).Brush
    ''' <summary>
    ''' Bar height, in pixels, given to a row whose value equals the maximum.
    ''' </summary>
    Public maxBarHeight As Integer = 100
    Public pen As New Pen(Color.FromArgb(0, 121, 158))
End Class
Public Class histogramGraph

    Public Shared Function drawHistogram(ByVal valores As DataTable, ByRef gr As Graphics, ByVal config As histogramChartConfig) As Boolean
        Dim posVR As Integer
        Dim maxValue As Double
        Dim minValue As Double
        Dim resultado As Double = obtenerMaxMin(valores, config, maxValue, minValue, posVR)
        dibujarCuadricula(config, gr)
        'dibujar las barras
        Dim nregistros = valores.Rows.Count
        Dim posRef As Integer = posVR
        ' Offsets the steps so the code-0 row ends up at step 31 (x 465); with posVR 4 the first
        ' row is at step 27, x 405. Without such a row posVR stays 0.
        Dim pos As Integer = 30 - posRef
        For Each fila As DataRow In valores.Rows
            pos += 1
            dibujarLabel(fila(config.codeField), pos, config, gr)
            dibujarRectangulo(fila(config.valueField), pos, config, gr, maxValue, minValue)
        Next
    End Function
    Private Shared Function dibujarLabel(ByVal valor As String, ByVal pos As Integer, ByVal config As histogramChartConfig, ByRef gr As Graphics)
        ' Labels sit at y 115, below the 100-pixel bar baseline.
        gr.DrawString(valor, config.fontLabel, config.brushLabel, pos * 15, 115)
        Return True
    End Function
    Private Shared Function dibujarRectangulo(ByVal valor As Double, ByVal pos As Integer, ByVal config As histogramChartConfig, ByRef gr As Graphics, ByVal maxValue As Double, ByVal minValue As Double) As Object
        Dim maxHeight As Integer = calcularAltura(valor, minValue, maxValue, config)
        ' Bars are 8 pixels wide and grow upward from y 100.
        gr.FillRectangle(config.pen.Brush, pos * 15, 100 - maxHeight, 8, maxHeight)
        Return True
    End Function
    Private Shared Function calcularAltura(ByVal valor As Double, ByVal minValue As Double, ByVal maxValue As Double, ByVal config As histogramChartConfig) As Integer
        If maxValue = 0 Then Return 0
        ' Height is the value over the maximum times maxBarHeight, rounded to Integer: 0.05 of 0.2
        ' with height 100 gives 25.
        Dim perCent As Double = valor / maxValue
        Return perCent * config.maxBarHeight
    End Function
    Private Shared Function obtenerMaxMin(ByRef valores As DataTable, ByVal config As histogramChartConfig, ByRef maxValue As Double, ByRef minValue As Double, ByRef posVR As Double) As Double
        Dim maxV As Double = Double.MinValue
        Dim minV As Double = Double.MaxValue
        Dim pos As Integer = 0
        For Each fila As DataRow In valores.Rows
            ' posVR takes the index of the last row whose code equals 0.
            If fila(config.codeField) = 0 Then posVR = pos
            If fila(config.valueField) > maxV Then maxV = fila(config.valueField)
            If fila(config.valueField) < minV Then minV = fila(config.valueField)
            pos += 1
        Next
        maxValue = maxV
        minValue = minV
    End Function
    Public Shared Function dibujarCuadricula(ByVal config As histogramChartConfig, ByRef gr As Graphics) As Object
        Dim tope As Integer = 0

        ' Draws dotted lines every 5 pixels from 0 to 100: black at multiples of 25 (five lines)
        ' and beige for the other sixteen.
        While tope <= 100
            If tope Mod 25 = 0 Then
                Using xPen As New Pen(Color.Black)
                    xPen.DashStyle = Drawing2D.DashStyle.Dot
                    gr.DrawLine(xPen, 0, tope, 1000, tope)
                End Using
            ElseIf tope Mod 5 = 0 Then
                Using xPen As New Pen(Color.Beige)
                    xPen.DashStyle = Drawing2D.DashStyle.Dot
                    gr.DrawLine(xPen, 0, tope, 1000, tope)
                End Using
            End If
            tope += 1
        End While
        Return True
    End Function
End Class
