<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class markowitzPoint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(markowitzPoint))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.labMedia = New System.Windows.Forms.Label
        Me.labDesvio = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdCerrar = New System.Windows.Forms.Button
        Me.panPonderadores = New System.Windows.Forms.Panel
        Me.panMove = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(4, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Media"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(4, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Desvio"
        '
        'labMedia
        '
        Me.labMedia.AutoSize = True
        Me.labMedia.ForeColor = System.Drawing.Color.White
        Me.labMedia.Location = New System.Drawing.Point(52, 18)
        Me.labMedia.Name = "labMedia"
        Me.labMedia.Size = New System.Drawing.Size(22, 13)
        Me.labMedia.TabIndex = 2
        Me.labMedia.Text = "aaa"
        '
        'labDesvio
        '
        Me.labDesvio.AutoSize = True
        Me.labDesvio.ForeColor = System.Drawing.Color.White
        Me.labDesvio.Location = New System.Drawing.Point(52, 35)
        Me.labDesvio.Name = "labDesvio"
        Me.labDesvio.Size = New System.Drawing.Size(22, 13)
        Me.labDesvio.TabIndex = 3
        Me.labDesvio.Text = "aaa"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 1)
        Me.Label3.TabIndex = 4
        '
        'cmdCerrar
        '
        Me.cmdCerrar.BackColor = System.Drawing.Color.Khaki
        Me.cmdCerrar.BackgroundImage = CType(resources.GetObject("cmdCerrar.BackgroundImage"), System.Drawing.Image)
        Me.cmdCerrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCerrar.Location = New System.Drawing.Point(127, -1)
        Me.cmdCerrar.Name = "cmdCerrar"
        Me.cmdCerrar.Size = New System.Drawing.Size(22, 18)
        Me.cmdCerrar.TabIndex = 79
        Me.cmdCerrar.UseVisualStyleBackColor = False
        '
        'panPonderadores
        '
        Me.panPonderadores.AutoScroll = True
        Me.panPonderadores.Location = New System.Drawing.Point(3, 58)
        Me.panPonderadores.Name = "panPonderadores"
        Me.panPonderadores.Size = New System.Drawing.Size(143, 143)
        Me.panPonderadores.TabIndex = 80
        '
        'panMove
        '
        Me.panMove.BackColor = System.Drawing.Color.Khaki
        Me.panMove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panMove.Location = New System.Drawing.Point(0, -1)
        Me.panMove.Name = "panMove"
        Me.panMove.Size = New System.Drawing.Size(128, 17)
        Me.panMove.TabIndex = 81
        Me.panMove.Text = "Pruebaaaaa"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Khaki
        Me.Panel1.Controls.Add(Me.cmdCerrar)
        Me.Panel1.Controls.Add(Me.panMove)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(160, 15)
        Me.Panel1.TabIndex = 82
        '
        'markowitzPoint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panPonderadores)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.labDesvio)
        Me.Controls.Add(Me.labMedia)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "markowitzPoint"
        Me.Size = New System.Drawing.Size(148, 202)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents labMedia As System.Windows.Forms.Label
    Friend WithEvents labDesvio As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdCerrar As System.Windows.Forms.Button
    Friend WithEvents panPonderadores As System.Windows.Forms.Panel
    Friend WithEvents panMove As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
