<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class panelStocksUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(panelStocksUC))
        Me.panStocks = New System.Windows.Forms.Panel()
        Me.cmdAgregar = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmdDetalles = New System.Windows.Forms.Button()
        Me.cmdListado = New System.Windows.Forms.Button()
        Me.panHeader = New System.Windows.Forms.Panel()
        Me.cmdOperacion = New System.Windows.Forms.Button()
        Me.TickerSelectionUC1 = New SelbeNorUserControls.tickerSelectionUC()
        Me.panHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'panStocks
        '
        Me.panStocks.AllowDrop = True
        Me.panStocks.AutoScroll = True
        Me.panStocks.Location = New System.Drawing.Point(3, 52)
        Me.panStocks.Name = "panStocks"
        Me.panStocks.Size = New System.Drawing.Size(950, 406)
        Me.panStocks.TabIndex = 0
        '
        'cmdAgregar
        '
        Me.cmdAgregar.BackgroundImage = CType(resources.GetObject("cmdAgregar.BackgroundImage"), System.Drawing.Image)
        Me.cmdAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAgregar.Location = New System.Drawing.Point(231, 3)
        Me.cmdAgregar.Name = "cmdAgregar"
        Me.cmdAgregar.Size = New System.Drawing.Size(68, 23)
        Me.cmdAgregar.TabIndex = 92
        Me.cmdAgregar.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(-5, 29)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(1160, 3)
        Me.Label32.TabIndex = 91
        '
        'cmdDetalles
        '
        Me.cmdDetalles.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdDetalles.BackgroundImage = CType(resources.GetObject("cmdDetalles.BackgroundImage"), System.Drawing.Image)
        Me.cmdDetalles.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDetalles.Location = New System.Drawing.Point(798, 3)
        Me.cmdDetalles.Name = "cmdDetalles"
        Me.cmdDetalles.Size = New System.Drawing.Size(68, 23)
        Me.cmdDetalles.TabIndex = 97
        Me.cmdDetalles.UseVisualStyleBackColor = False
        '
        'cmdListado
        '
        Me.cmdListado.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdListado.BackgroundImage = CType(resources.GetObject("cmdListado.BackgroundImage"), System.Drawing.Image)
        Me.cmdListado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdListado.Location = New System.Drawing.Point(872, 3)
        Me.cmdListado.Name = "cmdListado"
        Me.cmdListado.Size = New System.Drawing.Size(68, 23)
        Me.cmdListado.TabIndex = 98
        Me.cmdListado.UseVisualStyleBackColor = False
        '
        'panHeader
        '
        Me.panHeader.AllowDrop = True
        Me.panHeader.Controls.Add(Me.cmdOperacion)
        Me.panHeader.Controls.Add(Me.cmdListado)
        Me.panHeader.Controls.Add(Me.cmdAgregar)
        Me.panHeader.Controls.Add(Me.cmdDetalles)
        Me.panHeader.Controls.Add(Me.TickerSelectionUC1)
        Me.panHeader.Controls.Add(Me.Label32)
        Me.panHeader.Location = New System.Drawing.Point(3, 3)
        Me.panHeader.Name = "panHeader"
        Me.panHeader.Size = New System.Drawing.Size(950, 43)
        Me.panHeader.TabIndex = 1
        '
        'cmdOperacion
        '
        Me.cmdOperacion.BackgroundImage = CType(resources.GetObject("cmdOperacion.BackgroundImage"), System.Drawing.Image)
        Me.cmdOperacion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOperacion.Location = New System.Drawing.Point(300, 3)
        Me.cmdOperacion.Name = "cmdOperacion"
        Me.cmdOperacion.Size = New System.Drawing.Size(75, 23)
        Me.cmdOperacion.TabIndex = 99
        Me.cmdOperacion.UseVisualStyleBackColor = True
        '
        'TickerSelectionUC1
        '
        Me.TickerSelectionUC1.BackColor = System.Drawing.Color.Transparent
        Me.TickerSelectionUC1.enabledSearch = CType(True, Object)
        Me.TickerSelectionUC1.Location = New System.Drawing.Point(1, 4)
        Me.TickerSelectionUC1.Name = "TickerSelectionUC1"
        Me.TickerSelectionUC1.Size = New System.Drawing.Size(100, 23)
        Me.TickerSelectionUC1.TabIndex = 93
        Me.TickerSelectionUC1.widthTicker = 0
        '
        'panelStocksUC
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.panStocks)
        Me.Controls.Add(Me.panHeader)
        Me.Name = "panelStocksUC"
        Me.Size = New System.Drawing.Size(956, 464)
        Me.panHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents panStocks As System.Windows.Forms.Panel
    Friend WithEvents cmdAgregar As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TickerSelectionUC1 As tickerSelectionUC
    Friend WithEvents cmdDetalles As System.Windows.Forms.Button
    Friend WithEvents cmdListado As System.Windows.Forms.Button
    Friend WithEvents panHeader As System.Windows.Forms.Panel
    Friend WithEvents cmdOperacion As System.Windows.Forms.Button

End Class
