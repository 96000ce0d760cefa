Imports RenveDex.conexionData
Imports SelbeNorUtils

Public Class bonoDAL

    ''' <summary>
    ''' Returns the first table of bonos_cartera_v rows whose ticker matches, with single quotes
    ''' doubled.
    ''' </summary>
    Public Shared Function getCondicionesEmision(ByVal ticker As String) As Data.DataTable
        Dim s As String = "select * from bonos_cartera_v where ticker='" & Replace(ticker, "'", "''") & "'"
        Return NortavikDataFunctions.consulta(s, "NortavikICM", Nothing).Tables(0)
    End Function

End Class
