Imports SelbeNorUtils
''' <summary>
''' The defaults place the plot area between (48,7) and (382,180) pixels.
''' </summary>
Public Class ReturnsConfig
    Public showEjes As Boolean
    Public showCuadricula As Boolean
    Public StartXVolatilidades As Integer = 48
    Public StartYVolatilidades As Integer = 7
    Public EndXVolatilidades As Integer = 382
    ''' <summary>
    ''' The grid end defaults to the same x as the plot end, 382, but it is a separate field, so the
    ''' grid can stop at a different x.
    ''' </summary>
    Public EndXVolatilidadesCuadricula As Integer = 382
    Public EndYVolatilidades As Integer = 180
    Public priceField As String = "close"
    Public volumeField As String = "volume"
    Public highField As String = "high"
    Public lowField As String = "low"
    Public openField As String = "open"
    Public volumen As Boolean
    Public open As Boolean
    Public max As Boolean
    Public min As Boolean
    ''' <summary>
    ''' Nothing assigns DateTime.MinValue here, not a null.
    ''' </summary>
    Public startDate As DateTime = Nothing
    ''' <summary>
    ''' Like startDate, this defaults to DateTime.MinValue, so an end date that is never set equals
    ''' that value.
    ''' </summary>
    Public endDate As DateTime = Nothing
    ''' <summary>
    ''' The three-argument FromArgb sets only red, green and blue, so the colour is fully opaque
    ''' (alpha 255).
    ''' </summary>
    Public colorReturns As Brush = New Pen(Color.FromArgb(0, 121, 158)).Brush
    Public backcolor As Color = Color.White
    Public penWidth As Integer = 1
    Public dateInterval As DateInterval = DateInterval.Day
    Public lowerPricePercent As Double = 1
    Public upperPricePercent As Double = 1
    Public maxPrice As Double = 0 'Double.MaxValue
    Public minPrice As Double = 0 'Double.MinValue
    Public orderReturns As String = "All~desc"
    Public showEjeX As Boolean = True
    Public showEjeY As Boolean = True
    ''' <summary>
    ''' An ArrayList stores each Color boxed as an Object, so code reading entries must cast them
    ''' back to Color; each instance gets its own list from this initializer.
    ''' </summary>
    Public colorRangos As New ArrayList
    ''' <summary>
    ''' This is a day-first pattern with a four-digit year.
    ''' </summary>
    Public cFormatDate As String = "dd/MM/yyyy"
    ''' <summary>
    ''' The standard fixed-point format with two decimals turns 3.14159 into "3.14".
    ''' </summary>
    Public cFormatPrices As String = "F2"
    Public Sub New()
        ' These five colours repeat three times, giving 15 entries, so index 15 is past the end.
        colorRangos.Add(Color.Blue)
        colorRangos.Add(Color.Red)
        colorRangos.Add(Color.Gold)
        colorRangos.Add(Color.Green)
        colorRangos.Add(Color.DarkCyan)
        colorRangos.Add(Color.Blue)
        colorRangos.Add(Color.Red)
        colorRangos.Add(Color.Gold)
        colorRangos.Add(Color.Green)
        colorRangos.Add(Color.DarkCyan)
        colorRangos.Add(Color.Blue)
        colorRangos.Add(Color.Red)
        colorRangos.Add(Color.Gold)
        colorRangos.Add(Color.Green)
        colorRangos.Add(Color.DarkCyan)
    End Sub
End Class
