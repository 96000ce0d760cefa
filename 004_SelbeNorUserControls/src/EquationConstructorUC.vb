' Hosts a canvas where trading strategies are built from drag-and-drop operation, condition and
' action controls, beside toolboxes and a single-column stock list. Objects reach the canvas by a
' toolbox drag, by loading an XML file, or by parsing a semicolon-separated directive string.
' Canvas objects are recognised by the EquationConstructorObject interface, and
' EquationConstructorUtils turns them into trading instructions or a strategy. Errors from that
' step come back through addErrors, which marks the offending objects. The shared posActionLoad
' counter places directive-built controls one below another.
Imports SelbeNorOperatorManager
Imports System.Xml.Serialization
Imports MelmeNia

Imports System.IO
Public Class EquationConstructorUC
    Inherits UserControl

    ''' <summary>
    ''' Stock list shown inside panFavorites; it is created with the control and configured only
    ''' when Load runs.
    ''' </summary>
    Private panStocks As panelStocksUC = New panelStocksUC
    ''' <summary>
    ''' Slot counter for controls built from directives, shared by operations and actions;
    ''' addDirectives resets it to zero before each parse.
    ''' </summary>
    Private posActionLoad As Int32 = 0
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Releases only the stock panel; controls on the canvas are not touched here.
    ''' </summary>
    Public Sub closeAndDispose()
        panStocks.closeAndDispose()
    End Sub

#Region "Drag&Drop"
    Private Sub EquationConstructorUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets up the stock panel as a one-column list with a header and no footer, tied to the
        ' active monitor, before it is added to the favorites panel.
        panStocks.showFooter = False
        panStocks.showHeader = True
        panStocks.colsPerRow = 1
        panStocks.type = panelStockItemType.list
        panStocks.Height = 1024
        panStocks.panStocks.Height = 120
        panStocks.panStocks.Width = 285
        panStocks.monitor = MelmeNia.MelmeNia.activeMonitor
        panStocks.addTicker("Nortavik_Ultimos_Tickers")
        Me.panFavorites.Controls.Add(panStocks)

        ' The toolboxes are built after the stock panel is added, so both exist before the user
        ' can start dragging.
        crearToolBoxSuperior()
    End Sub

    ''' <summary>
    ''' Builds three toolboxes and places them on this control: values and actions at the default
    ''' position, single-ticker functions at left 80, and date-part buttons at top 260 in three
    ''' columns.
    ''' </summary>
    Private Sub crearToolBoxSuperior()

        Dim toolValores As New ToolboxUC("Valores")
        ' Only the action, condition and operation buttons create canvas objects when dropped
        ' here; DragDrop ignores the rest.
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.suma, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.resta, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.division, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.multiplicacion, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.potencia, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.raiz, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.mayor, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.menor, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.igual, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox._and, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox._or, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.constante, String.Empty, String.Empty, 25, 74, 0))

        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.operation, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.tickerValue, String.Empty, String.Empty, 25, 74, 0))

        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.action, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.condition, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.buy, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.sell, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.sms, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.mail, String.Empty, String.Empty, 25, 74, 0))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.sound, String.Empty, String.Empty, 25, 74, 0))

        ' Buttons of type other carry a caption and a function name instead of relying on the
        ' button type alone.
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.other, "Fecha", "getActualDate", 40, 31, 10))
        toolValores.buttons.Add(New toolboxItemUC(buttonToolbox.other, "Hora", "getActualTime", 40, 31, 10))

        ' fill is called only after every button has been added, so the toolbox is built from the
        ' complete list.
        toolValores.fill()
        Me.Controls.Add(toolValores)

        Dim toolFuncionesUnTicker As New ToolboxUC("Funciones Univariadas")
        toolFuncionesUnTicker.Top = 0
        toolFuncionesUnTicker.Left = 80
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.stDev, String.Empty, String.Empty, 25, 74, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.correlation, String.Empty, String.Empty, 25, 74, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.change, String.Empty, String.Empty, 25, 74, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.open, String.Empty, String.Empty, 25, 74, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.close, String.Empty, String.Empty, 25, 74, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.volume, String.Empty, String.Empty, 25, 74, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.liabilities, String.Empty, String.Empty, 25, 74, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.assets, String.Empty, String.Empty, 25, 74, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.pcf, String.Empty, String.Empty, 25, 74, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.ps, String.Empty, String.Empty, 25, 74, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.pb, String.Empty, String.Empty, 25, 74, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.pe, String.Empty, String.Empty, 25, 74, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.semiDevMkt, String.Empty, String.Empty, 25, 74, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.semiDev0, String.Empty, String.Empty, 25, 74, 0))

        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.other, "Dato", "getValueBy", 25, 111, 0))
        toolFuncionesUnTicker.buttons.Add(New toolboxItemUC(buttonToolbox.other, "Estrategia", "getStrategy", 25, 111, 0))

        toolFuncionesUnTicker.fill()
        Me.Controls.Add(toolFuncionesUnTicker)

        Dim toolFuncionesDosTickers As New ToolboxUC("funciones bivariadas")
        toolFuncionesDosTickers.Top = 260
        toolFuncionesDosTickers.Left = 80
        toolFuncionesDosTickers.colsPerRow = 3

        toolFuncionesDosTickers.buttons.Add(New toolboxItemUC(buttonToolbox.other, "dia", "getDay", 25, 74, 0))
        toolFuncionesDosTickers.buttons.Add(New toolboxItemUC(buttonToolbox.other, "semana", "getWeek", 25, 74, 0))
        toolFuncionesDosTickers.buttons.Add(New toolboxItemUC(buttonToolbox.other, "mes", "getMonth", 25, 74, 0))
        toolFuncionesDosTickers.buttons.Add(New toolboxItemUC(buttonToolbox.other, "año", "getYear", 25, 74, 0))
        toolFuncionesDosTickers.buttons.Add(New toolboxItemUC(buttonToolbox.other, "hora", "getHour", 25, 74, 0))
        toolFuncionesDosTickers.buttons.Add(New toolboxItemUC(buttonToolbox.other, "minuto", "getMinute", 25, 74, 0))

        toolFuncionesDosTickers.fill()
        Me.Controls.Add(toolFuncionesDosTickers)
    End Sub

    ''' <summary>
    ''' Removes every canvas object so that loading a file or parsing directives starts from an
    ''' empty canvas.
    ''' </summary>
    Private Sub limpiarOperandos()
        Dim ctrlDeleting As New ArrayList

        For Each ctrl As Object In Me.Controls
            ' Canvas objects are found by interface name, so renaming EquationConstructorObject makes
            ' clearing, saving and error marking skip every object.
            If Not (ctrl.GetType.GetInterface("EquationConstructorObject") Is Nothing) Then
                ' The objects are gathered first and removed afterwards, because removing controls
                ' while enumerating Me.Controls would change the collection during the loop.
                ctrlDeleting.Add(ctrl)
            End If
        Next

        For p As Int32 = 0 To ctrlDeleting.Count - 1
            Me.Controls.Remove(CType(ctrlDeleting(p), Control))
        Next
    End Sub


    Private Sub EquationConstructorUC_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        ' Accepts any drag with a Move effect and tints the canvas until the drag leaves or drops.
        e.Effect = DragDropEffects.Move
        Me.BackColor = Color.Beige
    End Sub

    Private Sub EquationConstructorUC_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DragLeave
        Me.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Turns a dropped toolbox button into a canvas object at the drop point. Drags that carry no
    ''' toolboxItemUC, and button types other than action, condition and operation, add nothing.
    ''' </summary>
    Private Sub EquationConstructorUC_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop
        Me.BackColor = Color.Transparent
        Dim toolItem As toolboxItemUC
        toolItem = CType(e.Data.GetData(GetType(toolboxItemUC)), toolboxItemUC)
        If toolItem Is Nothing Then Return
        Dim ctrlToAdd As Object
        ' The placeholder stays a plain Object for unhandled button types, so the TypeOf check
        ' below returns before anything is positioned.
        ctrlToAdd = New Object
        Select Case toolItem.buttonType
            Case buttonToolbox.action
                addAction(ctrlToAdd)
            Case buttonToolbox.condition
                ' A condition is an OperationUC with type condition. It is built inline, mirroring
                ' addOperation, and getOperators is called after the type is set.
                ctrlToAdd = New OperationUC()
                AddHandler CType(ctrlToAdd, OperationUC).delete, AddressOf eliminarOperando
                CType(ctrlToAdd, OperationUC).type = operationType.condition
                ctrlToAdd.getOperators()
            Case buttonToolbox.operation
                addOperation(ctrlToAdd)
        End Select
        If Not TypeOf ctrlToAdd Is Control Then Return
        ' DragEventArgs coordinates are screen-based. Subtracting this control's offset and its
        ' parent's offset gives an approximate position on the canvas.
        ctrlToAdd.Top = e.Y - Me.Top - Me.Parent.Top
        ctrlToAdd.Left = e.X - Me.Left - Me.Parent.Left
        Me.Controls.Add(CType(ctrlToAdd, Control))
    End Sub

    ''' <summary>
    ''' Creates an operation control through the ByRef argument, hooks its delete event to the
    ''' canvas, and loads its operators after the type is set.
    ''' </summary>
    Private Sub addOperation(ByRef objOperation As Object)
        objOperation = New OperationUC()
        AddHandler CType(objOperation, OperationUC).delete, AddressOf eliminarOperando
        CType(objOperation, OperationUC).type = operationType.operation
        objOperation.getOperators()
    End Sub

    ''' <summary>
    ''' ByRef lets callers pass either an Object or an ActionUC variable and receive the new
    ''' control.
    ''' </summary>
    Private Sub addAction(ByRef objAction As Object)
        objAction = New ActionUC()
        AddHandler CType(objAction, ActionUC).delete, AddressOf eliminarOperando
    End Sub

    ''' <summary>
    ''' Shared delete handler for operations, actions, loaded objects and the error list. It removes
    ''' the sender from the canvas and does not dispose it.
    ''' </summary>
    Private Sub eliminarOperando(ByVal sender As System.Windows.Forms.Control)
        Me.Controls.Remove(sender)
    End Sub

#End Region

#Region "Public Sub et al"
    ''' <summary>
    ''' Delegates to EquationConstructorUtils using the current canvas controls and strategy name.
    ''' tickersInvolved is filled by that call, and errors is replaced with the list that
    ''' EquationConstructorUtils holds afterwards.
    ''' </summary>
    Public Function getTradingInstructions(ByRef tickersInvolved As ArrayList, ByRef errors As ArrayList) As ArrayList
        Dim tradingInstructions As ArrayList = EquationConstructorUtils.getTradingInstructions(Me.Controls, tickersInvolved, txtNombre.Text)
        ' The errors are read from a shared member, so they must be taken right after the call,
        ' before another compile can overwrite them.
        errors = EquationConstructorUtils.errors
        Return tradingInstructions
    End Function

    ''' <summary>
    ''' Compiles the canvas and wraps the instructions, the tickers used, the name, the execution
    ''' limit, the stop loss and the limit into one strategy object.
    ''' </summary>
    Public Function getGlobalStrategy(ByRef errors As ArrayList) As AutomatedTraderStrategyItem
        Dim tickersUsed As New ArrayList()
        Dim tradingInstructions As ArrayList = getTradingInstructions(tickersUsed, errors)
        Dim objStrategy As New AutomatedTraderStrategyItem
        objStrategy.nombre = txtNombre.Text
        objStrategy.tickers = tickersUsed
        objStrategy.tradingInstructions = tradingInstructions
        ' An empty max-executions box gives 0. Any other text goes through CInt, so non-numeric
        ' input throws here.
        objStrategy.maxEjecuciones = CInt(IIf(txtMaxEjecuciones.Text <> String.Empty, txtMaxEjecuciones.Text, 0))
        objStrategy.setStopLoss(txtStopLoss.Text)
        objStrategy.setLimit(txtLimit.Text)
        Return objStrategy
    End Function

    ''' <summary>
    ''' Replaces the previous error list with a new one at (300, 430), clears the error marks on
    ''' every canvas object, and then marks the objects named in the new errors.
    ''' </summary>
    Public Sub addErrors(ByVal errors As ArrayList)
        For Each crtl As Object In Me.Controls
            ' The old error list is found by case-insensitive type name.
            If LCase(TypeName(crtl)) = LCase("compilingErrorUC") Then
                Me.Controls.Remove(CType(crtl, Control))
            End If
        Next
        Dim errorList As New CompilingErrorUC
        AddHandler errorList.delete, AddressOf eliminarOperando
        errorList.Top = 430
        errorList.Left = 300
        errorList.fill(errors)
        Me.Controls.Add(errorList)

        For Each objOper As Object In Me.Controls
            If Not (objOper.GetType.GetInterface("EquationConstructorObject") Is Nothing) Then
                objOper.clearErrors()
            End If
        Next
        ' Every item must be a SelbeNorErrorCompiling; the object that raised it marks itself.
        For Each err As SelbeNorErrorCompiling In errors
            err.sender.errorOnMe(True)
        Next
    End Sub
#End Region

#Region "Save & Load"
    ''' <summary>
    ''' With AddExtension and DefaultExt "dr", a file name typed without an extension is saved with
    ''' .dr.
    ''' </summary>
    Private Sub cmdGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGuardar.Click
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.DefaultExt = "dr"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim strFileName As String
            strFileName = SaveFileDialog1.FileName
            save(strFileName)
        End If
    End Sub

    ''' <summary>
    ''' Writes one serializable snapshot per canvas object into an XML ArrayList. An empty path does
    ''' nothing. FileMode.Create truncates an existing file.
    ''' </summary>
    Public Sub save(ByVal file As String)
        If file <> String.Empty Then
            Dim arlSerialize As New ArrayList

            Dim destination As System.IO.FileStream = _
                New System.IO.FileStream(file, System.IO.FileMode.Create)
            Try
                Dim str As New System.IO.MemoryStream()

                Dim xmlSer As System.Xml.Serialization.XmlSerializer


                Dim objControl As Object
                Dim arlControls As New ArrayList
                For Each objControl In Me.Controls
                    If Not (objControl.GetType.GetInterface("EquationConstructorObject") Is Nothing) Then
                        ' Each object is stamped with the current strategy name before its
                        ' snapshot is taken, so loadSource can restore the name from any item.
                        objControl.nombre = txtNombre.Text
                        arlControls.Add(objControl.saveSourceCode())
                    End If
                Next

                ' The extra types let XmlSerializer write ArrayList elements of those concrete
                ' classes. The same list must be used on load, so both sides take it from
                ' getTypeSerialized.
                xmlSer = New System.Xml.Serialization.XmlSerializer(GetType(ArrayList), getTypeSerialized())
                xmlSer.Serialize(destination, arlControls)
            Finally
                destination.Close()
            End Try
        End If
    End Sub


    Private Sub cmdCargar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCargar.Click
        OpenFileDialog1.DefaultExt = "dr"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim strFileName As String
            strFileName = OpenFileDialog1.FileName
            loadSource(strFileName)
        End If
    End Sub

    ''' <summary>
    ''' Clears the canvas and rebuilds it from a file written by save, with each snapshot recreating
    ''' its own control. An empty path does nothing, not even clearing.
    ''' </summary>
    Public Sub loadSource(ByVal file As String)
        If file <> String.Empty Then
            Dim objControl As EquationConstructorObject
            Dim objControlSer As EquationConstructorObjectSerializable

            Me.limpiarOperandos()
            Dim source As System.IO.FileStream = New System.IO.FileStream(file, System.IO.FileMode.Open)
            Dim reader As System.Xml.XmlReader = Nothing
            Try
                Dim str As New System.IO.MemoryStream()

                Dim xmlSer As System.Xml.Serialization.XmlSerializer

                xmlSer = New System.Xml.Serialization.XmlSerializer(GetType(ArrayList), getTypeSerialized())
                Dim readerSettings As New System.Xml.XmlReaderSettings()
                ' DTD processing is prohibited and no resolver is set, so the XML cannot pull in
                ' external entities while it is read.
                readerSettings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
                readerSettings.XmlResolver = Nothing
                reader = System.Xml.XmlReader.Create(source, readerSettings)
                Dim arlControls As ArrayList = DirectCast(xmlSer.Deserialize(reader), ArrayList)
                ' Each element must be an EquationConstructorObjectSerializable; any other type in
                ' the list makes this loop throw an InvalidCastException.
                For Each objControlSer In arlControls
                    objControl = DirectCast(objControlSer.getControl(), EquationConstructorObject)
                    objControl.loadSourceCode(objControlSer)
                    AddHandler objControl.delete, AddressOf eliminarOperando
                    Me.Controls.Add(objControl)
                    ' The strategy name box ends up with the last non-empty name found among the
                    ' loaded objects.
                    If objControl.nombre <> String.Empty Then
                        Me.txtNombre.Text = objControl.nombre
                    End If
                Next
            Finally
                ' The reader and the file stream are both closed even if deserialization throws.
                If reader IsNot Nothing Then reader.Close()
                source.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads a file onto the canvas and returns the first condition of the first trading
    ''' instruction, tagged with the file path. An empty instruction or condition list makes the
    ''' index throw.
    ''' </summary>
    Public Function getOperBySource(ByVal file As String, ByRef tickers As ArrayList) As NortavikOperation
        loadSource(file)
        Dim oper As NortavikOperation
        Dim tradingInstruction As NortavikTradingInstruction = CType(EquationConstructorUtils.getTradingInstructions(Me.Controls, tickers, txtNombre.Text)(0), NortavikTradingInstruction)
        oper = CType(tradingInstruction.conditions(0), NortavikOperation)
        oper.sourceCode = file
        Return oper
    End Function

    ''' <summary>
    ''' The array is declared with upper bound 5, so it holds six types: the five snapshot classes
    ''' plus ArrayList for nested lists.
    ''' </summary>
    Private Function getTypeSerialized() As Type()
        Dim TypeArray(5) As Type
        TypeArray(0) = GetType(OperationUCSerializable)
        TypeArray(1) = GetType(tickerValueUCSerializable)
        TypeArray(2) = GetType(constantUCSerializable)
        TypeArray(3) = GetType(ActionUCSerializable)
        TypeArray(4) = GetType(ParameterUcSerializable)
        TypeArray(5) = GetType(ArrayList)

        Return TypeArray
    End Function

    Public Sub loadFromOperationObjects(ByVal instructions As ArrayList, ByVal actions As ArrayList)
    End Sub
#End Region

#Region "llamar en archivo"
    Public Sub addDirectiveByCode(ByVal str As Object)

    End Sub
#End Region

#Region "Directives"
    Private Sub cmdAddDirective_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddDirective.Click
        addDirectives(txtDirective.Text)
    End Sub

    ''' <summary>
    ''' Rebuilds the canvas from a directive string split on ";". A first pass collects variable
    ''' definitions. A second pass turns action directives into ActionUC and every other
    ''' non-variable directive into an operation tree.
    ''' </summary>
    Public Sub addDirectives(ByVal strDirectives As String)
        Try
            Dim strDirective As String = String.Empty
            Dim arrDirectives() As String

            Dim strNameValue As String
            Dim strEquationName As String
            Dim strValue As String

            Dim uc As UserControl = Nothing
            Dim strEqNames As New Hashtable

            Me.limpiarOperandos()
            ' Each directive must end with ";". The loops stop one element short of the split
            ' result, so text after the final ";" is ignored; "a;b;" yields a, b and a skipped
            ' empty tail.
            arrDirectives = strDirectives.Split(CChar(";"))
            strEquationName = String.Empty
            strValue = String.Empty

            posActionLoad = 0

            For i As Int32 = 0 To arrDirectives.GetUpperBound(0) - 1

                strDirective = Replace(arrDirectives(i), SelbeNorOperatorManager.delimitacionOperacion, String.Empty)
                ' For a variable directive, the keyword is removed and the rest is split on "=";
                ' for example "x = price" stores name x with value price. A repeated name makes
                ' Hashtable.Add throw, which ends the whole parse.
                If strDirective.Contains(SelbeNorOperatorManager.directive.setVariable) Then
                    strNameValue = strDirective.Replace(SelbeNorOperatorManager.directive.setVariable, String.Empty)
                    strValue = Trim(strNameValue.Split(CChar("="))(1)).ToString
                    strEquationName = Trim(strNameValue.Split(CChar("="))(0)).ToString()
                    strEqNames.Add(strEquationName, strValue)
                End If

            Next

            For i As Int32 = 0 To arrDirectives.GetUpperBound(0) - 1
                strDirective = arrDirectives(i)
                strDirective = strDirective.Replace(SelbeNorOperatorManager.delimitacionOperacion, String.Empty)

                If strDirective.Contains(SelbeNorOperatorManager.directive.addAction) Then
                    addAction(strDirective)
                ElseIf Not strDirective.Contains(SelbeNorOperatorManager.directive.setVariable) Then
                    Dim arrSplit() As String = strDirective.Split(CChar(" "))
                    Dim v As Int32 = 0
                    ' Each space-separated word that matches a variable name is replaced by its
                    ' value wrapped in separadorFunciones before the equation is parsed.
                    For v = 0 To arrSplit.Length - 1
                        If strEqNames.Contains(arrSplit(v)) Then
                            strDirective = strDirective.Replace(arrSplit(v), CStr(SelbeNorOperatorManager.separadorFunciones & strEqNames(arrSplit(v)) & SelbeNorOperatorManager.separadorFunciones))
                        End If
                    Next
                    Dim objOper As NortavikOperation = SelbeNorOperatorManager.EquationConstructor.getOperationByEquation(strDirective, False)
                    ' An operation whose operator is indefinido comes back as Nothing. Setting Top
                    ' then throws, and the catch below stops the parse.
                    uc = CType(addOperObject(objOper), UserControl)
                    posActionLoad = posActionLoad + 1
                    ' Controls are stacked 200 pixels apart from top 20 at left 350: slot 1 is at
                    ' 20, slot 2 at 220, slot 3 at 420.
                    uc.Top = posActionLoad * 200 - 180
                    uc.Left = 350
                    Me.Controls.Add(uc)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds an action control from a space-separated directive whose second word is the indicator
    ''' name. The word count chooses the shape: 5 words give a sub-parameter, an integer and a
    ''' double; 3 words give an action name; other counts give an action name followed by a strategy
    ''' equation.
    ''' </summary>
    Private Sub addAction(ByVal strDirective As String)
        Dim arrDirective() As String
        Dim objAction As ActionUC = Nothing

        Dim strNameIndicator As String = String.Empty
        Dim strNameAction As String = String.Empty
        Dim strSubParam As String = String.Empty
        Dim intValueParam As Int32 = 0
        Dim dblValueParam As Double = 0
        Dim strStrategy As String = String.Empty

        arrDirective = strDirective.Split(CChar(" "))
        Dim objStrategy As NortavikOperation
        ' A directive of fewer than two words throws here, and one of fewer than three throws in
        ' the Case Else branch; addDirectives catches both.
        strNameIndicator = arrDirective(1)
        objStrategy = Nothing

        Select Case arrDirective.Length
            Case Is = 5 'indicador param value (setIndicator)
                strSubParam = arrDirective(2)
                intValueParam = CInt(arrDirective(3))
                dblValueParam = CDbl(arrDirective(4))
            Case Is = 3 'indicator actionEVAL
                strNameAction = arrDirective(2)
            Case Else 'actionEval condition
                strNameAction = arrDirective(2)
                ' Words from the fourth onward are joined with spaces and closed with
                ' separadoroperando to form an equation, so "k ind act a > b" gives action act
                ' with strategy "a > b " plus the separator.
                For i As Int32 = 3 To arrDirective.Length - 1
                    strStrategy = strStrategy & arrDirective(i) & " "
                Next
                strStrategy &= separadoroperando
                objStrategy = SelbeNorOperatorManager.EquationConstructor.getOperationByEquation(strStrategy, False)
        End Select

        ' Calls the Object overload, which creates the ActionUC and hooks its delete event before
        ' the values are set.
        addAction(objAction)
        objAction.setValues(strSubParam, intValueParam, dblValueParam, strNameAction, strNameIndicator, objStrategy)
        objAction.Left = 350
        posActionLoad = posActionLoad + 1
        objAction.Top = posActionLoad * 200 - 180
        Me.Controls.Add(objAction)
    End Sub

    ''' <summary>
    ''' Recursively converts a parsed operation into controls: operations become OperationUC with
    ''' both operands converted, function strings become TickerValueUC, and all other strings become
    ''' ConstantUC. An operation with operator indefinido yields Nothing.
    ''' </summary>
    Private Function addOperObject(ByVal objSource As Object) As Object
        Dim objDestiny As Object = Nothing
        If LCase(TypeName(objSource)) = LCase("nortavikOperation") Then
            If DirectCast(objSource, NortavikOperation).getOperador <> SelbeNorOperatorManager.TEIOperadorOperacion.indefinido Then
                Me.addOperation(objDestiny)
                Dim objSapOper As NortavikOperation = DirectCast(objSource, NortavikOperation)
                DirectCast(objDestiny, OperationUC).addOperator(objSapOper.getOperador)
                DirectCast(objDestiny, OperationUC).nombre = CStr(objSource.nombreVariable)

                ' Operands are converted depth-first, so nested operations are fully built before
                ' they are placed in the operand panels.
                Dim objOper1 As Object = addOperObject(objSapOper.operando1)
                Dim objOper2 As Object = addOperObject(objSapOper.operando2)
                DirectCast(objDestiny, OperationUC).addOperando(CType(objDestiny.panOperando1, Panel), Nothing, objOper1)
                DirectCast(objDestiny, OperationUC).addOperando(CType(objDestiny.panOperando2, Panel), Nothing, objOper2)
                ' Name boxes and operators are refreshed after both operands are in place.
                objDestiny.cargarNombreBoxes()
                objDestiny.getOperators()

            End If
        Else
            Dim strOperando As String = CStr(objSource)
            ' A string counts as a function when it holds delimitadorFuncion and does not contain
            ' "constant" in any letter case; otherwise it becomes a constant.
            If strOperando.Contains(SelbeNorOperatorManager.delimitadorFuncion) And Not strOperando.ToLower.Contains("constant") Then
                Dim strFunc As String = String.Empty
                Dim objParam As Hashtable = Nothing
                Dim strTicker As String = String.Empty

                SelbeNorOperatorManager.EquationConstructor.getValuesByFunc(strOperando, strFunc, objParam, strTicker)
                ' The parsed function name chooses between a portfolio value and a single-ticker
                ' value; the ticker and parameters then go to the new control.
                If strFunc.ToLower = SelbeNorOperatorManager.peParam.isPortfolio Then
                    objDestiny = New TickerValueUC(tickerValueType.portfolio)
                Else
                    objDestiny = New TickerValueUC(tickerValueType.ticker)
                End If
                DirectCast(objDestiny, TickerValueUC).setValues(strFunc, strTicker, objParam)
            Else
                objDestiny = New ConstantUC
                DirectCast(objDestiny, ConstantUC).setValue(strOperando)
            End If
        End If
        Return objDestiny
    End Function

    ''' <summary>
    ''' Starts the IExplore process with a fixed video playlist address; Label5 opens a different
    ''' playlist the same way.
    ''' </summary>
    Private Sub lnkVideos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkVideos.Click
        System.Diagnostics.Process.Start("IExplore", "https://www.youtube.com/playlist?list=PLAYLIST_ID_2")
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        System.Diagnostics.Process.Start("IExplore", "https://www.youtube.com/playlist?list=PLAYLIST_ID_1")
    End Sub
#End Region

End Class
