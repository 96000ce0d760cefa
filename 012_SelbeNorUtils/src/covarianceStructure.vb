''' <summary>
''' Mutable record of settings and results for a correlation or covariance calculation between two
''' variables over index ranges, with lag, thresholds, benchmark and day list.
''' </summary>
Public Class covarianceStructure
    Public startIndex1, startIndex2, endIndex1, endIndex2 As Integer
    Public correlation, covariance As Double
    Private variable1_ As String
    Private variable2_ As String
    Public rezago As Integer = 0
    Public Property variable1() As String
        Get
            ' In VB, Nothing compares equal to String.Empty, so an unset or empty name reads as
            ' "all".
            Return IIf(variable1_ <> String.Empty, variable1_, "all")
        End Get
        Set(ByVal Value As String)
            variable1_ = Value
        End Set
    End Property
    Public Property variable2() As String
        Get
            Return IIf(variable2_ <> String.Empty, variable2_, "all")
        End Get
        Set(ByVal Value As String)
            variable2_ = Value
        End Set
    End Property
    ''' <summary>
    ''' The upper bounds are 2, so the array is 3x3.
    ''' </summary>
    Public matrixSubas(2, 2) As Integer
    ''' <summary>
    ''' The default of -2 lies below the possible correlation range of -1 to 1.
    ''' </summary>
    Public cotaCorrelacion As Double = -2
    Public cotaNortavik As Double = -2
    Public operatorTypeCorrelacion As Boolean = False
    Public operatorTypeNortavik As Boolean = False
    Public days As ArrayList
    Public startDate, endDate As String
    Public benchMarkValue As Double
    Public benchMarkIndex As String
    Public semideviationBenchMarkValue As Double
    Public semideviationBenchMarkIndex As Double
    Public continous As Boolean = False

End Class
