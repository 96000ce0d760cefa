Public Class selbeNorTab
    Inherits TabControl

    Private ivbFirstTabVisible As Boolean = False

    ''' <summary>
    ''' DrawItem is raised only when DrawMode is OwnerDrawFixed; each tab is filled blue with white
    ''' centred text.
    ''' </summary>
    Private Sub OnTabDrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Me.DrawItem
        Dim currentTab As TabPage = Me.TabPages(e.Index)

        Dim currPoint As Rectangle = Me.GetTabRect(e.Index)

        Dim linearGradientBrush As New SolidBrush(Color.FromArgb(0, 121, 158))

        If Not ivbFirstTabVisible Then
            ' Paints white over the strip to the right of the last tab and along the left edge,
            ' hiding the default background.
            Using whiteBrush As New SolidBrush(Color.White)
                e.Graphics.FillRectangle(whiteBrush, Me.GetTabRect(Me.TabPages.Count - 1).X + Me.GetTabRect(Me.TabPages.Count - 1).Width, 0, 4000, 4000)
                e.Graphics.FillRectangle(whiteBrush, 0, 0, 2, 4000)
                e.Graphics.FillRectangle(whiteBrush, 0, 21, 10, 4000)
            End Using
        End If


        Dim tabTextBrush As New SolidBrush(Color.White)

        Dim stringFlags As New StringFormat()
        'Ensure that the text is drawn centered.
        stringFlags.Alignment = StringAlignment.Center
        stringFlags.LineAlignment = StringAlignment.Center

        'If the current index is the selected index, enlarge it a little and 
        '  change the color of the text. 
        If (e.State And DrawItemState.Selected) <> 0 Then
            linearGradientBrush.Color = Color.FromArgb(0, 121, 158)
            tabTextBrush.Color = Color.White
            ' Grows the rectangle 2 px on every side, so a 60x20 tab becomes 64x24.
            currPoint.Inflate(2, 2)
        End If

        'If the tab is oriented vertically, then we have to transform the 
        '  graphics object to portray the text being drawn sideways and vertical.
        If Me.Alignment = TabAlignment.Left Or Me.Alignment = TabAlignment.Right Then

            Dim angle As Single = 90
            ' Left tabs rotate 270 so text reads bottom to top; right tabs rotate 90.
            If Me.Alignment = TabAlignment.Left Then angle = 270

            Dim pt As New PointF(CSng(currPoint.Left) + currPoint.Width / 2, CSng(currPoint.Top) + currPoint.Height / 2)
            e.Graphics.TranslateTransform(pt.X, pt.Y)
            e.Graphics.RotateTransform(angle)

            ' After moving the origin to the tab centre, the rectangle is rebuilt around it with
            ' the sides swapped, so a 20x80 tab gives (-40,-10,80,20).
            currPoint = New Rectangle(-currPoint.Height \ 2, -currPoint.Width \ 2, currPoint.Height, currPoint.Width)
        End If


        e.Graphics.FillRectangle(linearGradientBrush, currPoint)
        e.Graphics.DrawString(currentTab.Text, e.Font, tabTextBrush, currPoint, stringFlags)

        ' Undoes the rotation so later drawing on this Graphics is not turned.
        e.Graphics.ResetTransform()

        linearGradientBrush.Dispose()
        tabTextBrush.Dispose()
        stringFlags.Dispose()
    End Sub

End Class
