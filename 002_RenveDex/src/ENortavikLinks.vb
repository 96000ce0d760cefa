Imports System.Data
Imports RenveDex.NortavikDataFunctions

Public Class ENortavikLinks

    ''' <summary>
    ''' SCOPE_IDENTITY is appended to the same batch so consulta returns the identity of the row
    ''' just inserted; that first cell is converted to Integer on return, and the link argument is
    ''' stored in bandera_link.
    ''' </summary>
    Public Shared Function insertLink(ByVal brokerId As Integer, ByVal titulo As String, ByVal fecha As String, ByVal medio As String, ByVal activo As Boolean, ByVal link As String) As Integer
        Dim strSql As String = "insert into links (brokerId,titulo , fecha , medio, activo, bandera_link)" &
                                " values (" & brokerId & ",'" & Replace(titulo, "'", "''") & "','" & Replace(fecha, "'", "''") & "','" & Replace(medio, "'", "''") & "'," & IIf(activo, 1, 0) & ",'" & Replace(link, "'", "''") & "')"
        strSql = strSql & "; select SCOPE_IDENTITY()"
        Return consulta(strSql, "NortavikICM", Nothing).Tables(0).Rows(0).Item(0)
    End Function


    ''' <summary>
    ''' Rewrites titulo, fecha, medio, activo and bandera_link for the matching id; fecha is taken
    ''' as caller text with quotes doubled.
    ''' </summary>
    Public Shared Sub updateLink(ByVal id As Integer, ByVal titulo As String, ByVal fecha As String, ByVal medio As String, ByVal activo As Boolean, ByVal link As String)
        Dim strSql As String = "update links set titulo='" & Replace(titulo, "'", "''") & "' ,fecha='" & Replace(fecha, "'", "''") & "', medio='" & Replace(medio, "'", "''") & "', activo=" & IIf(activo, 1, 0) & ", bandera_link='" & Replace(link, "'", "''") & "' where id=" & id
        ejecucion(strSql, "NortavikICM", Nothing)
    End Sub

    Public Shared Sub deleteLink(ByVal id As Integer)
        Dim strSql As String = "delete from links where id=" & id
        ejecucion(strSql, "NortavikICM", Nothing)
    End Sub

    ''' <summary>
    ''' Rows come back ordered by fecha descending, newest first when the column holds dates.
    ''' </summary>
    Public Shared Function getLinksByBrokerId(ByVal brokerId As Integer) As DataSet
        Dim strSql As String = "select * from links where brokerId = " & brokerId & " order by fecha desc"
        Return consulta(strSql, "NortavikICM", Nothing)
    End Function

    Public Shared Function getLinkById(ByVal id As Integer) As DataSet
        Dim strSql As String = "select * from links where id = " & id & ""
        Return consulta(strSql, "NortavikICM", Nothing)
    End Function


End Class
