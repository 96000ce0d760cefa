''' <summary>
''' Lays out a (filas+1) by (columnas+1) grid of matrixItemUC cells. Row and column zero hold
''' titles, and the other cells hold values read row by row from objects, or from dt's value column
''' when objects is empty.
''' </summary>
Public Class matrixUC
    Public Sub New(ByVal filas As Integer, ByVal columnas As Integer, ByVal dt As DataTable, ByVal titles As ArrayList, ByVal objects As ArrayList)
        InitializeComponent()
        For i = 0 To filas
            For j = 0 To columnas
                Dim ctrl As matrixItemUC
                Dim valPos As Object

                If Not i = 0 And Not j = 0 Then
                    If objects.Count = 0 Then
                        ' The index is row-major, with the square root of the count as the row
                        ' length: for 9 rows, i=2 and j=3 gives 1*3+2 = 5.
                        valPos = (dt.Rows((i - 1) * Math.Sqrt(dt.Rows.Count) + j - 1).Item("value"))
                    Else
                        valPos = objects((i - 1) * Math.Sqrt(objects.Count) + j - 1)
                    End If

                    ctrl = New matrixItemUC(valPos, False)
                Else
                    If i = 0 And j = 0 Then
                        ctrl = New matrixItemUC(String.Empty, True)
                    Else
                        ' In row zero this picks titles(j-1) and in column zero titles(i-1), so
                        ' both axes share one title list.
                        ctrl = New matrixItemUC(titles(i + j - 1), True)
                    End If
                End If


                ctrl.Top = i * ctrl.Height
                ctrl.Left = j * ctrl.Width
                Me.Controls.Add(ctrl)
            Next j
        Next i
    End Sub

    Private Sub matrixUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
