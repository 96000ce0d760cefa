<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PortfolioMetrics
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
        Me.panMetrics = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'panMetrics
        '
        Me.panMetrics.Location = New System.Drawing.Point(3, 3)
        Me.panMetrics.Name = "panMetrics"
        Me.panMetrics.Size = New System.Drawing.Size(699, 324)
        Me.panMetrics.TabIndex = 4
        '
        'PortfolioMetrics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panMetrics)
        Me.Name = "PortfolioMetrics"
        Me.Size = New System.Drawing.Size(705, 330)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panMetrics As System.Windows.Forms.Panel

End Class
