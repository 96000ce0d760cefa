<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.panTray = New System.Windows.Forms.Panel
        Me.panNews = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.picNoticias = New System.Windows.Forms.PictureBox
        Me.panNewsCount = New System.Windows.Forms.Panel
        Me.labNews = New System.Windows.Forms.Label
        Me.panIndicadoresCount = New System.Windows.Forms.Panel
        Me.picIndicadores = New System.Windows.Forms.PictureBox
        Me.panPortfolioCount = New System.Windows.Forms.Panel
        Me.picPortfolio = New System.Windows.Forms.PictureBox
        Me.panPortfolio = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.panHeader = New System.Windows.Forms.Panel
        Me.labTitle = New System.Windows.Forms.Label
        Me.cmdMove = New System.Windows.Forms.Button
        Me.cmdConfig = New System.Windows.Forms.Button
        Me.panLeft = New System.Windows.Forms.Panel
        Me.panRight = New System.Windows.Forms.Panel
        Me.panBottom = New System.Windows.Forms.Panel
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNoticias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panNewsCount.SuspendLayout()
        Me.panIndicadoresCount.SuspendLayout()
        CType(Me.picIndicadores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panPortfolioCount.SuspendLayout()
        CType(Me.picPortfolio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panPortfolio.SuspendLayout()
        Me.panHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'panTray
        '
        Me.panTray.BackColor = System.Drawing.Color.White
        Me.panTray.Location = New System.Drawing.Point(15, 42)
        Me.panTray.Name = "panTray"
        Me.panTray.Size = New System.Drawing.Size(304, 287)
        Me.panTray.TabIndex = 0
        '
        'panNews
        '
        Me.panNews.BackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.panNews.Location = New System.Drawing.Point(15, 42)
        Me.panNews.Name = "panNews"
        Me.panNews.Size = New System.Drawing.Size(304, 287)
        Me.panNews.TabIndex = 1
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(207, 353)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(112, 75)
        Me.picLogo.TabIndex = 1
        Me.picLogo.TabStop = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.cmdDelete.BackgroundImage = CType(resources.GetObject("cmdDelete.BackgroundImage"), System.Drawing.Image)
        Me.cmdDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDelete.Location = New System.Drawing.Point(292, 1)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(20, 20)
        Me.cmdDelete.TabIndex = 7
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'picNoticias
        '
        Me.picNoticias.BackColor = System.Drawing.Color.White
        Me.picNoticias.Image = CType(resources.GetObject("picNoticias.Image"), System.Drawing.Image)
        Me.picNoticias.Location = New System.Drawing.Point(1, 1)
        Me.picNoticias.Name = "picNoticias"
        Me.picNoticias.Size = New System.Drawing.Size(38, 27)
        Me.picNoticias.TabIndex = 8
        Me.picNoticias.TabStop = False
        '
        'panNewsCount
        '
        Me.panNewsCount.BackColor = System.Drawing.Color.White
        Me.panNewsCount.Controls.Add(Me.labNews)
        Me.panNewsCount.Controls.Add(Me.picNoticias)
        Me.panNewsCount.Location = New System.Drawing.Point(16, 392)
        Me.panNewsCount.Name = "panNewsCount"
        Me.panNewsCount.Size = New System.Drawing.Size(45, 31)
        Me.panNewsCount.TabIndex = 9
        '
        'labNews
        '
        Me.labNews.AutoSize = True
        Me.labNews.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNews.Location = New System.Drawing.Point(30, 20)
        Me.labNews.Name = "labNews"
        Me.labNews.Size = New System.Drawing.Size(17, 12)
        Me.labNews.TabIndex = 0
        Me.labNews.Text = "99"
        Me.labNews.Visible = False
        '
        'panIndicadoresCount
        '
        Me.panIndicadoresCount.BackColor = System.Drawing.Color.White
        Me.panIndicadoresCount.Controls.Add(Me.picIndicadores)
        Me.panIndicadoresCount.Location = New System.Drawing.Point(66, 392)
        Me.panIndicadoresCount.Name = "panIndicadoresCount"
        Me.panIndicadoresCount.Size = New System.Drawing.Size(41, 31)
        Me.panIndicadoresCount.TabIndex = 10
        '
        'picIndicadores
        '
        Me.picIndicadores.BackColor = System.Drawing.Color.White
        Me.picIndicadores.BackgroundImage = CType(resources.GetObject("picIndicadores.BackgroundImage"), System.Drawing.Image)
        Me.picIndicadores.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picIndicadores.Location = New System.Drawing.Point(2, 2)
        Me.picIndicadores.Name = "picIndicadores"
        Me.picIndicadores.Size = New System.Drawing.Size(38, 27)
        Me.picIndicadores.TabIndex = 8
        Me.picIndicadores.TabStop = False
        '
        'panPortfolioCount
        '
        Me.panPortfolioCount.BackColor = System.Drawing.Color.White
        Me.panPortfolioCount.Controls.Add(Me.picPortfolio)
        Me.panPortfolioCount.Location = New System.Drawing.Point(111, 392)
        Me.panPortfolioCount.Name = "panPortfolioCount"
        Me.panPortfolioCount.Size = New System.Drawing.Size(39, 31)
        Me.panPortfolioCount.TabIndex = 11
        '
        'picPortfolio
        '
        Me.picPortfolio.BackColor = System.Drawing.Color.White
        Me.picPortfolio.BackgroundImage = CType(resources.GetObject("picPortfolio.BackgroundImage"), System.Drawing.Image)
        Me.picPortfolio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picPortfolio.Location = New System.Drawing.Point(0, 1)
        Me.picPortfolio.Name = "picPortfolio"
        Me.picPortfolio.Size = New System.Drawing.Size(38, 27)
        Me.picPortfolio.TabIndex = 8
        Me.picPortfolio.TabStop = False
        '
        'panPortfolio
        '
        Me.panPortfolio.BackColor = System.Drawing.Color.White
        Me.panPortfolio.Controls.Add(Me.Label9)
        Me.panPortfolio.Controls.Add(Me.Label8)
        Me.panPortfolio.Controls.Add(Me.Label7)
        Me.panPortfolio.Controls.Add(Me.Label6)
        Me.panPortfolio.Controls.Add(Me.Label5)
        Me.panPortfolio.Controls.Add(Me.Label4)
        Me.panPortfolio.Controls.Add(Me.Label3)
        Me.panPortfolio.Controls.Add(Me.Label2)
        Me.panPortfolio.Controls.Add(Me.Label1)
        Me.panPortfolio.Location = New System.Drawing.Point(15, 42)
        Me.panPortfolio.Name = "panPortfolio"
        Me.panPortfolio.Size = New System.Drawing.Size(304, 287)
        Me.panPortfolio.TabIndex = 2
        Me.panPortfolio.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Green
        Me.Label9.Location = New System.Drawing.Point(66, 94)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 24)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "499$$"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Cambio: "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 6.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(162, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "1,22 - 2,444.444"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(66, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 24)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "BBVA - KO "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Operación:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(66, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Abre Pto KO - ID. Minutos 0/0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(29, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Order"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(65, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Operaciones"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Portfolio act:"
        '
        'panHeader
        '
        Me.panHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(3, Byte), Integer))
        Me.panHeader.Controls.Add(Me.labTitle)
        Me.panHeader.Controls.Add(Me.cmdMove)
        Me.panHeader.Controls.Add(Me.cmdConfig)
        Me.panHeader.Controls.Add(Me.cmdDelete)
        Me.panHeader.Location = New System.Drawing.Point(0, 0)
        Me.panHeader.Name = "panHeader"
        Me.panHeader.Size = New System.Drawing.Size(1332, 22)
        Me.panHeader.TabIndex = 12
        '
        'labTitle
        '
        Me.labTitle.AutoSize = True
        Me.labTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitle.ForeColor = System.Drawing.Color.White
        Me.labTitle.Location = New System.Drawing.Point(3, 6)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(140, 13)
        Me.labTitle.TabIndex = 0
        Me.labTitle.Text = "labTitlePortfolio"
        '
        'cmdMove
        '
        Me.cmdMove.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.cmdMove.BackgroundImage = CType(resources.GetObject("cmdMove.BackgroundImage"), System.Drawing.Image)
        Me.cmdMove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMove.Location = New System.Drawing.Point(240, 1)
        Me.cmdMove.Name = "cmdMove"
        Me.cmdMove.Size = New System.Drawing.Size(20, 20)
        Me.cmdMove.TabIndex = 14
        Me.cmdMove.UseVisualStyleBackColor = False
        '
        'cmdConfig
        '
        Me.cmdConfig.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.cmdConfig.BackgroundImage = CType(resources.GetObject("cmdConfig.BackgroundImage"), System.Drawing.Image)
        Me.cmdConfig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdConfig.Location = New System.Drawing.Point(266, 1)
        Me.cmdConfig.Name = "cmdConfig"
        Me.cmdConfig.Size = New System.Drawing.Size(20, 20)
        Me.cmdConfig.TabIndex = 13
        Me.cmdConfig.UseVisualStyleBackColor = False
        '
        'panLeft
        '
        Me.panLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(3, Byte), Integer))
        Me.panLeft.Location = New System.Drawing.Point(0, 22)
        Me.panLeft.Name = "panLeft"
        Me.panLeft.Size = New System.Drawing.Size(5, 624)
        Me.panLeft.TabIndex = 13
        '
        'panRight
        '
        Me.panRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(3, Byte), Integer))
        Me.panRight.Location = New System.Drawing.Point(320, 22)
        Me.panRight.Name = "panRight"
        Me.panRight.Size = New System.Drawing.Size(5, 624)
        Me.panRight.TabIndex = 14
        '
        'panBottom
        '
        Me.panBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(3, Byte), Integer))
        Me.panBottom.Location = New System.Drawing.Point(5, 431)
        Me.panBottom.Name = "panBottom"
        Me.panBottom.Size = New System.Drawing.Size(1332, 22)
        Me.panBottom.TabIndex = 15
        '
        'Main
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(325, 452)
        Me.Controls.Add(Me.panBottom)
        Me.Controls.Add(Me.panRight)
        Me.Controls.Add(Me.panLeft)
        Me.Controls.Add(Me.panNews)
        Me.Controls.Add(Me.panPortfolio)
        Me.Controls.Add(Me.panPortfolioCount)
        Me.Controls.Add(Me.panIndicadoresCount)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.panTray)
        Me.Controls.Add(Me.panNewsCount)
        Me.Controls.Add(Me.panHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Main"
        Me.ShowInTaskbar = False
        Me.Text = "Rac"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNoticias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panNewsCount.ResumeLayout(False)
        Me.panNewsCount.PerformLayout()
        Me.panIndicadoresCount.ResumeLayout(False)
        CType(Me.picIndicadores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panPortfolioCount.ResumeLayout(False)
        CType(Me.picPortfolio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panPortfolio.ResumeLayout(False)
        Me.panPortfolio.PerformLayout()
        Me.panHeader.ResumeLayout(False)
        Me.panHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panTray As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents picNoticias As System.Windows.Forms.PictureBox
    Friend WithEvents panNewsCount As System.Windows.Forms.Panel
    Friend WithEvents labNews As System.Windows.Forms.Label
    Friend WithEvents panNews As System.Windows.Forms.Panel
    Friend WithEvents panIndicadoresCount As System.Windows.Forms.Panel
    Friend WithEvents picIndicadores As System.Windows.Forms.PictureBox
    Friend WithEvents panPortfolioCount As System.Windows.Forms.Panel
    Friend WithEvents picPortfolio As System.Windows.Forms.PictureBox
    Friend WithEvents panPortfolio As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents panHeader As System.Windows.Forms.Panel
    Friend WithEvents labTitle As System.Windows.Forms.Label
    Friend WithEvents cmdConfig As System.Windows.Forms.Button
    Friend WithEvents cmdMove As System.Windows.Forms.Button
    Friend WithEvents panLeft As System.Windows.Forms.Panel
    Friend WithEvents panRight As System.Windows.Forms.Panel
    Friend WithEvents panBottom As System.Windows.Forms.Panel
End Class
