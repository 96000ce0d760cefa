Imports SelbeNorOperatorManager
Public Class CompilingErrorRowUC

    Public Sub New(ByVal err As SelbeNorErrorCompiling)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        labErrDescription.Text = err.description
        ' err.sender must be an EquationConstructorObject, otherwise CType throws.
        panPicture.Controls.Add(CType(err.sender, EquationConstructorObject).getIcon)
    End Sub
    Private Sub CompilingErrorRowUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
