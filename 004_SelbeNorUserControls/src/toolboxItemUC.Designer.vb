<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class toolboxItemUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(toolboxItemUC))
        Me.imgItem = New System.Windows.Forms.PictureBox()
        Me.labButton = New System.Windows.Forms.Label()
        CType(Me.imgItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgItem
        '
        Me.imgItem.Image = CType(resources.GetObject("imgItem.Image"), System.Drawing.Image)
        Me.imgItem.Location = New System.Drawing.Point(0, 0)
        Me.imgItem.Name = "imgItem"
        Me.imgItem.Size = New System.Drawing.Size(339, 243)
        Me.imgItem.TabIndex = 0
        Me.imgItem.TabStop = False
        '
        'labButton
        '
        Me.labButton.AllowDrop = True
        Me.labButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.labButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Italic)
        Me.labButton.ForeColor = System.Drawing.Color.White
        Me.labButton.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.labButton.Location = New System.Drawing.Point(2, 1)
        Me.labButton.Name = "labButton"
        Me.labButton.Size = New System.Drawing.Size(70, 23)
        Me.labButton.TabIndex = 1
        Me.labButton.Text = "button"
        Me.labButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'toolboxItemUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.Controls.Add(Me.labButton)
        Me.Controls.Add(Me.imgItem)
        Me.Name = "toolboxItemUC"
        Me.Size = New System.Drawing.Size(492, 382)
        CType(Me.imgItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgItem As System.Windows.Forms.PictureBox
    Friend WithEvents labButton As System.Windows.Forms.Label

End Class
