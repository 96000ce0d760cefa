Public Class ConfigTray

    Private isMouseDown As Boolean = False '// Boolean value to indicate whether mouse is down or not
    Private MouseDownX As Integer '// If the mouse is down then get its X coordinates
    Private MouseDownY As Integer '// If the mouse is down then get its Y coordinates



    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

    Public Sub loadConfig(ByVal conf As Config)
        Me.txtBackcolor.Text = conf.BackColor
        Me.txtHeaderColor.Text = conf.HeaderColor
        Me.txtNewsColor.Text = conf.NewsColor
        Me.txtImageLogo.Text = conf.ImageLogo
        Me.txtLogoMini.Text = conf.LogoMini
        Me.txtTitulo.Text = conf.Titulo
        Me.txtAlto.Text = conf.Alto
        Me.txtAncho.Text = conf.Ancho
        Me.txtColumnas.Text = conf.ColumnsPerPage
        ' IIf yields 1 when TypeView is 0, so optDetalle is checked only for view type 0, matching
        ' the 0 that cmdAplicar sends back for a checked optDetalle.
        Me.optDetalle.Checked = IIf(conf.TypeView <> 0, 0, 1)
        Me.chkSiempreVisible.Checked = IIf(conf.collapseTabRight <> 0, 1, 0)
        Me.chkMostrarBuscador.Checked = IIf(conf.collapseTabTop <> 0, 1, 0)
        Me.txtMargen.Text = conf.MargenControl
        ' Boolean.Parse accepts only "True" or "False" (any case) and throws on anything else, so
        ' these values must stay in the form that Checked.ToString() writes in cmdAplicar.
        Me.chkMostrarBotonera.Checked = Boolean.Parse(conf.MostrarBotonera)
        Me.chkMostrarTitulo.Checked = Boolean.Parse(conf.MostrarTitulo)
        Me.chkDerecha.Checked = Boolean.Parse(conf.MostrarBuscador)
        Me.chkArriba.Checked = Boolean.Parse(conf.SiempreVisible)

    End Sub

    Private Sub cmdAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAplicar.Click
        ' The arguments are positional, so their order must follow the Config constructor's
        ' parameters rather than the order used in loadConfig.
        Dim conf As New Config(Me.txtBackcolor.Text, Me.txtHeaderColor.Text,
                                      Me.txtNewsColor.Text, Me.txtImageLogo.Text,
                                      Me.txtLogoMini.Text, Me.txtTitulo.Text,
                                      Me.txtAncho.Text, Me.txtAlto.Text, Me.txtColumnas.Text,
                                      IIf(Me.optDetalle.Checked, 0, 1),
                                      IIf(Me.chkSiempreVisible.Checked, 1, 0),
                                      IIf(Me.chkMostrarBuscador.Checked, 1, 0),
                                      Me.txtMargen.Text, Me.chkMostrarBotonera.Checked.ToString(),
                                     Me.chkMostrarTitulo.Checked.ToString(), Me.chkArriba.Checked.ToString(), Me.chkDerecha.Checked.ToString())


        Engine.Univ().getParTrayBar().setNewConfig(conf)
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        'Hasta luego
        Me.Close()
        Me.Hide()
    End Sub

    Private Sub ConfigTray_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        '// Set the boolean value to true if mouse is down.
        isMouseDown = True

        '// Then caputre the Mouse X and Y coordinates
        MouseDownX = e.Location.X
        MouseDownY = e.Location.Y

    End Sub

    Private Sub ConfigTray_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If isMouseDown Then
            '// Get the current values of Y and X.
            Dim cur_y_coordinate As Integer = Me.Top + e.Location.Y - MouseDownY
            ' The offset is taken from the same control's coordinates at press and move. For
            ' example, Left 100, pressed at X=30 and moved to X=45 gives Left 115.
            Dim cur_x_coordinate As Integer = Me.Left + e.Location.X - MouseDownX

            ' Each axis is clamped on its own, so a move past 0 keeps that edge still while the
            ' other axis still follows.
            If cur_x_coordinate >= 0 Then Me.Left = cur_x_coordinate

            If cur_y_coordinate >= 0 Then Me.Top = cur_y_coordinate
        End If

    End Sub

    Private Sub ConfigTray_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        isMouseDown = False '// Set the boolean value to false on mouse up.
    End Sub

    ''' <summary>
    ''' The header panel sits at X=-520, so it keeps its own press point. Both handler pairs share
    ''' isMouseDown.
    ''' </summary>
    Private Sub panHeader_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panHeader.MouseDown
        '// Set the boolean value to true if mouse is down.
        isMouseDown = True

        '// Then caputre the Mouse X and Y coordinates
        MouseDownX = e.Location.X
        MouseDownY = e.Location.Y
    End Sub

    Private Sub panHeader_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panHeader.MouseMove
        If isMouseDown Then
            '// Get the current values of Y and X.
            Dim cur_y_coordinate As Integer = Me.Top + e.Location.Y - MouseDownY
            Dim cur_x_coordinate As Integer = Me.Left + e.Location.X - MouseDownX

            If cur_x_coordinate >= 0 Then Me.Left = cur_x_coordinate

            If cur_y_coordinate >= 0 Then Me.Top = cur_y_coordinate
        End If
    End Sub

    Private Sub panHeader_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panHeader.MouseUp
        isMouseDown = False '// Set the boolean value to false on mouse up.
    End Sub
End Class
