' A single toolbox button that shows either a bitmap chosen by its buttonToolbox type or, for the
' other type, a text label holding its description. The constructors store the type and label
' geometry and call fill, which sizes the control from the loaded bitmap or from the label.
' getFunctionName turns the type into a name that also serves as the bitmap file name through
' getImage. Pressing the image or the label once starts a drag-and-drop that carries the control
' itself.
Imports SelbeNorOperatorManager


Public Class toolboxItemUC

    Public Event eventClick(ByVal item As toolboxItemUC)
    Public buttonType As buttonToolbox
    ''' <summary>
    ''' buttonOtherDescription is the label text and, for the other type and any type
    ''' getFunctionName does not list, also the function name.
    ''' </summary>
    Public buttonOtherDescription As String
    Public buttonOtherFunction As String

    Public buttonWidth As Integer = 90
    ''' <summary>
    ''' Height, width and top size the label only; for image types fill then replaces the control's
    ''' size with the bitmap's.
    ''' </summary>
    Public Sub New(ByVal _buttonType As buttonToolbox, Optional description As String = "", Optional func As String = "", Optional _height As Integer = 25, Optional _width As Integer = 74, Optional _top As Integer = 0)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        buttonType = _buttonType
        buttonOtherDescription = description
        buttonOtherFunction = func
        ' AutoSize is turned off so the label keeps the given size instead of fitting its text,
        ' because fill copies that size onto the control.
        Me.labButton.AutoSize = False
        Me.labButton.Top = _top
        Me.labButton.Height = _height
        Me.labButton.Width = _width
        Me.fill()
    End Sub

    ''' <summary>
    ''' Maps an operator to the matching button type; an operator without a case returns the enum's
    ''' zero value.
    ''' </summary>
    Private Shared Function getButtonType(e As TEIOperadorOperacion) As buttonToolbox
        Select Case e
            Case TEIOperadorOperacion.SUMA
                Return buttonToolbox.suma
            Case TEIOperadorOperacion.RESTA
                Return buttonToolbox.resta
            Case TEIOperadorOperacion.DIVISION
                Return buttonToolbox.division
            Case TEIOperadorOperacion.MULTIPLICACION
                Return buttonToolbox.multiplicacion
            Case TEIOperadorOperacion.POTENCIA
                Return buttonToolbox.potencia
            Case TEIOperadorOperacion.RAIZ
                Return buttonToolbox.raiz
            Case TEIOperadorOperacion.MAYOR
                Return buttonToolbox.mayor
            Case TEIOperadorOperacion.MENOR
                Return buttonToolbox.menor
            Case TEIOperadorOperacion.IGUAL
                Return buttonToolbox.igual
            Case TEIOperadorOperacion._AND
                Return buttonToolbox._and
            Case TEIOperadorOperacion._OR
                Return buttonToolbox._or
        End Select
    End Function

    Public Sub New(ByVal _oper As TEIOperadorOperacion)
        ' Operator buttons get no description and the same default label geometry as the main
        ' constructor.
        Me.New(getButtonType(_oper), String.Empty, String.Empty, 25, 74, 0)
    End Sub

    Public ReadOnly Property otherButtonType() As String
        Get
            Return LCase(buttonOtherDescription)
        End Get
    End Property

    ''' <summary>
    ''' Runs from the constructor and again from ToolboxUC.positionate; each call reloads the bitmap
    ''' or resets the label text and resizes the control to match.
    ''' </summary>
    Public Sub fill()

        If Me.buttonType <> buttonToolbox.other Then
            ' The bitmap is read from disk on every call, so a missing file for the type's
            ' function name makes Load fail.
            Me.imgItem.Load(Me.getImage)
            Me.Width = Me.imgItem.Image.Width
            Me.Height = Me.imgItem.Image.Height
            Me.imgItem.Height = Me.Height
            Me.imgItem.Width = Me.Width
            labButton.Visible = False
            imgItem.Visible = True
        Else
            Me.labButton.Text = buttonOtherDescription
            Me.Width = Me.labButton.Width
            Me.Height = Me.labButton.Height
            imgItem.Visible = False
            labButton.Visible = True
        End If

    End Sub

    Private Sub toolboxItemUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Returns a fixed name per type; the same string becomes the bitmap file name in getImage, so
    ''' changing a case here also changes which image loads.
    ''' </summary>
    Public Function getFunctionName() As String
        Dim retFunction As String = String.Empty
        Select Case Me.buttonType
            Case buttonToolbox.division
                retFunction = "_div"
            Case buttonToolbox.igual
                retFunction = "equal"
            Case buttonToolbox.mayor
                retFunction = "greaterEqual"
            Case buttonToolbox.menor
                retFunction = "minorEqual"
            Case buttonToolbox.multiplicacion
                retFunction = "_mul"
            Case buttonToolbox.potencia
                retFunction = "pow"
            Case buttonToolbox.raiz
                retFunction = "nroot"
            Case buttonToolbox.resta
                retFunction = "minus"
            Case buttonToolbox.suma
                retFunction = "plus"
            Case buttonToolbox.constante
                retFunction = "constant"
            Case buttonToolbox.operation
                retFunction = "operation"
            Case buttonToolbox.tickerValue
                retFunction = "tickerValue"
            Case buttonToolbox.stDev
                retFunction = "stDev"
            Case buttonToolbox.correlation
                retFunction = "correlation"
            Case buttonToolbox.change
                retFunction = "change"
            Case buttonToolbox.open
                retFunction = "open"
            Case buttonToolbox.close
                retFunction = "close"
            Case buttonToolbox.volume
                retFunction = "volume"
            Case buttonToolbox.liabilities
                retFunction = "liabilities"
            Case buttonToolbox.assets
                retFunction = "assets"
            Case buttonToolbox.pcf
                retFunction = "pcf"
            Case buttonToolbox.ps
                retFunction = "ps"
            Case buttonToolbox.pb
                retFunction = "pb"
            Case buttonToolbox.pe
                retFunction = "pe"
            Case buttonToolbox.semiDevMkt
                retFunction = "semiDevMkt"
            Case buttonToolbox.semiDev0
                retFunction = "semiDev0"
            Case buttonToolbox.action
                retFunction = "operatorAction"
            Case buttonToolbox.condition
                retFunction = "condition"
            Case buttonToolbox.buy
                retFunction = "buyAction"
            Case buttonToolbox.sell
                retFunction = "sellAction"
            Case buttonToolbox.sma
                retFunction = "sma"
            Case buttonToolbox.ema
                retFunction = "ema"
            Case buttonToolbox.macd
                retFunction = "macd"
            Case buttonToolbox.rsi
                retFunction = "rsi"
            Case buttonToolbox.boll
                retFunction = "bollinger"
            Case buttonToolbox.stoc
                retFunction = "stochastics"
            Case buttonToolbox.fib
                retFunction = "fibonacci"
            ' Here and in Case Else the result is the free-text description, so these buttons take
            ' their name from whatever description the constructor received.
            Case buttonToolbox.other
                retFunction = buttonOtherDescription
            Case buttonToolbox._and
                retFunction = "and"
            Case buttonToolbox._or
                retFunction = "or"
            Case buttonToolbox.sms
                retFunction = "smsAction"
            Case buttonToolbox.sound
                retFunction = "soundAction"
            Case buttonToolbox.mail
                retFunction = "emailAction"
            Case Else
                retFunction = buttonOtherDescription
        End Select


        Return retFunction

    End Function

    Private Function getImage() As String
        Dim functionName As String = getFunctionName()
        ' For suma this builds BaseDirectory + \Imgs\Botones\plus.bmp; the backslashes are then
        ' swapped for the platform's separator so the path still resolves where that is a forward
        ' slash.
        functionName = System.AppDomain.CurrentDomain.BaseDirectory + "\Imgs\Botones\" + functionName + ".bmp"
        Return functionName.Replace("\", IO.Path.DirectorySeparatorChar)
    End Function

    Private Sub imgItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgItem.MouseDown
        ' Only a single click starts dragging; the control itself is the drag data, offered with
        ' the Move effect.
        If e.Clicks = 1 Then
            Me.DoDragDrop(Me, DragDropEffects.Move)
        End If
    End Sub

    Private Sub labButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles labButton.MouseDown
        ' Same drag start as the image, used when the item shows its label instead.
        If e.Clicks = 1 Then
            Me.DoDragDrop(Me, DragDropEffects.Move)
        End If
    End Sub

End Class
