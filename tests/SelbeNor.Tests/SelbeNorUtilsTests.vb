Imports SelbeNorUtils

Public Class StatsTests
    <Fact>
    Public Sub MeanVarianceAndStDevOfAList()
        Dim numbers As New ArrayList From {2.0, 4.0, 4.0, 4.0, 5.0, 5.0, 7.0, 9.0}
        ' The eight values sum to 40, and 40 / 8 = 5.
        Assert.Equal(5.0, Stats.getMean(numbers))
        ' The list version divides by n - 1.
        Assert.Equal(32.0 / 7, Stats.getVariance(numbers), 10)
        ' The square root of the same n - 1 variance.
        Assert.Equal(Math.Sqrt(32.0 / 7), Stats.getStDev(numbers), 10)
    End Sub

    <Fact>
    Public Sub MeanVarianceAndStDevOfATableColumnSkipNulls()
        Dim dt As New DataTable
        dt.Columns.Add("return", GetType(Double))
        For Each v As Object In New Object() {1.0, 3.0, DBNull.Value, 5.0, 100.0}
            dt.Rows.Add(v)
        Next
        ' Rows 0 to 3; the null row is not counted, and the table version divides by n.
        Assert.Equal(3.0, Stats.getMean(dt, 0, 3, "return"))
        ' Squared deviations 4, 0 and 4 sum to 8, divided by the three non-null rows.
        Assert.Equal(8.0 / 3, Stats.getVariance(dt, 0, 3, "return"), 10)
        Assert.Equal(Math.Sqrt(8.0 / 3), Stats.getStDev(dt, 0, 3, "return"), 10)
    End Sub

    <Fact>
    Public Sub CovarianceCountsMovesFromTheFirstSharedDate()
        ' The benchmark starts a day earlier; from 2 January both go up, down, up.
        Dim series = Function(first As Integer, values As Double())
                         ' Builds a table of consecutive daily dates starting on day first of
                         ' January, one value per day.
                         Dim dt As New DataTable
                         dt.Columns.Add("date", GetType(Date))
                         dt.Columns.Add("v", GetType(Double))
                         For i = 0 To values.Length - 1 : dt.Rows.Add(New Date(2021, 1, first + i), values(i)) : Next
                         Return dt
                     End Function
        ' Both tables are read on the same column, "v".
        Dim corr As New covarianceStructure With {.variable1 = "v", .variable2 = "v"}
        ' The first table starts on day 2; the second starts on day 1 with an extra 50 that has no
        ' matching day.
        Stats.getCovariance(series(2, {100, 110, 99, 108.9}), series(1, {50, 100, 110, 99, 108.9}), corr)
        ' From the shared start both move up, down, up: one down-down pair at (0, 0), two up-up
        ' pairs at (1, 1), and no mixed pairs.
        Assert.Equal({1, 0, 0, 2}, {corr.matrixSubas(0, 0), corr.matrixSubas(0, 1), corr.matrixSubas(1, 0), corr.matrixSubas(1, 1)})
        ' Matching series give a correlation of 1.
        Assert.Equal(1.0, corr.correlation, 9)
    End Sub
End Class

Public Class SelbeNorUtilsTests
    <Fact>
    Public Sub CountryAndInstrumentNamesById()
        Assert.Equal("Argentina", Hardcodeo.getCountryById(1))
        Assert.Equal("USA", Hardcodeo.getCountryById(7))
        ' Ids outside the table give an empty string, not an exception.
        Assert.Equal(String.Empty, Hardcodeo.getCountryById(99))
        Assert.Equal("Equity", Hardcodeo.getInstrumentById(3))
        Assert.Equal(String.Empty, Hardcodeo.getInstrumentById(0))
    End Sub

    <Fact>
    Public Sub SoundPathsLieInTheSoundsFolder()
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory & "sounds/"
        ' Each sound is the base directory plus "sounds/" and a file name chosen by the SoundType.
        Assert.Equal(dir & "newTrNew.wav", SelbeNorSounds.getSound(SoundType.orderEntered))
        Assert.Equal(dir & "tradeExecuted.wav", SelbeNorSounds.getSound(SoundType.orderExecuted))
        Assert.Equal(dir & "smsReceived.wav", SelbeNorSounds.getSound(SoundType.smsReceived))
    End Sub

    <Fact>
    Public Sub ConvertNumberReadsPercentagesAndDashes()
        ' The % sign is dropped and the number is kept as 12.5, not divided by 100.
        Assert.Equal(12.5, SelbeNorUtils.SelbeNorUtils.convertNumber("12.5%"))
        Assert.Equal(0.0, SelbeNorUtils.SelbeNorUtils.convertNumber("-"))
        ' A dash and an empty string both read as zero.
        Assert.Equal(0.0, SelbeNorUtils.SelbeNorUtils.convertNumber(String.Empty))
    End Sub

    <Fact>
    Public Sub DatesConvertToAndFromTheirTextForms()
        Dim d As New Date(1999, 3, 7)
        Assert.Equal("1999-03-07", SelbeNorUtils.SelbeNorUtils.dateToyyyymmdd(d))
        ' As a number the date is 1999 * 10000 + 3 * 100 + 7 = 19990307.
        Assert.Equal(19990307.0, SelbeNorUtils.SelbeNorUtils.dateYoYYYYMMDDNumber(d))
        Assert.Equal(d, SelbeNorUtils.SelbeNorUtils.getDateFromString("1999-03-07"))
        ' Empty text gives Date.MinValue rather than an exception.
        Assert.Equal(Date.MinValue, SelbeNorUtils.SelbeNorUtils.getDateFromString(String.Empty))
    End Sub

    <Fact>
    Public Sub ForeColorFollowsTheSign()
        Dim label As Object = New Windows.Forms.Label()
        ' The control's ForeColor follows the sign: green when positive, red when negative, black
        ' at zero.
        SelbeNorUtils.SelbeNorUtils.setColorByPositiveOrNegative(2.5, label)
        Assert.Equal(Color.Green, label.ForeColor)
        SelbeNorUtils.SelbeNorUtils.setColorByPositiveOrNegative(-1, label)
        Assert.Equal(Color.Red, label.ForeColor)
        SelbeNorUtils.SelbeNorUtils.setColorByPositiveOrNegative(0, label)
        Assert.Equal(Color.Black, label.ForeColor)
    End Sub

    <Fact>
    Public Sub GroupBySumsEachKey()
        Dim dt As New DataTable
        dt.Columns.Add("sector")
        dt.Columns.Add("value", GetType(Double))
        dt.Rows.Add("energy", 2.0)
        dt.Rows.Add("banks", 1.0)
        dt.Rows.Add("energy", 3.0)
        ' Sums value per sector into one row per key.
        Dim result As DataTable = SelbeNorUtils.SelbeNorUtils.groupBy(dt, "sector", "value")
        Assert.Equal(2, result.Rows.Count)
        ' banks comes first even though energy was added first.
        Assert.Equal("banks", result.Rows(0)("sector"))
        Assert.Equal(1.0, CDbl(result.Rows(0)("value")))
        ' energy sums 2 + 3 = 5.
        Assert.Equal(5.0, CDbl(result.Rows(1)("value")))
    End Sub

    <Fact>
    Public Sub Base100DividesByTheReferenceRow()
        Dim dt As New DataTable
        dt.Columns.Add("fecha")
        dt.Columns.Add("close", GetType(Double))
        dt.Rows.Add("2020-01-02", 60.0)
        dt.Rows.Add("2020-01-01", 50.0)
        ' Without reorder the last row is the reference; with it, the first, and the order flips.
        Dim kept As DataTable = SelbeNorUtils.SelbeNorUtils.getBase100(dt, "fecha", "close")
        ' With 50 in the last row as reference, 60 / 50 * 100 = 120.
        Assert.Equal(120.0, CDbl(kept.Rows(0)("precio")))
        Assert.Equal(100.0, CDbl(kept.Rows(1)("precio")))
        Dim flipped As DataTable = SelbeNorUtils.SelbeNorUtils.getBase100(dt, "fecha", "close", True)
        Assert.Equal("2020-01-01", flipped.Rows(0)("fecha"))
        ' After reordering, the row with 60 is the reference, so 50 / 60 * 100 is about 83.33.
        Assert.Equal(100.0 * 50 / 60, CDbl(flipped.Rows(0)("precio")), 10)
    End Sub
End Class

Public Class CramerTests
    <Fact>
    Public Sub SolvesALinearSystemByDeterminants()
        ' 2x + y = 5, x + 3y = 10  ->  x = 1, y = 3
        Dim m As Double(,) = {{2, 1}, {1, 3}}
        Dim b As Double() = {5, 10}
        ' For a 2 by 2 matrix, 2 * 3 - 1 * 1 = 5.
        Dim det As Double = Cramer.getDeterminante(m)
        Assert.Equal(5.0, det)
        ' Each replacement works on its own copy of m; replacing column 0 with b gives 5 * 3 - 1 *
        ' 10 = 5, and 5 / 5 = 1.
        Assert.Equal(1.0, Cramer.getDeterminante(Cramer.replaceColumn(0, b, m.Clone())) / det, 10)
        ' Replacing column 1 gives 2 * 10 - 5 * 1 = 15, and 15 / 5 = 3.
        Assert.Equal(3.0, Cramer.getDeterminante(Cramer.replaceColumn(1, b, m.Clone())) / det, 10)
        ' Expanding along the first row: 6 * (-14 - 40) - 1 * (28 - 10) + 1 * (32 + 4) = -324 - 18
        ' + 36 = -306.
        Assert.Equal(-306.0, Cramer.getDeterminante(New Double(,) {{6, 1, 1}, {4, -2, 5}, {2, 8, 7}}))
    End Sub
End Class
