' Measures how two price series move together. Both tables are aligned on their first common date,
' prices become simple returns in a "ret" column, and up/down pairings are counted. Covariance,
' correlation and two downside deviations are then written into a covarianceStructure.
' getCovariance runs the three private steps in a fixed order, because each one needs the indices
' or the "ret" values left by the step before. The stock series' mean and deviation are cached in
' the shared memoryCovariance between calls.
Partial Public Class Stats

    ''' <summary>
    ''' Does nothing when either table is empty, leaving corr untouched.
    ''' </summary>
    Shared Sub getCovariance(ByVal dtReturns1 As DataTable, ByVal dtReturns2 As DataTable, ByRef corr As covarianceStructure)
        Dim retMean1 As Double = 0
        Dim retMean2 As Double = 0
        Dim endRow1 As Integer = 0
        Dim endRow2 As Integer = 0
        Dim t0Stock, t0Benchmark As Integer
        If dtReturns1.Rows.Count > 0 And dtReturns2.Rows.Count > 0 Then
            AlignRows(dtReturns1, dtReturns2, t0Stock, t0Benchmark, corr)
            corr.startIndex1 = t0Stock
            corr.startIndex2 = t0Benchmark
            ' endRow1 and endRow2 start at the aligned rows, so the moves are paired by date, and
            ' come back as the rows where counting stopped; they bound the ranges used next.
            endRow1 = t0Stock
            endRow2 = t0Benchmark
            CountReturnTransitions(dtReturns1, dtReturns2, corr, endRow1, endRow2)
            ComputeCovarianceSums(dtReturns1, dtReturns2, corr, t0Stock, t0Benchmark, endRow1, endRow2)
        End If
    End Sub
    ''' <summary>
    ''' Sets the cached start and end rows to -1, which no aligned start row can equal, so the next
    ''' ComputeCovarianceSums call recomputes the stock mean and deviation.
    ''' </summary>
    Public Shared Sub limpiarMemory()
        memoryCovariance.indice1 = -1
        memoryCovariance.mean1 = -1
        memoryCovariance.startIndex1 = -1
        memoryCovariance.stDev1 = -1
        memoryCovariance.value = String.Empty
    End Sub
    ''' <summary>
    ''' Advances whichever table is behind in date, then throws if one pass each way left the dates
    ''' unequal. For example, x dates 3,4,5 and y dates 1,2,3,4 give i=0, j=2, and rezago 1 then
    ''' gives j=3, so x's date 3 pairs with y's date 4.
    ''' </summary>
    Private Shared Sub AlignRows(ByRef x As DataTable, ByRef y As DataTable, ByRef i As Integer, ByRef j As Integer, ByVal corr As covarianceStructure)
        Dim i2 As Integer = 0
        Dim j2 As Integer = 0
        While x.Rows.Count > i2 And y.Rows.Count > j2 AndAlso x.Rows(i2).Item("date") > y.Rows(j2).Item("date")
            j2 += 1
        End While
        While x.Rows.Count > i2 And y.Rows.Count > j2 AndAlso y.Rows(j2).Item("date") > x.Rows(i2).Item("date")
            i2 += 1
        End While
        If x.Rows(i2).Item("date") <> y.Rows(j2).Item("date") Then
            Throw New Exception
        End If
        j2 += corr.rezago
        i = i2
        j = j2
    End Sub
    ''' <summary>
    ''' Writes simple returns into "ret" starting from the row after each start row (prices 100 then
    ''' 105 give 0.05). It also counts sign pairs in matrixSubas: (0,0) both down, (0,1) x down y
    ''' up, (1,1) both up, (1,0) x up y down; a zero return counts nowhere. matrixSubas is an array,
    ''' so the counts reach the caller even though corr is passed ByVal.
    ''' </summary>
    Private Shared Sub CountReturnTransitions(ByRef x As DataTable, ByRef y As DataTable, ByVal corr As covarianceStructure, ByRef i As Integer, ByRef j As Integer)
        If Not x.Columns.Contains("ret") Then
            x.Columns.Add("ret")
        End If
        If Not y Is Nothing Then
            If Not y.Columns.Contains("ret") Then
                y.Columns.Add("ret")
            End If
        End If
        corr.matrixSubas(0, 0) = 0
        corr.matrixSubas(0, 1) = 0
        corr.matrixSubas(1, 0) = 0
        corr.matrixSubas(1, 1) = 0
        While x.Rows.Count > i And (y Is Nothing OrElse y.Rows.Count > j)
            Dim r1 As Double
            Dim r2 As Double
            ' Both indices advance together and come back one past the last paired rows. With 10 x
            ' rows from 2 and 8 y rows from 3, the loop stops after five steps at i=7, j=8.
            i += 1
            j += 1
            If x.Rows.Count > i Then
                r1 = x.Rows(i)(corr.variable1) / x.Rows(i - 1)(corr.variable1) - 1
                x.Rows(i).Item("ret") = r1
            End If
            If Not y Is Nothing Then
                If y.Rows.Count > j Then
                    r2 = y.Rows(j)(corr.variable2) / y.Rows(j - 1)(corr.variable2) - 1
                    y.Rows(j).Item("ret") = r2
                End If
                If x.Rows.Count > i And y.Rows.Count > j Then
                    If r1 < 0 And r2 < 0 Then
                        corr.matrixSubas(0, 0) += 1
                    End If
                    If r1 < 0 And r2 > 0 Then
                        corr.matrixSubas(0, 1) += 1
                    End If
                    If r1 > 0 And r2 > 0 Then
                        corr.matrixSubas(1, 1) += 1
                    End If
                    If r1 > 0 And r2 < 0 Then
                        corr.matrixSubas(1, 0) += 1
                    End If
                End If
            End If
        End While
    End Sub
    ''' <summary>
    ''' Means and deviations cover rows t0 through rows1-1 and rows2-1. The stock pair comes from
    ''' memoryCovariance when start row, end row and column name match, and that key does not
    ''' include the table itself.
    ''' </summary>
    Private Shared Sub ComputeCovarianceSums(ByRef x As DataTable, ByRef y As DataTable, ByRef corr As covarianceStructure, ByVal t0Stock As Integer, ByVal t0Benchmark As Integer, ByVal rows1 As Integer, ByVal rows2 As Integer)
        Dim mean1 As Double
        Dim std1 As Double
        Dim mean2 As Double
        Dim std2 As Double
        Dim colName As String = "ret"
        If memoryCovariance.startIndex1 = t0Stock And memoryCovariance.indice1 = rows1 And memoryCovariance.value = colName Then
            mean1 = memoryCovariance.mean1
            std1 = memoryCovariance.stDev1
        Else
            mean1 = getMean(x, t0Stock, rows1 - 1, colName)
            std1 = getStDev(x, t0Stock, rows1 - 1, colName)
        End If
        If Not y Is Nothing Then
            mean2 = getMean(y, t0Benchmark, rows2 - 1, colName)
            std2 = getStDev(y, t0Benchmark, rows2 - 1, colName)
        End If
        memoryCovariance.indice1 = rows1
        memoryCovariance.mean1 = mean1
        memoryCovariance.startIndex1 = t0Stock
        memoryCovariance.stDev1 = std1
        memoryCovariance.value = colName
        Dim i1 = t0Stock
        Dim j1 = t0Benchmark
        Dim dataCount1 As Integer = 0
        Dim dataCount2 As Integer = 0
        Dim covarianceSum As Double = 0
        Dim indexShortfallSquares As Double = 0
        Dim valueShortfallSquares As Double = 0
        ' Walks the same paired rows as CountReturnTransitions and skips rows without a return,
        ' such as the start row of a newly added "ret" column. This makes endIndex1 and endIndex2
        ' equal rows1-1 and rows2-1.
        While x.Rows.Count > i1 And (y Is Nothing OrElse y.Rows.Count > j1)
            If Not y Is Nothing Then
                If Not IsDBNull(x.Rows(i1).Item(colName)) And Not IsDBNull(y.Rows(j1).Item(colName)) Then
                    covarianceSum += (x.Rows(i1).Item(colName) - mean1) * (y.Rows(j1).Item(colName) - mean2)
                    ' Squares only shortfalls below the benchmark's return: 0.01 against 0.03 adds
                    ' 0.0004, while 0.05 against 0.01 adds 0.
                    indexShortfallSquares += Math.Min(x.Rows(i1).Item(colName) - y.Rows(j1).Item(colName), 0) ^ 2
                    dataCount1 += 1
                End If
            End If
            If Not IsDBNull(x.Rows(i1).Item(colName)) Then
                ' Same shortfall against the fixed corr.benchMarkValue, taken over every stock row
                ' that has a return and counted in dataCount2.
                valueShortfallSquares += Math.Min(x.Rows(i1).Item(colName) - corr.benchMarkValue, 0) ^ 2
                dataCount2 += 1
            End If
            i1 += 1
            j1 += 1
        End While
        corr.endIndex1 = i1 - 1
        corr.endIndex2 = j1 - 1
        If dataCount1 > 0 Then
            ' Divides by the pair count; these fields keep their old values when no pair had both
            ' returns.
            corr.covariance = covarianceSum / dataCount1
            corr.correlation = corr.covariance / (std1 * std2)
            ' With the two pairs above, sqrt(0.0004/2) is about 0.0141.
            corr.semideviationBenchMarkIndex = Math.Sqrt(indexShortfallSquares * (1 / dataCount1))
        End If
        If dataCount2 > 0 Then
            corr.semideviationBenchMarkValue = Math.Sqrt(valueShortfallSquares * (1 / dataCount2))
        End If

    End Sub

End Class
