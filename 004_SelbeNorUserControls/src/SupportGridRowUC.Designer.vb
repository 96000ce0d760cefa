<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SupportGridRowUC
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SupportGridRowUC))
        Me.labNombre = New System.Windows.Forms.Label
        Me.labFecha = New System.Windows.Forms.Label
        Me.labMensaje = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMensaje = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'labNombre
        '
        Me.labNombre.AutoSize = True
        Me.labNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNombre.Location = New System.Drawing.Point(3, 9)
        Me.labNombre.Name = "labNombre"
        Me.labNombre.Size = New System.Drawing.Size(98, 13)
        Me.labNombre.TabIndex = 0
        Me.labNombre.Text = "Label1_NOMBRE"
        '
        'labFecha
        '
        Me.labFecha.AutoSize = True
        Me.labFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labFecha.Location = New System.Drawing.Point(3, 22)
        Me.labFecha.Name = "labFecha"
        Me.labFecha.Size = New System.Drawing.Size(65, 13)
        Me.labFecha.TabIndex = 1
        Me.labFecha.Text = "Label2_fecha"
        '
        'labMensaje
        '
        Me.labMensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labMensaje.Location = New System.Drawing.Point(122, 9)
        Me.labMensaje.Name = "labMensaje"
        Me.labMensaje.Size = New System.Drawing.Size(497, 124)
        Me.labMensaje.TabIndex = 2
        Me.labMensaje.Text = resources.GetString("labMensaje.Text")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(-31, 133)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(700, 2)
        Me.Label1.TabIndex = 3
        '
        'txtMensaje
        '
        Me.txtMensaje.Location = New System.Drawing.Point(125, 9)
        Me.txtMensaje.Multiline = True
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtMensaje.Size = New System.Drawing.Size(481, 121)
        Me.txtMensaje.TabIndex = 4
        Me.txtMensaje.Visible = False
        '
        'SupportGridRowUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtMensaje)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.labMensaje)
        Me.Controls.Add(Me.labFecha)
        Me.Controls.Add(Me.labNombre)
        Me.Name = "SupportGridRowUC"
        Me.Size = New System.Drawing.Size(634, 137)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labNombre As System.Windows.Forms.Label
    Friend WithEvents labFecha As System.Windows.Forms.Label
    Friend WithEvents labMensaje As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMensaje As System.Windows.Forms.TextBox

End Class
