''' <summary>
''' Shared values: a mean, a standard deviation, a string, and two indexes that start at -1.
''' </summary>
Public Class memoryCovariance
    Public Shared mean1 As Double
    Public Shared value As String
    Public Shared stDev1 As Double
    Public Shared startIndex1 As Integer = -1
    Public Shared indice1 As Integer = -1
End Class
