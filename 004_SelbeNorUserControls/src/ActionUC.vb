''' <summary>
''' A movable Windows Forms control for one action block in an equation constructor: buy, sell, SMS,
''' mail or sound. Its action type is set by setValues, by dropping a toolbox item on panAction, or
''' by loadSourceCode. setValues and a drop both go through hideControls, which shows the matching
''' panel and reloads the icon. Dragging panMove moves the control inside its parent using the click
''' flag and the grab-offset fields. saveSourceCode and loadSourceCode carry position, type, ticker
''' and count through an ActionUCSerializable, and the delete button raises delete with the control
''' itself as the argument.
''' </summary>
Public Class ActionUC
    Implements EquationConstructorObject

    ''' <summary>
    ''' Holds the operation passed to setValues. It is Nothing when the caller omits that argument.
    ''' </summary>
    Public oper As SelbeNorOperatorManager.NortavikOperation

    Private nombrePropio As String
    Public Property nombre As String Implements EquationConstructorObject.nombre
        Get
            Return nombrePropio
        End Get
        Set(value As String)
            nombrePropio = value
        End Set
    End Property

    Public Event delete As EquationConstructorObject.deleteEventHandler Implements EquationConstructorObject.delete
    Public Event setSize As EquationConstructorObject.setSizeEventHandler Implements EquationConstructorObject.setSize

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' One alert parameter is written into the phone, mail and sound boxes alike. hideControls then
    ''' leaves only the panel for _type visible, so only the matching box is seen.
    ''' </summary>
    Public Sub setValues(ByVal ticker As String, ByVal cant As Integer, ByVal comision As Double,
                         ByVal alertParam As String, ByVal _type As SelbeNorOperatorManager.NortavikActionType, Optional ByVal actionOper As SelbeNorOperatorManager.NortavikOperation = Nothing)
        labTicker.Text = ticker
        txtCant.Text = cant
        txtComision.Text = comision
        Me.type = _type
        txtPhone.Text = alertParam
        txtMail.Text = alertParam
        txtSound.Text = alertParam

        type = _type
        hideControls(type)
        oper = actionOper
    End Sub
    ''' <summary>
    ''' Converts the type name with getTypeByString and then delegates to the typed overload.
    ''' </summary>
    Public Sub setValues(ByVal ticker As String, ByVal cant As Integer, ByVal comision As Double,
                        ByVal alertParam As String, ByVal _type As String, Optional ByVal actionOper As SelbeNorOperatorManager.NortavikOperation = Nothing)
        setValues(ticker, cant, comision, alertParam, SelbeNorOperatorManager.NortavikAction.getTypeByString(_type), actionOper)
    End Sub
    Private Sub panMove_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panMove.Paint
    End Sub

    ''' <summary>
    ''' Stores where panMove was grabbed, so MouseMove can keep that point under the cursor.
    ''' </summary>
    Private Sub panMove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseDown
        click_item = True
        X_item = e.Location.X
        Y_item = e.Location.Y
    End Sub

    Private Sub panMove_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseMove
        If click_item Then
            ' The new position is the current position plus the cursor offset minus the grab
            ' offset. For example, with Top 40, a grab at Y 10 and the cursor now at Y 25, new_y
            ' is 40 + 25 - 10 = 55, so the control moves down 15.
            Dim new_y As Integer = (Me.Top + e.Location.Y) - Y_item
            Dim new_x As Integer = (Me.Left + e.Location.X) - X_item

            ' Each axis is checked on its own. A move that would go negative on one axis leaves
            ' that coordinate unchanged while the other axis still follows the cursor, which keeps
            ' the control from passing the parent's top or left edge.
            If (new_x >= 0) Then
                Me.Left = new_x
            End If
            If (new_y >= 0) Then
                Me.Top = new_y
            End If
        End If
    End Sub

    Private Sub panMove_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseUp
        click_item = False
    End Sub

    Private Sub ActionUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Passes Me so the host can tell which block asked to be removed.
        RaiseEvent delete(Me)
    End Sub

    Public Function getActionType() As SelbeNorOperatorManager.NortavikActionType
        Return type
    End Function

    Public Function getTicker() As String
        ' A ticker only counts for buy and sell. Alert types return an empty string even when the
        ' label still holds text.
        If type = SelbeNorOperatorManager.NortavikActionType.buy Or type = SelbeNorOperatorManager.NortavikActionType.sell Then
            Return labTicker.Text
        Else
            Return String.Empty
        End If
    End Function

    Public Function getCant() As Double
        ' An empty or non-numeric count box counts as 0 shares.
        If IsNumeric(txtCant.Text) Then
            Return CDbl(txtCant.Text)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' The commission is typed as a percentage and returned as a fraction, so 0.5 becomes 0.005.
    ''' Empty or non-numeric text gives 0.
    ''' </summary>
    Public Function getComision() As Double
        If Not IsNumeric(txtComision.Text) Then
            Return 0
        End If
        Return CDbl(txtComision.Text) / 100
    End Function

    Private Sub labTicker_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles labTicker.DragEnter
        e.Effect = DragDropEffects.Move
        Me.BackColor = Color.Beige
    End Sub

    Private Sub labTicker_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles labTicker.DragLeave
        Me.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' A dropped string replaces the ticker label, and the highlight colour set on DragEnter is
    ''' cleared.
    ''' </summary>
    Private Sub labTicker_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles labTicker.DragDrop
        labTicker.Text = e.Data.GetData(GetType(System.String))
        Me.BackColor = Color.Transparent
    End Sub

    Private Sub panAction_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panAction.DragEnter
        e.Effect = DragDropEffects.Move
        Me.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub panAction_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles panAction.DragLeave
        Me.BorderStyle = BorderStyle.None
    End Sub

    Private Sub panAction_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panAction.DragDrop
        ' Only a toolboxItemUC payload changes the type. Any other drop just clears the border set
        ' on DragEnter.
        Dim tool As toolboxItemUC = e.Data.GetData(GetType(toolboxItemUC))
        If tool Is Nothing Then
            Me.BorderStyle = BorderStyle.None
            Return
        End If
        ' A buttonType outside these five cases leaves type as it was, but the panels and icon are
        ' still refreshed.
        Select Case tool.buttonType
            Case buttonToolbox.buy
                type = SelbeNorOperatorManager.NortavikActionType.buy
            Case buttonToolbox.sell
                type = SelbeNorOperatorManager.NortavikActionType.sell
            Case buttonToolbox.sms
                type = SelbeNorOperatorManager.NortavikActionType.sms
            Case buttonToolbox.mail
                type = SelbeNorOperatorManager.NortavikActionType.mail
            Case buttonToolbox.sound
                type = SelbeNorOperatorManager.NortavikActionType.sound
        End Select

        hideControls(type)
        Me.BorderStyle = BorderStyle.None
    End Sub
#Region "toolBox"
    ''' <summary>
    ''' Defaults to buy until setValues, a toolbox drop or loadSourceCode changes it.
    ''' </summary>
    Public type As SelbeNorOperatorManager.NortavikActionType = SelbeNorOperatorManager.NortavikActionType.buy
    Dim click_item As Boolean
    Dim X_item As Integer
    Dim Y_item As Integer
#End Region
    Private Sub hideControls()
        panOper.Visible = False
        panSMS.Visible = False
        panSonido.Visible = False
        panMail.Visible = False
    End Sub
    Private Sub hideControls(ByVal _type As SelbeNorOperatorManager.NortavikActionType)
        ' Every panel is hidden first, so at most one is visible afterwards. A type outside the
        ' listed cases leaves all four hidden.
        hideControls()
        Select Case _type
            Case SelbeNorOperatorManager.NortavikActionType.buy, SelbeNorOperatorManager.NortavikActionType.sell
                panOper.Visible = True
            Case SelbeNorOperatorManager.NortavikActionType.sms
                panSMS.Visible = True
            Case SelbeNorOperatorManager.NortavikActionType.mail
                panMail.Visible = True
            Case SelbeNorOperatorManager.NortavikActionType.sound
                panSonido.Visible = True
        End Select
        loadImg()
    End Sub
    Private Sub loadImg()
        ' The path is built with backslashes and then converted to the platform separator. The
        ' name from getImageByActionType is appended directly after the DrSSDK prefix.
        picType.Load((System.AppDomain.CurrentDomain.BaseDirectory & "\Resources\DrSSDK" & SelbeNorOperatorManager.NortavikAction.getImageByActionType(type)).Replace("\", IO.Path.DirectorySeparatorChar))
    End Sub

    Public Sub clearErrors() Implements EquationConstructorObject.clearErrors

    End Sub

    Public Sub errorOnMe(ByVal state As Boolean) Implements EquationConstructorObject.errorOnMe

    End Sub

    ''' <summary>
    ''' Returns True whatever obj is.
    ''' </summary>
    Public Function findObject(obj As Object) As Object Implements EquationConstructorObject.findObject
        Return True
    End Function

    ''' <summary>
    ''' Returns True rather than an image.
    ''' </summary>
    Public Function getIcon() As Object Implements EquationConstructorObject.getIcon
        Return True
    End Function

    ''' <summary>
    ''' obj is late-bound and must expose y, x, type, ticker and cant, as written by saveSourceCode.
    ''' The icon is loaded from obj.type before type is assigned, and the panels are not switched
    ''' here.
    ''' </summary>
    Public Sub loadSourceCode(obj As Object) Implements EquationConstructorObject.loadSourceCode
        Me.Top = obj.y
        Me.Left = obj.x
        picType.Load((System.AppDomain.CurrentDomain.BaseDirectory & "\Resources\DrSSDK" & SelbeNorOperatorManager.NortavikAction.getImageByActionType(obj.type)).Replace("\", IO.Path.DirectorySeparatorChar))
        Me.type = obj.type
        labTicker.Text = obj.ticker
        txtCant.Text = obj.cant
    End Sub

    Public Function saveSourceCode() As Object Implements EquationConstructorObject.saveSourceCode
        Dim act As New ActionUCSerializable
        ' Stores the namespace-qualified class name next to the data.
        act.typename = "SelbeNorUserControls." & TypeName(Me)
        act.y = Me.Top
        act.x = Me.Left
        act.type = type
        act.ticker = labTicker.Text
        ' The count is saved as raw text. The commission and alert boxes are not part of the saved
        ' object.
        act.cant = txtCant.Text
        Return act
    End Function

    Private Sub picType_Click(sender As Object, e As EventArgs) Handles picType.Click

    End Sub
End Class
