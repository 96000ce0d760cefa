<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class accountDetailsUC
    Inherits System.Windows.Forms.UserControl

    'accountDetailsUC overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(accountDetailsUC))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.labSaldo = New System.Windows.Forms.Label
        Me.labAbiertas = New System.Windows.Forms.Label
        Me.labDisponible = New System.Windows.Forms.Label
        Me.labNombre = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.labNroCuenta = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.labAbiertasShort = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.labCompradas = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.labVendidas = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.labResult = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.labResultWithComisions = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(106, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cuenta MT4:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Saldo Disponible p/Trading:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(98, 208)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Saldo en MT4:"
        '
        'labSaldo
        '
        Me.labSaldo.AutoSize = True
        Me.labSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSaldo.Location = New System.Drawing.Point(178, 60)
        Me.labSaldo.Name = "labSaldo"
        Me.labSaldo.Size = New System.Drawing.Size(11, 13)
        Me.labSaldo.TabIndex = 3
        Me.labSaldo.Text = "."
        '
        'labAbiertas
        '
        Me.labAbiertas.AutoSize = True
        Me.labAbiertas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labAbiertas.Location = New System.Drawing.Point(178, 82)
        Me.labAbiertas.Name = "labAbiertas"
        Me.labAbiertas.Size = New System.Drawing.Size(11, 13)
        Me.labAbiertas.TabIndex = 4
        Me.labAbiertas.Text = "."
        '
        'labDisponible
        '
        Me.labDisponible.AutoSize = True
        Me.labDisponible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDisponible.Location = New System.Drawing.Point(178, 208)
        Me.labDisponible.Name = "labDisponible"
        Me.labDisponible.Size = New System.Drawing.Size(11, 13)
        Me.labDisponible.TabIndex = 5
        Me.labDisponible.Text = "."
        '
        'labNombre
        '
        Me.labNombre.AutoSize = True
        Me.labNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNombre.Location = New System.Drawing.Point(61, 5)
        Me.labNombre.Name = "labNombre"
        Me.labNombre.Size = New System.Drawing.Size(11, 13)
        Me.labNombre.TabIndex = 7
        Me.labNombre.Text = "."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Cliente:"
        '
        'labNroCuenta
        '
        Me.labNroCuenta.AutoSize = True
        Me.labNroCuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNroCuenta.Location = New System.Drawing.Point(78, 27)
        Me.labNroCuenta.Name = "labNroCuenta"
        Me.labNroCuenta.Size = New System.Drawing.Size(11, 13)
        Me.labNroCuenta.TabIndex = 9
        Me.labNroCuenta.Text = "."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Nro Cuenta:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(300, 1)
        Me.Label4.TabIndex = 10
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Location = New System.Drawing.Point(211, 248)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 23)
        Me.Button1.TabIndex = 11
        Me.Button1.UseVisualStyleBackColor = True
        '
        'labAbiertasShort
        '
        Me.labAbiertasShort.AutoSize = True
        Me.labAbiertasShort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labAbiertasShort.Location = New System.Drawing.Point(178, 102)
        Me.labAbiertasShort.Name = "labAbiertasShort"
        Me.labAbiertasShort.Size = New System.Drawing.Size(11, 13)
        Me.labAbiertasShort.TabIndex = 13
        Me.labAbiertasShort.Text = "."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(147, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Monto en Ops Abiertas Short:"
        '
        'labCompradas
        '
        Me.labCompradas.AutoSize = True
        Me.labCompradas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCompradas.Location = New System.Drawing.Point(178, 121)
        Me.labCompradas.Name = "labCompradas"
        Me.labCompradas.Size = New System.Drawing.Size(11, 13)
        Me.labCompradas.TabIndex = 15
        Me.labCompradas.Text = "."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(63, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(109, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Posiciones Compradas:"
        '
        'labVendidas
        '
        Me.labVendidas.AutoSize = True
        Me.labVendidas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVendidas.Location = New System.Drawing.Point(178, 141)
        Me.labVendidas.Name = "labVendidas"
        Me.labVendidas.Size = New System.Drawing.Size(11, 13)
        Me.labVendidas.TabIndex = 17
        Me.labVendidas.Text = "."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(72, 141)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Posiciones Vendidas:"
        '
        'labResult
        '
        Me.labResult.AutoSize = True
        Me.labResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labResult.Location = New System.Drawing.Point(178, 161)
        Me.labResult.Name = "labResult"
        Me.labResult.Size = New System.Drawing.Size(11, 13)
        Me.labResult.TabIndex = 19
        Me.labResult.Text = "."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(36, 161)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(137, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Resultado en Ops Cerradas:"
        '
        'labResultWithComisions
        '
        Me.labResultWithComisions.AutoSize = True
        Me.labResultWithComisions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labResultWithComisions.Location = New System.Drawing.Point(178, 183)
        Me.labResultWithComisions.Name = "labResultWithComisions"
        Me.labResultWithComisions.Size = New System.Drawing.Size(11, 13)
        Me.labResultWithComisions.TabIndex = 21
        Me.labResultWithComisions.Text = "."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(32, 183)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(141, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Result. c/ Comisiones Open:"
        '
        'accountDetailsUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.labResultWithComisions)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.labResult)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.labVendidas)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.labCompradas)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.labAbiertasShort)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.labNroCuenta)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.labNombre)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.labDisponible)
        Me.Controls.Add(Me.labAbiertas)
        Me.Controls.Add(Me.labSaldo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "accountDetailsUC"
        Me.Size = New System.Drawing.Size(241, 276)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents labSaldo As System.Windows.Forms.Label
    Friend WithEvents labAbiertas As System.Windows.Forms.Label
    Friend WithEvents labDisponible As System.Windows.Forms.Label
    Friend WithEvents labNombre As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents labNroCuenta As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents labAbiertasShort As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents labCompradas As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents labVendidas As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents labResult As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents labResultWithComisions As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label

End Class
