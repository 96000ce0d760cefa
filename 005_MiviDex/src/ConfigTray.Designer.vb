<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigTray
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfigTray))
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.panHeader = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkArriba = New System.Windows.Forms.CheckBox
        Me.chkDerecha = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtTitulo = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmdAplicar = New System.Windows.Forms.Button
        Me.txtMargen = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtColumnas = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.optListado = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.optDetalle = New System.Windows.Forms.RadioButton
        Me.txtLogoMini = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtImageLogo = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtNewsColor = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtHeaderColor = New System.Windows.Forms.TextBox
        Me.txtBackcolor = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtAlto = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAncho = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkMostrarBotonera = New System.Windows.Forms.CheckBox
        Me.chkMostrarTitulo = New System.Windows.Forms.CheckBox
        Me.chkMostrarBuscador = New System.Windows.Forms.CheckBox
        Me.chkSiempreVisible = New System.Windows.Forms.CheckBox
        Me.panHeader.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.cmdDelete.BackgroundImage = CType(resources.GetObject("cmdDelete.BackgroundImage"), System.Drawing.Image)
        Me.cmdDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDelete.Location = New System.Drawing.Point(920, -1)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(20, 20)
        Me.cmdDelete.TabIndex = 13
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'panHeader
        '
        Me.panHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.panHeader.Controls.Add(Me.Label1)
        Me.panHeader.Controls.Add(Me.cmdDelete)
        Me.panHeader.Controls.Add(Me.Label10)
        Me.panHeader.Location = New System.Drawing.Point(-520, 1)
        Me.panHeader.Name = "panHeader"
        Me.panHeader.Size = New System.Drawing.Size(1332, 19)
        Me.panHeader.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(525, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Configuracion"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(3, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(140, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Configuracion TrayBar"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkArriba)
        Me.Panel1.Controls.Add(Me.chkDerecha)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.txtTitulo)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.cmdAplicar)
        Me.Panel1.Controls.Add(Me.txtMargen)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtColumnas)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.optListado)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.optDetalle)
        Me.Panel1.Controls.Add(Me.txtLogoMini)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtImageLogo)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtNewsColor)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtHeaderColor)
        Me.Panel1.Controls.Add(Me.txtBackcolor)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtAlto)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtAncho)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.chkMostrarBotonera)
        Me.Panel1.Controls.Add(Me.chkMostrarTitulo)
        Me.Panel1.Controls.Add(Me.chkMostrarBuscador)
        Me.Panel1.Controls.Add(Me.chkSiempreVisible)
        Me.Panel1.Location = New System.Drawing.Point(1, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(417, 400)
        Me.Panel1.TabIndex = 15
        '
        'chkArriba
        '
        Me.chkArriba.AutoSize = True
        Me.chkArriba.Location = New System.Drawing.Point(143, 340)
        Me.chkArriba.Name = "chkArriba"
        Me.chkArriba.Size = New System.Drawing.Size(87, 17)
        Me.chkArriba.TabIndex = 32
        Me.chkArriba.Text = "Siempre Visible"
        Me.chkArriba.UseVisualStyleBackColor = True
        '
        'chkDerecha
        '
        Me.chkDerecha.AutoSize = True
        Me.chkDerecha.Location = New System.Drawing.Point(12, 340)
        Me.chkDerecha.Name = "chkDerecha"
        Me.chkDerecha.Size = New System.Drawing.Size(120, 17)
        Me.chkDerecha.TabIndex = 31
        Me.chkDerecha.Text = "Mostrar Buscadores"
        Me.chkDerecha.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(0, 35)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(600, 1)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Label13"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        Me.ComboBox1.Location = New System.Drawing.Point(58, 5)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(347, 21)
        Me.ComboBox1.TabIndex = 29
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Monitores"
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New System.Drawing.Point(76, 155)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(313, 20)
        Me.txtTitulo.TabIndex = 27
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(34, 157)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Margen"
        '
        'cmdAplicar
        '
        Me.cmdAplicar.BackgroundImage = CType(resources.GetObject("cmdAplicar.BackgroundImage"), System.Drawing.Image)
        Me.cmdAplicar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAplicar.Location = New System.Drawing.Point(333, 370)
        Me.cmdAplicar.Name = "cmdAplicar"
        Me.cmdAplicar.Size = New System.Drawing.Size(75, 23)
        Me.cmdAplicar.TabIndex = 25
        Me.cmdAplicar.UseVisualStyleBackColor = True
        '
        'txtMargen
        '
        Me.txtMargen.Location = New System.Drawing.Point(201, 181)
        Me.txtMargen.Name = "txtMargen"
        Me.txtMargen.Size = New System.Drawing.Size(51, 20)
        Me.txtMargen.TabIndex = 24
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(130, 183)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Separacion:"
        '
        'txtColumnas
        '
        Me.txtColumnas.Location = New System.Drawing.Point(76, 180)
        Me.txtColumnas.Name = "txtColumnas"
        Me.txtColumnas.Size = New System.Drawing.Size(51, 20)
        Me.txtColumnas.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 182)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Alto(mini):"
        '
        'optListado
        '
        Me.optListado.AutoSize = True
        Me.optListado.Location = New System.Drawing.Point(151, 134)
        Me.optListado.Name = "optListado"
        Me.optListado.Size = New System.Drawing.Size(59, 17)
        Me.optListado.TabIndex = 20
        Me.optListado.TabStop = True
        Me.optListado.Text = "Detalle"
        Me.optListado.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(38, 134)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Tipo:"
        '
        'optDetalle
        '
        Me.optDetalle.AutoSize = True
        Me.optDetalle.Location = New System.Drawing.Point(75, 133)
        Me.optDetalle.Name = "optDetalle"
        Me.optDetalle.Size = New System.Drawing.Size(58, 17)
        Me.optDetalle.TabIndex = 18
        Me.optDetalle.TabStop = True
        Me.optDetalle.Text = "Listado"
        Me.optDetalle.UseVisualStyleBackColor = True
        '
        'txtLogoMini
        '
        Me.txtLogoMini.Location = New System.Drawing.Point(76, 306)
        Me.txtLogoMini.Name = "txtLogoMini"
        Me.txtLogoMini.Size = New System.Drawing.Size(313, 20)
        Me.txtLogoMini.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 308)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Logo(mini)"
        '
        'txtImageLogo
        '
        Me.txtImageLogo.Location = New System.Drawing.Point(76, 281)
        Me.txtImageLogo.Name = "txtImageLogo"
        Me.txtImageLogo.Size = New System.Drawing.Size(313, 20)
        Me.txtImageLogo.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 283)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Titulo Buscar"
        '
        'txtNewsColor
        '
        Me.txtNewsColor.Location = New System.Drawing.Point(76, 255)
        Me.txtNewsColor.Name = "txtNewsColor"
        Me.txtNewsColor.Size = New System.Drawing.Size(117, 20)
        Me.txtNewsColor.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 257)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Url Imagenes"
        '
        'txtHeaderColor
        '
        Me.txtHeaderColor.Location = New System.Drawing.Point(272, 228)
        Me.txtHeaderColor.Name = "txtHeaderColor"
        Me.txtHeaderColor.Size = New System.Drawing.Size(117, 20)
        Me.txtHeaderColor.TabIndex = 11
        '
        'txtBackcolor
        '
        Me.txtBackcolor.Location = New System.Drawing.Point(76, 229)
        Me.txtBackcolor.Name = "txtBackcolor"
        Me.txtBackcolor.Size = New System.Drawing.Size(117, 20)
        Me.txtBackcolor.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(199, 231)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Separador(px)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 231)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Margenes (Z)"
        '
        'txtAlto
        '
        Me.txtAlto.Location = New System.Drawing.Point(201, 205)
        Me.txtAlto.Name = "txtAlto"
        Me.txtAlto.Size = New System.Drawing.Size(51, 20)
        Me.txtAlto.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(148, 208)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Ancho(X)"
        '
        'txtAncho
        '
        Me.txtAncho.Location = New System.Drawing.Point(76, 205)
        Me.txtAncho.Name = "txtAncho"
        Me.txtAncho.Size = New System.Drawing.Size(51, 20)
        Me.txtAncho.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Alto Inferior"
        '
        'chkMostrarBotonera
        '
        Me.chkMostrarBotonera.AutoSize = True
        Me.chkMostrarBotonera.Location = New System.Drawing.Point(8, 110)
        Me.chkMostrarBotonera.Name = "chkMostrarBotonera"
        Me.chkMostrarBotonera.Size = New System.Drawing.Size(106, 17)
        Me.chkMostrarBotonera.TabIndex = 3
        Me.chkMostrarBotonera.Text = "MostrarBotonera"
        Me.chkMostrarBotonera.UseVisualStyleBackColor = True
        '
        'chkMostrarTitulo
        '
        Me.chkMostrarTitulo.AutoSize = True
        Me.chkMostrarTitulo.Location = New System.Drawing.Point(8, 87)
        Me.chkMostrarTitulo.Name = "chkMostrarTitulo"
        Me.chkMostrarTitulo.Size = New System.Drawing.Size(88, 17)
        Me.chkMostrarTitulo.TabIndex = 2
        Me.chkMostrarTitulo.Text = "MostrarTitulo"
        Me.chkMostrarTitulo.UseVisualStyleBackColor = True
        '
        'chkMostrarBuscador
        '
        Me.chkMostrarBuscador.AutoSize = True
        Me.chkMostrarBuscador.Location = New System.Drawing.Point(8, 65)
        Me.chkMostrarBuscador.Name = "chkMostrarBuscador"
        Me.chkMostrarBuscador.Size = New System.Drawing.Size(108, 17)
        Me.chkMostrarBuscador.TabIndex = 1
        Me.chkMostrarBuscador.Text = "Mostrar_Panel de "
        Me.chkMostrarBuscador.UseVisualStyleBackColor = True
        '
        'chkSiempreVisible
        '
        Me.chkSiempreVisible.AutoSize = True
        Me.chkSiempreVisible.Location = New System.Drawing.Point(8, 43)
        Me.chkSiempreVisible.Name = "chkSiempreVisible"
        Me.chkSiempreVisible.Size = New System.Drawing.Size(142, 17)
        Me.chkSiempreVisible.TabIndex = 0
        Me.chkSiempreVisible.Text = "SnackBar a la Derecha"
        Me.chkSiempreVisible.UseVisualStyleBackColor = True
        '
        'ConfigTray
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 421)
        Me.Controls.Add(Me.panHeader)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ConfigTray"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ConfigTray"
        Me.panHeader.ResumeLayout(False)
        Me.panHeader.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents panHeader As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAlto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAncho As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkMostrarBotonera As System.Windows.Forms.CheckBox
    Friend WithEvents chkMostrarTitulo As System.Windows.Forms.CheckBox
    Friend WithEvents chkMostrarBuscador As System.Windows.Forms.CheckBox
    Friend WithEvents chkSiempreVisible As System.Windows.Forms.CheckBox
    Friend WithEvents txtNewsColor As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtHeaderColor As System.Windows.Forms.TextBox
    Friend WithEvents txtBackcolor As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents optDetalle As System.Windows.Forms.RadioButton
    Friend WithEvents txtLogoMini As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtImageLogo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtColumnas As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents optListado As System.Windows.Forms.RadioButton
    Friend WithEvents txtMargen As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmdAplicar As System.Windows.Forms.Button
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkArriba As System.Windows.Forms.CheckBox
    Friend WithEvents chkDerecha As System.Windows.Forms.CheckBox
End Class
