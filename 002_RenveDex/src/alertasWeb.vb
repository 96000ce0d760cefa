Imports RenveDex.NortavikDataFunctions

Public Class alertasWeb

    ''' <summary>
    ''' The statement is the same either way; web only picks the name passed to ejecucion, "alertas"
    ''' when True and "NortavikICM" otherwise.
    ''' </summary>
    Public Shared Sub addAlert(ByVal stl As String, ByVal web As Boolean)
        Dim sql As String = "insert into alertas (stl) values ('" & Replace(stl, "'", "''") & "')"
        Dim tabla As String
        If web Then tabla = "alertas" Else tabla = "NortavikICM"
        ejecucion(sql, tabla, Nothing)
    End Sub

    ''' <summary>
    ''' Always uses the "alertas" name, sets isEnd to 1 and stamps fechaEnd with the server's
    ''' getDate().
    ''' </summary>
    Public Shared Sub endAlert(ByVal id As Integer)
        Dim sql As String = "update alertas set isEnd=1, fechaEnd=getDate() where id=" & id
        ejecucion(sql, "alertas", Nothing)
    End Sub

    ''' <summary>
    ''' Returns alerts with id strictly above idMin that are not ended and have nuevoEnvio 0, so
    ''' passing the last id seen fetches only newer ones.
    ''' </summary>
    Public Shared Function getAlerts(ByVal idMin As Integer, ByVal web As Boolean) As DataTable
        Dim sql As String = "select * from alertas where id>" & idMin & " and isEnd = 0 and nuevoEnvio=0"
        Dim tabla As String
        If web Then tabla = "alertas" Else tabla = "NortavikICM"
        Dim dt As DataTable = consulta(sql, tabla, Nothing).Tables(0)
        Return dt
    End Function

End Class
