<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolboxUC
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
        Me.panItems = New System.Windows.Forms.Panel
        Me.panMove = New System.Windows.Forms.Panel
        Me.labTitle = New System.Windows.Forms.Label
        Me.panMove.SuspendLayout()
        Me.SuspendLayout()
        '
        'panItems
        '
        Me.panItems.BackColor = System.Drawing.Color.LightGray
        Me.panItems.Location = New System.Drawing.Point(2, 29)
        Me.panItems.Name = "panItems"
        Me.panItems.Size = New System.Drawing.Size(60, 579)
        Me.panItems.TabIndex = 0
        '
        'panMove
        '
        Me.panMove.BackColor = System.Drawing.Color.Gray
        Me.panMove.Controls.Add(Me.labTitle)
        Me.panMove.Location = New System.Drawing.Point(1, 0)
        Me.panMove.Name = "panMove"
        Me.panMove.Size = New System.Drawing.Size(97, 26)
        Me.panMove.TabIndex = 1
        '
        'labTitle
        '
        Me.labTitle.AutoSize = True
        Me.labTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitle.ForeColor = System.Drawing.Color.White
        Me.labTitle.Location = New System.Drawing.Point(4, 6)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(0, 13)
        Me.labTitle.TabIndex = 0
        '
        'ToolboxUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.Controls.Add(Me.panMove)
        Me.Controls.Add(Me.panItems)
        Me.Name = "ToolboxUC"
        Me.Size = New System.Drawing.Size(65, 221)
        Me.panMove.ResumeLayout(False)
        Me.panMove.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panItems As System.Windows.Forms.Panel
    Friend WithEvents panMove As System.Windows.Forms.Panel
    Friend WithEvents labTitle As System.Windows.Forms.Label

End Class
