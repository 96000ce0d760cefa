Imports System.Threading
Imports System.Windows.Forms

' Helpers of the form tests: a designer control found by name, a control hosted on a shown form,
' events pumped until a condition holds.
Module FormHost
    Function F(Of T As Control)(c As Control, name As String) As T
        Return CType(c.Controls.Find(name, True)(0), T)
    End Function

    Function Host(c As Control, Optional width As Integer = 1000, Optional height As Integer = 700) As Form
        Dim frm As New Form With {.Width = width, .Height = height}
        frm.Controls.Add(c)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Function Pump(cond As Func(Of Boolean), Optional ms As Integer = 8000) As Boolean
        Dim t As Date = Now.AddMilliseconds(ms)
        While Not cond() AndAlso Now < t
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return cond()
    End Function
End Module
