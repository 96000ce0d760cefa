<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class covarMatrixUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(covarMatrixUC))
        Me.panMatrix = New System.Windows.Forms.Panel()
        Me.cmdCovariance = New System.Windows.Forms.Button()
        Me.cmdCorrelation = New System.Windows.Forms.Button()
        Me.cmdReturns = New System.Windows.Forms.Button()
        Me.cmdDistribution = New System.Windows.Forms.Button()
        Me.cmdMark = New System.Windows.Forms.Button()
        Me.panMarkowitz = New System.Windows.Forms.Panel()
        Me.txtAno = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'panMatrix
        '
        Me.panMatrix.AllowDrop = True
        Me.panMatrix.BackColor = System.Drawing.Color.Gray
        Me.panMatrix.Location = New System.Drawing.Point(4, 43)
        Me.panMatrix.Name = "panMatrix"
        Me.panMatrix.Size = New System.Drawing.Size(611, 800)
        Me.panMatrix.TabIndex = 0
        '
        'cmdCovariance
        '
        Me.cmdCovariance.BackgroundImage = CType(resources.GetObject("cmdCovariance.BackgroundImage"), System.Drawing.Image)
        Me.cmdCovariance.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCovariance.Location = New System.Drawing.Point(4, 14)
        Me.cmdCovariance.Name = "cmdCovariance"
        Me.cmdCovariance.Size = New System.Drawing.Size(75, 23)
        Me.cmdCovariance.TabIndex = 1
        Me.cmdCovariance.UseVisualStyleBackColor = True
        '
        'cmdCorrelation
        '
        Me.cmdCorrelation.BackgroundImage = CType(resources.GetObject("cmdCorrelation.BackgroundImage"), System.Drawing.Image)
        Me.cmdCorrelation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCorrelation.Location = New System.Drawing.Point(82, 14)
        Me.cmdCorrelation.Name = "cmdCorrelation"
        Me.cmdCorrelation.Size = New System.Drawing.Size(75, 23)
        Me.cmdCorrelation.TabIndex = 2
        Me.cmdCorrelation.UseVisualStyleBackColor = True
        '
        'cmdReturns
        '
        Me.cmdReturns.BackgroundImage = CType(resources.GetObject("cmdReturns.BackgroundImage"), System.Drawing.Image)
        Me.cmdReturns.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdReturns.Location = New System.Drawing.Point(160, 14)
        Me.cmdReturns.Name = "cmdReturns"
        Me.cmdReturns.Size = New System.Drawing.Size(75, 23)
        Me.cmdReturns.TabIndex = 3
        Me.cmdReturns.UseVisualStyleBackColor = True
        '
        'cmdDistribution
        '
        Me.cmdDistribution.BackgroundImage = CType(resources.GetObject("cmdDistribution.BackgroundImage"), System.Drawing.Image)
        Me.cmdDistribution.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDistribution.Location = New System.Drawing.Point(238, 14)
        Me.cmdDistribution.Name = "cmdDistribution"
        Me.cmdDistribution.Size = New System.Drawing.Size(75, 23)
        Me.cmdDistribution.TabIndex = 4
        Me.cmdDistribution.UseVisualStyleBackColor = True
        '
        'cmdMark
        '
        Me.cmdMark.BackgroundImage = CType(resources.GetObject("cmdMark.BackgroundImage"), System.Drawing.Image)
        Me.cmdMark.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMark.Location = New System.Drawing.Point(319, 14)
        Me.cmdMark.Name = "cmdMark"
        Me.cmdMark.Size = New System.Drawing.Size(75, 23)
        Me.cmdMark.TabIndex = 5
        Me.cmdMark.UseVisualStyleBackColor = True
        '
        'panMarkowitz
        '
        Me.panMarkowitz.Location = New System.Drawing.Point(4, 43)
        Me.panMarkowitz.Name = "panMarkowitz"
        Me.panMarkowitz.Size = New System.Drawing.Size(955, 800)
        Me.panMarkowitz.TabIndex = 7
        Me.panMarkowitz.Visible = False
        '
        'txtAno
        '
        Me.txtAno.Location = New System.Drawing.Point(564, 16)
        Me.txtAno.Name = "txtAno"
        Me.txtAno.Size = New System.Drawing.Size(34, 20)
        Me.txtAno.TabIndex = 8
        Me.txtAno.Text = "2010"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(532, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Año"
        '
        'covarMatrixUC
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtAno)
        Me.Controls.Add(Me.panMarkowitz)
        Me.Controls.Add(Me.cmdMark)
        Me.Controls.Add(Me.cmdDistribution)
        Me.Controls.Add(Me.cmdReturns)
        Me.Controls.Add(Me.cmdCorrelation)
        Me.Controls.Add(Me.cmdCovariance)
        Me.Controls.Add(Me.panMatrix)
        Me.Name = "covarMatrixUC"
        Me.Size = New System.Drawing.Size(962, 909)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panMatrix As System.Windows.Forms.Panel
    Friend WithEvents cmdCovariance As System.Windows.Forms.Button
    Friend WithEvents cmdCorrelation As System.Windows.Forms.Button
    Friend WithEvents cmdReturns As System.Windows.Forms.Button
    Friend WithEvents cmdDistribution As System.Windows.Forms.Button
    Friend WithEvents cmdMark As System.Windows.Forms.Button
    Friend WithEvents panMarkowitz As System.Windows.Forms.Panel
    Friend WithEvents txtAno As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
