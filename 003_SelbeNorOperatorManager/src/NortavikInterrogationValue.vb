''' <summary>
''' Plain field holder for a named, numbered value range with its step and count.
''' </summary>
Public Class NortavikInterrogationValue
    Public fromValue As Double
    Public toValue As Double
    Public cantValues As Integer
    Public id As Integer
    Public iterationValue As Double
    Public name As String
End Class
