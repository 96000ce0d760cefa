''' <summary>
''' Declares the public class releaseNews; this declaration adds no members or behavior.
''' </summary>
Public Class releaseNews

End Class
