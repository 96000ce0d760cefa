<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tickerTreeUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(tickerTreeUC))
        Me.tree = New System.Windows.Forms.TreeView()
        Me.txtTicker = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.chkAcciones = New System.Windows.Forms.CheckBox()
        Me.chkOpciones = New System.Windows.Forms.CheckBox()
        Me.chkBonos = New System.Windows.Forms.CheckBox()
        Me.chkDivisas = New System.Windows.Forms.CheckBox()
        Me.chkTasas = New System.Windows.Forms.CheckBox()
        Me.chkFuturos = New System.Windows.Forms.CheckBox()
        Me.chkOtros = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'tree
        '
        Me.tree.BackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.tree.Location = New System.Drawing.Point(7, 64)
        Me.tree.Name = "tree"
        Me.tree.Size = New System.Drawing.Size(462, 281)
        Me.tree.TabIndex = 0
        '
        'txtTicker
        '
        Me.txtTicker.Location = New System.Drawing.Point(46, 4)
        Me.txtTicker.Name = "txtTicker"
        Me.txtTicker.Size = New System.Drawing.Size(100, 20)
        Me.txtTicker.TabIndex = 1
        Me.txtTicker.Text = "IBE*"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ticker"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(177, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Descripcion"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(246, 4)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(142, 20)
        Me.txtDescripcion.TabIndex = 3
        '
        'cmdBuscar
        '
        Me.cmdBuscar.BackgroundImage = CType(resources.GetObject("cmdBuscar.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscar.Location = New System.Drawing.Point(394, 2)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(75, 23)
        Me.cmdBuscar.TabIndex = 5
        Me.cmdBuscar.UseVisualStyleBackColor = True
        '
        'chkAcciones
        '
        Me.chkAcciones.AutoSize = True
        Me.chkAcciones.Checked = True
        Me.chkAcciones.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAcciones.Location = New System.Drawing.Point(7, 33)
        Me.chkAcciones.Name = "chkAcciones"
        Me.chkAcciones.Size = New System.Drawing.Size(70, 17)
        Me.chkAcciones.TabIndex = 6
        Me.chkAcciones.Text = "Acciones"
        Me.chkAcciones.UseVisualStyleBackColor = True
        '
        'chkOpciones
        '
        Me.chkOpciones.AutoSize = True
        Me.chkOpciones.Checked = True
        Me.chkOpciones.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpciones.Location = New System.Drawing.Point(82, 33)
        Me.chkOpciones.Name = "chkOpciones"
        Me.chkOpciones.Size = New System.Drawing.Size(71, 17)
        Me.chkOpciones.TabIndex = 7
        Me.chkOpciones.Text = "Opciones"
        Me.chkOpciones.UseVisualStyleBackColor = True
        '
        'chkBonos
        '
        Me.chkBonos.AutoSize = True
        Me.chkBonos.Checked = True
        Me.chkBonos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBonos.Location = New System.Drawing.Point(159, 33)
        Me.chkBonos.Name = "chkBonos"
        Me.chkBonos.Size = New System.Drawing.Size(56, 17)
        Me.chkBonos.TabIndex = 8
        Me.chkBonos.Text = "Bonos"
        Me.chkBonos.UseVisualStyleBackColor = True
        '
        'chkDivisas
        '
        Me.chkDivisas.AutoSize = True
        Me.chkDivisas.Checked = True
        Me.chkDivisas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDivisas.Location = New System.Drawing.Point(351, 33)
        Me.chkDivisas.Name = "chkDivisas"
        Me.chkDivisas.Size = New System.Drawing.Size(60, 17)
        Me.chkDivisas.TabIndex = 11
        Me.chkDivisas.Text = "Divisas"
        Me.chkDivisas.UseVisualStyleBackColor = True
        '
        'chkTasas
        '
        Me.chkTasas.AutoSize = True
        Me.chkTasas.Checked = True
        Me.chkTasas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTasas.Location = New System.Drawing.Point(291, 33)
        Me.chkTasas.Name = "chkTasas"
        Me.chkTasas.Size = New System.Drawing.Size(55, 17)
        Me.chkTasas.TabIndex = 10
        Me.chkTasas.Text = "Tasas"
        Me.chkTasas.UseVisualStyleBackColor = True
        '
        'chkFuturos
        '
        Me.chkFuturos.AutoSize = True
        Me.chkFuturos.Checked = True
        Me.chkFuturos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFuturos.Location = New System.Drawing.Point(221, 33)
        Me.chkFuturos.Name = "chkFuturos"
        Me.chkFuturos.Size = New System.Drawing.Size(61, 17)
        Me.chkFuturos.TabIndex = 9
        Me.chkFuturos.Text = "Futuros"
        Me.chkFuturos.UseVisualStyleBackColor = True
        '
        'chkOtros
        '
        Me.chkOtros.AutoSize = True
        Me.chkOtros.Checked = True
        Me.chkOtros.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOtros.Location = New System.Drawing.Point(421, 33)
        Me.chkOtros.Name = "chkOtros"
        Me.chkOtros.Size = New System.Drawing.Size(51, 17)
        Me.chkOtros.TabIndex = 12
        Me.chkOtros.Text = "Otros"
        Me.chkOtros.UseVisualStyleBackColor = True
        '
        'tickerTreeUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.chkOtros)
        Me.Controls.Add(Me.chkDivisas)
        Me.Controls.Add(Me.chkTasas)
        Me.Controls.Add(Me.chkFuturos)
        Me.Controls.Add(Me.chkBonos)
        Me.Controls.Add(Me.chkOpciones)
        Me.Controls.Add(Me.chkAcciones)
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTicker)
        Me.Controls.Add(Me.tree)
        Me.Name = "tickerTreeUC"
        Me.Size = New System.Drawing.Size(482, 370)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tree As System.Windows.Forms.TreeView
    Friend WithEvents txtTicker As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents chkAcciones As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpciones As System.Windows.Forms.CheckBox
    Friend WithEvents chkBonos As System.Windows.Forms.CheckBox
    Friend WithEvents chkDivisas As System.Windows.Forms.CheckBox
    Friend WithEvents chkTasas As System.Windows.Forms.CheckBox
    Friend WithEvents chkFuturos As System.Windows.Forms.CheckBox
    Friend WithEvents chkOtros As System.Windows.Forms.CheckBox

End Class
