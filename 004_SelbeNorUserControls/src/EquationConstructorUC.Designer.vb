<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EquationConstructorUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EquationConstructorUC))
        Me.cmdGuardar = New System.Windows.Forms.Button
        Me.cmdCargar = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.txtDirective = New System.Windows.Forms.TextBox
        Me.cmdAddDirective = New System.Windows.Forms.Button
        Me.panFavorites = New System.Windows.Forms.Panel
        Me.panOpcionesRatio = New System.Windows.Forms.Panel
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.panOpcionesOrden = New System.Windows.Forms.Panel
        Me.txtLimit = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtStopLoss = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMaxEjecuciones = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lnkVideos = New System.Windows.Forms.Label
        Me.panOpcionesRatio.SuspendLayout()
        Me.panOpcionesOrden.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdGuardar
        '
        Me.cmdGuardar.BackgroundImage = CType(resources.GetObject("cmdGuardar.BackgroundImage"), System.Drawing.Image)
        Me.cmdGuardar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdGuardar.Location = New System.Drawing.Point(1160, 3)
        Me.cmdGuardar.Name = "cmdGuardar"
        Me.cmdGuardar.Size = New System.Drawing.Size(75, 23)
        Me.cmdGuardar.TabIndex = 69
        Me.cmdGuardar.UseVisualStyleBackColor = True
        '
        'cmdCargar
        '
        Me.cmdCargar.BackgroundImage = CType(resources.GetObject("cmdCargar.BackgroundImage"), System.Drawing.Image)
        Me.cmdCargar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCargar.Location = New System.Drawing.Point(1082, 3)
        Me.cmdCargar.Name = "cmdCargar"
        Me.cmdCargar.Size = New System.Drawing.Size(75, 23)
        Me.cmdCargar.TabIndex = 70
        Me.cmdCargar.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtDirective
        '
        Me.txtDirective.Location = New System.Drawing.Point(3, 521)
        Me.txtDirective.Multiline = True
        Me.txtDirective.Name = "txtDirective"
        Me.txtDirective.Size = New System.Drawing.Size(526, 97)
        Me.txtDirective.TabIndex = 71
        '
        'cmdAddDirective
        '
        Me.cmdAddDirective.BackgroundImage = CType(resources.GetObject("cmdAddDirective.BackgroundImage"), System.Drawing.Image)
        Me.cmdAddDirective.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAddDirective.Location = New System.Drawing.Point(456, 621)
        Me.cmdAddDirective.Name = "cmdAddDirective"
        Me.cmdAddDirective.Size = New System.Drawing.Size(75, 23)
        Me.cmdAddDirective.TabIndex = 72
        Me.cmdAddDirective.UseVisualStyleBackColor = True
        '
        'panFavorites
        '
        Me.panFavorites.Location = New System.Drawing.Point(930, 31)
        Me.panFavorites.Name = "panFavorites"
        Me.panFavorites.Size = New System.Drawing.Size(304, 226)
        Me.panFavorites.TabIndex = 73
        '
        'panOpcionesRatio
        '
        Me.panOpcionesRatio.BackColor = System.Drawing.SystemColors.ControlDark
        Me.panOpcionesRatio.Controls.Add(Me.txtNombre)
        Me.panOpcionesRatio.Controls.Add(Me.Label1)
        Me.panOpcionesRatio.Location = New System.Drawing.Point(931, 264)
        Me.panOpcionesRatio.Name = "panOpcionesRatio"
        Me.panOpcionesRatio.Size = New System.Drawing.Size(303, 35)
        Me.panOpcionesRatio.TabIndex = 74
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(59, 7)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(100, 20)
        Me.txtNombre.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nombre"
        '
        'panOpcionesOrden
        '
        Me.panOpcionesOrden.BackColor = System.Drawing.SystemColors.ControlDark
        Me.panOpcionesOrden.Controls.Add(Me.txtLimit)
        Me.panOpcionesOrden.Controls.Add(Me.Label4)
        Me.panOpcionesOrden.Controls.Add(Me.txtStopLoss)
        Me.panOpcionesOrden.Controls.Add(Me.Label3)
        Me.panOpcionesOrden.Controls.Add(Me.txtMaxEjecuciones)
        Me.panOpcionesOrden.Controls.Add(Me.Label2)
        Me.panOpcionesOrden.Location = New System.Drawing.Point(931, 305)
        Me.panOpcionesOrden.Name = "panOpcionesOrden"
        Me.panOpcionesOrden.Size = New System.Drawing.Size(303, 109)
        Me.panOpcionesOrden.TabIndex = 75
        '
        'txtLimit
        '
        Me.txtLimit.Location = New System.Drawing.Point(146, 59)
        Me.txtLimit.Name = "txtLimit"
        Me.txtLimit.Size = New System.Drawing.Size(100, 20)
        Me.txtLimit.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(112, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Rep."
        '
        'txtStopLoss
        '
        Me.txtStopLoss.Location = New System.Drawing.Point(146, 33)
        Me.txtStopLoss.Name = "txtStopLoss"
        Me.txtStopLoss.Size = New System.Drawing.Size(100, 20)
        Me.txtStopLoss.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(86, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Limit Price"
        '
        'txtMaxEjecuciones
        '
        Me.txtMaxEjecuciones.Location = New System.Drawing.Point(146, 7)
        Me.txtMaxEjecuciones.Name = "txtMaxEjecuciones"
        Me.txtMaxEjecuciones.Size = New System.Drawing.Size(100, 20)
        Me.txtMaxEjecuciones.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Stop Loss (desde máximo)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(3, 623)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(245, 13)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "Ver Videos con ejemplos de creación de estrategias"
        '
        'lnkVideos
        '
        Me.lnkVideos.AutoSize = True
        Me.lnkVideos.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkVideos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.lnkVideos.Location = New System.Drawing.Point(4, 645)
        Me.lnkVideos.Name = "lnkVideos"
        Me.lnkVideos.Size = New System.Drawing.Size(146, 13)
        Me.lnkVideos.TabIndex = 77
        Me.lnkVideos.Text = "Ver Videos de Aprendizaje"
        '
        'EquationConstructorUC
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.lnkVideos)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.panOpcionesOrden)
        Me.Controls.Add(Me.panOpcionesRatio)
        Me.Controls.Add(Me.panFavorites)
        Me.Controls.Add(Me.cmdAddDirective)
        Me.Controls.Add(Me.txtDirective)
        Me.Controls.Add(Me.cmdCargar)
        Me.Controls.Add(Me.cmdGuardar)
        Me.Name = "EquationConstructorUC"
        Me.Size = New System.Drawing.Size(1240, 670)
        Me.panOpcionesRatio.ResumeLayout(False)
        Me.panOpcionesRatio.PerformLayout()
        Me.panOpcionesOrden.ResumeLayout(False)
        Me.panOpcionesOrden.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdGuardar As System.Windows.Forms.Button
    Friend WithEvents cmdCargar As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtDirective As System.Windows.Forms.TextBox
    Friend WithEvents cmdAddDirective As System.Windows.Forms.Button
    Friend WithEvents panFavorites As System.Windows.Forms.Panel
    Friend WithEvents panOpcionesRatio As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents panOpcionesOrden As System.Windows.Forms.Panel
    Friend WithEvents txtMaxEjecuciones As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLimit As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtStopLoss As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkVideos As System.Windows.Forms.Label

End Class
