' Renders financial statements onto a Graphics surface, either as a grid of text cells or as a
' grouped bar chart. dibujarMatrix takes the first statement in the list as the source of the
' label column, the grid size and the annotations. It then lays out each data column for every
' statement side by side, draws a dashed separator after each column, and finishes with the
' annotation legend. drawGraficoBarras walks years, then input variables, then output variables,
' advancing one x cursor. Bar heights come from getAlturaBarra, which scales each value against
' the extremes of the whole value set.
Imports DortaRio
Imports System.Drawing

Public Class GraphContable
    ''' <summary>
    ''' Returns the cell's own font from formatMatrixFont when one is set, otherwise the statement's
    ''' standard font.
    ''' </summary>
    Public Shared Function getFont(ByVal estadoCont As EstadoContable, ByVal iHor As Integer, ByVal iVer As Integer) As Font
        If estadoCont.formatMatrixFont(iHor, iVer) IsNot Nothing Then
            Return CType(estadoCont.formatMatrixFont(iHor, iVer), Font)
        Else
            Return estadoCont.fontStandard
        End If
    End Function

    ''' <summary>
    ''' Per-cell colours are stored as Pen objects, so the brush is taken from the pen; cells
    ''' without one fall back to colorStandard.
    ''' </summary>
    Public Shared Function getColor(ByVal estadoCont As EstadoContable, ByVal iHor As Integer, ByVal iVer As Integer) As Brush
        If estadoCont.formatMatrixColor(iHor, iVer) IsNot Nothing Then
            Return CType(estadoCont.formatMatrixColor(iHor, iVer), Pen).Brush
        Else
            Return estadoCont.colorStandard.Brush
        End If
    End Function

    ''' <summary>
    ''' Needs at least one statement in estadosContables, because element 0 supplies the label
    ''' column, maxIHor, maxIVer and the annotations. A type of 0 draws matrix; any other value
    ''' draws matrixOperaciones.
    ''' </summary>
    Public Shared Function dibujarMatrix(ByVal estadosContables As ArrayList, ByRef gr As Drawing.Graphics, ByVal type As Integer)
        Dim i, j As Integer
        Dim estadoCont As EstadoContable = CType(estadosContables(0), EstadoContable)
        Dim anotaciones As ArrayList = estadoCont.anotaciones
        Dim maxIHor As Integer = estadoCont.maxIHor
        Dim maxIVer As Integer = estadoCont.maxIVer
        Dim matrix As String(,) = CType(IIf(type = 0, estadoCont.matrix, estadoCont.matrixOperaciones), String(,))
        ' Column 0 holds the row labels and is drawn once at x = 0. j has not been assigned yet,
        ' so it is still 0 here, and each row sits 10 pixels below the previous one.
        For i = 0 To matrix.GetUpperBound(1) - 1
            Dim iHor As Integer = 0
            gr.DrawString(estadoCont.matrix(j, i), getFont(estadoCont, 0, i), getColor(estadoCont, 0, i), iHor, i * 10)
        Next

        ' iDes counts every (column, statement) slot drawn so far, and each slot is 65 pixels
        ' wide. For example, with two statements column 1 lands at x 110 and x 175, its separator
        ' at x 235, and column 2 starts at x 250.
        Dim iDes As Double = 0
        For j = 1 To maxIHor
            For Each estadoCont In estadosContables
                matrix = CType(IIf(type = 0, estadoCont.matrix, estadoCont.matrixOperaciones), String(,))
                For i = 0 To maxIVer
                    Dim iHor As Integer = CInt(j * 10 + (iDes * 65) + 100)
                    gr.DrawString(matrix(j, i), getFont(estadoCont, j, i), getColor(estadoCont, j, i), iHor, i * 10)
                Next
                iDes += 1
            Next
            ' After each column of all statements, a dashed separator is drawn 5 pixels left of
            ' the next slot. i is maxIVer + 1 here, so it runs past the bottom row.
            Dim pen As New Pen(Color.FromArgb(0, 128, 158), 2)
            pen.DashStyle = Drawing2D.DashStyle.Dash
            Dim iHor2 As Integer = CInt(j * 10 + (iDes * 65) + 100)
            gr.DrawLine(pen, iHor2 - 5, 10, iHor2 - 5, i * 10)
            pen.Dispose()
        Next

        ' The legend is placed below the last row, so it needs maxIVer.
        drawAnotaciones(maxIVer, anotaciones, gr)
        Return True
    End Function

    ''' <summary>
    ''' Each annotation is drawn twice: once as a red "[n]" marker at its own position, and once as
    ''' "[n]" plus its text in a legend at x 10. The legend line y is 30 + 10*i + maxY*10, so with
    ''' maxY 20 the first entry lands at y 240.
    ''' </summary>
    Private Shared Function drawAnotaciones(ByVal maxY As Integer, ByVal anotaciones As ArrayList, ByRef gr As Drawing.Graphics) As Boolean
        Dim i As Integer = 1
        For Each anota As SelbeNorUtils.Anotacion In anotaciones
            gr.DrawString("[" & anota.nroAnotacion & "]", New Drawing.Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Red, anota.PositionX, anota.PositionY)
            gr.DrawString("[" & anota.nroAnotacion & "]" & anota.text, New Drawing.Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Red, 10, 30 + (10 * i) + maxY * 10)
            i += 1
        Next
    End Function

    ''' <summary>
    ''' valores is indexed as valores(variableIn)(variableOut)(year). Baselines are measured up from
    ''' config.maxHeight: years are drawn 50 px above it, tickers 20 px higher, and bars grow from
    ''' posYValue. An empty anos list draws only the "No results" message.
    ''' </summary>
    Public Shared Function drawGraficoBarras(ByVal variableOut As ArrayList, ByVal variableIn As ArrayList, ByVal anos As ArrayList, ByVal valores As ArrayList, ByRef gr As Drawing.Graphics, ByVal coloresOut As ArrayList, ByVal config As BarChartConfig) As Boolean
        Dim x, posX_ant, posX, nroAno As Integer
        Dim z, ano As String
        Dim posYCero, posY, posYValue, posYValue2, posYValueAnt, posIn, posOut As Integer
        Dim value, value_ant As Double
        x = 0
        nroAno = 0

        posYCero = config.maxHeight - 50

        posY = posYCero - 20
        posYValue = posYCero - 40 + config.titleSpaceVertical
        ' DIBUJA TITLE 
        If config.title <> String.Empty Then gr.DrawString(config.title, config.fontTitle, config.colorTitle, config.xTitle, config.yTitle)

        ' DIBUJA VARIABLES OUT
        If config.showVariablesOut Then
            For Each z In variableOut
                ' coloresOut gives one brush per output variable, so it needs at least as many
                ' entries as variableOut.
                gr.DrawString(z, New Drawing.Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), coloresOut(x), 50, 50 + (10 * x))
                x += 1
            Next
        End If

        ' DIBUJA MATRIZ
        x = 0
        posIn = 0
        posOut = 0
        posX = config.posXVariablesIn
        If anos.Count > 0 Then
            For Each ano In anos
                'DIBUJA YEAR 
                If config.showYears Then gr.DrawString(ano, New Drawing.Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Black, posX, posYCero)

                posIn = 0
                For Each z In variableIn

                    'DIBUJA VARIABLE IN
                    If config.showTickers Then gr.DrawString(z, New Drawing.Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), Brushes.Black, posX, posY)

                    For posOut = 0 To variableOut.Count - 1

                        value = valores(posIn)(posOut)(nroAno)
                        posYValue2 = getAlturaBarra(value, valores, config)
                        value_ant = -9999.99

                        ' dibuja value
                        If config.showValues Then gr.DrawString(value, New Drawing.Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte)), coloresOut(posOut), posX, posYValue - posYValue2 - 20)

                        ' dibuja barra
                        gr.FillRectangle(coloresOut(posOut), posX, IIf(posYValue2 > 0, posYValue - posYValue2, posYValue), config.barWidth, Math.Abs(posYValue2))

                        If nroAno > 0 Then
                            value_ant = valores(posIn)(posOut)(nroAno - 1)
                            ' This steps back one year's width to the same bar in the previous
                            ' year. With 2 input and 3 output variables, espacioEntreVariablesOut
                            ' 20, espacioEntreVariablesIn 10 and espacioEntreAnos 30, that is
                            ' 2*(3*20+10)+30 = 170 px.
                            posX_ant = posX - (variableIn.Count * (variableOut.Count * config.espacioEntreVariablesOut + config.espacioEntreVariablesIn) + config.espacioEntreAnos)
                            posYValueAnt = getAlturaBarra(value_ant, valores, config)
                            If config.showLines Then
                                Dim pen As New Drawing.Pen(Color.Blue)
                                pen.Width = 2
                                ' The line joins the centres of the tops of the two bars.
                                gr.DrawLine(pen, posX_ant + CInt(config.barWidth / 2), posYValue - posYValueAnt, posX + CInt(config.barWidth / 2), posYValue - posYValue2)
                            End If
                        End If
                        posX_ant = posX

                        posX += config.espacioEntreVariablesOut
                    Next

                    posX += config.espacioEntreVariablesIn
                    posIn += 1
                Next
                nroAno += 1
                posX += config.espacioEntreAnos
            Next
        Else
            drawNoRes(gr, config)
        End If
        Return True
    End Function

    Private Shared Sub drawNoRes(ByRef gr As Drawing.Graphics, ByVal config As BarChartConfig)
        gr.DrawString("No results", New Drawing.Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Pixel, 0, False), New Drawing.Pen(Color.FromArgb(0, 128, 158), 3).Brush, 380, 64)
    End Sub

    ''' <summary>
    ''' Scans all of valores on every call and uses 1.2 times the largest value, leaving 20%
    ''' headroom. For example, with maxVal 50, valor 30 and maxHeight 400, the height is 30/60*300 =
    ''' 150. When every value is negative, the value is divided by minVal instead, which gives a
    ''' negative height. A maxVal of exactly 0 gives 0.
    ''' </summary>
    Private Shared Function getAlturaBarra(ByVal valor As Double, ByVal valores As System.Collections.ArrayList, ByVal config As BarChartConfig) As Integer
        Dim maxVal As Double
        Dim minVal As Double
        getMinMaxValue(valores, minVal, maxVal)
        If maxVal = 0 Then Return 0
        Dim maxHeight As Double = config.maxHeight - 100
        Dim pxPorValor As Double = IIf(maxVal < 0, -valor, valor) / (IIf(maxVal < 0, minVal, maxVal) * 1.2)
        Return CInt(pxPorValor * maxHeight)
    End Function

    ''' <summary>
    ''' Walks all three nesting levels. An empty collection leaves minVal at Double.MaxValue and
    ''' maxVal at Double.MinValue.
    ''' </summary>
    Private Shared Sub getMinMaxValue(ByVal variableOut As ArrayList, ByRef minVal As Double, ByRef maxVal As Double)
        minVal = Double.MaxValue
        maxVal = Double.MinValue

        For Each variableIn As ArrayList In variableOut
            For Each non As ArrayList In variableIn
                For Each valor As Double In non
                    If valor < minVal Then minVal = valor
                    If valor > maxVal Then maxVal = valor
                Next
            Next
        Next
    End Sub
End Class
