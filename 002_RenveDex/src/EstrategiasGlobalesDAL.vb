Imports Nortavik.SelbeNorUtils.Dao
Imports Nortavik.SelbeNorUtils
Public Class EstrategiasGlobalesDAL
    ''' <summary>
    ''' pair is used directly as the table name. Rows are kept when O1 falls on fecha's calendar
    ''' date, matched by day, month and year separately, so the time part of fecha is ignored. The
    ''' function has no declared return type, so callers receive the first DataTable as Object.
    ''' </summary>
    Public Shared Function getDayReturns(pair As String, fecha As DateTime)
        Dim sql As String = "SELECT * from " & pair & " where day(o1) = " & fecha.Day & " and month(O1) = " & fecha.Month & " and year(O1) = " & fecha.Year & ";"
        Return NortavikDataFunctions.consulta(sql).Tables(0)
    End Function

    Public Shared Function getDayReturnsAfterHour(pair As String, fecha As DateTime, hour As Integer)
        ' Adds a lower bound on the hour: hour 14 keeps rows from 14:00 through to the end of that
        ' day.
        Dim sql As String = "SELECT * from " & pair & " where day(O1) = " & fecha.Day & " and month(O1) = " & fecha.Month & " and year(O1)=" & fecha.Year & " and hour(O1) >= " & hour & ";"
        Return NortavikDataFunctions.consulta(sql).Tables(0)
    End Function

    Public Shared Function getDayReturnsUntilHour(pair As String, fecha As DateTime, hourFrom As Integer, hourTo As Integer)
        ' Both bounds are inclusive: hourFrom 9 and hourTo 11 keep rows stamped from 9:00 through
        ' 11:59.
        Dim sql As String = "SELECT * from " & pair & " where day(O1) = " & fecha.Day & " and month(O1) = " & fecha.Month & " and year(O1)=" & fecha.Year & " and hour(O1) <= " & hourTo & " and hour(O1) >= " & hourFrom & ";"
        Return NortavikDataFunctions.consulta(sql).Tables(0)
    End Function

    Public Shared Function setVolatility(fecha As DateTime, volatilidad As Double, fromHour As Integer, toHour As Integer)
        ' ToString uses the current culture, so the comma is replaced to give SQL a period decimal
        ' point, for example 0,25 becomes 0.25. The target row is matched on its year, month and
        ' day columns, each compared as a quoted string.
        Dim sql As String = "update sapixfx.hr set volatilidad = " + volatilidad.ToString().Replace(",", ".") + "," & fromHour & "," & toHour & " where year = '" & fecha.Year & "' and month = '" & fecha.Month & "' and day = '" & fecha.Day & "';"
        NortavikDataFunctions.ejecucion(sql)
    End Function

    Public Shared Function setMaxMin(fecha As DateTime, fromHour As Integer, toHour As Integer, max As Double, min As Double)
        ' max and min get the same comma-to-period conversion as the volatility value, and the row
        ' is matched by date in the same way.
        Dim sql As String = "update sapixfx.hr set max = " & max.ToString().Replace(",", ".") & ", min=" + min.ToString().Replace(",", ".") + "," & fromHour & "," & toHour & " where year = '" & fecha.Year & "' and month = '" & fecha.Month & "' and day = '" & fecha.Day & "';"
        NortavikDataFunctions.ejecucion(sql)
    End Function
End Class
