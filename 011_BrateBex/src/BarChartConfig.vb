' Holds layout and display settings for a bar chart as public fields with defaults.
' dibujarGraficoBarras passes them unchanged to GraphContable.drawGraficoBarras. Sizes and
' spacings are integers, and the title font is measured in pixels.
Imports System.Drawing

Public Class BarChartConfig
    Public barWidth As Integer = 15
    Public espacioEntreVariablesIn As Integer = 15
    Public espacioEntreVariablesOut As Integer = 20
    Public espacioEntreAnos As Integer = 10
    Public showTickers As Boolean = True
    Public showYears As Boolean = True
    Public showValues As Boolean = True
    Public showVariablesOut As Boolean = True
    Public posXVariablesIn As Integer = 100
    Public maxHeight As Integer = 400
    Public showLines As Boolean = False
    Public title As String = String.Empty
    Public xTitle As Integer = 0
    Public yTitle As Integer = 0
    Public fontTitle As New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Pixel, 0)
    Public colorTitle As Brush = Brushes.Black
    Public titleSpaceVertical = 20
End Class
