<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeLineUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TimeLineUC))
        Me.timeLine = New System.Windows.Forms.Label()
        Me.panNews = New System.Windows.Forms.Panel()
        Me.txtTicker = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMonth = New System.Windows.Forms.TextBox()
        Me.cmdGetNews = New System.Windows.Forms.Button()
        Me.txtDay = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.txtMonthEnd = New System.Windows.Forms.TextBox()
        Me.txtDayEnd = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtYearEnd = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.panNewsUp = New System.Windows.Forms.Panel()
        Me.panNoticia = New System.Windows.Forms.Panel()
        Me.cmdNoticia = New System.Windows.Forms.Button()
        Me.panNewsNote = New System.Windows.Forms.TextBox()
        Me.panNewsLink = New System.Windows.Forms.TextBox()
        Me.panNewsDate = New System.Windows.Forms.TextBox()
        Me.panNewsSource = New System.Windows.Forms.TextBox()
        Me.panNewsTitle = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.picReturns = New System.Windows.Forms.PictureBox()
        Me.panNoticia.SuspendLayout()
        CType(Me.picReturns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'timeLine
        '
        Me.timeLine.BackColor = System.Drawing.Color.Goldenrod
        Me.timeLine.Location = New System.Drawing.Point(13, 287)
        Me.timeLine.Name = "timeLine"
        Me.timeLine.Size = New System.Drawing.Size(900, 3)
        Me.timeLine.TabIndex = 72
        '
        'panNews
        '
        Me.panNews.Location = New System.Drawing.Point(14, 290)
        Me.panNews.Name = "panNews"
        Me.panNews.Size = New System.Drawing.Size(899, 313)
        Me.panNews.TabIndex = 73
        '
        'txtTicker
        '
        Me.txtTicker.Location = New System.Drawing.Point(452, 3)
        Me.txtTicker.Name = "txtTicker"
        Me.txtTicker.Size = New System.Drawing.Size(33, 20)
        Me.txtTicker.TabIndex = 82
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(409, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 81
        Me.Label4.Text = "Ticker"
        '
        'txtMonth
        '
        Me.txtMonth.Location = New System.Drawing.Point(590, 3)
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.Size = New System.Drawing.Size(21, 20)
        Me.txtMonth.TabIndex = 80
        Me.txtMonth.Text = "1"
        '
        'cmdGetNews
        '
        Me.cmdGetNews.BackgroundImage = CType(resources.GetObject("cmdGetNews.BackgroundImage"), System.Drawing.Image)
        Me.cmdGetNews.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdGetNews.Location = New System.Drawing.Point(838, 26)
        Me.cmdGetNews.Name = "cmdGetNews"
        Me.cmdGetNews.Size = New System.Drawing.Size(75, 23)
        Me.cmdGetNews.TabIndex = 74
        Me.cmdGetNews.UseVisualStyleBackColor = True
        '
        'txtDay
        '
        Me.txtDay.Location = New System.Drawing.Point(555, 3)
        Me.txtDay.Name = "txtDay"
        Me.txtDay.Size = New System.Drawing.Size(21, 20)
        Me.txtDay.TabIndex = 75
        Me.txtDay.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(514, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Desde"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(611, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 13)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "/"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(576, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 13)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "/"
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(624, 3)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(33, 20)
        Me.txtYear.TabIndex = 76
        Me.txtYear.Text = "2014"
        '
        'txtMonthEnd
        '
        Me.txtMonthEnd.Location = New System.Drawing.Point(590, 29)
        Me.txtMonthEnd.Name = "txtMonthEnd"
        Me.txtMonthEnd.Size = New System.Drawing.Size(21, 20)
        Me.txtMonthEnd.TabIndex = 88
        Me.txtMonthEnd.Text = "1"
        '
        'txtDayEnd
        '
        Me.txtDayEnd.Location = New System.Drawing.Point(555, 29)
        Me.txtDayEnd.Name = "txtDayEnd"
        Me.txtDayEnd.Size = New System.Drawing.Size(21, 20)
        Me.txtDayEnd.TabIndex = 83
        Me.txtDayEnd.Text = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(514, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "Hasta"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(611, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 13)
        Me.Label6.TabIndex = 87
        Me.Label6.Text = "/"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(576, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 13)
        Me.Label7.TabIndex = 86
        Me.Label7.Text = "/"
        '
        'txtYearEnd
        '
        Me.txtYearEnd.Location = New System.Drawing.Point(624, 29)
        Me.txtYearEnd.Name = "txtYearEnd"
        Me.txtYearEnd.Size = New System.Drawing.Size(33, 20)
        Me.txtYearEnd.TabIndex = 84
        Me.txtYearEnd.Text = "2014"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(-19, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(1100, 3)
        Me.Label8.TabIndex = 89
        '
        'panNewsUp
        '
        Me.panNewsUp.Location = New System.Drawing.Point(14, 55)
        Me.panNewsUp.Name = "panNewsUp"
        Me.panNewsUp.Size = New System.Drawing.Size(899, 232)
        Me.panNewsUp.TabIndex = 74
        '
        'panNoticia
        '
        Me.panNoticia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panNoticia.Controls.Add(Me.cmdNoticia)
        Me.panNoticia.Controls.Add(Me.panNewsNote)
        Me.panNoticia.Controls.Add(Me.panNewsLink)
        Me.panNoticia.Controls.Add(Me.panNewsDate)
        Me.panNoticia.Controls.Add(Me.panNewsSource)
        Me.panNoticia.Controls.Add(Me.panNewsTitle)
        Me.panNoticia.Controls.Add(Me.Label13)
        Me.panNoticia.Controls.Add(Me.Label12)
        Me.panNoticia.Controls.Add(Me.Label11)
        Me.panNoticia.Controls.Add(Me.Label10)
        Me.panNoticia.Controls.Add(Me.Label9)
        Me.panNoticia.Location = New System.Drawing.Point(201, 58)
        Me.panNoticia.Name = "panNoticia"
        Me.panNoticia.Size = New System.Drawing.Size(671, 368)
        Me.panNoticia.TabIndex = 0
        Me.panNoticia.Visible = False
        '
        'cmdNoticia
        '
        Me.cmdNoticia.BackgroundImage = CType(resources.GetObject("cmdNoticia.BackgroundImage"), System.Drawing.Image)
        Me.cmdNoticia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdNoticia.Location = New System.Drawing.Point(641, 3)
        Me.cmdNoticia.Name = "cmdNoticia"
        Me.cmdNoticia.Size = New System.Drawing.Size(25, 23)
        Me.cmdNoticia.TabIndex = 75
        Me.cmdNoticia.UseVisualStyleBackColor = True
        '
        'panNewsNote
        '
        Me.panNewsNote.Location = New System.Drawing.Point(49, 112)
        Me.panNewsNote.Multiline = True
        Me.panNewsNote.Name = "panNewsNote"
        Me.panNewsNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.panNewsNote.Size = New System.Drawing.Size(617, 251)
        Me.panNewsNote.TabIndex = 9
        '
        'panNewsLink
        '
        Me.panNewsLink.Location = New System.Drawing.Point(49, 90)
        Me.panNewsLink.Name = "panNewsLink"
        Me.panNewsLink.Size = New System.Drawing.Size(392, 20)
        Me.panNewsLink.TabIndex = 8
        '
        'panNewsDate
        '
        Me.panNewsDate.Location = New System.Drawing.Point(49, 68)
        Me.panNewsDate.Name = "panNewsDate"
        Me.panNewsDate.Size = New System.Drawing.Size(47, 20)
        Me.panNewsDate.TabIndex = 7
        '
        'panNewsSource
        '
        Me.panNewsSource.Location = New System.Drawing.Point(49, 46)
        Me.panNewsSource.Name = "panNewsSource"
        Me.panNewsSource.Size = New System.Drawing.Size(392, 20)
        Me.panNewsSource.TabIndex = 6
        '
        'panNewsTitle
        '
        Me.panNewsTitle.Location = New System.Drawing.Point(49, 24)
        Me.panNewsTitle.Name = "panNewsTitle"
        Me.panNewsTitle.Size = New System.Drawing.Size(392, 20)
        Me.panNewsTitle.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 115)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Note"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 96)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Link"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 73)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Fecha"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Fuente"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Titulo"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(305, 29)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 13)
        Me.Label14.TabIndex = 90
        Me.Label14.Text = "Pto. Returns"
        '
        'txtNote
        '
        Me.txtNote.Location = New System.Drawing.Point(372, 29)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(113, 20)
        Me.txtNote.TabIndex = 91
        '
        'picReturns
        '
        Me.picReturns.Location = New System.Drawing.Point(14, 469)
        Me.picReturns.Name = "picReturns"
        Me.picReturns.Size = New System.Drawing.Size(899, 134)
        Me.picReturns.TabIndex = 92
        Me.picReturns.TabStop = False
        '
        'TimeLineUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.panNoticia)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtMonthEnd)
        Me.Controls.Add(Me.txtDayEnd)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtYearEnd)
        Me.Controls.Add(Me.txtTicker)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtMonth)
        Me.Controls.Add(Me.cmdGetNews)
        Me.Controls.Add(Me.txtDay)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.timeLine)
        Me.Controls.Add(Me.panNewsUp)
        Me.Controls.Add(Me.picReturns)
        Me.Controls.Add(Me.panNews)
        Me.Name = "TimeLineUC"
        Me.Size = New System.Drawing.Size(930, 680)
        Me.panNoticia.ResumeLayout(False)
        Me.panNoticia.PerformLayout()
        CType(Me.picReturns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents timeLine As System.Windows.Forms.Label
    Friend WithEvents panNews As System.Windows.Forms.Panel
    Friend WithEvents txtTicker As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMonth As System.Windows.Forms.TextBox
    Friend WithEvents cmdGetNews As System.Windows.Forms.Button
    Friend WithEvents txtDay As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents txtMonthEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtDayEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtYearEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents panNewsUp As System.Windows.Forms.Panel
    Friend WithEvents panNoticia As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdNoticia As System.Windows.Forms.Button
    Friend WithEvents panNewsNote As System.Windows.Forms.TextBox
    Friend WithEvents panNewsLink As System.Windows.Forms.TextBox
    Friend WithEvents panNewsDate As System.Windows.Forms.TextBox
    Friend WithEvents panNewsSource As System.Windows.Forms.TextBox
    Friend WithEvents panNewsTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents picReturns As System.Windows.Forms.PictureBox

End Class
