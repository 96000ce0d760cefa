''' <summary>
''' Shows one ticker as a row. Assigning tick puts the ticker's description in labTicker and paints
''' labColor in the ticker's color. It also puts labColor 4 pixels right of labTicker and sets the
''' row's width to labTicker's width plus 60. Clicking cmdCerrar raises deleteItem, and clicking
''' either label raises showItem, each passing the stored ticker to the parent.
''' </summary>
Public Class BarTickersHeaderRowUC

    Public _tick As tickerOnGraph

    Public Event showItem(ByVal item As tickerOnGraph)
    Public Event deleteItem(ByVal item As tickerOnGraph)

    Public Property tick() As tickerOnGraph
        Get
            Return _tick
        End Get
        Set(ByVal value As tickerOnGraph)
            _tick = value
            Me.labTicker.Text = _tick.description

            Using p As New Pen(Me.tick.color)
                Me.labColor.ForeColor = p.Color
                Me.labColor.BackColor = p.Color
            End Using
            Me.labColor.Left = Me.labTicker.Left + 4 + Me.labTicker.Width
            Me.Width = 60 + Me.labTicker.Width
        End Set
    End Property

    Private Sub BarTickersHeaderRowUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub cmdCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        RaiseEvent deleteItem(Me._tick)
    End Sub

    Private Sub labTicker_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles labTicker.Click
        RaiseEvent showItem(Me._tick)
    End Sub

    Private Sub labColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labColor.Click
        RaiseEvent showItem(Me._tick)
    End Sub
End Class
