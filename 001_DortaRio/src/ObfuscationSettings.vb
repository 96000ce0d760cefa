''' <summary>
''' Declares an empty class with no fields or members.
''' </summary>
Public Class ObfuscationSettings


End Class
