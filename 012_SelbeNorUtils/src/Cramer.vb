Public Class Cramer
    Private Shared Function extractRowAndColumn(ByVal row As Byte, ByVal matrix As Double(,)) As Object
        Dim newi, newj As Byte
        newi = 0
        Dim newMatrix(matrix.GetUpperBound(0) - 1, matrix.GetUpperBound(0) - 1) As Double
        For index As Byte = 0 To matrix.GetUpperBound(0)
            If index <> row Then
                For j As Byte = 1 To matrix.GetUpperBound(0)
                    newj = j - 1
                    newMatrix(newi, newj) = matrix(index, j)
                Next
                newi = newi + 1
            End If
        Next
        Return newMatrix
    End Function
End Class
