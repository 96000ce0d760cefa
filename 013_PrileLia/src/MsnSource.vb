''' <summary>
''' Declares a public class with no fields, members or behaviour.
''' </summary>
Public Class MsnSource
    
End Class
