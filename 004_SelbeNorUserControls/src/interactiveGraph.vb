' Shows a point chart that BrateBex.dibujar.dibujarPointGraph renders to an image file, and raises
' clickObject with the row drawn at a clicked pixel. auxDt is passed to that call and is the table
' that clicks search; while it is Nothing, clicks do nothing.
Imports BrateBex.dibujar
Public Class interactiveGraph
    Public img As String

    Public Event clickObject(ByVal dr As DataRow)
    Private Sub interactiveGraph_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub image_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles image.Click
        getClickObject(CType(e, MouseEventArgs).X, CType(e, MouseEventArgs).Y)
    End Sub


    Private auxDt As DataTable
    Private Sub getClickObject(ByVal x As Integer, ByVal y As Integer)
        If auxDt Is Nothing Then Exit Sub
        ' Both bounds equal the click, so a click at (120, 45) matches only a row with xCoord 120
        ' and yCoord 45; only the first match is raised.
        Dim dr() As DataRow = auxDt.Select("xCoord >= " & x & _
                                                   " and xCoord <= " & x & _
                                                   " and yCoord >= " & y & _
                                                   " and yCoord <= " & y)
        If dr.Length > 0 Then RaiseEvent clickObject(dr(0))
    End Sub
    Public Sub dibujarPointGraph(ByVal dt1 As DataTable, ByVal dt2 As DataTable, ByVal field1 As String, ByVal field2 As String, ByVal conf As BrateBex.pointChartConfig, ByVal specials As ArrayList)
        image.Width = Me.Width
        image.Height = Me.Height
        img = BrateBex.dibujar.dibujarPointGraph(dt1, dt2, field1, field2, conf, specials, auxDt)
        image.Load(img)
    End Sub
End Class
