<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class equationRatioForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(equationRatioForm))
        Me.cmdAgregar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdAgregar
        '
        Me.cmdAgregar.BackgroundImage = CType(resources.GetObject("cmdAgregar.BackgroundImage"), System.Drawing.Image)
        Me.cmdAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAgregar.Location = New System.Drawing.Point(1142, 638)
        Me.cmdAgregar.Name = "cmdAgregar"
        Me.cmdAgregar.Size = New System.Drawing.Size(68, 23)
        Me.cmdAgregar.TabIndex = 93
        Me.cmdAgregar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackgroundImage = CType(resources.GetObject("cmdCancelar.BackgroundImage"), System.Drawing.Image)
        Me.cmdCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCancelar.Location = New System.Drawing.Point(1073, 638)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(68, 23)
        Me.cmdCancelar.TabIndex = 94
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'equationRatioForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1214, 661)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAgregar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "equationRatioForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "equationRatioForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAgregar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
