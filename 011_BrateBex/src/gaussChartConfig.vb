''' <summary>
''' Settings for dibujarGaussiana; x and y give its bitmap width and height.
''' </summary>
Public Class gaussChartConfig
    Public x As Integer
    Public y As Integer
    Public desplazamientoX As Integer = 0
    Public factorMultiplicacionY As Integer = 1000
End Class
