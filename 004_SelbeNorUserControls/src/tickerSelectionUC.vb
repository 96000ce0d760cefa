''' <summary>
''' Checks a ticker typed into the text box against the data layer and shows an ok picture or an
''' error picture. A search button opens a tree dialog and writes the chosen ticker back into the
''' box. Public flags, set before typing, decide which lookups count as a match.
''' </summary>
Public Class tickerSelectionUC

    Public doSearch As Boolean = True
    Public onlyIndexes As Boolean = False
    Public includeVariables As Boolean = False
    Public tickerExists As Boolean = False

    Private Sub ticker_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ticker.TextChanged
        ' Determinar si la variable está disponible para su uso
        If doSearch = True Then
            If onlyIndexes = True Then
                ' The error picture always shows the opposite of the ok picture. VB's Or does not
                ' short-circuit, so every lookup runs on each keystroke.
                Me.picTick1Ok.Visible = RenveDex.IndexDAL.hasTickerReturns(ticker.Text) Or (tickerExists = True And RenveDex.tickerDAL.existTicker(ticker.Text) = True)
                Me.picTick1Error.Visible = Not Me.picTick1Ok.Visible
            Else

                Dim tickerBool As Boolean = False
                If includeVariables = True Then
                    ' A result of -1 means no variable has that name.
                    tickerBool = RenveDex.VariablesDefinidasDal.getIdByNombreVariable(ticker.Text) <> -1
                End If

                Me.picTick1Ok.Visible = RenveDex.tickerDAL.hasTickerReturns(ticker.Text) Or tickerBool Or (tickerExists = True And RenveDex.tickerDAL.existTicker(ticker.Text) = True)
                Me.picTick1Error.Visible = Not Me.picTick1Ok.Visible
            End If
        End If
    End Sub

    Public Property enabledSearch
        Get
            Return Me.cmdBuscar.Enabled
        End Get
        Set(ByVal value)

            Me.cmdBuscar.Enabled = value
        End Set
    End Property

    Dim _widthTicker
    Public Property widthTicker() As Integer
        Get
            Return _widthTicker
        End Get
        Set(value As Integer)
            _widthTicker = value
            ' For example, a width of 200 makes the control 300 wide, puts both pictures at 210
            ' and puts the button at 224.
            Me.Width = value + 100
            Me.picTick1Error.Left = value + 10
            Me.picTick1Ok.Left = value + 10
            ticker.Width = value
            Me.cmdBuscar.Left = Me.picTick1Ok.Left + 14
        End Set
    End Property

    Private Sub tickerSelectionUC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Dim BuscarTickerForm As New tickerTreeForm
        BuscarTickerForm.ShowDialog()
        ' Assigning Text raises TextChanged, so the chosen ticker is checked again.
        ticker.Text = BuscarTickerForm.ticker
    End Sub
End Class
