''' <summary>
''' Holds mutable layout settings for a point chart: plot bounds from 50,50 to 400,200 by default,
''' axis positions and labels, value maxima and scale factors, a covariance structure and three
''' pens.
''' </summary>
Public Class pointChartConfig
    Public eje As Integer = 200
    Public maxValue As Double = 0.1
    Public maxValueY As Double = 0.1
    Public factorX As Double = 1
    Public factory As Double = 1
    Public corr As SelbeNorUtils.covarianceStructure
    Public ejeCentrado As Boolean = True
    Public startX As Integer = 50
    Public startY As Integer = 50
    Public endX As Integer = 400
    Public endY As Integer = 200
    Public ejeX As Integer = 300
    Public ejeY As Integer = 50
    Public penNormal As New Pen(Color.Chocolate)
    Public penSpecial As New Pen(Color.Coral)
    Public penPoint As New Pen(Color.DarkMagenta)
    Public specialField As String = String.Empty
    Public ejeXLabel As String = String.Empty
    Public ejeYLabel As String = String.Empty
End Class
