<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class newsGrid
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(newsGrid))
        Me.panelNews = New System.Windows.Forms.Panel
        Me.cmdGetNews = New System.Windows.Forms.Button
        Me.txtDay = New System.Windows.Forms.TextBox
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMonth = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTicker = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'panelNews
        '
        Me.panelNews.Location = New System.Drawing.Point(3, 43)
        Me.panelNews.Name = "panelNews"
        Me.panelNews.Size = New System.Drawing.Size(934, 1485)
        Me.panelNews.TabIndex = 0
        '
        'cmdGetNews
        '
        Me.cmdGetNews.BackgroundImage = CType(resources.GetObject("cmdGetNews.BackgroundImage"), System.Drawing.Image)
        Me.cmdGetNews.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdGetNews.Location = New System.Drawing.Point(722, 3)
        Me.cmdGetNews.Name = "cmdGetNews"
        Me.cmdGetNews.Size = New System.Drawing.Size(75, 23)
        Me.cmdGetNews.TabIndex = 63
        Me.cmdGetNews.UseVisualStyleBackColor = True
        '
        'txtDay
        '
        Me.txtDay.Location = New System.Drawing.Point(617, 5)
        Me.txtDay.Name = "txtDay"
        Me.txtDay.Size = New System.Drawing.Size(21, 20)
        Me.txtDay.TabIndex = 64
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(686, 5)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(33, 20)
        Me.txtYear.TabIndex = 66
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(576, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Start :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(638, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 13)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "y"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(673, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 13)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "m"
        '
        'txtMonth
        '
        Me.txtMonth.Location = New System.Drawing.Point(652, 5)
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.Size = New System.Drawing.Size(21, 20)
        Me.txtMonth.TabIndex = 70
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(-60, 33)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(1160, 3)
        Me.Label32.TabIndex = 71
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(471, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 72
        Me.Label4.Text = "Ticker"
        '
        'txtTicker
        '
        Me.txtTicker.Location = New System.Drawing.Point(514, 5)
        Me.txtTicker.Name = "txtTicker"
        Me.txtTicker.Size = New System.Drawing.Size(33, 20)
        Me.txtTicker.TabIndex = 73
        '
        'newsGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtTicker)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.txtMonth)
        Me.Controls.Add(Me.panelNews)
        Me.Controls.Add(Me.cmdGetNews)
        Me.Controls.Add(Me.txtDay)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtYear)
        Me.Name = "newsGrid"
        Me.Size = New System.Drawing.Size(942, 1531)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelNews As System.Windows.Forms.Panel
    Friend WithEvents cmdGetNews As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents txtDay As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMonth As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTicker As System.Windows.Forms.TextBox

End Class
