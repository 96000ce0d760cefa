Public Class NortavikTradingInstruction

    Public conditions As New ArrayList()
    Public actions As New ArrayList()

    Function hasAction(ByVal action As NortavikActionType)
        ' Every element must be a NortavikAction or the cast throws; an empty list returns False.
        For Each e As NortavikAction In Me.actions
            If e.operation = action Then
                Return True
            End If
        Next
        Return False
    End Function

    Function getStl() As String
        Return Nothing
    End Function


End Class
