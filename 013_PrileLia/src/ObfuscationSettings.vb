''' <summary>
''' Declares an empty public class that holds no state and defines no behaviour.
''' </summary>
Public Class ObfuscationSettings

End Class
