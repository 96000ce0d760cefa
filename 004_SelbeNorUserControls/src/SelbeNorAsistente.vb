''' <summary>
''' Topmost form that shows a message in a label and can be driven from any thread. setMessage shows
''' the form and sets the label text, hideMessage hides it, and setXY moves it. Each call runs on
''' the form's UI thread through Invoke with a matching delegate. setMessage and hideMessage call
''' Invoke only when InvokeRequired is true, while setXY calls Invoke every time, so the form's
''' window handle must already exist.
''' </summary>
Public Class SelbeNorAsistente

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.TopMost = True
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub


    Delegate Sub _hideMessage()

    Public Sub hideMessage()

        If InvokeRequired Then
            Dim k As New _hideMessage(AddressOf hideMessage)
            Invoke(k)
        Else
            Me.Hide()
        End If

    End Sub

    Public Delegate Sub delSetXY(ByVal x As Integer, ByVal y As Integer)

    Public Sub setXY(ByVal x As Integer, ByVal y As Integer)

        Invoke(New delSetXY(AddressOf _setXY), x, y)

    End Sub

    Private Sub _setXY(ByVal x As Integer, ByVal y As Integer)
        Me.Top = y
        Me.Left = x
    End Sub

    Public Delegate Sub delSetMessage(ByVal message As String)
    Public Sub setMessage(ByVal message As String)

        If InvokeRequired Then
            Dim k As New delSetMessage(AddressOf _setMessage)
            Invoke(k, message)
        Else
            Me.Show()
            labMessage.Text = message
        End If

    End Sub

    Public Sub _setMessage(ByVal message As String)

        Me.Show()
        labMessage.Text = message

    End Sub

End Class
