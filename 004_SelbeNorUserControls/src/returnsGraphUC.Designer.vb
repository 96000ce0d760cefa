<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class returnsGraphUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(returnsGraphUC))
        Me.cmdAplicarDate = New System.Windows.Forms.Button()
        Me.cmdAgregarTicker = New System.Windows.Forms.Button()
        Me.cmdMostrarComp = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEndDate = New System.Windows.Forms.TextBox()
        Me.txtStartDate = New System.Windows.Forms.TextBox()
        Me.picRetornos = New System.Windows.Forms.PictureBox()
        Me.cmbPortfolioAl = New System.Windows.Forms.ComboBox()
        Me.BarTickers = New SelbeNorUserControls.BarTickersHeaderUC()
        Me.TickerSelectionUC1 = New SelbeNorUserControls.tickerSelectionUC()
        CType(Me.picRetornos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAplicarDate
        '
        Me.cmdAplicarDate.BackgroundImage = CType(resources.GetObject("cmdAplicarDate.BackgroundImage"), System.Drawing.Image)
        Me.cmdAplicarDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAplicarDate.Location = New System.Drawing.Point(829, 256)
        Me.cmdAplicarDate.Name = "cmdAplicarDate"
        Me.cmdAplicarDate.Size = New System.Drawing.Size(75, 17)
        Me.cmdAplicarDate.TabIndex = 118
        Me.cmdAplicarDate.UseVisualStyleBackColor = True
        '
        'cmdAgregarTicker
        '
        Me.cmdAgregarTicker.BackgroundImage = CType(resources.GetObject("cmdAgregarTicker.BackgroundImage"), System.Drawing.Image)
        Me.cmdAgregarTicker.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAgregarTicker.Location = New System.Drawing.Point(226, 281)
        Me.cmdAgregarTicker.Name = "cmdAgregarTicker"
        Me.cmdAgregarTicker.Size = New System.Drawing.Size(75, 23)
        Me.cmdAgregarTicker.TabIndex = 117
        Me.cmdAgregarTicker.UseVisualStyleBackColor = True
        '
        'cmdMostrarComp
        '
        Me.cmdMostrarComp.BackgroundImage = CType(resources.GetObject("cmdMostrarComp.BackgroundImage"), System.Drawing.Image)
        Me.cmdMostrarComp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMostrarComp.Location = New System.Drawing.Point(169, 254)
        Me.cmdMostrarComp.Name = "cmdMostrarComp"
        Me.cmdMostrarComp.Size = New System.Drawing.Size(75, 23)
        Me.cmdMostrarComp.TabIndex = 115
        Me.cmdMostrarComp.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 258)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 114
        Me.Label7.Text = "Add Ticker"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(601, 258)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 112
        Me.Label4.Text = "Desde"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(710, 259)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "Hasta"
        '
        'txtEndDate
        '
        Me.txtEndDate.Location = New System.Drawing.Point(751, 255)
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.Size = New System.Drawing.Size(63, 20)
        Me.txtEndDate.TabIndex = 110
        Me.txtEndDate.Text = "01/01/1970"
        '
        'txtStartDate
        '
        Me.txtStartDate.Location = New System.Drawing.Point(642, 255)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(62, 20)
        Me.txtStartDate.TabIndex = 109
        Me.txtStartDate.Text = "01/01/1970"
        '
        'picRetornos
        '
        Me.picRetornos.Location = New System.Drawing.Point(12, 40)
        Me.picRetornos.Name = "picRetornos"
        Me.picRetornos.Size = New System.Drawing.Size(892, 208)
        Me.picRetornos.TabIndex = 108
        Me.picRetornos.TabStop = False
        '
        'cmbPortfolioAl
        '
        Me.cmbPortfolioAl.FormattingEnabled = True
        Me.cmbPortfolioAl.Location = New System.Drawing.Point(75, 255)
        Me.cmbPortfolioAl.Name = "cmbPortfolioAl"
        Me.cmbPortfolioAl.Size = New System.Drawing.Size(88, 21)
        Me.cmbPortfolioAl.TabIndex = 107
        '
        'BarTickers
        '
        Me.BarTickers.Location = New System.Drawing.Point(12, 8)
        Me.BarTickers.Name = "BarTickers"
        Me.BarTickers.Size = New System.Drawing.Size(910, 26)
        Me.BarTickers.TabIndex = 116
        Me.BarTickers.tickers = Nothing
        '
        'TickerSelectionUC1
        '
        Me.TickerSelectionUC1.BackColor = System.Drawing.Color.Transparent
        Me.TickerSelectionUC1.Location = New System.Drawing.Point(15, 282)
        Me.TickerSelectionUC1.Name = "TickerSelectionUC1"
        Me.TickerSelectionUC1.Size = New System.Drawing.Size(220, 23)
        Me.TickerSelectionUC1.TabIndex = 113
        Me.TickerSelectionUC1.widthTicker = 120
        '
        'returnsGraphUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdAplicarDate)
        Me.Controls.Add(Me.cmdAgregarTicker)
        Me.Controls.Add(Me.cmdMostrarComp)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtEndDate)
        Me.Controls.Add(Me.txtStartDate)
        Me.Controls.Add(Me.picRetornos)
        Me.Controls.Add(Me.cmbPortfolioAl)
        Me.Controls.Add(Me.BarTickers)
        Me.Controls.Add(Me.TickerSelectionUC1)
        Me.Name = "returnsGraphUC"
        Me.Size = New System.Drawing.Size(925, 327)
        CType(Me.picRetornos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdAplicarDate As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarTicker As System.Windows.Forms.Button
    Friend WithEvents cmdMostrarComp As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txtStartDate As System.Windows.Forms.TextBox
    Friend WithEvents picRetornos As System.Windows.Forms.PictureBox
    Friend WithEvents cmbPortfolioAl As System.Windows.Forms.ComboBox
    Friend WithEvents BarTickers As SelbeNorUserControls.BarTickersHeaderUC
    Friend WithEvents TickerSelectionUC1 As SelbeNorUserControls.tickerSelectionUC
End Class
