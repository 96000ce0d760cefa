''' <summary>
''' Declares an empty class that has no fields, methods or behavior.
''' </summary>
Public Class ObfuscationSettings

End Class
