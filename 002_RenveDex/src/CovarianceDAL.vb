Imports System.Data

Public Class CovarianceDAL

    ''' <summary>
    ''' Returns the returns_view rows for one ticker from startDate on, and up to endDate only when
    ''' endDate is not empty, sorted by year, month and day; the result is the first table, or
    ''' Nothing when there is none.
    ''' </summary>
    Public Shared Function getReturnsByTicker(ByVal ticker As String, ByVal startDate As String, ByVal endDate As String, ByVal days As Collections.ArrayList)
        Dim strSql As String = "select day,year,month,return from returns_view where ticker ='" & Replace(ticker, "'", "''") & "' and day >='" & Replace(startDate, "'", "''") & "'"
        If endDate <> String.Empty Then
            strSql = strSql & " and day <= '" & Replace(endDate, "'", "''") & "'"
        End If
        Dim selectedDays As String = String.Empty
        ' Only the first five entries of days are read; entry i set to True adds wd = i+2, so True
        ' at 0 and 2 gives "and (wd =2 or wd =4)", and with none True the filter is left out.
        If Not days Is Nothing AndAlso days.Count > 0 Then
            selectedDays = "and ("
            For i As Integer = 0 To Math.Min(4, days.Count - 1)
                If days(i) = True Then
                    If Not selectedDays.EndsWith("(") Then selectedDays = selectedDays & " or "
                    selectedDays = selectedDays & "wd =" & (i + 2)
                End If
            Next
            If Not selectedDays.EndsWith("(") Then
                strSql = strSql & " " & selectedDays & ")"
            End If
        End If

        strSql = strSql + " order by year,month,day"

        Dim ds As DataSet = NortavikDataFunctions.consulta(strSql, "NortavikICM", Nothing)
        If ds.Tables.Count > 0 Then
            Return ds.Tables(0)
        Else
            Return Nothing
        End If
    End Function

End Class
