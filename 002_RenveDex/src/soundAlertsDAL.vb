' Records alerts in dc_alerts: addAlert inserts one at level 1 marked not received, and getAlerts
' lists those still at alert_received 0. alertReceived sets the flag and its date, so that alert
' drops out of later getAlerts results.
Imports System.Data
Imports SelbeNorUtils

Public Class soundAlertsDAL
    Public Shared Sub addAlert()
        Dim sqlString As String
        ' The values must follow the order of the column list named in the insert.
        sqlString = "insert into dc_alerts (alert_created_date, alert_level, alert_received) values (GETDATE(),1,0)"
        ejecucion(sqlString)
    End Sub
    Public Shared Sub alertReceived(ByVal id As Integer)
        Dim sqlString As String
        sqlString = "update dc_alerts set alert_received = 1, alert_received_date = GETDATE() where alert_id = " & id
        ejecucion(sqlString)
    End Sub
    Public Shared Function getAlerts() As DataSet
        Dim str As String
        str = "select alert_id, alert_created_date, alert_level, alert_received, alert_received_date from dc_alerts where alert_received = 0"
        Return consulta(str)
    End Function


End Class
