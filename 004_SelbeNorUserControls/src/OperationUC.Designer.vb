<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OperationUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OperationUC))
        Me.panOperator = New System.Windows.Forms.Panel()
        Me.panOperando1 = New System.Windows.Forms.Panel()
        Me.panOperando2 = New System.Windows.Forms.Panel()
        Me.panMove = New System.Windows.Forms.Panel()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.picError = New System.Windows.Forms.PictureBox()
        Me.panMove.SuspendLayout()
        CType(Me.picError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panOperator
        '
        Me.panOperator.AllowDrop = True
        Me.panOperator.BackColor = System.Drawing.SystemColors.Desktop
        Me.panOperator.Location = New System.Drawing.Point(88, 0)
        Me.panOperator.Name = "panOperator"
        Me.panOperator.Size = New System.Drawing.Size(40, 49)
        Me.panOperator.TabIndex = 0
        '
        'panOperando1
        '
        Me.panOperando1.AllowDrop = True
        Me.panOperando1.BackColor = System.Drawing.SystemColors.Desktop
        Me.panOperando1.Location = New System.Drawing.Point(23, 0)
        Me.panOperando1.Name = "panOperando1"
        Me.panOperando1.Size = New System.Drawing.Size(60, 49)
        Me.panOperando1.TabIndex = 1
        '
        'panOperando2
        '
        Me.panOperando2.AllowDrop = True
        Me.panOperando2.BackColor = System.Drawing.SystemColors.Desktop
        Me.panOperando2.Location = New System.Drawing.Point(134, 0)
        Me.panOperando2.Name = "panOperando2"
        Me.panOperando2.Size = New System.Drawing.Size(60, 49)
        Me.panOperando2.TabIndex = 2
        '
        'panMove
        '
        Me.panMove.BackColor = System.Drawing.SystemColors.GrayText
        Me.panMove.Controls.Add(Me.picError)
        Me.panMove.Location = New System.Drawing.Point(-2, -5)
        Me.panMove.Name = "panMove"
        Me.panMove.Size = New System.Drawing.Size(21, 349)
        Me.panMove.TabIndex = 4
        Me.panMove.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackgroundImage = CType(resources.GetObject("cmdDelete.BackgroundImage"), System.Drawing.Image)
        Me.cmdDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDelete.Location = New System.Drawing.Point(-1, 0)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(20, 20)
        Me.cmdDelete.TabIndex = 5
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'picError
        '
        Me.picError.Image = CType(resources.GetObject("picError.Image"), System.Drawing.Image)
        Me.picError.Location = New System.Drawing.Point(3, 39)
        Me.picError.Name = "picError"
        Me.picError.Size = New System.Drawing.Size(19, 18)
        Me.picError.TabIndex = 8
        Me.picError.TabStop = False
        Me.picError.Visible = False
        '
        'OperationUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.panOperando2)
        Me.Controls.Add(Me.panOperando1)
        Me.Controls.Add(Me.panOperator)
        Me.Controls.Add(Me.panMove)
        Me.Name = "OperationUC"
        Me.Size = New System.Drawing.Size(204, 52)
        Me.panMove.ResumeLayout(False)
        CType(Me.picError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents panOperator As System.Windows.Forms.Panel
    Public WithEvents panOperando1 As System.Windows.Forms.Panel
    Public WithEvents panOperando2 As System.Windows.Forms.Panel
    Friend WithEvents panMove As System.Windows.Forms.Panel
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents picError As System.Windows.Forms.PictureBox

End Class
