''' <summary>
''' Plain data holder for an annotation's text, url, position and number.
''' </summary>
Public Class Anotacion
    Public text, url As String
    Public PositionX, PositionY, nroAnotacion As Integer
End Class
