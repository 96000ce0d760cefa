''' <summary>
''' Holds three public strings, type, subtype and title, all set together by the constructor.
''' </summary>
Public Class metric
    Public type As String
    Public subtype As String
    Public title As String
    Public Sub New(ByVal _type As String, ByVal _subtype As String, ByVal _title As String)
        type = _type
        subtype = _subtype
        title = _title
    End Sub
End Class
