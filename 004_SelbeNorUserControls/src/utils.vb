''' <summary>
''' Builds a key string from machine name, OS version, and the current hour and day, so it changes
''' each hour.
''' </summary>
Public Class utils
    Public Shared Function getKey() As String
        Return Environment.MachineName.ToString & "." & "PTT" & "." & Environment.OSVersion.ToString & "." & DateTime.Now.Hour & DateTime.Now.Day & "Moway"
    End Function
End Class
