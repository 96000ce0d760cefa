' Implements an equation-editor operand that pairs a ticker (or a fixed "portfolio") with a
' function name and shows one ParameterUC row per parameter of that function. Dropping a string on
' labTicker sets the ticker. Dropping a toolboxItemUC on labValue rebuilds the rows from the
' definition supplied by a stock or CarteraTradingDinamico instance, chosen by type. Parameter
' values move in and out as a name-keyed Hashtable, and whole-control state moves as a
' tickerValueUCSerializable. Each height change raises setSize so the container can lay out again.
Imports SelbeNorUtils.SelbeNorUtils
Imports SelbeNorUtils
Imports DortaRio
Imports System.Windows.Forms
Imports System.IO.Compression
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Windows.Forms.Control


Public Class TickerValueUC
    Implements EquationConstructorObject

    ''' <summary>
    ''' Drives three things: fill's colour and drop permission on labTicker, the restored colour on
    ''' drag-leave, and which class getClassFromTickerValueType supplies.
    ''' </summary>
    Public type As tickerValueType = tickerValueType.ticker
    Private m_nombre As String

    Sub New(ByVal _type As tickerValueType)
        InitializeComponent()
        ' Must be assigned before fill, which branches on it.
        type = _type
        fill()
    End Sub

    Public Event delete As EquationConstructorObject.deleteEventHandler Implements EquationConstructorObject.delete
    Private Sub tickerValueUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Rows are built before setParameters because setParameters only fills rows that already
    ''' exist.
    ''' </summary>
    Public Sub setValues(ByVal ticker As String, ByVal value As String, ByVal parameters As Hashtable)
        labTicker.Text = ticker
        labValue.Text = value
        buildParameterRows(value)

        setParameters(parameters)

    End Sub
    ''' <summary>
    ''' Hashtable.Add throws ArgumentException if two rows share a name.
    ''' </summary>
    Public Function getParameters() As Hashtable
        Dim ht As New Hashtable
        For Each cnt As ParameterUC In panParameters.Controls
            ht.Add(cnt.getParameterName, cnt.getParameterValue)
        Next
        Return ht
    End Function
    ''' <summary>
    ''' Keys with no matching row are ignored, and rows with no key keep their text; a Nothing table
    ''' throws on Contains.
    ''' </summary>
    Public Sub setParameters(ByVal ht As Hashtable)
        For Each cnt As ParameterUC In panParameters.Controls
            If ht.Contains(cnt.labName.Text) = True Then
                cnt.txtValue.Text = ht.Item(cnt.labName.Text)
            End If
        Next
    End Sub

#Region "form"
    ''' <summary>
    ''' Also resets labTicker to a placeholder, so callers that restore state must set the text
    ''' afterwards.
    ''' </summary>
    Public Sub fill()
        If type = tickerValueType.portfolio Then
            labTicker.Text = "portfolio"
            labTicker.AllowDrop = False
            Me.BackColor = Color.LightGray
        Else
            labTicker.Text = "stockName"
            labTicker.AllowDrop = True
            Me.BackColor = Color.Wheat
        End If

    End Sub
    Private Sub labTicker_dragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles labTicker.DragEnter
        ' Any drag is accepted here; the drop handlers decide what the data is.
        e.Effect = DragDropEffects.Move
        Me.BackColor = Color.Beige

    End Sub
    Private Sub labTicker_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles labTicker.DragLeave
        Me.BackColor = If(type = tickerValueType.portfolio, Color.LightGray, Color.Wheat)
    End Sub

    Private Sub labTicker_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles labTicker.DragDrop
        labTicker.Text = e.Data.GetData(GetType(String))


    End Sub

    Private Sub labValue_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles labValue.DragEnter
        e.Effect = DragDropEffects.Move
        Me.BackColor = Color.Beige
    End Sub

    Private Sub labValue_dragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles labValue.DragLeave
        Me.BackColor = If(type = tickerValueType.portfolio, Color.LightGray, Color.Wheat)
    End Sub

    Private Sub labValue_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles labValue.DragDrop
        ' Nothing when the drag carries no toolboxItemUC, such as a ticker string, and the labels
        ' are then left as they were.
        Dim var As toolboxItemUC = e.Data.GetData(GetType(toolboxItemUC))
        If var Is Nothing Then Exit Sub
        Dim name As String = var.getFunctionName
        ' Only the displayed text is upper-cased; the row lookup below uses the name as received.
        labValue.Text = UCase(name)


        buildParameterRows(name)

    End Sub
    Private Sub buildParameterRows(ByVal name As String)

        'Construye el formulario de parametros que pertenecen a la variable seleccionada
        Dim tick As Object = getClassFromTickerValueType()
        ' tick is late-bound: stock and CarteraTradingDinamico both expose the catalogue
        ' getValueDefinition. Nothing means this type cannot draw the function.
        Dim func As OperationManagerFunction = tick.getValueDefinition(getTEIVariableByName(name))
        If Not func Is Nothing Then
            ' Rows are stacked by index, so the third row sits at Top = 2 * puc.Height.
            Dim contador As Integer = 0
            labDescription.Text = func._description
            ' Clearing first stops rows of a previously chosen function from staying in the panel.
            panParameters.Controls.Clear()
            For Each par As OperationManagerParameter In func._parameters
                Dim puc As New ParameterUC
                puc.labName.Text = par._name
                puc.Top = contador * puc.Height
                panParameters.Controls.Add(puc)
                contador = contador + 1
            Next
            setSizeOnChildren()
        Else

            ' On this path the old rows and description stay on screen.
            MessageBox.Show("La funcion no esta programada para que pueda ser dibujada " & TypeName(getClassFromTickerValueType) & " " & name)
        End If

    End Sub
    ''' <summary>
    ''' Returns a new instance on each call: stock for ticker, CarteraTradingDinamico for any other
    ''' type.
    ''' </summary>
    Private Function getClassFromTickerValueType() As Object
        If type = tickerValueType.ticker Then
            Dim st As New stock
            Return st
        Else
            Dim cart As New CarteraTradingDinamico
            Return cart
        End If


    End Function
    Public Event setSize As EquationConstructorObject.setSizeEventHandler Implements EquationConstructorObject.setSize
    ''' <summary>
    ''' With three rows 25 high the height is 86 + 75 = 161; with none it is 49, the same collapsed
    ''' height cmdMinimize uses.
    ''' </summary>
    Private Sub setSizeOnChildren()
        If panParameters.Controls.Count > 0 Then
            Me.Height = 86 + panParameters.Controls(0).Height * panParameters.Controls.Count
        Else
            Me.Height = 49
        End If
        RaiseEvent setSize()
    End Sub
    Private Sub labValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labValue.Click
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        RaiseEvent delete(Me)
    End Sub
    Private Sub labDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labDescription.Click

    End Sub

#End Region

#Region "Object"
    ''' <summary>
    ''' For a portfolio the label keeps whatever text getLabelEquationConstructorUtils gave it.
    ''' </summary>
    Public Function getIcon() As Object Implements EquationConstructorObject.getIcon
        Dim lbl As Label = New Label
        SelbeNorUtils.SelbeNorUtils.getLabelEquationConstructorUtils(lbl)
        If type <> tickerValueType.portfolio Then
            lbl.Text = "value"
        End If
        Return lbl
    End Function
    ''' <summary>
    ''' Marks the error icon only when obj is this same control, and returns Nothing in every case.
    ''' </summary>
    Public Function findObject(ByVal obj As Object) As Object Implements EquationConstructorObject.findObject
        If Me.Equals(obj) Then
            errorOnMe(True)
        End If
        Return Nothing


    End Function
    Public Sub errorOnMe(ByVal state As Boolean) Implements EquationConstructorObject.errorOnMe
        If state = True Then
            picError.Visible = True
        Else
            picError.Visible = False
        End If

    End Sub
    Public Sub clearErrors() Implements EquationConstructorObject.clearErrors
        errorOnMe(False)
    End Sub

    ''' <summary>
    ''' obj is late-bound and needs x, y, ticker, value and parameters. Type is not read from
    ''' it, so the control must already have the matching type.
    ''' </summary>
    Public Sub loadSourceCode(ByVal obj As Object) Implements EquationConstructorObject.loadSourceCode
        ' fill runs first so colours and drop permission match the current type before the saved
        ' labels overwrite its placeholder text.
        fill()


        Me.Left = obj.x
        Me.Top = obj.y
        labTicker.Text = obj.ticker
        labValue.Text = obj.value

        Dim ar As New ArrayList
        Dim cnt As Integer = 0
        panParameters.Controls.Clear()
        ' Each saved entry rebuilds its own control, and the rows are stacked by index as in
        ' buildParameterRows, without querying the function definition again.
        For Each param As ParameterUcSerializable In obj.parameters
            Dim puc As ParameterUC = param.getControl
            puc.Top = cnt * puc.Height
            panParameters.Controls.Add(puc)
            cnt += 1
        Next
        setSizeOnChildren()


    End Sub

    ''' <summary>
    ''' Holds what loadSourceCode reads back, with Left/Top as x/y and each row's own saveSourceCode
    ''' output.
    ''' </summary>
    Public Function saveSourceCode() As Object Implements EquationConstructorObject.saveSourceCode

        Dim tvus As New tickerValueUCSerializable
        ' Gives the full class name, "SelbeNorUserControls.TickerValueUC".
        tvus.typename = "SelbeNorUserControls." & TypeName(Me)
        tvus.ticker = labTicker.Text
        tvus.value = labValue.Text
        ' loadSourceCode does not read type back; tickerValueUCSerializable.getParams exposes it.
        tvus.type = type
        tvus.x = Me.Left
        tvus.y = Me.Top

        Dim ar As New ArrayList
        For Each cnt As ParameterUC In panParameters.Controls
            ar.Add(cnt.saveSourceCode)
        Next
        tvus.parameters = ar

        Return tvus
    End Function
#End Region
    Private Sub panParameters_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panParameters.Paint

    End Sub

    Private Sub cmdMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMinimize.Click
        ' Rows stay in the panel but are hidden by the reduced height.
        Me.Height = 49
        cmdMaximize.Visible = True
        RaiseEvent setSize()
    End Sub

    Private Sub cmdMaximize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMaximize.Click
        ' Height is restored from the row count, and setSizeOnChildren raises setSize itself.
        setSizeOnChildren()
        cmdMaximize.Visible = False

    End Sub

   
    Public Property nombre() As String Implements EquationConstructorObject.nombre
        Get
            Return m_nombre
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
