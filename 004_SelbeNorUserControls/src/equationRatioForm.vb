''' <summary>
''' Hosts an EquationConstructorUC in a dialog that starts empty, from an existing operation's
''' source file, or with directives text. The add button asks the control for a global strategy. If
''' that strategy has exactly one trading instruction, the instruction's first condition becomes the
''' public ratio, the equation is saved under a new file name, and the form closes. Callers then
''' read ratio, tickers and globalStrategy. Closing disposes the embedded control, so the form
''' cannot be shown again.
''' </summary>
Public Class equationRatioForm
    Public ratio As SelbeNorOperatorManager.NortavikOperation
    Public directives As String
    Public tickers As New ArrayList
    Public globalStrategy As SelbeNorOperatorManager.AutomatedTraderStrategyItem

    Dim myEquationManager As EquationConstructorUC = New EquationConstructorUC


    Sub New(ByVal ratio As SelbeNorOperatorManager.NortavikOperation)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        If ratio IsNot Nothing Then
            ' The parameter hides the ratio field, which stays Nothing until a click on the add
            ' button; only the parameter's source path is read here.
            myEquationManager.loadSource(ratio.sourceCode)
        End If
        Me.Controls.Add(myEquationManager)
    End Sub


    Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        Me.Controls.Add(myEquationManager)

    End Sub

    Sub New(ByVal directives As String)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        myEquationManager.addDirectives(directives)
        Me.Controls.Add(myEquationManager)
    End Sub
    Private Sub cmdAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregar.Click

        Dim lacondiciones As New ArrayList


        globalStrategy = myEquationManager.getGlobalStrategy(lacondiciones)
        tickers = globalStrategy.tickers

        Randomize()

        ' With zero instructions, or more than one, nothing is saved and the form stays open.
        If globalStrategy.tradingInstructions.Count = 1 Then
            Dim myInstruction As SelbeNorOperatorManager.NortavikTradingInstruction
            myInstruction = globalStrategy.tradingInstructions(0)
            ratio = myInstruction.conditions(0)
            Dim innerCouner As Integer
            Do
                ' Rnd gives a value in [0,1), so the name is a whole number from 0 to 100000;
                ' 0.123456 gives 12346. The loop picks again while a file with that name exists.
                innerCouner = Rnd(1) * 100000
                ratio.sourceCode = AppDomain.CurrentDomain.BaseDirectory + "myOperations\" + CStr(innerCouner) + ".txt"
            Loop While System.IO.File.Exists(ratio.sourceCode)
            myEquationManager.save(ratio.sourceCode)


            Me.Close()
        End If
    End Sub

    Private Sub equationRatioForm_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        myEquationManager.closeAndDispose()
        myEquationManager.Dispose()
        myEquationManager = Nothing
    End Sub

    Private Sub equationRatioForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
