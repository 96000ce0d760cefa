' Shows a trading account's details in a user control. The constructor fills the name, account
' number and starting balance, and each change event from the stored portfolio then refreshes the
' balances, position counts and results.
Imports SelbeNorUtils.Threads

Public Class accountDetailsUC
    ''' <summary>
    ''' Declared WithEvents, so assigning it in the constructor hooks changeCartera to its change
    ''' event; no refresh runs before that assignment.
    ''' </summary>
    Dim WithEvents cartera As DortaRio.CarteraTradingDinamico
    Dim WithEvents userAccount As New DortaRio.userAccount
    Public Sub New(ByVal nombre As String, ByVal account As String, ByVal _cartera As DortaRio.CarteraTradingDinamico)
        Me.InitializeComponent()
        Me.labNombre.Text = nombre
        Me.labNroCuenta.Text = account
        Me.cartera = _cartera
        setProperty(Me.labSaldo, txt, userAccount.init.ToString & " USD")
    End Sub
    Public Sub changeCartera(ByVal cart As DortaRio.CarteraTradingDinamico) Handles cartera.change
        setProperty(Me.labSaldo, txt, userAccount.init.ToString)
        ' Available amount is what getSaldo returns for the commission-inclusive money, not for
        ' the plain result.
        setProperty(Me.labDisponible, txt, userAccount.getSaldo(cartera.getMoneyWithComisions).ToString)
        setProperty(Me.labAbiertas, txt, cartera.actualLong.ToString)
        setProperty(Me.labAbiertasShort, txt, cartera.actualShort.ToString)
        setProperty(Me.labCompradas, txt, cartera.accionesCompradas.ToString)
        setProperty(Me.labVendidas, txt, cartera.accionesVendidas.ToString)
        ' The format gives two decimals and thousands separators, so 1234.5 shows as 1,234.50.
        setProperty(Me.labResult, txt, Format(cartera.getMoney, "#,##0.00"))
        setProperty(Me.labResultWithComisions, txt, Format(cartera.getMoneyWithComisions, "#,##0.00"))
    End Sub

    Private Sub accountDetailsUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
