''' <summary>
''' A user control that takes part in the equation-constructor interface but does almost nothing for
''' it. Clicking cmdDelete raises delete and passes the control itself, so whoever handles that
''' event must do the removal. The control never raises setSize. getIcon, findObject, errorOnMe,
''' clearErrors and loadSourceCode have empty bodies, so the functions among them return Nothing,
''' while saveSourceCode always returns True. nombre reads wName, but its setter discards the value,
''' so assigning nombre never changes what it returns.
''' </summary>
Public Class webUc
    Implements EquationConstructorObject

    Public Event delete(ByVal ctrl As System.Windows.Forms.Control) Implements EquationConstructorObject.delete

    Public Event setSize() Implements EquationConstructorObject.setSize

    Dim wName As String

    ''' <summary>
    ''' The operation block whose operand slot holds this panel.
    ''' </summary>
    Public padre As OperationUC

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        RaiseEvent delete(Me)
    End Sub

    Private Sub webUc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Function getIcon() As Object Implements EquationConstructorObject.getIcon

    End Function

    Public Sub errorOnMe(ByVal state As Boolean) Implements EquationConstructorObject.errorOnMe

    End Sub

    Public Function findObject(ByVal obj As Object) As Object Implements EquationConstructorObject.findObject

    End Function

    Public Sub clearErrors() Implements EquationConstructorObject.clearErrors
    End Sub

    Public Sub loadSourceCode(ByVal obj As Object) Implements EquationConstructorObject.loadSourceCode
    End Sub

    Public Function saveSourceCode() Implements EquationConstructorObject.saveSourceCode
        Return True
    End Function

    Public Property nombre() As String Implements EquationConstructorObject.nombre
        Get
            Return wName
        End Get
        Set(ByVal value As String)

        End Set
    End Property
End Class
