''' <summary>
''' Shows a vertical list of news entries. Each entry is drawn as a close button, a title label and
''' a line label, copying size, position and look from the template controls cmdCerrar, labTitle and
''' labLine. The caller fills news, sets type and freeSpace, then calls fill, which clears panItems
''' and rebuilds every row. Clicking a title raises clickNews with the item's id. Clicking a close
''' button removes that item, rebuilds the rows through fill and then raises removeNews.
''' </summary>
Public Class TimeLineItemUC
    ''' <summary>
    ''' Holds timeLineItem objects, which fill reads one by one for their id and title.
    ''' </summary>
    Public news As New ArrayList
    ''' <summary>
    ''' 0 places rows at the template positions; any other value shifts them down by freeSpace, but
    ''' only 1 stretches VerticalLine at the end of fill.
    ''' </summary>
    Public type As Integer = 0
    Public freeSpace As Integer = 0

    Public Event clickNews(ByVal idNoticia As Integer)
    Public Event removeNews(ByVal idNoticia As Integer)

    Private Sub TimeLineItemUC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.panItems.Location = New Point(0, 0)
    End Sub

    Public Sub fill()
        Dim x As Integer = 0
        Dim frst As Integer
        Dim ult As Integer

        Dim cerrar As Button

        'clear controls
        Me.panItems.Controls.Clear()

        'update news from list
        Dim noticia As timeLineItem
        For Each noticia In Me.news
            cerrar = New Button

            cerrar.Width = cmdCerrar.Width
            cerrar.Height = cmdCerrar.Height
            cerrar.BackgroundImage = cmdCerrar.BackgroundImage
            cerrar.Left = cmdCerrar.Left
            cerrar.Tag = noticia.id
            cerrar.BackgroundImageLayout = cmdCerrar.BackgroundImageLayout
            AddHandler cerrar.Click, AddressOf Me.cerrar

            Dim linea As New Label
            linea.Width = labLine.Width
            linea.Height = labLine.Height
            linea.BackColor = labLine.BackColor
            linea.Left = labLine.Left

            ' Rows are 13 pixels apart. With type 0 the third item (x = 2) sits 26 pixels below
            ' the template; with freeSpace 20 it sits 46 below, and its close button 4 pixels
            ' lower still.
            If type = 0 Then
                linea.Top = labLine.Top + (13 * x)
                cerrar.Top = cmdCerrar.Top + (13 * x)
            Else
                linea.Top = labLine.Top + (13 * x) + freeSpace
                cerrar.Top = cmdCerrar.Top + (13 * x) + freeSpace + 4
            End If

            ' frst keeps the first row's line top and ult the last row's; both stay 0 when news is
            ' empty.
            If (x = 0) Then frst = linea.Top

            ult = linea.Top

            Dim titulo As New Label
            titulo.Width = labTitle.Width
            titulo.Height = labTitle.Height
            titulo.BackColor = labTitle.BackColor
            titulo.Left = labTitle.Left

            titulo.Tag = noticia.id

            AddHandler titulo.Click, AddressOf clickTitulo
            AddHandler titulo.MouseEnter, AddressOf mouseEnt
            AddHandler titulo.MouseLeave, AddressOf mouseLea

            If type = 0 Then
                titulo.Top = labTitle.Top + (13 * x)
            Else
                titulo.Top = labTitle.Top + (13 * x) + freeSpace
            End If

            titulo.Text = noticia.title

            x += 1


            Me.panItems.Controls.Add(cerrar)
            Me.panItems.Controls.Add(titulo)
            Me.panItems.Controls.Add(linea)
        Next

        ' Type 1 grows VerticalLine down to the last row's line; other types move its top to the
        ' first row's line. Height is 10 plus 13 per row plus freeSpace, so 3 rows with freeSpace
        ' 20 give 69.
        If type = 1 Then
            'change vertical line size
            Me.VerticalLine.Height = ult

            Me.Height = 10 + (x * 13) + freeSpace
        Else

            'move vertical line
            Me.VerticalLine.Top = frst

            Me.Height = 10 + (x * 13) + freeSpace
        End If


        ' Hides the control whenever the list is empty, including after the last item is closed.
        If (news.Count = 0) Then
            Me.Visible = False
        End If
    End Sub

    Private Sub clickTitulo(sender As System.Object, e As System.EventArgs)
        ' The sender is a title label whose Tag fill set to the item id.
        RaiseEvent clickNews(sender.tag)
    End Sub

    Private Sub panItems_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles panItems.Paint
    End Sub

    Private Sub labTitle_Click(sender As System.Object, e As System.EventArgs) Handles labTitle.Click
    End Sub

    ''' <summary>
    ''' The item is removed and the rows rebuilt before removeNews is raised, so listeners see the
    ''' updated list.
    ''' </summary>
    Public Sub cerrar(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'seleciono el origen
        Me.removeNewsById(sender.tag)

        'reordeno los objetos
        Me.fill()

        RaiseEvent removeNews(sender.tag)
    End Sub

    Private Sub removeNewsById(ByVal id As Object)
        Dim noticia As timeLineItem
        ' Exit For is required, because removing from news while enumerating it would make the
        ' next loop step fail; only the first matching id is removed.
        For Each noticia In news
            If (noticia.id = id) Then
                news.Remove(noticia)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns the hovered title's text blue; mouseLea sets it back to black.
    ''' </summary>
    Private Sub mouseEnt(sender As System.Object, e As System.EventArgs)
        Dim fontt As New System.Drawing.Font(Me.labTitle.Font, System.Drawing.FontStyle.Regular)
        Dim colorTexto As Color = System.Drawing.Color.FromArgb(0, 121, 158)

        sender.ForeColor = colorTexto
    End Sub

    Private Sub mouseLea(sender As System.Object, e As System.EventArgs)
        Dim fontt As New System.Drawing.Font(Me.labTitle.Font, System.Drawing.FontStyle.Regular)
        Dim colorTexto As Color = System.Drawing.Color.FromArgb(0, 0, 0)

        sender.ForeColor = colorTexto
    End Sub
End Class
