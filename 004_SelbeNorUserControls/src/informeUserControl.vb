''' <summary>
''' Declares an empty user control class with no members of its own.
''' </summary>
Public Class InformeUserControl

End Class
