' Reads the latest or earliest date stored for a ticker from Stock_Return or Stock_Data by
' building a MAX or MIN query as text and running it through consulta. Each public wrapper fixes
' the direction flag and hands off to one shared builder per table. Only the max queries skip rows
' dated '2999-12-31'. Return dates come back as year.month.day, while data dates come back as the
' converted value; both give an empty string when no date exists.
Imports System.Data
Imports SelbeNorUtils

Public Class StockSimulatorDAL
    Public Shared Function getMaxDateReturnByTicker(ticker As String) As String
        Return getMaxMinDate(ticker, True)
    End Function
    Public Shared Function getMinDateReturnByTicker(ticker As String) As String
        Return getMaxMinDate(ticker, False)
    End Function
    Private Shared Function getMaxMinDate(ByVal ticker As String, ByVal max As Boolean) As String
        Dim sqlString As String
        ' IIf picks the aggregate, and doubling single quotes keeps a quote in the ticker inside
        ' the string literal instead of ending it.
        sqlString = "select " & IIf(max, "MAX", "MIN") & "(sr_date) FROM Stock_Return where sr_ticker like '" + Replace(ticker, "'", "''") + "'"
        ' The minimum still counts rows dated '2999-12-31', so only the maximum is kept from
        ' landing on that value.
        sqlString = sqlString & IIf(max, " AND sr_date <> '2999-12-31'", String.Empty)
        Dim dt As DataTable
        dt = consulta(sqlString).Tables(0)
        ' MAX and MIN always yield one row, and that value is null when nothing matches, so the caller
        ' gets an empty string.
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            With CDate(dt.Rows(0)(0))
                ' Month and day are padded to two digits, so month 3 and day 5 become "03" and
                ' "05" after the dotted year.
                Return .Year & "." & Right("0" & .Month, 2) & "." & Right("0" & .Day, 2)
            End With
        End If
        Return String.Empty
    End Function
    Public Shared Function getMaxDateDataByTicker(ticker As String, type As String) As String
        Return getMaxMinData(ticker, type, True)
    End Function
    Public Shared Function getMinDateDataByTicker(ticker As String, type As String) As String
        Return getMaxMinData(ticker, type, False)
    End Function
    ''' <summary>
    ''' Unlike its Stock_Return counterpart this builder is public, and it also filters on sd_type.
    ''' </summary>
    Public Shared Function getMaxMinData(ByVal ticker As String, ByVal type As String, ByVal max As Boolean) As String
        Dim sqlString As String
        sqlString = "select " & IIf(max, "MAX", "MIN") & "(sd_date) FROM Stock_Data where sd_ticker like '" + Replace(ticker, "'", "''") + "' and sd_type like '"
        sqlString += Replace(type, "'", "''") + "'"
        sqlString = sqlString & IIf(max, " AND sd_date <> '2999-12-31'", String.Empty)
        Dim dt As DataTable
        dt = consulta(sqlString).Tables(0)
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            ' The value is converted as it stands, without the year.month.day layout that
            ' getMaxMinDate applies.
            Return CStr(dt.Rows(0)(0))
        End If
        Return String.Empty
    End Function


End Class
