''' <summary>
''' Shows news for a ticker and a date as a vertical stack of row controls inside a panel. On load
''' the date boxes are filled with today's day, month and year, and news is fetched at once; the
''' button runs the same fetch again. getData builds the date from the text boxes and asks a new
''' data object for a table. It returns Nothing unless the ticker and all three date boxes are
''' non-empty, and getNews then leaves the panel empty.
''' </summary>
Public Class newsGrid

    Private Sub panelNews_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelNews.Paint

    End Sub

    ''' <summary>
    ''' The date boxes must be filled before getNews runs, because getData reads them.
    ''' </summary>
    Private Sub newsGrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDay.Text = Date.Now.Day
        txtMonth.Text = Date.Now.Month
        txtYear.Text = Date.Now.Year

        getNews()
    End Sub
    Private Sub getNews(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetNews.Click
        getNews()
    End Sub

    Private Sub getNews()
        Dim newsData = getData()

        ' Clearing comes before the null check, so a fetch that returns nothing still removes the
        ' old rows.
        panelNews.Controls.Clear()
        Dim count As Integer


        If newsData IsNot Nothing Then
            Dim row As DataRow
            For Each row In newsData.Rows
                count += 1
                Dim uc As New newsRowUC
                ' Rows are placed one control height apart. For example, the third row with a
                ' height of 50 gets Top 100.
                uc.Top = (count - 1) * uc.Height
                uc.labTitle.Text = row("title") + " :: " & row("source") & " :: " & row("author")
                uc.txtTexto.Text = row("text")
                uc.source = row("source")
                ' The date string has no zero padding, since Day and Month are written as plain
                ' integers.
                uc.dat = txtYear.Text + "-" + txtMonth.Text + "-" + txtDay.Text
                uc.ticker = txtTicker.Text
                uc.realTitle = row("title")
                panelNews.Controls.Add(uc)

            Next

       End If


    End Sub



    Private Function getData() As DataTable
        If txtTicker.Text <> String.Empty AndAlso (txtYear.Text <> String.Empty And txtMonth.Text <> String.Empty And txtDay.Text <> String.Empty) Then

            Dim dat As New PrileLia.yahoo
            ' CType throws if a box is not numeric, and Date throws if the parts form no valid
            ' date.
            Dim refDate As New Date(CType(txtYear.Text, Integer), CType(txtMonth.Text, Integer), CType(txtDay.Text, Integer))
            dat.getNewsData(txtTicker.Text, refDate, utils.getKey)

            Dim tbl As DataTable = dat.getNews(utils.getKey)
            Return tbl

        End If
    End Function
End Class
