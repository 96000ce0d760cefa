''' <summary>
''' What the forms reach from one another: the quote monitor Main starts (appGlobals, miFabrica),
''' the running Main (Engine) and its header colour (guiS).
''' </summary>
Public Module appGlobals
    Public traderMonitor As MelmeNia.MelmeNia
End Module

Public Class Engine
    Public Shared Function Univ() As Engine
        Return New Engine
    End Function

    Public Function getParTrayBar() As Main
        Return Application.OpenForms.OfType(Of Main)().First()
    End Function
End Class

Public Class guiS
    Public Function getParam() As String
        Dim c As Color = Engine.Univ().getParTrayBar().panHeader.BackColor
        Return c.R & "," & c.G & "," & c.B
    End Function
End Class

Public Class miFabrica
    Public Shared Function getMonitor() As MelmeNia.MelmeNia
        Return traderMonitor
    End Function
End Class
