<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class processWorking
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(processWorking))
        Me.progressProcess = New System.Windows.Forms.ProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.labSubtitulo = New System.Windows.Forms.Label()
        Me.labEstimateTime = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.labTitulo = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'progressProcess
        '
        Me.progressProcess.Location = New System.Drawing.Point(122, 148)
        Me.progressProcess.Name = "progressProcess"
        Me.progressProcess.Size = New System.Drawing.Size(246, 23)
        Me.progressProcess.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.labSubtitulo)
        Me.Panel1.Controls.Add(Me.labEstimateTime)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.labTitulo)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.progressProcess)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "note"
        Me.Panel1.Size = New System.Drawing.Size(457, 186)
        Me.Panel1.TabIndex = 1
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackgroundImage = CType(resources.GetObject("cmdCancelar.BackgroundImage"), System.Drawing.Image)
        Me.cmdCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCancelar.Location = New System.Drawing.Point(374, 148)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'labSubtitulo
        '
        Me.labSubtitulo.AutoSize = True
        Me.labSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSubtitulo.Location = New System.Drawing.Point(123, 40)
        Me.labSubtitulo.Name = "labSubtitulo"
        Me.labSubtitulo.Size = New System.Drawing.Size(0, 13)
        Me.labSubtitulo.TabIndex = 5
        '
        'labEstimateTime
        '
        Me.labEstimateTime.AutoSize = True
        Me.labEstimateTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labEstimateTime.Location = New System.Drawing.Point(210, 130)
        Me.labEstimateTime.Name = "labEstimateTime"
        Me.labEstimateTime.Size = New System.Drawing.Size(19, 13)
        Me.labEstimateTime.TabIndex = 4
        Me.labEstimateTime.Text = "de"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(123, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Tempo estimado"
        '
        'labTitulo
        '
        Me.labTitulo.AutoSize = True
        Me.labTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitulo.Location = New System.Drawing.Point(122, 12)
        Me.labTitulo.Name = "labTitulo"
        Me.labTitulo.Size = New System.Drawing.Size(313, 22)
        Me.labTitulo.TabIndex = 2
        Me.labTitulo.Text = "Atualização de Dados"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(104, 160)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'processWorking
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(459, 188)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "processWorking"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "processWorking"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents progressProcess As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents labTitulo As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents labEstimateTime As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents labSubtitulo As System.Windows.Forms.Label
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
