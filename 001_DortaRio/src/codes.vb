''' <summary>
''' Plain data holders with public fields only and no methods or validation.
''' </summary>
Public Class barrierSituation
    Public _active As Boolean
End Class

''' <summary>
''' Fields start at 0.0 and False until a caller assigns them.
''' </summary>
Public Class binomialBarrier
    Public limit As Double
    Public _in As Boolean
    Public _up As Boolean
End Class
