''' <summary>
''' Enumerates portfolio weights in steps of 5 that add up to 100. Each combination is scored by its
''' weighted mean return over its summed weighted covariances, and the rows are collected in a
''' DataTable. getMarkowitz sets up scratch arrays and calls iterar, which recurses once per asset,
''' writing that asset's weight into vec and its weighted covariance row into mat. At the deepest
''' level iterar calls getMedia and getDesvioTotal and decides whether to keep the row. min and max
''' are passed by reference, so the highest and lowest ratios carry across the whole recursion.
''' </summary>
Public Class Markowitz

    Public Shared Function getMarkowitz(ByVal covar(,) As Double, ByVal medias As Double()) As DataTable

        Dim inicio, fin As Object

        Dim lista As New ArrayList

        ' This is fixed scratch space of 16 slots, overwritten in place as the recursion moves
        ' between combinations, so n may not exceed 16.
        Dim mat(15, 15) As Double
        Dim vec(15) As Double

        Dim dt As New DataTable
        dt.Columns.Add("tv")

        ' n is the upper bound, not the count: only assets 0 to n-1 get weights, and each
        ' recursion level handles one of them.
        Dim n As Integer = covar.GetUpperBound(0)

        dt.Columns.Add("desvioonal", GetType(Double))
        dt.Columns.Add("media", GetType(Double))
        dt.Columns.Add("valido", GetType(Boolean))

        Dim condicionesMayor, condicionesMenor As New Hashtable


        inicio = Date.Now()
        ' The call starts at level n with cumulative index 0 and sum 0. min and max start at
        ' opposite extremes, so the first ratio replaces max.
        iterar(covar, medias, mat, vec, n, n, 0, dt, 0, Double.MaxValue, Double.MinValue, condicionesMayor, condicionesMenor)
        fin = Date.Now()
        Dim dif = DateDiff(DateInterval.Second, inicio, fin)
        Return dt

    End Function

    Public Shared Sub iterar(ByRef covar(,) As Double, ByVal medias As Double(), ByRef mat(,) As Double, ByRef vec() As Double, ByVal n As Integer, ByVal nActual As Integer, ByVal i As Integer, ByRef dt As DataTable, ByVal suma As Integer, ByRef min As Double, ByRef max As Double, ByRef condicionesMayor As Hashtable, ByRef condicionesMenor As Hashtable)
        Dim weight As Integer

        Dim lowerBound, upperBound As Double
        lowerBound = 0
        upperBound = 0
        ' A bound stored under KEY_PREFIX plus the level number limits this asset's weight. A
        ' missing key and a stored 0 both mean no limit.
        If condicionesMayor.Contains("KEY_PREFIX" & nActual) Then
            lowerBound = CDbl(condicionesMayor("KEY_PREFIX" & nActual))
        End If
        If condicionesMenor.Contains("KEY_PREFIX" & nActual) Then
            upperBound = CDbl(condicionesMenor("KEY_PREFIX" & nActual))
        End If
        Dim idx As Integer
        ' idx is the running total divided by 5. weight restarts at 0, but idx starts at the
        ' caller's idx, so suma equals 5 × idx and the total never passes 100. Example with two
        ' assets: the outer call at idx 6 sets weight 30 and recurses with i = 6, and the inner
        ' loop then runs weights 0 to 70 with suma 30 to 100.
        For idx = i To 20
            ' The last asset takes only the weight that brings the total to exactly 100, which is
            ' 70 in the example above.
            If (nActual = 1 And suma = 100) OrElse nActual <> 1 Then
                If (weight <= upperBound Or upperBound = 0) And (weight >= lowerBound Or lowerBound = 0) Then

                    vec(n - nActual) = weight

                    ' Fills row n - nActual from column 0 to the diagonal with weight × weight ×
                    ' covariance, off-diagonal cells twice, as each stands for both cross terms.
                    For j = nActual To n
                        mat(n - nActual, n - j) = IIf(j = nActual, 1, 2) * vec(n - nActual) * vec(n - j) * covar(n - j, n - nActual)
                    Next
                    ' Level 1 does not recurse; after its loop it falls through to scoring, using
                    ' vec and mat as the enclosing levels left them.
                    If nActual > 1 Then
                        iterar(covar, medias, mat, vec, n, nActual - 1, idx, dt, suma, min, max, condicionesMayor, condicionesMenor)
                    End If
                End If
            End If
            suma += 5
            weight += 5
        Next
        If nActual = 1 Then
            suma = 0
            Dim desvioonal As Double = getDesvioTotal(mat, n)
            Dim media As Double = getMedia(vec, medias, n)

            ' The ratio divides weighted return by the weighted variance sum (wᵀΣw in
            ' percent-squared units).
            Dim ratio As Double = (media / (desvioonal))

            Dim c As Double = dt.Rows.Count
            Randomize()
            Dim aleatorio As Double = Rnd(1)
            ' The first 10000 rows are kept unconditionally. After that, a row is kept if its
            ' ratio exceeds the spread between max and min divided by 1.2, or on a 1% random draw.
            If c < 10000 Or ratio > (max - min) / 1.2 Or aleatorio < 0.01 Then

                Dim row As DataRow
                row = dt.NewRow()

                Dim strRow As String = String.Empty
                Dim j As Integer

                For j = 1 To n
                    strRow &= vec(j - 1) & ";"
                Next
                row.Item("tv") = strRow
                row.Item("desvioonal") = desvioonal

                row.Item("media") = media

                row.Item("valido") = c > 10000 And ratio > (max - min) / 1.2
                ' Only one of max or min moves per row, so min stays at Double.MaxValue until some
                ' ratio is below both bounds.
                If ratio > max Then
                    max = ratio

                ElseIf ratio < min Then
                    min = ratio

                End If
                dt.Rows.Add(row)
            End If


        End If
    End Sub

    ''' <summary>
    ''' Sums weight × mean return over the first n assets, with weights in percent: weights 30 and
    ''' 70 with means 0.1 and 0.2 give 17.
    ''' </summary>
    Public Shared Function getMedia(ByRef vec() As Double, ByRef medias() As Double, ByVal n As Integer) As Double
        Dim media As Double = 0
        Dim i As Integer
        For i = 0 To n - 1
            media += vec(i) * medias(i)
        Next
        Return media
    End Function

    ''' <summary>
    ''' Adds every cell of the n × n block. Because iterar writes only the diagonal and the doubled
    ''' lower triangle, this equals wᵀΣw.
    ''' </summary>
    Public Shared Function getDesvioTotal(ByRef mat(,) As Double, ByVal n As Integer) As Double
        Dim desvioonal As Double = 0
        Dim i, j As Integer
        For i = 0 To n - 1
            For j = 0 To n - 1
                desvioonal += mat(i, j)
            Next
        Next
        Return desvioonal
    End Function

End Class
