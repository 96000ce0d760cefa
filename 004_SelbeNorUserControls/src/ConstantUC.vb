''' <summary>
''' Shows one constant in an equation builder: it raises delete when its button is clicked, shows an
''' error picture on request, and saves or loads its text through constantUCSerializable. setValue
''' sizes the control to the text, but loadSourceCode only sets the text and leaves the size alone.
''' findObject turns on the error picture when the object it is given is this control.
''' </summary>
Public Class ConstantUC
    Implements EquationConstructorObject

    Public Event delete As EquationConstructorObject.deleteEventHandler Implements EquationConstructorObject.delete
    Public Event setSize As EquationConstructorObject.setSizeEventHandler Implements EquationConstructorObject.setSize

    Public Sub setValue(value As String)
        txtConstant.Text = value
        ' Width grows by 4.8 per character; for "12" it is 62 + 9.6 = 71.6, which becomes 72 when
        ' stored as an integer, and the text box gets 46.6, which becomes 47.
        Me.Width = 62 + value.Length * 4.8
        txtConstant.Width = 37 + value.Length * 4.8
        ' The error picture and the delete button both sit 20 pixels inside the right edge, so
        ' they share one spot.
        picError.Left = Me.Width - 20
        cmdDelete.Left = Me.Width - 20
    End Sub

    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click
        RaiseEvent delete(Me)
    End Sub

    Private Sub ConstantUC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Function getIcon() As Object Implements EquationConstructorObject.getIcon
        Dim toreturn As New Label
        SelbeNorUtils.SelbeNorUtils.getLabelEquationConstructorUtils(toreturn)
        toreturn.Text = "9"
        Return toreturn
    End Function

    Public Function findObject(obj As Object) As Object Implements EquationConstructorObject.findObject
        If Me.Equals(obj) Then
            ' Showing the error picture is a side effect of a match; the Boolean result comes back
            ' boxed as Object.
            errorOnMe(True)
            Return True
        End If
        Return False
    End Function

    Public Sub errorOnMe(state As Boolean) Implements EquationConstructorObject.errorOnMe
        If state Then
            picError.Visible = True
        Else
            picError.Visible = False
        End If
    End Sub

    Public Sub clearErrors() Implements EquationConstructorObject.clearErrors
        errorOnMe(False)
    End Sub

    Public Sub loadSourceCode(ByVal obj As Object) Implements EquationConstructorObject.loadSourceCode
        ' The late-bound read needs an object with a value member, such as the one saveSourceCode
        ' returns.
        txtConstant.Text = obj.value
    End Sub

    Public Function saveSourceCode() As Object Implements EquationConstructorObject.saveSourceCode
        Dim toreturn As New constantUCSerializable
        ' Stores the runtime class name with the SelbeNorUserControls prefix.
        toreturn.typename = "SelbeNorUserControls." & TypeName(Me)
        toreturn.value = txtConstant.Text
        Return toreturn
    End Function

    Dim mnombre As String
    Public Property nombre() As String Implements EquationConstructorObject.nombre
        Get
            Return mnombre
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Private Sub txtConstant_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtConstant.TextChanged

    End Sub

End Class

<Serializable()> _
Public Class constantUCSerializable
    Inherits EquationConstructorObjectSerializable

    Public value As String

End Class
