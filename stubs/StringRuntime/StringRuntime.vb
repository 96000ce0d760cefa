' Stand-in for the obfuscator's string runtime (not in the repository, not on NuGet).
' The real runtime decodes the hidden strings of the parts from data that is not shipped here.
' This stand-in holds no text and decodes nothing: each member throws an exception that names
' the requested id, so every job that rests on a hidden string stops at that point.

Public Class EncodedStrings
    Public Shared Function DecodeString(ByVal id As Integer) As String
        Throw New InvalidOperationException("Hidden string " & id & " is not available here")
    End Function
End Class

Public Class StringTable
    Public Shared Function ab(ByVal id As Integer) As String
        Throw New InvalidOperationException("Hidden string " & id & " is not available here")
    End Function

    Public Shared Function z(ByVal id As Integer) As String
        Throw New InvalidOperationException("Hidden string " & id & " is not available here")
    End Function
End Class

Public Class ResourceLookup
    Public Shared Function ah(ByVal id As Integer) As String
        Throw New InvalidOperationException("Hidden string " & id & " is not available here")
    End Function
End Class

Public Class g
    Public Shared Function ah(ByVal id As Integer) As String
        Throw New InvalidOperationException("Hidden string " & id & " is not available here")
    End Function
End Class
