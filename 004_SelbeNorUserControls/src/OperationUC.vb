''' <summary>
''' Builds one binary operation block of an equation editor from three slots, a left operand, an
''' operator and a right operand, plus a move strip and a delete button. Operands and the operator
''' arrive either by dragging toolbox items onto a slot or from a saved object through
''' loadSourceCode. Each arrival sizes the slot to its content and then lays out the whole block.
''' Child blocks raise setSize and delete, and this block answers with a new layout or by emptying
''' the slot. Its own setSize lets the enclosing block lay itself out in turn, so a size change
''' climbs the nesting. saveSourceCode, findObject and clearErrors walk the same two slots
''' recursively.
''' </summary>
Public Class OperationUC
    Implements EquationConstructorObject

    ''' <summary>
    ''' Saved and restored with the block; getIcon shows "I" when it is condition and "op." for any
    ''' other value.
    ''' </summary>
    Public type As operationType

    Public Event delete As EquationConstructorObject.deleteEventHandler Implements EquationConstructorObject.delete

    ''' <summary>
    ''' The toolbox item in the operator slot. It stays Nothing until an operator is dropped or
    ''' restored, and saveSourceCode writes the operator fields only once it is set.
    ''' </summary>
    Public _operator As toolboxItemUC
    Public Event setSize As EquationConstructorObject.setSizeEventHandler Implements EquationConstructorObject.setSize

    Public startX As Integer = 0

    ''' <summary>
    ''' The block whose operand slot holds this one; Nothing for a block on the canvas.
    ''' </summary>
    Public padre As OperationUC

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Takes up the operator that addOperator put in the slot of a block rebuilt from a saved
    ''' operation, and sizes the slot and the block to it. A new block's slot is empty until an
    ''' operator is dropped, so nothing changes then.
    ''' </summary>
    Public Sub getOperators()
        If panOperator.Controls.Count = 0 Then Exit Sub
        _operator = CType(panOperator.Controls.Item(0), toolboxItemUC)
        panOperator.Height = _operator.Height
        panOperator.Width = _operator.Width
        setSize_panel1_panel2()
        setSize_panel1_height_panel2()
    End Sub

    ''' <summary>
    ''' Readies a block that is about to go into a slot of padre: it takes padre's name, keeps its
    ''' move strip hidden (it moves with padre) and lays itself out, so the slot takes its size.
    ''' </summary>
    Public Sub setSet()
        Me.nombre = padre.nombre
        Me.panMove.Visible = False
        _setSize()
    End Sub

    ''' <summary>
    ''' Gives the blocks in both operand slots this block's name, down through nested operations.
    ''' Constants and ticker values keep no name of their own, so only operations take it.
    ''' </summary>
    Public Sub cargarNombreBoxes()
        ' Each slot holds at most one control, so only item 0 is examined; the left slot is
        ' handled before the right one.
        For Each pan As Panel In {panOperando1, panOperando2}
            If pan.Controls.Count > 0 Then
                CType(pan.Controls.Item(0), EquationConstructorObject).nombre = Me.nombre
                If TypeOf pan.Controls.Item(0) Is OperationUC Then CType(pan.Controls.Item(0), OperationUC).cargarNombreBoxes()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unlike the private overload, this one neither clears the slot nor resizes anything;
    ''' getOperators later reads the item back and sizes the slot and the block to it.
    ''' </summary>
    Public Sub addOperator(ByVal operador As SelbeNorOperatorManager.TEIOperadorOperacion)
        Dim oper As New toolboxItemUC(operador)

        panOperator.Controls.Add(oper)

        _operator = oper
    End Sub


    Private Sub panOperator_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panOperator.DragEnter

        ' The Move effect is what lets DragDrop fire. The beige tint marks the block as a drop
        ' target until DragLeave sets it back to transparent.
        e.Effect = DragDropEffects.Move
        Me.BackColor = Color.Beige
    End Sub

    Private Sub panOperator_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles panOperator.DragLeave

        Me.BackColor = Color.Transparent
    End Sub

    Private Sub panOperator_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panOperator.DragDrop

        ' GetData gives Nothing when the dragged data holds no toolboxItemUC, so drops of anything
        ' else are ignored.
        Dim button As toolboxItemUC = CType(e.Data.GetData(GetType(toolboxItemUC)), toolboxItemUC)
        If button Is Nothing Then Exit Sub

        ' Clearing first keeps a single operator in the slot, so a second drop replaces the first.
        panOperator.Controls.Clear() 'solo puede haber un control

        addOperator(button.buttonType)
    End Sub

    Private Sub addOperator(ByVal buttontype As buttonToolbox)
        ' The new item is created with the same fixed constructor arguments that addOperando uses,
        ' and fill lays it out before its size is read.
        _operator = New toolboxItemUC(buttontype, String.Empty, String.Empty, 25, 74, 0)
        _operator.fill()
        _operator.Top = 0
        _operator.Left = 0
        ' The slot takes the item's size before the block layout runs, because that layout reads
        ' the slot widths.
        panOperator.Height = _operator.Height
        panOperator.Width = _operator.Width
        panOperator.Controls.Add(_operator)

        setSize_panel1_panel2()
        setSize_panel1_height_panel2()
    End Sub

    Private Sub panOperator_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panOperator.Paint

    End Sub

    Private Sub panOperando1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panOperando1.DragEnter
        e.Effect = DragDropEffects.Move
        Me.BackColor = Color.Beige
    End Sub

    Private Sub panOperando1_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles panOperando1.DragLeave
        Me.BackColor = Color.Transparent
    End Sub

    Private Sub panOperando1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panOperando1.DragDrop
        ' Both operand slots share addOperando; the panel passed in decides which operand is set.
        addOperando(panOperando1, e.Data.GetData(GetType(toolboxItemUC)))
    End Sub

    ''' <summary>
    ''' From a drop, data is the dragged toolbox item. From code, data is Nothing and forceObj is a
    ''' ready control whose type picks the matching toolbox kind, e.g. a ConstantUC gives
    ''' buttonToolbox.constante. A forceObj of any other type leaves button Nothing, and nothing is
    ''' added.
    ''' </summary>
    Public Sub addOperando(ByVal pan As Panel, ByVal data As Object, Optional ByVal forceObj As Object = Nothing)

        Dim button As toolboxItemUC
        If data Is Nothing Then 'se lo forzo por codigo

            ' TypeName returns the bare class name, and lowercasing makes the comparisons below
            ' independent of case.
            Dim tipo As String = LCase(TypeName(forceObj))

            If tipo = "constantuc" Then
                button = New toolboxItemUC(buttonToolbox.constante, String.Empty, String.Empty, 25, 74, 0)

            ElseIf tipo = "operationuc" Then
                button = New toolboxItemUC(buttonToolbox.operation, String.Empty, String.Empty, 25, 74, 0)
            ElseIf tipo = "tickervalueuc" Then
                button = New toolboxItemUC(buttonToolbox.tickerValue, String.Empty, String.Empty, 25, 74, 0)
            End If

        Else
            button = CType(data, toolboxItemUC)
        End If


        If button Is Nothing Then Exit Sub


        Dim control As Object = Nothing

        ' The kind decides which control to build and which of its events to hook. Ticker values
        ' and operations report both size changes and deletion, while constants report only
        ' deletion.
        Select Case button.buttonType
            Case buttonToolbox.tickerValue
                control = IIf(forceObj Is Nothing, New TickerValueUC(tickerValueType.ticker), forceObj)

                AddHandler CType(control, TickerValueUC).setSize, AddressOf _setSize
                AddHandler CType(control, TickerValueUC).delete, AddressOf panOperator_delete
            Case buttonToolbox.operation
                control = IIf(forceObj Is Nothing, New OperationUC(), forceObj)

                ' Set late-bound on an Object. setSet copies padre's name, so padre must already
                ' be assigned at this point.
                control.padre = Me

                control.setSet()

                AddHandler CType(control, OperationUC).setSize, AddressOf _setSize
                AddHandler CType(control, OperationUC).delete, AddressOf panOperator_delete
            Case buttonToolbox.constante
                control = IIf(forceObj Is Nothing, New ConstantUC, forceObj)

                AddHandler CType(control, ConstantUC).delete, AddressOf panOperator_delete
            Case buttonToolbox.other
                ' Other toolbox items are told apart by their otherButtonType string. Any string
                ' not listed leaves control Nothing, and the check below then ignores the drop.
                Select Case button.otherButtonType

                    Case "webuc"
                        control = New webUc

                        control.padre = Me

                        AddHandler CType(control, webUc).delete, AddressOf panOperator_delete
                    Case "tickervalueportfolio"
                        control = New TickerValueUC(tickerValueType.portfolio)

                        AddHandler CType(control, TickerValueUC).setSize, AddressOf _setSize
                        AddHandler CType(control, TickerValueUC).delete, AddressOf panOperator_delete
                End Select

        End Select


        If control Is Nothing Then Exit Sub
        control.Top = 0
        control.Left = 0

        ' The slot takes the child's size before the block layout reads it.
        pan.Height = control.Height
        pan.Width = control.Width

        ' The old occupant is disposed only when it is a different control, so re-adding the same
        ' control does not destroy it.
        If pan.Controls.Count > 0 AndAlso Not pan.Controls.Item(0).Equals(control) Then pan.Controls.Item(0).Dispose()
        pan.Controls.Clear() 'solo puede haber un control
        pan.Controls.Add(control)

        setSize_panel1_panel2()
        setSize_panel1_height_panel2()

    End Sub

    'events
    Private Sub panOperando2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panOperando2.DragEnter
        e.Effect = DragDropEffects.Move
        Me.BackColor = Color.Beige
    End Sub

    Private Sub panOperando2_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles panOperando2.DragLeave
        Me.BackColor = Color.Transparent
    End Sub

    Private Sub panOperando2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panOperando2.DragDrop
        addOperando(panOperando2, e.Data.GetData(GetType(toolboxItemUC)))

    End Sub
    ''' <summary>
    ''' Handles a child's delete event by emptying the slot whose control raised it. It then redoes
    ''' the layout, and an emptied slot falls back to its default size.
    ''' </summary>
    Private Sub panOperator_delete(ByVal parent As Control)
        If Me.panOperando1.Controls.Count > 0 Then
            If Me.panOperando1.Controls.Item(0).Equals(parent) Then
                Me.panOperando1.Controls.Clear()
            End If
        End If

        If Me.panOperando2.Controls.Count > 0 Then
            If Me.panOperando2.Controls.Item(0).Equals(parent) Then
                Me.panOperando2.Controls.Clear()
            End If

        End If
        _setSize()
    End Sub

    ''' <summary>
    ''' Public layout entry point, also used as the handler for the children's setSize; it sets
    ''' heights first, then widths.
    ''' </summary>
    Public Sub _setSize()

        Me.setSize_panel1_height_panel2()
        Me.setSize_panel1_panel2()

    End Sub

    Private Sub setSize_panel1_panel2()

        If Me.panOperando1.Controls.Count > 0 Then
            Me.panOperando1.Width = Me.panOperando1.Controls.Item(0).Width
        Else
            Me.panOperando1.Width = 60
        End If
        If Me.panOperando2.Controls.Count > 0 Then
            Me.panOperando2.Width = Me.panOperando2.Controls.Item(0).Width
        Else
            Me.panOperando2.Width = 60
        End If

        ' The 13 is the 3-pixel left margin plus the two 5-pixel gaps set below. Example: both
        ' slots empty (60 each), an operator slot 74 wide and a direct OperationUC parent give 0 +
        ' 13 + 60 + 74 + 60 = 207.
        Me.Width = IIf(LCase(TypeName(Me.Parent)) = "operationuc", 0, Me.panMove.Width) + 13 + Me.panOperando1.Width + Me.panOperator.Width + Me.panOperando2.Width

        ' The strip's width is skipped only when the direct parent control is an OperationUC,
        ' which is the same rule fill uses to hide the strip.
        Me.panOperando1.Left = IIf(LCase(TypeName(Me.Parent)) = "operationuc", 0, Me.panMove.Width) + 3
        Me.panOperator.Left = Me.panOperando1.Width + Me.panOperando1.Left + 5

        Me.panOperando2.Left = Me.panOperator.Left + Me.panOperator.Width + 5

        ' Lets the enclosing block or container redo its layout. Both size helpers raise this
        ' event, so each full layout raises it twice.
        RaiseEvent setSize()
    End Sub

    Private Sub setSize_panel1_height_panel2()

        If Me.panOperando1.Controls.Count > 0 Then
            Me.panOperando1.Height = Me.panOperando1.Controls.Item(0).Height
        Else
            Me.panOperando1.Height = 49
        End If
        If Me.panOperando2.Controls.Count > 0 Then
            Me.panOperando2.Height = Me.panOperando2.Controls.Item(0).Height
        Else
            Me.panOperando2.Height = 49
        End If

        ' Example: two empty slots (49 each) beside a 25-high operator slot give a block 49 high.
        Me.Height = Math.Max(Math.Max(Me.panOperando1.Height, Me.panOperando2.Height), Me.panOperator.Height)

        RaiseEvent setSize()
    End Sub

    'moverme
    Private isMovingMe As Boolean
    ''' <summary>
    ''' The mouse position inside panMove at press time. It stays fixed for the whole drag so the
    ''' grab point stays under the cursor.
    ''' </summary>
    Private reforiginMouseX As Int32
    Private reforiginMouseY As Int32

    Private Sub panMove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseDown
        isMovingMe = True

        reforiginMouseX = e.Location.X
        reforiginMouseY = e.Location.Y
    End Sub
    Private Sub panMove_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseMove
        If isMovingMe Then

            Dim newY, newX As Int32

            ' e.Location is relative to panMove, which moves with the block, so the offset from
            ' the press point is the movement since the last event. Example: pressed at (10,5),
            ' now at (14,5) gives a Left that grows by 4.
            newY = Me.Top + e.Location.Y - reforiginMouseY
            newX = Me.Left + e.Location.X - reforiginMouseX


            ' Each axis is clamped on its own. A move past the left edge stops the horizontal
            ' motion, but the vertical motion still follows.
            If newX >= 0 Then Me.Left = newX
            If newY >= 0 Then Me.Top = newY

        End If
    End Sub
    Private Sub panMove_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseUp
        isMovingMe = False
    End Sub

    Private Sub OperationUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Shows the move strip only when the block is not directly inside an OperationUC, and tints
    ''' the block beige.
    ''' </summary>
    Public Sub fill()
        If LCase(TypeName(Me.Parent)) <> "operationuc" Then
            Me.panMove.Visible = True
        Else
            Me.panMove.Visible = False
        End If
        Me.BackColor = Color.Beige
    End Sub

    Private Sub panOperando2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panOperando2.Paint

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Passes itself so the parent's panOperator_delete can tell which slot to empty.
        RaiseEvent delete(Me)
    End Sub
    Private Sub panOperando1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panOperando1.Paint

    End Sub

    Public Function getIcon() As Object Implements EquationConstructorObject.getIcon
        Dim label As New System.Windows.Forms.Label
        ' The shared helper styles the label before this code sets its text.
        SelbeNorUtils.SelbeNorUtils.getLabelEquationConstructorUtils(label)

        If type = operationType.condition Then
            label.Text = "I"
        Else
            label.Text = "op."
        End If
        Return label
    End Function

    Public Sub errorOnMe(ByVal state As Boolean) Implements EquationConstructorObject.errorOnMe
        If state Then
            Me.picError.Visible = True
        Else
            Me.picError.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Searches depth-first through this block and then its operands, left before right; the match
    ''' shows its error picture. Returns True on a match, otherwise the right operand's result, or
    ''' False when there is no right operand.
    ''' </summary>
    Public Function findObject(ByVal obj As Object) As Object Implements EquationConstructorObject.findObject
        If Me.Equals(obj) Then
            errorOnMe(True)
            Return True
        End If
        If panOperando1.Controls.Count > 0 Then
            If CBool(CType(panOperando1.Controls.Item(0), EquationConstructorObject).findObject(obj)) Then Return True
        End If
        If panOperando2.Controls.Count > 0 Then
            Return CType(panOperando2.Controls.Item(0), EquationConstructorObject).findObject(obj)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Children are cleared before this block, so every block down the tree hides its error
    ''' picture.
    ''' </summary>
    Public Sub clearErrors() Implements EquationConstructorObject.clearErrors

        If panOperando1.Controls.Count > 0 Then
            CType(panOperando1.Controls.Item(0), EquationConstructorObject).clearErrors()
        End If
        If panOperando2.Controls.Count > 0 Then
            CType(panOperando2.Controls.Item(0), EquationConstructorObject).clearErrors()
        End If
        errorOnMe(False)
    End Sub

    ''' <summary>
    ''' Reads the saved object late-bound through its x, y, type, nombre, operando1, operando2 and
    ''' operationType members. Each operand's getControl gives a control that restores itself and is
    ''' hooked for delete and setSize like a dropped one.
    ''' </summary>
    Sub loadSourceCode(ByVal obj As Object) Implements EquationConstructorObject.loadSourceCode
        Me.Left = obj.x
        Me.Top = obj.y
        Me.type = obj.type
        Me.nombre = obj.nombre
        If obj.operando1 IsNot Nothing Then
            Dim op As EquationConstructorObjectSerializable = CType(obj.operando1, EquationConstructorObjectSerializable)
            Dim pan As EquationConstructorObject = CType(op.getControl, EquationConstructorObject)
            pan.loadSourceCode(op)
            AddHandler pan.delete, AddressOf panOperator_delete
            AddHandler pan.setSize, AddressOf _setSize
            panOperando1.Controls.Add(CType(pan, Control))
        End If

        If obj.operando2 IsNot Nothing Then
            Dim op As EquationConstructorObjectSerializable = CType(obj.operando2, EquationConstructorObjectSerializable)
            Dim pan As EquationConstructorObject = CType(op.getControl, EquationConstructorObject)
            pan.loadSourceCode(op)
            AddHandler pan.delete, AddressOf panOperator_delete
            AddHandler pan.setSize, AddressOf _setSize
            panOperando2.Controls.Add(CType(pan, Control))
        End If

        ' operationType holds the buttonType that saveSourceCode wrote, cast back here. The
        ' operator is restored after the operands, and then fill and _setSize size the block to
        ' all of its content.
        If obj.operationType IsNot Nothing Then
            addOperator(CType(obj.operationType, buttonToolbox))
        End If
        Me.fill()
        Me._setSize()
    End Sub

    Public Function saveSourceCode() As Object Implements EquationConstructorObject.saveSourceCode
        Dim operacion As New OperationUCSerializable
        ' TypeName gives the bare class name, so this yields "SelbeNorUserControls.OperationUC".
        operacion.typename = "SelbeNorUserControls." + TypeName(Me)
        operacion.type = Me.type

        operacion.x = Me.Left
        operacion.y = Me.Top

        operacion.nombre = Me.nombre


        If panOperando1.Controls.Count > 0 Then
            ' Each operand saves itself through its own saveSourceCode, called late-bound, so
            ' nested blocks nest in the saved object.
            operacion.operando1 = CObj(panOperando1.Controls.Item(0)).saveSourceCode
        End If
        If panOperando2.Controls.Count > 0 Then
            operacion.operando2 = CObj(panOperando2.Controls.Item(0)).saveSourceCode
        End If
        ' The operator fields are left unset when no operator has been placed.
        If _operator IsNot Nothing Then
            operacion.operationType = _operator.buttonType
            operacion.operationDescription = _operator.buttonOtherDescription
            operacion.operationFunction = _operator.buttonOtherFunction
        End If

        Return operacion
    End Function

    Private nombre_field As String
    ''' <summary>
    ''' The name that a block shares with everything nested in it, passed down through setSet and
    ''' cargarNombreBoxes.
    ''' </summary>
    Public Property nombre() As String Implements EquationConstructorObject.nombre
        Get
            Return nombre_field
        End Get
        Set(ByVal Value As String)
            nombre_field = Value
        End Set
    End Property

End Class
