<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tickerSelectionUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(tickerSelectionUC))
        Me.ticker = New System.Windows.Forms.TextBox
        Me.picTick1Error = New System.Windows.Forms.PictureBox
        Me.picTick1Ok = New System.Windows.Forms.PictureBox
        Me.cmdBuscar = New System.Windows.Forms.Button
        CType(Me.picTick1Error, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTick1Ok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ticker
        '
        Me.ticker.Location = New System.Drawing.Point(5, 0)
        Me.ticker.Name = "ticker"
        Me.ticker.Size = New System.Drawing.Size(46, 20)
        Me.ticker.TabIndex = 18
        '
        'picTick1Error
        '
        Me.picTick1Error.Image = CType(resources.GetObject("picTick1Error.Image"), System.Drawing.Image)
        Me.picTick1Error.Location = New System.Drawing.Point(57, 7)
        Me.picTick1Error.Name = "picTick1Error"
        Me.picTick1Error.Size = New System.Drawing.Size(10, 14)
        Me.picTick1Error.TabIndex = 19
        Me.picTick1Error.TabStop = False
        Me.picTick1Error.Visible = False
        '
        'picTick1Ok
        '
        Me.picTick1Ok.Image = CType(resources.GetObject("picTick1Ok.Image"), System.Drawing.Image)
        Me.picTick1Ok.Location = New System.Drawing.Point(57, 3)
        Me.picTick1Ok.Name = "picTick1Ok"
        Me.picTick1Ok.Size = New System.Drawing.Size(10, 14)
        Me.picTick1Ok.TabIndex = 20
        Me.picTick1Ok.TabStop = False
        Me.picTick1Ok.Visible = False
        '
        'cmdBuscar
        '
        Me.cmdBuscar.BackgroundImage = CType(resources.GetObject("cmdBuscar.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscar.Location = New System.Drawing.Point(79, -1)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(65, 23)
        Me.cmdBuscar.TabIndex = 21
        Me.cmdBuscar.UseVisualStyleBackColor = False
        '
        'tickerSelectionUC
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.picTick1Ok)
        Me.Controls.Add(Me.ticker)
        Me.Controls.Add(Me.picTick1Error)
        Me.Name = "tickerSelectionUC"
        Me.Size = New System.Drawing.Size(151, 23)
        CType(Me.picTick1Error, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTick1Ok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ticker As System.Windows.Forms.TextBox
    Friend WithEvents picTick1Error As System.Windows.Forms.PictureBox
    Friend WithEvents picTick1Ok As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button

End Class
