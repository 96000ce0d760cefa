''' <summary>
''' Declares the MarkowitzUC class, with no members in this part.
''' </summary>
Public Class MarkowitzUC

End Class
