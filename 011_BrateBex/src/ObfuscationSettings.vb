''' <summary>
''' Declares a class that has no fields and no members.
''' </summary>
Public Class ObfuscationSettings

End Class
