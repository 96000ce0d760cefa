<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class desktopTicker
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(desktopTicker))
        Me.panHeader = New System.Windows.Forms.Panel
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.panTicker = New System.Windows.Forms.Panel
        Me.panInfoObject = New System.Windows.Forms.Panel
        Me.panHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'panHeader
        '
        Me.panHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.panHeader.Controls.Add(Me.cmdDelete)
        Me.panHeader.Location = New System.Drawing.Point(-1, -10)
        Me.panHeader.Name = "panHeader"
        Me.panHeader.Size = New System.Drawing.Size(20, 691)
        Me.panHeader.TabIndex = 0
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.cmdDelete.BackgroundImage = CType(resources.GetObject("cmdDelete.BackgroundImage"), System.Drawing.Image)
        Me.cmdDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDelete.Location = New System.Drawing.Point(0, 9)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(20, 20)
        Me.cmdDelete.TabIndex = 8
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'panTicker
        '
        Me.panTicker.Location = New System.Drawing.Point(19, 0)
        Me.panTicker.Name = "panTicker"
        Me.panTicker.Size = New System.Drawing.Size(307, 26)
        Me.panTicker.TabIndex = 1
        '
        'panInfoObject
        '
        Me.panInfoObject.Location = New System.Drawing.Point(19, 24)
        Me.panInfoObject.Name = "panInfoObject"
        Me.panInfoObject.Size = New System.Drawing.Size(463, 167)
        Me.panInfoObject.TabIndex = 2
        '
        'desktopTicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(483, 225)
        Me.ControlBox = False
        Me.Controls.Add(Me.panInfoObject)
        Me.Controls.Add(Me.panTicker)
        Me.Controls.Add(Me.panHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "desktopTicker"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.panHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panHeader As System.Windows.Forms.Panel
    Friend WithEvents panTicker As System.Windows.Forms.Panel
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents panInfoObject As System.Windows.Forms.Panel
End Class
