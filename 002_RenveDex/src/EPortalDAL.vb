Imports System.Data
Imports RenveDex.NortavikDataFunctions
Imports System.Data.SqlClient
Imports SelbeNorUtils.Debugear

Public Class EPortalDAL

    ''' <summary>
    ''' Deletes then reinserts, leaving one row per ticker after the call; the two statements are
    ''' separate ejecucion calls. Numbers have commas turned into dots, so under a comma-decimal
    ''' culture 3,5 is written as 3.5, while lastDate uses the default Date to String conversion.
    ''' </summary>
    Public Shared Sub updateTicker(ByVal ticker As String, ByVal type As String, ByVal price As Double, ByVal variation As Double, ByVal lastDate As Date)

        deleteTicker(ticker)

        Dim sql As String = "insert into entrelazada_ePortal (ticker,type,price,variation,lastDate) values ('" &
               ticker.Replace("'", "''") & "','" & Replace(type, "'", "''") & "'," & price.ToString.Replace(",", ".") & "," & variation.ToString.Replace(",", ".") & ",'" & lastDate & "')"
        ejecucion(sql, "NortavikICM", Nothing)
    End Sub

    ''' <summary>
    ''' When no row matches, price and variation keep whatever the caller passed in, so set them
    ''' beforehand; found values are converted to String.
    ''' </summary>
    Public Shared Sub getDataByTicker(ByVal ticker As String, ByRef price As String, ByRef variation As String)

        Dim sql As String = "select price,variation from entrelazada_ePortal" &
                "	where ticker = '" & Replace(ticker, "'", "''") & "'"
        Dim dt As DataTable = consulta(sql, "NortavikICM", Nothing).Tables(0)
        If dt.Rows.Count > 0 Then
            price = dt.Rows(0)("price")
            variation = dt.Rows(0)("variation")
        End If
    End Sub

    Public Shared Sub deleteTicker(ByVal ticker As String)
        Dim strSql As String = "delete from entrelazada_ePortal where ticker='" & ticker.Replace("'", "''") & "'"
        ejecucion(strSql, "NortavikICM", Nothing)
    End Sub

    Public Shared Function getTickersByType(ByVal type As String) As Data.DataTable
        Dim s As String = "select * from entrelazada_ePortal where type='" & Replace(type, "'", "''") & "'"
        Return consulta(s, "NortavikICM", Nothing).Tables(0)
    End Function

End Class
