' Places the rows of the news table along a horizontal time line that runs from firstDate to
' endDate. fill turns each row's date into a pixel offset with bychart and puts rows that land on
' the same pixel into one TimeLineItemUC. It alternates these items between the upper and lower
' panels. It also stores every row in hashNews by Id, which datoNota reads when an item raises
' clickNews. news, firstDate and endDate must be set before fill runs.
Imports System.Data.SqlClient
Imports SelbeNorUtils.Utils
Imports SelbeNorBuildedGraphs


Public Class TimeLineUC


    Public news As DataTable
    Public firstDate As Date
    Public endDate As Date
    ''' <summary>
    ''' Keyed by the row Id, so a repeated Id makes fill throw when it adds the second row.
    ''' </summary>
    Dim hashNews As New Hashtable

    Private Sub TimeLineUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Sub fill()
        panNews.Controls.Clear()
        panNewsUp.Controls.Clear()
        hashNews.Clear()
        Dim a As Integer
        Dim b As Integer
        Dim i As Integer = 0
        Dim c As Integer = 0

        ' Rows are expected in date order, because only consecutive rows on the same pixel share
        ' an item.
        While (i < news.Rows.Count)

            Dim tlItem As New TimeLineItemUC
            tlItem.Left = bychart(news.Rows(i)("Fecha"))
            AddHandler tlItem.clickNews, AddressOf datoNota
            AddHandler tlItem.removeNews, AddressOf removeNota
            Dim d As Integer = tlItem.Left
            ' Keeps adding rows while the next one maps to the same Left, and -1 ends the group
            ' after the last row.
            While (d = tlItem.Left)
                Dim tmp As New timeLineItem
                tmp.title = news.Rows(i)("Title")
                tmp.id = news.Rows(i)("Id")
                tmp.note = news.Rows(i)("Note")
                tmp.dat = news.Rows(i)("Fecha").ToString
                tmp.source = news.Rows(i)("Source")
                hashNews.Add(tmp.id, tmp)
                tlItem.news.Add(tmp)
                i += 1
                If (i < news.Rows.Count) Then
                    d = bychart(news.Rows(i)("Fecha"))
                Else
                    d = -1
                End If
            End While
            ' b counts groups, so the first, third and later odd-numbered groups go to panNewsUp
            ' and the rest to panNews. a and c each cycle freeSpace through 0, 60 and 120 for
            ' their own panel.
            If (b Mod 2 = 1) Then
                tlItem.Top = 0
                tlItem.type = 1
                tlItem.freeSpace = (a Mod 3) * 60
                tlItem.fill()
                panNews.Controls.Add(tlItem)
                a += 1
            Else
                tlItem.type = 0
                tlItem.freeSpace = (c Mod 3) * 60
                tlItem.fill()
                ' Set after fill, so the item's bottom sits at 232 whatever height fill gave it.
                tlItem.Top = 232 - tlItem.Height
                panNewsUp.Controls.Add(tlItem)
                c += 1
            End If
            b += 1
        End While


    End Sub
    Sub datoNota(ByVal value As Integer)
        panNewsTitle.Text = hashNews(value).title
        panNewsNote.Text = hashNews(value).note
        panNewsDate.Text = hashNews(value).dat
        panNewsSource.Text = hashNews(value).source
        panNoticia.Visible = True
        panNoticia.Top = 200
        panNoticia.Left = 200
    End Sub

    Sub removeNota(ByVal value As Integer)
        ' Restores the bottom alignment at 232 for every upper item.
        For Each tlpController As TimeLineItemUC In panNewsUp.Controls
            tlpController.Top = 232 - tlpController.Height
        Next
    End Sub


    Private Function bychart(ByVal d As Date) As Integer
        Dim totalTime As Integer = DateDiff(DateInterval.Day, firstDate, endDate)
        Dim percent As Integer = DateDiff(DateInterval.Day, firstDate, d)

        ' Example: with a width of 600, a 30-day range and a date 10 days in, 600 / 30 * 10 gives
        ' 200 pixels.
        Return (Me.timeLine.Width / totalTime) * percent
    End Function


    ''' <summary>
    ''' Hides the detail panel that datoNota opened.
    ''' </summary>
    Private Sub cmdNoticia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNoticia.Click
        panNoticia.Visible = False
    End Sub


    Private Sub panNewsUp_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panNewsUp.Paint

    End Sub
End Class
