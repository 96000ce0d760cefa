Imports Nortavik.SelbeNorUtils.Dao
Imports Nortavik.SelbeNorUtils
Public Class ENortavikReports
    ''' <summary>
    ''' Runs the INSERT first and then reads back the highest id stored for this broker, returning
    ''' the first cell of the first table as the new report's id. Single quotes in each text value
    ''' are doubled so they stay inside their SQL literals, and activo is written as 1 or 0.
    ''' </summary>
    Public Shared Function insertReport(brokerId As Integer, title As String, fecha As String, reporte As String, reporteHttp As String, activo As Boolean) As Integer
        Dim sql As String = "INSERT INTO Reportes (brokerId, title, fecha, reporte, reporteHttp, activo) VALUES (" & brokerId & ",'" & Replace(title, "'", "''") & "','" & Replace(fecha, "'", "''") & "','" & Replace(reporte, "'", "''") & "','" & Replace(reporteHttp, "'", "''") & "'," & IIf(activo, 1, 0) & ")"
        NortavikDataFunctions.ejecucion(sql)
        sql = "SELECT max(id) from reportes where brokerId = " & brokerId & ";"
        Return NortavikDataFunctions.consulta(sql).Tables(0).Rows(0)(0)
    End Function

    Public Shared Sub uploadFile(reportId As Integer, httpFile As String)
        ' Overwrites reporteHttp with the current time, a comma and a space, then the file name,
        ' for example "<now>, report.pdf"; the time text comes from the default DateTime string
        ' conversion, so its format follows the current culture.
        Dim sql As String = "update Reportes set reporteHttp = '" & DateTime.Now & ", " & Replace(httpFile, "'", "''") & "' where id = " & reportId
        NortavikDataFunctions.ejecucion(sql)
    End Sub

    ''' <summary>
    ''' Rewrites every editable column of the row with this id, leaving brokerId unchanged; text
    ''' values have their single quotes doubled, as in insertReport.
    ''' </summary>
    Public Shared Sub updateReport(reportId As Integer, title As String, fecha As String, reporte As String, reporteHttp As String, activo As Boolean)
        Dim sql As String = "UPDATE Reportes SET title = '" & Replace(title, "'", "''") & "', fecha = '" & Replace(fecha, "'", "''") & "', reporte = '" & Replace(reporte, "'", "''") & "', reporteHttp = '" & Replace(reporteHttp, "'", "''") & "', activo = " & IIf(activo, 1, 0) & " WHERE id = " & reportId
        NortavikDataFunctions.ejecucion(sql)
    End Sub

    Public Shared Function getReportsByBrokerId(brokerId As Integer) As Data.DataSet
        ' Returns every report of the broker as an untyped DataSet, so callers read Tables(0).
        Dim sql As String = "SELECT * from reportes where brokerId = " & brokerId
        Return NortavikDataFunctions.consulta(sql)
    End Function

    Public Shared Function getReportById(reportId As Integer) As Data.DataSet
        Dim sql As String = "SELECT * from reportes where id = " & reportId
        Return NortavikDataFunctions.consulta(sql)
    End Function

    Public Shared Sub deleteReport(reportId As Integer)
        ' Removes only the row whose id matches; an unknown id deletes nothing.
        Dim sql As String = "DELETE FROM reportes WHERE id = " & reportId
        NortavikDataFunctions.ejecucion(sql)
    End Sub
End Class
