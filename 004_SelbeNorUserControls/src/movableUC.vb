''' <summary>
''' Declares the movableUC class, with no members in this part.
''' </summary>
Public Class movableUC

End Class
