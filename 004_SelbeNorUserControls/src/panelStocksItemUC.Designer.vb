<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class panelStocksItemUC
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(panelStocksItemUC))
        Me.labTicker = New System.Windows.Forms.Label
        Me.labPrice = New System.Windows.Forms.Label
        Me.labChange = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.labOpen = New System.Windows.Forms.Label
        Me.cmdCerrar = New System.Windows.Forms.Button
        Me.panCotizacionOnline = New System.Windows.Forms.Panel
        Me.cmdSound = New System.Windows.Forms.Button
        Me.cmdMail = New System.Windows.Forms.Button
        Me.cmdSMS = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.imgCountry = New System.Windows.Forms.PictureBox
        Me.cmdBuy = New System.Windows.Forms.Button
        Me.cmdSell = New System.Windows.Forms.Button
        Me.panCotizacionOnline.SuspendLayout()
        CType(Me.imgCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labTicker
        '
        Me.labTicker.AutoSize = True
        Me.labTicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTicker.Location = New System.Drawing.Point(-1, 1)
        Me.labTicker.Name = "labTicker"
        Me.labTicker.Size = New System.Drawing.Size(40, 13)
        Me.labTicker.TabIndex = 0
        Me.labTicker.Text = "Label1"
        '
        'labPrice
        '
        Me.labPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPrice.Location = New System.Drawing.Point(171, 0)
        Me.labPrice.Name = "labPrice"
        Me.labPrice.Size = New System.Drawing.Size(83, 24)
        Me.labPrice.TabIndex = 1
        Me.labPrice.Text = "-"
        Me.labPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labChange
        '
        Me.labChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labChange.ForeColor = System.Drawing.Color.Green
        Me.labChange.Location = New System.Drawing.Point(93, -5)
        Me.labChange.Name = "labChange"
        Me.labChange.Size = New System.Drawing.Size(60, 24)
        Me.labChange.TabIndex = 2
        Me.labChange.Text = "-"
        Me.labChange.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Open:"
        '
        'labOpen
        '
        Me.labOpen.AutoSize = True
        Me.labOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labOpen.Location = New System.Drawing.Point(40, 41)
        Me.labOpen.Name = "labOpen"
        Me.labOpen.Size = New System.Drawing.Size(10, 13)
        Me.labOpen.TabIndex = 8
        Me.labOpen.Text = "-"
        '
        'cmdCerrar
        '
        Me.cmdCerrar.BackgroundImage = CType(resources.GetObject("cmdCerrar.BackgroundImage"), System.Drawing.Image)
        Me.cmdCerrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCerrar.Location = New System.Drawing.Point(314, 3)
        Me.cmdCerrar.Name = "cmdCerrar"
        Me.cmdCerrar.Size = New System.Drawing.Size(22, 18)
        Me.cmdCerrar.TabIndex = 79
        Me.cmdCerrar.UseVisualStyleBackColor = True
        '
        'panCotizacionOnline
        '
        Me.panCotizacionOnline.AllowDrop = True
        Me.panCotizacionOnline.Controls.Add(Me.cmdSound)
        Me.panCotizacionOnline.Controls.Add(Me.cmdMail)
        Me.panCotizacionOnline.Controls.Add(Me.cmdSMS)
        Me.panCotizacionOnline.Controls.Add(Me.cmdEdit)
        Me.panCotizacionOnline.Controls.Add(Me.imgCountry)
        Me.panCotizacionOnline.Controls.Add(Me.cmdBuy)
        Me.panCotizacionOnline.Controls.Add(Me.cmdSell)
        Me.panCotizacionOnline.Controls.Add(Me.labPrice)
        Me.panCotizacionOnline.Controls.Add(Me.labChange)
        Me.panCotizacionOnline.Controls.Add(Me.labOpen)
        Me.panCotizacionOnline.Controls.Add(Me.Label2)
        Me.panCotizacionOnline.Location = New System.Drawing.Point(55, -1)
        Me.panCotizacionOnline.Name = "panCotizacionOnline"
        Me.panCotizacionOnline.Size = New System.Drawing.Size(279, 44)
        Me.panCotizacionOnline.TabIndex = 80
        '
        'cmdSound
        '
        Me.cmdSound.BackgroundImage = CType(resources.GetObject("cmdSound.BackgroundImage"), System.Drawing.Image)
        Me.cmdSound.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSound.Location = New System.Drawing.Point(95, 3)
        Me.cmdSound.Name = "cmdSound"
        Me.cmdSound.Size = New System.Drawing.Size(25, 21)
        Me.cmdSound.TabIndex = 86
        Me.cmdSound.UseVisualStyleBackColor = True
        '
        'cmdMail
        '
        Me.cmdMail.BackgroundImage = CType(resources.GetObject("cmdMail.BackgroundImage"), System.Drawing.Image)
        Me.cmdMail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMail.Location = New System.Drawing.Point(71, 3)
        Me.cmdMail.Name = "cmdMail"
        Me.cmdMail.Size = New System.Drawing.Size(25, 21)
        Me.cmdMail.TabIndex = 85
        Me.cmdMail.UseVisualStyleBackColor = True
        '
        'cmdSMS
        '
        Me.cmdSMS.BackgroundImage = CType(resources.GetObject("cmdSMS.BackgroundImage"), System.Drawing.Image)
        Me.cmdSMS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSMS.Location = New System.Drawing.Point(48, 3)
        Me.cmdSMS.Name = "cmdSMS"
        Me.cmdSMS.Size = New System.Drawing.Size(25, 21)
        Me.cmdSMS.TabIndex = 84
        Me.cmdSMS.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.BackgroundImage = CType(resources.GetObject("cmdEdit.BackgroundImage"), System.Drawing.Image)
        Me.cmdEdit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdEdit.Location = New System.Drawing.Point(182, 3)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(35, 21)
        Me.cmdEdit.TabIndex = 83
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'imgCountry
        '
        Me.imgCountry.Location = New System.Drawing.Point(0, 2)
        Me.imgCountry.Name = "imgCountry"
        Me.imgCountry.Size = New System.Drawing.Size(32, 26)
        Me.imgCountry.TabIndex = 81
        Me.imgCountry.TabStop = False
        '
        'cmdBuy
        '
        Me.cmdBuy.BackgroundImage = CType(resources.GetObject("cmdBuy.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuy.Location = New System.Drawing.Point(121, 3)
        Me.cmdBuy.Name = "cmdBuy"
        Me.cmdBuy.Size = New System.Drawing.Size(25, 21)
        Me.cmdBuy.TabIndex = 82
        Me.cmdBuy.UseVisualStyleBackColor = True
        '
        'cmdSell
        '
        Me.cmdSell.BackgroundImage = CType(resources.GetObject("cmdSell.BackgroundImage"), System.Drawing.Image)
        Me.cmdSell.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSell.Location = New System.Drawing.Point(152, 3)
        Me.cmdSell.Name = "cmdSell"
        Me.cmdSell.Size = New System.Drawing.Size(25, 21)
        Me.cmdSell.TabIndex = 81
        Me.cmdSell.UseVisualStyleBackColor = True
        '
        'panelStocksItemUC
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Wheat
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.labTicker)
        Me.Controls.Add(Me.cmdCerrar)
        Me.Controls.Add(Me.panCotizacionOnline)
        Me.Name = "panelStocksItemUC"
        Me.Size = New System.Drawing.Size(337, 24)
        Me.panCotizacionOnline.ResumeLayout(False)
        Me.panCotizacionOnline.PerformLayout()
        CType(Me.imgCountry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labTicker As System.Windows.Forms.Label
    Friend WithEvents labPrice As System.Windows.Forms.Label
    Friend WithEvents labChange As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents labOpen As System.Windows.Forms.Label
    Friend WithEvents cmdCerrar As System.Windows.Forms.Button
    Friend WithEvents panCotizacionOnline As System.Windows.Forms.Panel
    Friend WithEvents cmdBuy As System.Windows.Forms.Button
    Friend WithEvents cmdSell As System.Windows.Forms.Button
    Friend WithEvents imgCountry As System.Windows.Forms.PictureBox
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdSound As System.Windows.Forms.Button
    Friend WithEvents cmdMail As System.Windows.Forms.Button
    Friend WithEvents cmdSMS As System.Windows.Forms.Button

End Class
