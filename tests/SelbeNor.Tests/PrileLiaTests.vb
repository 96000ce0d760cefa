Imports PrileLia

' Pages come from the web stand-in (http_proxy); each test writes its own data into its folder.
Public Class PrileLiaTests
    ' Appends lines to a file under the stand-in's data folder (the header only to a new file).
    Private Shared Sub Put(ByVal path As String, ByVal header As String, ByVal ParamArray lines As String())
        ' The file path is the URL's host followed by its path, so the files written here decide
        ' what each http address returns.
        Dim f As String = IO.Path.Combine(Environment.GetEnvironmentVariable("SELBENOR_WEB_DATA"), path)
        Directory.CreateDirectory(IO.Path.GetDirectoryName(f))
        ' The header goes only into a new file, so later calls append rows under a single header
        ' instead of repeating it.
        If header IsNot Nothing AndAlso Not File.Exists(f) Then File.WriteAllText(f, header & vbLf)
        ' The leading line feed keeps the appended block on its own line even if the file does not
        ' end with one.
        File.AppendAllText(f, vbLf & String.Join(vbLf, lines) & vbLf)
    End Sub

    ' The ten-year cells carry the culture's decimal separator.
    Private Shared Function Cells(ByVal ParamArray v As String()) As String()
        ' With a comma-decimal culture "11.5" becomes "11,5"; "-11.5" keeps its minus sign, since
        ' only the dot is replaced.
        Return v.Select(Function(s) s.Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)).ToArray()
    End Function

    ''' <summary>
    ''' Eleven "0" strings, one per cell of the eleven-value rows; this is what a getter returns
    ''' when its row is not in the file.
    ''' </summary>
    Private Shared ReadOnly Zeros As String() = Enumerable.Repeat("0", 11).ToArray()

    <Fact>
    Public Sub GetWebFileSavesTheBodyAndReportsProgress()
        ' The marker at the end lets the check below confirm that the tail of the body was saved
        ' too.
        Dim body As String = New String("x"c, 3000) & "end"
        Put("files.example/report.txt", Nothing, body)
        Dim dest As String = Path.GetTempFileName()
        Dim utils As New nortavikHttpDataUtils()
        Dim last As Long() = Nothing
        ' The handler keeps only the latest (total, progress) pair, so the check below sees the
        ' final event.
        AddHandler utils.downloadProgress, Sub(total, progress) last = {total, progress}
        ' Nothing means success; a page that does not exist gives an empty string instead, as the
        ' last call shows.
        Assert.Null(utils.getWebFile("http://files.example/report.txt", dest))
        Dim saved As String = File.ReadAllText(dest)
        ' Contains rather than Equal, because Put surrounds the body with line feeds.
        Assert.Contains(body, saved)
        ' In the final event both total and progress equal the length of the saved file.
        Assert.Equal(New Long() {saved.Length, saved.Length}, last)
        Assert.Equal(String.Empty, utils.getWebFile("http://files.example/missing.txt", dest))
        File.Delete(dest)
    End Sub

    <Fact>
    Public Sub MorningstarCurrentValuation()
        Put("quicktake.morningstar.com/TCUR.csv", Nothing,
            "KeyRatios,Dividend Yield %<SUP>2</SUP>,1.5", "KeyRatios,Price/Book <SUP>&nbsp;</SUP>,2.5",
            "KeyRatios,Price/Cash Flow <SUP>&nbsp;</SUP>,9", "KeyRatios,Price/Earnings % <SUP>&nbsp;</SUP>,14",
            "KeyRatios,Price/Sales <SUP>&nbsp;</SUP>,1.25",
            "Valuation,P/E,13", "Valuation,PEG Ratio,1.75", "Valuation,PEG Payback Period,7")
        ' The same key from getKey is passed both to the loader and to every getter that reads
        ' what it loaded.
        Dim key As String = nortavikHttpDataUtils.getKey()
        Dim m As New Morningstar()
        ' Rows are matched on their labels with the <SUP> markup ignored, so "Price/Earnings %"
        ' feeds getPE and the Valuation "P/E" row feeds getForwardPE.
        m.getCurrentValuationData("TCUR", key)
        Assert.Equal(Cells("1.5", "2.5", "9", "14", "1.25"), {m.DivYield(key), m.getPB(key), m.getPCF(key), m.getPE(key), m.getPS(key)})
        Assert.Equal(Cells("13", "1.75", "7"), {m.getForwardPE(key), m.getPEGRatio(key), m.getPEGPayBack(key)})
    End Sub

    <Fact>
    Public Sub MorningstarBalance()
        Put("quicktake.morningstar.com/TBAL.csv", Nothing,
            "Financials,Cash & Short Term Investments<SUP>1</SUP>,1,2,3,4,5,6,7,8,9,10,11.5",
            "Financials,Other  Assets,20,21,22,23,24,25,26,27,28,29,30",
            "Financials,Total Liabilities,50,51,52,53,54,55,56,57,58,59,60",
            "Financials,Total Liabilities & Equity,90,91,92,93,94,95,96,97,98,99,100")
        Dim key As String = nortavikHttpDataUtils.getKey()
        Dim m As New Morningstar()
        m.getBalanceData("TBAL", key)
        ' Each getter returns all eleven cells of its row, in file order, as text.
        Assert.Equal(Cells("1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11.5"), m.getBalanceCashAndEquiv(key))
        ' getBalanceOtherLongTermAssets reads the row labelled "Other  Assets", with its two
        ' spaces.
        Assert.Equal(Cells("20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"), m.getBalanceOtherLongTermAssets(key))
        Assert.Equal(Cells("50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60"), m.getBalanceTotalLiabilities(key))
        Assert.Equal(Cells("90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"), m.getBalanceTotalLiabilitiesEquity(key))
        ' An Inventory row is absent from the file, so the getter returns the eleven zeros rather
        ' than Nothing.
        Assert.Equal(Zeros, m.getBalanceInventory(key))
    End Sub

    <Fact>
    Public Sub MorningstarIncomeStatement()
        ' The SG&A label contains commas inside quotes; it must be read as one CSV field for its
        ' cells to reach getIncomeSGA.
        Put("quicktake.morningstar.com/TINC.csv", Nothing,
            "IncomeStatement,Total Revenue<SUP>1</SUP>,100,110,120,130,140,150,160,170,180,190,200",
            "IncomeStatement,""Selling, General, & Admin Expense"",20,21,22,23,24,25,26,27,28,29,30",
            "IncomeStatement,Net Income,10,11,12,13,14,15,16,17,18,19,20",
            "IncomeStatement,Total Dilution Adjusted EPS,1.1,1.2,1.3,1.4,1.5,1.6,1.7,1.8,1.9,2.1,2.2")
        Dim key As String = nortavikHttpDataUtils.getKey()
        Dim m As New Morningstar()
        m.getIncomeData("TINC", key)
        Assert.Equal(Cells("100", "110", "120", "130", "140", "150", "160", "170", "180", "190", "200"), m.getIncomeRevenue(key))
        Assert.Equal(Cells("20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"), m.getIncomeSGA(key))
        Assert.Equal(Cells("10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"), m.getIncomeNetIncome(key))
        Assert.Equal(Cells("1.1", "1.2", "1.3", "1.4", "1.5", "1.6", "1.7", "1.8", "1.9", "2.1", "2.2"), m.getIncomeDilutedEPS(key))
        ' No R&D row was written, so zeros come back, as for the balance sheet.
        Assert.Equal(Zeros, m.getIncomeRD(key))
    End Sub

    <Fact>
    Public Sub MorningstarCashFlow()
        ' The "Other" rows are told apart by the heading before them.
        Put("quicktake.morningstar.com/TCFL.csv", Nothing,
            "CashFlow,Net Income,10,11,12,13,14,15,16,17,18,19,20",
            "CashFlow,Other Non-Cash Adjustments", "CashFlow,Other,1,2,3,4,5,6,7,8,9,10,11",
            "CashFlow,Other Investing Activities", "CashFlow,Other,-1,-2,-3,-4,-5,-6,-7,-8,-9,-10,-11.5",
            "CashFlow,Net Change in Cash,5,6,7,8,9,10,11,12,13,14,15")
        Dim key As String = nortavikHttpDataUtils.getKey()
        Dim m As New Morningstar()
        m.getCashFlowData("TCFL", key)
        Assert.Equal(Cells("10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"), m.getCashFlowNetIncome(key))
        ' The "Other" row after "Other Non-Cash Adjustments" goes to getCashFlowOtherFin, and the
        ' one after "Other Investing Activities" to getCashFlowOtherInv.
        Assert.Equal(Cells("1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11"), m.getCashFlowOtherFin(key))
        Assert.Equal(Cells("-1", "-2", "-3", "-4", "-5", "-6", "-7", "-8", "-9", "-10", "-11.5"), m.getCashFlowOtherInv(key))
        ' No "Other" row follows an operating heading, and this getter returns Nothing, whereas
        ' the absent balance and income rows gave zeros.
        Assert.Null(m.getCashFlowOtherOper(key))
        Assert.Equal(Cells("5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"), m.getCashFlowChangeInCash(key))
    End Sub

    <Fact>
    Public Sub MorningstarTenYearValuationReadsEachRatioFromItsOwnRow()
        Put("quicktake.morningstar.com/TTEN.csv", Nothing,
            "Valuations10yr,Price/Book<SUP>0</SUP>,2.0,2.1,2.2,2.3,2.4,2.5,2.6,2.7,2.8,2.9,3.0",
            "Valuations10yr,Price/Cash Flow<SUP>0</SUP>,8,9,10,11,12,13,14,15,16,17,18",
            "Valuations10yr,Price/Earnings<SUP>0</SUP>,20,21,22,23,24,25,26,27,28,29,30.5",
            "Valuations10yr,Price/Sales<SUP>0</SUP>,1.1,1.2,1.3,1.4,1.5,1.6,1.7,1.8,1.9,2.1,2.2")
        Dim key As String = nortavikHttpDataUtils.getKey()
        Dim m As New Morningstar()
        m.getValuationTenYearsData("TTEN", key)
        ' "2.0" comes back as "2.0", not "2", so cells are kept as the file's text and not
        ' reformatted as numbers.
        Assert.Equal(Cells("2.0", "2.1", "2.2", "2.3", "2.4", "2.5", "2.6", "2.7", "2.8", "2.9", "3.0"), m.getValuationTenPB(key))
        Assert.Equal(Cells("8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18"), m.getValuationTenPCF(key))
        Assert.Equal(Cells("20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30.5"), m.getValuationTenPE(key))
        Assert.Equal(Cells("1.1", "1.2", "1.3", "1.4", "1.5", "1.6", "1.7", "1.8", "1.9", "2.1", "2.2"), m.getValuationTenPS(key))
    End Sub

    <Fact>
    Public Sub BloombergRatesAndFuturesBoards()
        ' The boards are CSV files with a header row naming ticker, price, change and date.
        Put("www.bloomberg.com/markets/rates.csv", "ticker,price,change,date", "TST5Y,3.85,-0.04,2026-12-11")
        Put("www.bloomberg.com/markets/futures.csv", "ticker,price,change,date", "TSTF1,71.5,0.25,2026-12-11")
        Dim key As String = nortavikHttpDataUtils.getKey()
        Dim b As New Bloomberg()
        b.getDataRates(key)
        ' Each getter looks up the loaded row by ticker and returns the raw cell text.
        Assert.Equal({"3.85", "-0.04", "2026-12-11"}, {b.getPrice("TST5Y", key), b.getChange("TST5Y", key), b.getDate("TST5Y", key)})
        ' getRates exposes the loaded board as a DataTable with a "ticker" column.
        Assert.Contains(b.getRates(key).Rows.Cast(Of DataRow)(), Function(r) r("ticker") = "TST5Y")
        b.getDataFutures(key)
        Assert.Equal({"71.5", "0.25"}, {b.getPrice("TSTF1", key), b.getChange("TSTF1", key)})
        ' Loading the futures board replaces the rates board, so a rates ticker now gives Nothing.
        Assert.Null(b.getPrice("TST5Y", key))
    End Sub

    <Fact>
    Public Sub AmbitoRatesAndCountryRiskBoards()
        Put("www.ambito.com/mercados/tasas.csv", "ticker,price,change", "TSTTASA,31.75,0.5")
        Put("www.ambito.com/mercados/riesgo-pais.csv", "ticker,price,change", "TSTRIESGO,705,-7")
        Dim key As String = nortavikHttpDataUtils.getKey()
        Dim a As New ambito()
        a.getDataRates(key)
        ' The ambito boards have no date column; the price and change getters work as for
        ' Bloomberg.
        Assert.Equal({"31.75", "0.5"}, {a.getPrice("TSTTASA", key), a.getChange("TSTTASA", key)})
        a.getDataRiesgoPais(key)
        Assert.Equal({"705", "-7"}, {a.getPrice("TSTRIESGO", key), a.getChange("TSTRIESGO", key)})
    End Sub

    <Fact>
    Public Sub AWrongKeyThrowsBeforeAnyDownload()
        ' "True" is what the gateway passes.
        Assert.ThrowsAny(Of Exception)(Sub() Call New Bloomberg().getDataRates("True"))
        ' The key is checked before any page is fetched, for each source and each loader.
        Assert.ThrowsAny(Of Exception)(Sub() Call New ambito().getDataRiesgoPais("True"))
        ' Morningstar fails on the key even though a ticker whose file exists is given.
        Assert.ThrowsAny(Of Exception)(Sub() Call New Morningstar().getValuationTenYearsData("TTEN", "True"))
    End Sub
End Class
