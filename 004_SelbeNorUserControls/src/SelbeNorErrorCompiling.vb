''' <summary>
''' Carries a compile error's description, the object that raised it and a related parameter string.
''' </summary>
Public Class SelbeNorErrorCompiling

    Public description As String
    Public sender As Object
    Public param As String


    Sub New(ByVal _description As String, ByVal _sender As Object, ByVal _param As String)
        description = _description
        sender = _sender
        param = _param
    End Sub

End Class
