' Draws a pie chart from a DataTable, with a legend of label, value and percentage rows. drawPie
' sums the value field and gives each row a slice in proportion to that total. Slices under 20
' degrees are merged into one trailing no relev. slice, and colours come from definirColor by
' slice index.
Imports SelbeNorUtils.SelbeNorUtils

Public Class pieChartConfig
    Public showValues As Boolean = True
    Public xValues As Integer = 550
    Public yValues As Integer = 100
    Public radio As Integer = 200
    Public unit As String = String.Empty
    Public spaceBetweenUnits As Integer = 120
    Public spaceBetweenLabels As Integer = 50
    ''' <summary>
    ''' When true, code labels are shown in upper case.
    ''' </summary>
    Public upper As Boolean = True
    Public valueField As String = "value"
    Public codeField As String = "code"
End Class
Public Class pieGraph
    Public Shared Function drawPie(ByVal dt As DataTable, ByVal conf As pieChartConfig, ByRef gr As Graphics) As Object
        
        'tratamos los valores:
        Dim penInPie As New Pen(Color.Black)
        penInPie.Width = 4
        penInPie.DashStyle = Drawing2D.DashStyle.Solid
        ' The outline is drawn even when the total is zero or negative, and in that case nothing
        ' else is drawn.
        gr.DrawEllipse(penInPie, 50, 50, conf.radio, conf.radio)

        Dim startAngle As Integer
        Dim minValuesCount As Integer = 0
        Dim minValue As Double = 0
        Dim count As Integer = 0
        Dim pen As Pen
        Dim total As Double = sumValue(dt, conf.valueField)
        If total > 0 Then
            Dim _font As New Font("Eurostile", 10, FontStyle.Bold, GraphicsUnit.Pixel, 0)

            For Each fila As DataRow In dt.Rows
                pen = definirColor(count)
                ' Rounded to whole degrees: value 4 of total 100 gives 14, so it is grouped; 6
                ' gives 22 and gets its own slice.
                Dim headsAngle As Integer = (fila(conf.valueField) / total) * 360
                If headsAngle >= 20 Then
                    gr.FillPie(pen.Brush, 50, 50, conf.radio, conf.radio, startAngle, headsAngle)
                    drawValueLabel(count, conf, _font, pen, IIf(conf.upper, UCase(fila(conf.codeField)), fila(conf.codeField)), fila(conf.valueField), total, gr)
                    startAngle += headsAngle
                    count += 1
                Else

                    ' Small angles are summed after rounding, so the merged slice can differ
                    ' slightly from the sum of the exact shares.
                    minValuesCount += headsAngle
                    minValue += fila(conf.valueField)
                End If
            Next
            If minValuesCount > 0 Then
                pen = definirColor(count)
                gr.FillPie(pen.Brush, 50, 50, conf.radio, conf.radio, startAngle, minValuesCount)
                drawValueLabel(count, conf, _font, pen, "no relev.", minValue, total, gr)
            End If

        End If
        Return True
    End Function
    Shared Function drawValueLabel(ByVal count As Integer, ByVal conf As pieChartConfig, ByVal _font As Font, ByVal penpie As Pen, ByVal label As String, ByVal value As Double, ByVal total As Double, ByRef gr As Graphics)

        ' Each legend row sits 10 pixels below the previous one, in three columns offset by
        ' spaceBetweenLabels and spaceBetweenUnits.
        gr.DrawString(label, _font, penpie.Brush, conf.xValues, conf.yValues + 10 * count)
        gr.DrawString(CStr(value) & ": " & IIf(conf.unit <> String.Empty, conf.unit, String.Empty), _font, penpie.Brush, conf.xValues + conf.spaceBetweenLabels, conf.yValues + 10 * count)
        ' Share of the total, e.g. 25 of 200 prints 12.50%.
        gr.DrawString(Format(value / total, "0.00%"), _font, penpie.Brush, conf.xValues + conf.spaceBetweenLabels + conf.spaceBetweenUnits, conf.yValues + 10 * count)
    End Function
    Private Shared Function sumValue(ByVal x As DataTable, ByVal field As String) As Double
        Dim result As Double = 0
        For Each fila As DataRow In x.Rows
            result += fila(field)
        Next
        Return result
    End Function
End Class
