' Builds a vertical list of message row controls from the first table of a data set.
Imports System.Windows.Forms

Public Class SupportGridUC

    Private Sub SupportGridUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub fill(ByVal messages As DataSet)
        Dim cont As Integer = 0
        Dim row As SupportGridRowUC
        For Each r As DataRow In messages.Tables(0).Rows
            row = New SupportGridRowUC
            row.fill(r)
            row.Top = cont
            ' Running offset: rows of height 30 are placed at 0, 30 and 60.
            cont = cont + row.Height
            Me.Controls.Add(row)
        Next

    End Sub

End Class
