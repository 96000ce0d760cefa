''' <summary>
''' Computes determinants by recursive cofactor expansion and supports Cramer's rule by writing a
''' values vector into one column. getDeterminante calls extractRowAndColumn to drop one row and
''' column 0 at each level until a 1x1 matrix remains.
''' </summary>
Public Class Cramer
    ''' <summary>
    ''' Cofactor expansion down column 0.
    ''' </summary>
    Public Shared Function getDeterminante(ByVal matrix As Double(,)) As Double
        If matrix.GetUpperBound(0) = 0 Then Return matrix(0, 0)
        Dim det As Double = 0
        For row As Byte = 0 To matrix.GetUpperBound(0)
            ' The sign alternates by row, so for [[a,b],[c,d]] the sum is a*d - c*b.
            det += If(row Mod 2 = 0, 1, -1) * matrix(row, 0) * getDeterminante(extractRowAndColumn(row, matrix))
        Next
        Return det
    End Function

    ''' <summary>
    ''' Writes values into the given column of matrix and returns it.
    ''' </summary>
    Public Shared Function replaceColumn(ByVal column As Integer, ByVal values As Double(), ByVal matrix As Double(,)) As Double(,)
        ' The caller's array is changed in place, so a caller that needs the original must pass a
        ' copy.
        For row As Integer = 0 To matrix.GetUpperBound(0)
            matrix(row, column) = values(row)
        Next
        Return matrix
    End Function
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
