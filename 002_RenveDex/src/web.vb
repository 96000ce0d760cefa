' Logs a visit as a row in the loguin table by building an INSERT statement and passing it to
' NortavikDataFunctions.ejecucion.
Imports Microsoft.VisualBasic

Public Class web

    Public Shared Sub logIngresos(ByVal IP As String, ByVal sessionId As String, ByVal seccion As String, ByVal referer As String, ByVal lugar As String)

        Dim consulta As String
        ' Doubling every single quote keeps each value inside its quoted SQL literal.
        consulta = "INSERT INTO loguin(LoguinIP,SessionId,seccion,referer,lugar) VALUES ( '" & Replace(IP, "'", "''") & "','" & Replace(sessionId, "'", "''") & "','" & Replace(seccion, "'", "''") & "','" & Replace(referer, "'", "''") & "','" & Replace(lugar, "'", "''") & "')"

        NortavikDataFunctions.ejecucion(consulta)

    End Sub

End Class
