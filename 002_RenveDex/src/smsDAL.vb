' Keeps an sms table as a queue of text messages and an sms_config table of request and response
' pairs. Messages are inserted by saveSMS or sendSMS and appear in getSMSToSend while
' sms_sent_date is null. After markSMSasSended stamps them, they appear in getSMSTOReply until
' markSMSasReplied sets sms_replayed. Config is rebuilt by SMSMessageConfigDelete followed by one
' SMSMessageConfigAdd per pair, and looked up by prefix in getResponseByRequest.
Imports System.Data
Imports System.Data.SqlClient
Imports SelbeNorUtils

Public Class smsDAL
    ''' <summary>
    ''' Declared without a return type, so the True it returns comes back as Object.
    ''' </summary>
    Public Shared Function saveSMS(ByVal message As String, ByVal number As String)
        Dim sqlstring As String
        ' Only this insert trims the message and stamps sms_created_date with GETDATE().
        sqlstring = "insert into sms (sms_message, sms_number, sms_created_date) values ('" + Replace(Trim(message), "'", "''") + "','" + Replace(number, "'", "''") + "', GETDATE())"
        ejecucion(sqlstring)
        Return True
    End Function
    Public Shared Function sendSMS(ByVal message As String, ByVal number As String)
        Dim sqlstring As String
        ' No trimming and no created date are sent here, unlike saveSMS.
        sqlstring = "insert into sms (sms_message, sms_number) values ('" + Replace(message, "'", "''") + "','" + Replace(number, "'", "''") + "')"
        ejecucion(sqlstring)
        Return True
    End Function
    Public Shared Function getSMSToSend() As DataTable
        Dim sqlstring As String
        sqlstring = "SELECT sms_id, sms_message, sms_number, sms_created_date FROM sms WHERE sms_sent_date is null"
        Return consulta(sqlstring).Tables(0)
    End Function
    Public Shared Function getSMSTOReply() As DataTable
        Dim sqlstring As String
        sqlstring = "SELECT sms_id, sms_message, sms_number, sms_created_date FROM sms WHERE sms_replayed is null and sms_sent_date is not null"
        Return consulta(sqlstring).Tables(0)
    End Function
    Public Shared Function markSMSasSended(ByVal id As Integer)
        Dim sqlstring As String
        ' The id is an Integer, so it is appended unquoted.
        sqlstring = "update sms set sms_sent_date = GETDATE() where sms_id =" & id
        ejecucion(sqlstring)
        Return True
    End Function
    Public Shared Function markSMSasReplied(ByVal id As Integer)
        Dim sqlstring As String
        sqlstring = "update sms set sms_replayed = 1 where sms_id =" & id
        ejecucion(sqlstring)
        Return True
    End Function
    Public Shared Function isSMSReplied(ByVal id As Integer) As Boolean
        Dim sqlstring As String
        Dim ds As DataSet
        sqlstring = "select sms_replayed from sms where sms_id =" & id
        ds = consulta(sqlstring)
        ' A missing id and a null sms_replayed both give False.
        If ds.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(ds.Tables(0).Rows(0)(0)) Then
            Return CBool(ds.Tables(0).Rows(0)(0))
        End If
        Return False
    End Function
    Public Shared Sub SMSMessageConfigDelete()
        ejecucion("delete from sms_config")
    End Sub
    Public Shared Sub SMSMessageConfigAdd(ByVal request As String, ByVal response As String)
        Dim str As String
        str = "insert sms_config (sc_request, sc_response) values ('" + Replace(request, "'", "''") + "','" + Replace(response, "'", "''") + "')"
        ejecucion(str)
    End Sub
    Public Shared Function getSMSMessageConfig() As DataSet
        Dim str As String
        str = "Select sc_id, sc_request, sc_response from sms_config"
        Return consulta(str)
    End Function
    Public Shared Function getResponseByRequest(request As String) As DataTable
        Dim comando As String
        ' The '%' is joined on the SQL side, so a stored request matches when it starts with the
        ' given text: "BAL" finds "BALANCE".
        comando = "select sc_id, sc_request, sc_response from sms_config where sc_request like '" & Replace(request, "'", "''") & "' + '%' "
        Return consulta(comando).Tables(0)
    End Function

End Class
