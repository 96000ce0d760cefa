Imports Nortavik.SelbeNorUtils.Dao
Imports Nortavik.SelbeNorUtils
Imports System.IO

Public Class FileDAL
    ''' <summary>
    ''' This class is aimed to get data from a file instead a database. 
    ''' </summary>
    ''' <param name="ticker">Ticker to find</param> 
    Public Shared Function getTicker(ByVal ticker As String) As Data.DataTable
        ' The whole ticker file is read from the application's base directory on every call, so
        ' edits to it take effect without a restart.
        Dim tickerList As String = File.ReadAllText(AppDomain.CurrentDomain.BaseDirectory + "TickerList.txt")
        Dim tickerSearch As String = "|"
        ' Searches for a pipe, the uppercased ticker and a comma, so "abc" matches an entry
        ' written "|ABC,"; the pipe and comma stop partial matches such as "AB" inside "|ABC,".
        Dim pos As Integer = tickerList.IndexOf(tickerSearch + ticker.ToUpper + ",")
        getTicker = Nothing
        If pos >= 0 Then
            getTicker = New DataTable
            ' Takes the three characters after the comma, with the offset based on the caller's
            ' ticker length; only the first two characters are used.
            Dim ticketDetails As String = tickerList.Substring(pos + ("|" + ticker + ",").Length, 3)
            ' For an entry "|ABC,12x", countryId gets 1 and instrument gets 2; CInt throws if
            ' either character is not a digit.
            Dim digOperation As Int16 = CInt(ticketDetails.Substring(0, 1))
            Dim decOperation As Int16 = CInt(ticketDetails.Substring(1, 1))
            getTicker.Columns.Add("Ticker")
            getTicker.Columns.Add("instrument", GetType(Int16))
            getTicker.Columns.Add("countryId", GetType(Int16))
            Dim row As DataRow = getTicker.NewRow()
            ' The stored ticker keeps the caller's casing rather than the uppercased search form.
            row("Ticker") = ticker
            row("instrument") = decOperation
            row("countryId") = digOperation
            getTicker.Rows.Add(row)
        End If
        Return getTicker
    End Function
End Class
