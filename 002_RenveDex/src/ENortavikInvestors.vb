Imports System.Data
Imports RenveDex.NortavikDataFunctions

Public Class ENortavikInvestors

    ''' <summary>
    ''' Text values have single quotes doubled and activo is written as 1 or 0; brokerId is
    ''' concatenated as a number.
    ''' </summary>
    Public Shared Sub insertInvestor(ByVal brokerId As Integer, ByVal nombre As String, ByVal apellido As String, ByVal direccion As String, ByVal telefono As String, ByVal username As String, ByVal password As String, ByVal mail As String, ByVal activo As Boolean)
        Dim strSql As String = "insert into Investors (brokerId , Nombre , Apellido , Direccion , Telefono , Username , Password , Mail , Activo)" &
                    " values (" & brokerId & ",'" & Replace(nombre, "'", "''") & "','" & Replace(apellido, "'", "''") & "','" & Replace(direccion, "'", "''") & "','" & Replace(telefono, "'", "''") & "','" & Replace(username, "'", "''") & "','" & Replace(password, "'", "''") & "','" & Replace(mail, "'", "''") & "'," & IIf(activo, 1, 0) & ")"
        ejecucion(strSql, "NortavikICM", Nothing)
    End Sub

    ''' <summary>
    ''' Overwrites every column except brokerId on the row whose investorId matches, so an empty
    ''' string clears the stored value rather than leaving it alone; an unknown id updates nothing.
    ''' </summary>
    Public Shared Sub updateInvestor(ByVal investorId As Integer, ByVal nombre As String, ByVal apellido As String, ByVal direccion As String, ByVal telefono As String, ByVal username As String, ByVal password As String, ByVal mail As String, ByVal activo As Boolean)
        Dim strSql As String = "update Investors set Nombre='" & Replace(nombre, "'", "''") & "' ,Apellido='" & Replace(apellido, "'", "''") & "' ,Direccion='" & Replace(direccion, "'", "''") & "' ,Telefono='" & Replace(telefono, "'", "''") & "' ,Username='" & Replace(username, "'", "''") & "' ,Password='" & Replace(password, "'", "''") & "' ,Mail='" & Replace(mail, "'", "''") & "' ,Activo=" & IIf(activo, 1, 0) & " where investorId= " & investorId
        ejecucion(strSql, "NortavikICM", Nothing)
    End Sub

    Public Shared Function getInvestorsByBrokerId(ByVal brokerId As Integer) As DataSet
        Dim strSql As String = "select * from investors where brokerId = " & brokerId
        Return consulta(strSql, "NortavikICM", Nothing)
    End Function

    Public Shared Function getInvestorById(ByVal id As Integer) As DataSet
        Dim strSql As String = "select * from investors where investorId = " & id
        Return consulta(strSql, "NortavikICM", Nothing)
    End Function

    ''' <summary>
    ''' Collects the mail column of each investor for the broker in the order the rows come back;
    ''' the list is empty when the broker has none, and a null mail is added as DBNull.
    ''' </summary>
    Public Shared Function getMailInvestorsByBrokerId(ByVal brokerId As Integer) As Collections.ArrayList
        Dim dt As DataTable = getInvestorsByBrokerId(brokerId).Tables(0)
        Dim mails As New Collections.ArrayList
        Dim dr As DataRow
        For Each dr In dt.Rows
            mails.Add(dr("mail"))
        Next
        Return mails
    End Function

    ''' <summary>
    ''' Removes by investorId only; an id with no row changes nothing.
    ''' </summary>
    Public Shared Sub deleteInvestor(ByVal id As Integer)
        Dim strSql As String = "delete from Investors where investorId=" & id
        ejecucion(strSql, "NortavikICM", Nothing)
    End Sub

End Class
