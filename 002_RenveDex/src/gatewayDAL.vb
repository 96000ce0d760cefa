Imports Nortavik.SelbeNorUtils.Dao
Imports Nortavik.SelbeNorUtils
Public Class gatewayDAL
    Public Shared Function getTicker(ByVal ticker As String) As Data.DataTable
        ' If the query raises any exception, the ticker is looked up in the local TickerList.txt
        ' file through FileDAL instead.
        Try
            getTicker = NortavikDataFunctions.consulta("GATEWAY_GETTICKER" & ticker + "';").Tables(0)
        Catch ex As Exception
            getTicker = FileDAL.getTicker(ticker)
        End Try
    End Function


End Class
