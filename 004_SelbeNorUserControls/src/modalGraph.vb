''' <summary>
''' Declares the modalGraph class, whose Load handler does nothing here.
''' </summary>
Public Class modalGraph

    Private Sub modalGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
