Imports Nortavik.SelbeNorUtils.Dao
Imports Nortavik.SelbeNorUtils
Public Class fxDAL
    ''' <summary>
    ''' Get days returns of a pair in a datatable
    ''' </summary>
    ''' <param name="pair">Pair name</param> 
    ''' <param name="startDate">Start date time</param>
    ''' <param name="endDate">End date time</param>
    ''' <param name="periodicity">Periodicity</param>
    Public Shared Function getReturns(ByVal pair As String, ByVal startDate As String, ByVal endDate As String, ByVal periodicity As Integer) As Data.DataTable
        ' The pair also names the table; it is wrapped in brackets, and any closing bracket inside
        ' it is doubled.
        Dim sql As String = "SELECT * from [" & Replace(pair, "]", "]]") & "]"
        ' getWhere opens a parenthesis after "where" and leaves it open, so the closing one is
        ' appended here after all of its filters.
        sql &= " " & getWhere(pair, startDate, endDate, periodicity) & ")"
        ' Rows come back in ascending TIME order.
        sql &= " ORDER BY TIME "
        Return NortavikDataFunctions.consulta(sql).Tables(0)
    End Function

    ''' <summary>
    ''' Empty startDate or endDate skips that bound, and both bounds are exclusive. periodicity
    ''' keeps one sample per period; any other value adds no filter. For example, an empty
    ''' startDate, an endDate of X and a periodicity of 60 give "where (PAIR = 'P' AND TIME &lt; 'X'
    ''' AND minute(time) = 1".
    ''' </summary>
    Private Shared Function getWhere(pair As String, startDate As String, endDate As String, periodicity As Integer)
        Dim where As String = " where (PAIR = '" & Replace(pair, "'", "''") & "'"
        If startDate <> String.Empty Then
            where &= " AND TIME > '" & Replace(startDate, "'", "''") & "'"
        End If
        If endDate <> String.Empty Then
            where &= " AND TIME < '" & Replace(endDate, "'", "''") & "'"
        End If
        If periodicity = Resolution.Month Then
            where &= " AND dayofmonth(time) = 1"
        End If
        If periodicity = Resolution.Day Then
            where &= " AND hour(time) = 17 AND minute(time) = 1"
        End If
        If periodicity = Resolution.Hour Then
            where &= " AND minute(time) = 1"
        End If
        If periodicity = Resolution.Minute Then
            where &= " AND second(time) = 0"
        End If
        Return where
    End Function
End Class

''' <summary>Periodicities in minutes, as DortaRio.FXPeriodicity passes them.</summary>
Public Enum Resolution
    ''' <summary>
    ''' Values are counts of minutes: Hour is 60, Day is 24 × 60 = 1440, and Month is 30 × 1440 =
    ''' 43200.
    ''' </summary>
    Minute = 1
    Hour = 60
    Day = 1440
    Month = 43200
End Enum
