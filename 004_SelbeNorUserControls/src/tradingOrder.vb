''' <summary>
''' On load, places a new simple-order control and equation-constructor control on their tab pages.
''' </summary>
Public Class tradingOrder

    Private Sub tradingOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.pageSimple.Controls.Add(New simpleOrderUC)
        Me.pageEcuacion.Controls.Add(New EquationConstructorUC)
    End Sub
End Class
