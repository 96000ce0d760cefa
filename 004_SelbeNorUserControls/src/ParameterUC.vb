''' <summary>
''' Shows one equation parameter as a name in a label and a value in a text box, and takes part in
''' the equation constructor through EquationConstructorObject. saveSourceCode copies both texts and
''' a type name into a ParameterUcSerializable. loadSourceCode writes them back from an object that
''' exposes getParameterValue and getParameterName. getParams on the serializable returns the pair
''' as a name-then-value array.
''' </summary>
Public Class ParameterUC
    Implements EquationConstructorObject
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' InitializeComponent must run first because it creates labName and txtValue, which are then
    ''' filled from the arguments.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal value As String)
        InitializeComponent()
        Me.labName.Text = name
        Me.txtValue.Text = value
    End Sub
    Public Function getParameterName()
        Return Me.labName.Text
    End Function
    Public Function getParameterValue()
        Return Me.txtValue.Text
    End Function


    Private Sub ParameterUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Public Sub clearErrors() Implements EquationConstructorObject.clearErrors

    End Sub

    Public Event delete As EquationConstructorObject.deleteEventHandler Implements EquationConstructorObject.delete

    Public Sub errorOnMe(ByVal state As Boolean) Implements EquationConstructorObject.errorOnMe

    End Sub

    ''' <summary>
    ''' Returns True for any argument without examining it.
    ''' </summary>
    Public Function findObject(ByVal obj As Object) Implements EquationConstructorObject.findObject
        Return True
    End Function

    Public Function getIcon() Implements EquationConstructorObject.getIcon
        Return True
    End Function

    ''' <summary>
    ''' obj is late-bound, so at run time it must expose getParameterValue and getParameterName, as
    ''' a ParameterUC does.
    ''' </summary>
    Public Sub loadSourceCode(ByVal obj As Object) Implements EquationConstructorObject.loadSourceCode
        Me.txtValue.Text = obj.getParameterValue()
        Me.labName.Text = obj.getParameterName()
    End Sub

    ''' <summary>
    ''' The result carries the runtime type name and the current value and label texts.
    ''' </summary>
    Public Function saveSourceCode() As Object Implements EquationConstructorObject.saveSourceCode
        Dim sp As New ParameterUcSerializable
        ' TypeName returns the runtime class name, so this gives
        ' "SelbeNorUserControls.ParameterUC", or a subclass's own name.
        sp.typename = "SelbeNorUserControls." & TypeName(Me)
        sp.value = Me.txtValue.Text
        sp.name = Me.labName.Text
        Return sp
    End Function

    Public Event setSize As EquationConstructorObject.setSizeEventHandler Implements EquationConstructorObject.setSize

    Public Property nombre() As String Implements EquationConstructorObject.nombre

End Class
<Serializable()> _
Public Class ParameterUcSerializable
    Inherits EquationConstructorObjectSerializable
    Public value As String
    Public name As String
    ''' <summary>
    ''' Dim obj(1) gives upper bound 1, so there are two slots: index 0 holds the name and index 1
    ''' the value.
    ''' </summary>
    Public Overrides Function getParams() As Object()
        Dim obj(1) As Object
        obj(0) = name
        obj(1) = value
        Return obj
    End Function
End Class
