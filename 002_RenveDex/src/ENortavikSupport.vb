Imports Nortavik.SelbeNorUtils.Dao
Imports Nortavik.SelbeNorUtils
Public Class ENortavikSupport
    Public Shared Function getMessagesByGroup(groupId As Integer) As Data.DataSet
        ' Returns every message row carrying this groupId.
        Dim sql As String = "SELECT * from mensajes where groupId = " & groupId
        Return NortavikDataFunctions.consulta(sql)
    End Function

    Public Shared Function getNewMessages(brokerId As Integer) As Data.DataSet
        ' Keeps only the broker's rows whose leido column is 0.
        Dim sql As String = "SELECT * from mensajes where leido = 0 and brokerId = " & brokerId
        Return NortavikDataFunctions.consulta(sql)
    End Function

    Public Shared Function getNonRepliedMessages(brokerId As Integer) As Data.DataSet
        ' Keeps only the broker's rows whose respondido column is 0; it filters independently of
        ' leido.
        Dim sql As String = "SELECT * from mensajes where respondido = 0 and brokerId = " & brokerId
        Return NortavikDataFunctions.consulta(sql)
    End Function
End Class
