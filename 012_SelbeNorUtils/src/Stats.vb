' Computes means, variances and standard deviations over either an ArrayList of doubles or a
' column range of a DataTable, and looks up normal-table probabilities. Each variance calls the
' matching mean overload, and each standard deviation is the square root of the matching variance.
' The DataTable overloads skip DBNull cells and divide by the count of non-null cells. The shared
' NormTable must be filled before getNormDist is called.
Partial Public Class Stats

    ''' <summary>
    ''' Indexed by getNormDist as roughly |x| times 1000, so it needs at least 4300 entries.
    ''' </summary>
    Public Shared NormTable As ArrayList = New ArrayList

    Public Shared Function getVariance(ByVal numbers As ArrayList) As Double

        Dim mean As Double = getMean(numbers)
        Dim summedVariances As Double
        For Each number As Double In numbers
            summedVariances += Math.Pow(number - mean, 2)
        Next
        ' With a single number this divides by zero.
        Return summedVariances / (numbers.Count - 1) '// divide by n-1 to be unbiased
    End Function

    Public Shared Function getVariance(ByVal dt As DataTable, ByVal startIndex As Integer, ByVal endIndex As Integer, ByVal value As String)

        Dim mean As Double = getMean(dt, startIndex, endIndex, value)
        Dim summedVariances As Double
        Dim n As Integer = 0
        For i As Integer = startIndex To endIndex
            If Not IsDBNull(dt.Rows(i)(value)) Then

                summedVariances += (dt.Rows(i)(value) - mean) ^ 2
                n = n + 1
            End If

        Next
        ' Unlike the ArrayList overload, this divides by n, and a range with no non-null cells
        ' gives NaN.
        Return summedVariances / n
    End Function

    Public Shared Function getStDev(ByVal numbers As ArrayList) As Double

        Return Math.Sqrt(getVariance(numbers))

    End Function


    Public Shared Function getStDev(ByVal dt As DataTable, ByVal startIndex As Integer, ByVal endIndex As Integer, ByVal value As String)

        Return Math.Sqrt(getVariance(dt, startIndex, endIndex, value))

    End Function

    Public Shared Function getStDev(ByVal dt As DataTable, ByVal corr As covarianceStructure)

        Dim returns As DataTable = Nothing
        CountReturnTransitions(dt, returns, corr, 0, 0)
        ' Row 0 is skipped and the "ret" column is read.
        Return Math.Sqrt(getVariance(dt, 1, dt.Rows.Count - 1, "ret"))

    End Function



    Public Shared Function getMean(ByVal numbers As ArrayList) As Double

        Dim total As Double
        For Each number As Double In numbers
            total += number

        Next
        Return total / numbers.Count

    End Function

    Public Shared Function getMean(ByVal dt As DataTable, ByVal startIndex As Integer, ByVal endIndex As Integer, ByVal value As String)

        ' CountReturnTransitions runs only when the table has neither a "return" nor a "ret"
        ' column.
        If Not dt.Columns.Contains("return") AndAlso Not dt.Columns.Contains("ret") Then
            Dim corr As New covarianceStructure
            corr.variable1 = "return"
            corr.variable2 = "return"
            corr.startIndex1 = 0
            corr.startIndex2 = 0
            CountReturnTransitions(dt, Nothing, corr, 0, 0)
        End If
        Dim total As Double
        Dim n As Integer = 0
        For i As Integer = startIndex To endIndex
            If Not IsDBNull(dt.Rows(i)(value)) Then
                total += dt.Rows(i)(value)
                n = n + 1
            End If


        Next
        Return total / n

    End Function


    Public Shared Sub getSemideviation(ByVal dt As DataTable, ByVal benchmarkDt As DataTable, ByRef corr As covarianceStructure)

        Dim startIndex1 As Integer = 0
        Dim startIndex2 As Integer = 0
        Dim counter As Integer = 0
        Dim counter2 As Integer = 0
        ' Without a benchmark, both start indices stay 0.
        If Not benchmarkDt Is Nothing Then
            AlignRows(dt, benchmarkDt, startIndex1, startIndex2, corr)
        End If

        CountReturnTransitions(dt, benchmarkDt, corr, counter, counter2)
        ComputeCovarianceSums(dt, benchmarkDt, corr, startIndex1, startIndex2, counter, counter2)


    End Sub


    Public Shared Function getNormDist(ByVal x As Double) As Double

        ' The tiny offset keeps the digits after the decimal point that the substring below reads,
        ' so 2 becomes "2.0000000000001" and gives index 2000.
        x = x + 0.0000000000001
        If x > 4.3 Then x = 4.299999999
        If x < -4.3 Then x = -4.29999999
        Dim z As Integer
        ' The index is the first four digits of |x| with the point removed, so 1.2345 becomes
        ' "12345" and then 1234.
        If x < 0.001 And x > -0.001 Then z = 0 Else z = Math.Abs(x).ToString(Globalization.CultureInfo.InvariantCulture).Replace(".", String.Empty).Replace("-", String.Empty).Substring(0, 4)
        Dim p As Double = NormTable.Item(z)
        ' Negative inputs reuse the positive entry, mirrored as 1 - p.
        If x < 0 Then p = 1 - p
        Return p


    End Function

End Class
