''' <summary>
''' Fetches web pages for a ticker, a currency pair or a fixed yield-curve address and pulls single
''' values or tables out of the raw text by searching for fixed labels, offsets and delimiters. Most
''' areas work in two steps: a fetch method (getData, getBalanceData, getDataProfile,
''' getAnalystData, getDataOptions, getYieldCurveData, getHistoricReturns, getNewsData, getFXData)
''' stores the page in its own field, and the matching getters parse that stored text, so each fetch
''' must come before its getters and a later fetch replaces what they read. getIndexesData is the
''' exception: it fetches and parses in one call. Most members first compare the key argument with
''' nortavikHttpDataUtils.getKey() and throw on a mismatch. The price, balance, profile and analyst
''' getters catch failures and return 0, "0" or String.Empty, while the yield curve, options,
''' returns, news, index and FX parsing lets exceptions reach the caller, apart from the options
''' expiry date.
''' </summary>
Public Class YahooDataSource
    Implements nortavikHttpAnalystOpinion
    Implements nortavikHttpBalance
    Implements nortavikHttpData
    Implements IFxData
    Implements NortavikHttpIndexes
    Implements NortavikHttpNews
    Implements NortavikHttpOptions
    Implements nortavikHttpProfile
    Implements NortavikHttpReturns
    Implements NortavikHttpYieldCurve
    Implements IDisposable

    '======================
    'NortavikHttpDataObject
    '----------------------
    Public data As String
    ''' <summary>
    ''' Page text stored by getBalanceData and read by the four balance getters; it stays Nothing
    ''' until that fetch runs.
    ''' </summary>
    Dim datab As String
    ''' <summary>
    ''' Page text stored by getDataProfile for getEmployees, getIndustry, getName and getSector.
    ''' </summary>
    Dim datap As String
    ''' <summary>
    ''' Page text stored by getAnalystData for the five target and recommendation getters.
    ''' </summary>
    Dim dataa As String
    ''' <summary>
    ''' Page text stored by getDataOptions and parsed row by row by getOptions.
    ''' </summary>
    Public optionsData As String
    ''' <summary>
    ''' Page stored by getYieldCurveData; the six maturity getters read it without any error
    ''' handling, so they need that fetch to have run first.
    ''' </summary>
    Dim datayc As String
    ''' <summary>
    ''' getData writes this field and getPrice reads it; getDataOptions keeps its own ticker in
    ''' _optionsTicker for getOptions.
    ''' </summary>
    Public _tick As String
    ''' <summary>
    ''' Kept apart from _tick, so an options fetch for one ticker does not change the ticker
    ''' getPrice builds its label from.
    ''' </summary>
    Dim _optionsTicker As String
    ''' <summary>
    ''' Stored by getHistoricReturns; getReturns strips a fixed string from it in place, so after
    ''' that call the field no longer holds the raw download.
    ''' </summary>
    Public historicReturnsData As String
    ''' <summary>
    ''' Stored by getNewsData, then overwritten by getNews: first narrowed to one section and then
    ''' cut down item by item, so a second getNews call after one fetch sees less text.
    ''' </summary>
    Public newsData As String
    ''' <summary>
    ''' Used only inside getIndexesData, which clears it and reloads it for each page it requests.
    ''' </summary>
    Public indexesData As String
    ''' <summary>
    ''' Page stored by getFXData and read by the FX getters together with _FXticker.
    ''' </summary>
    Public fxData As String
    ''' <summary>
    ''' Lowercased copy of the pair given to getFXData, inserted into the labels the FX getters
    ''' search for.
    ''' </summary>
    Dim _FXticker As String
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ''' <summary>
    ''' Fetches the quote page for ticker into data and records the ticker in _tick; every getter in
    ''' the price region parses this one stored page, so calling getData again moves all of them to
    ''' the new ticker at once.
    ''' </summary>
    Public Sub getData(ticker As String, key As String) Implements nortavikHttpData.getData
        ' This key check recurs at the top of most public members; a mismatch throws before any
        ' request or parsing is done.
        If key <> nortavikHttpDataUtils.getKey() Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))
        End If
        ' getFXData builds its URL from this same prefix, adding a fixed suffix after the pair;
        ' the ticker is appended as given.
        Dim url As String = EncodedStrings.DecodeString(1589973263) & ticker
        data = nortavikHttpDataUtils.getWeb(url)
        _tick = ticker
    End Sub

#Region "price"
    ''' <summary>
    ''' Reads the second of two numbers found after the same label and 43-character offset that
    ''' get52wMin uses, so both methods must keep that label and offset in step.
    ''' </summary>
    Public Function get52wMax(key As String) As Double Implements nortavikHttpData.get52wMax
        If key <> nortavikHttpDataUtils.getKey() Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))
        End If
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            k = nortavikHttpDataUtils.getPosLabel(data, EncodedStrings.DecodeString(1589973283), 1)
            j = k + 43
            ' InStr returns the 1-based position of the separating delimiter; adding 2 makes the
            ' 0-based Substring start three characters after it, skipping the delimiter's first
            ' character and the two after it: a delimiter at 1070 gives j = 1072 and reading
            ' starts at character 1073.
            j = InStr(j, data, EncodedStrings.DecodeString(1589973297)) + 2
            i = InStr(j, data, EncodedStrings.DecodeString(1589983689))
            ' Substring is 0-based and InStr 1-based, so Substring(j, i - j - 1) covers 1-based
            ' characters j + 1 to i - 1, ending just before the delimiter at i; j = 1072 and i =
            ' 1080 give Substring(1072, 7), characters 1073 to 1079. The fixed string is swapped
            ' for the current culture's decimal separator because assigning a String to this
            ' Double function converts it in the current culture.
            get52wMax = data.Substring(j, i - j - 1).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Catch
            ' Any failure ends here with 0: a missing delimiter makes InStr return 0 and the
            ' Substring length negative, data being Nothing makes Substring throw, and text that
            ' is not a number fails the conversion. A real value of 0 cannot be told apart from
            ' these cases.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads the first of the two numbers get52wMax reads, from the same start up to the delimiter
    ''' that separates them.
    ''' </summary>
    Public Function get52wMin(key As String) As Double Implements nortavikHttpData.get52wMin
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            k = nortavikHttpDataUtils.getPosLabel(data, EncodedStrings.DecodeString(1589973283), 1)
            j = k + 43
            ' Here i is the separating delimiter itself rather than the closing delimiter the
            ' other getters stop at.
            i = InStr(j, data, EncodedStrings.DecodeString(1589973297))
            get52wMin = data.Substring(j, i - j - 1).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same slice pattern with its own label and a 57-character offset: the value runs from there
    ''' to the next closing delimiter and is converted through the current culture, with 0 on any
    ''' failure.
    ''' </summary>
    Public Function getPE(key As String) As Double Implements nortavikHttpData.getPE
        If key <> nortavikHttpDataUtils.getKey() Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))
        End If
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            k = nortavikHttpDataUtils.getPosLabel(data, EncodedStrings.DecodeString(1589973199), 1)
            j = k + 57
            i = InStr(j, data, EncodedStrings.DecodeString(1589983689))
            getPE = data.Substring(j, i - j - 1).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Catch
            Return 0
        End Try
    End Function

    Public Function getPrice(key As String) As Double Implements nortavikHttpData.getPrice
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' The whole stored page is written to the log at Info level on every call, before any
        ' parsing.
        Dim log As log4net.ILog = log4net.LogManager.GetLogger(EncodedStrings.DecodeString(1589973231))
        log.Info(data)
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            k = nortavikHttpDataUtils.getPosLabel(data, EncodedStrings.DecodeString(1589973244), 1)
            ' The offset from the label is 51 here and the slice ends at a different delimiter
            ' from the one most other price getters use.
            j = k + 51
            i = InStr(j, data, EncodedStrings.DecodeString(1589985171))
            ' The slice is lowercased and handed to getValue with a label made of fixed text
            ' around _tick, lowercased by LCase, so the label's case matches the lowercased slice
            ' whatever case the ticker was typed in. _tick comes from the last getData call.
            getPrice = nortavikHttpDataUtils.getValue(data.Substring(j, i - j - 1).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator).ToLower(), LCase(EncodedStrings.DecodeString(1589973122) + _tick + EncodedStrings.DecodeString(1589981202)), 0, EncodedStrings.DecodeString(1589982481), False)
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as getPE with a 37-character offset from its label; 0 on any failure.
    ''' </summary>
    Public Function getOpen(key As String) As Double Implements nortavikHttpData.getOpen
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            k = nortavikHttpDataUtils.getPosLabel(data, EncodedStrings.DecodeString(1589973163), 1)
            j = k + 37
            i = InStr(j, data, EncodedStrings.DecodeString(1589983689))
            getOpen = data.Substring(j, i - j - 1).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same pattern with its own label and a 43-character offset; 0 on any failure.
    ''' </summary>
    Public Function getPrevClose(key As String) As Double Implements nortavikHttpData.getPrevClose
        If key <> nortavikHttpDataUtils.getKey() Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))
        End If
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            k = nortavikHttpDataUtils.getPosLabel(data, EncodedStrings.DecodeString(1589973159), 1)
            j = k + 43
            i = InStr(j, data, EncodedStrings.DecodeString(1589983689))
            getPrevClose = data.Substring(j, i - j - 1).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads the change value without a fixed offset and may put a fixed string in front of it,
    ''' depending on whether a marker appears near the label.
    ''' </summary>
    Public Function getChange(key As String) As Double Implements nortavikHttpData.getChange
        If key <> nortavikHttpDataUtils.getKey() Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))
        End If
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim markerPos As Integer
            k = nortavikHttpDataUtils.getPosLabel(data, EncodedStrings.DecodeString(1589973173), 1)
            ' Looks for the marker in the 300 characters that follow the label; Substring(k, 300)
            ' throws when fewer than 300 remain, and the Catch turns that into 0.
            markerPos = InStr(1, data.Substring(k, 300), EncodedStrings.DecodeString(1589973063))
            ' j is the first occurrence of one delimiter from position k on and i the next
            ' occurrence of another delimiter after j.
            j = InStr(k, data, EncodedStrings.DecodeString(1589983497))
            i = InStr(j, data, EncodedStrings.DecodeString(1589983489))
            ' Length i - j - 2 stops one character earlier than the other getters: j = 500 and i =
            ' 510 give Substring(500, 8), characters 501 to 508. IIf evaluates both branches,
            ' which does nothing here since both are plain strings.
            getChange = IIf(markerPos > 0, EncodedStrings.DecodeString(1589985141), String.Empty) & data.Substring(j, i - j - 2).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Mirror of get52wMax for its own label with a 44-character offset: the second number,
    ''' starting three characters after the separating delimiter.
    ''' </summary>
    Public Function getDayRangeMax(key As String) As Double Implements nortavikHttpData.getDayRangeMax
        If key <> nortavikHttpDataUtils.getKey() Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))
        End If
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            k = nortavikHttpDataUtils.getPosLabel(data, EncodedStrings.DecodeString(1589973076), 1)
            j = k + 44
            j = InStr(j, data, EncodedStrings.DecodeString(1589973297)) + 2
            i = InStr(j, data, EncodedStrings.DecodeString(1589983689))
            getDayRangeMax = data.Substring(j, i - j - 1).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' First number of the span getDayRangeMax reads, ending just before the separating delimiter;
    ''' both methods must keep the same label and offset.
    ''' </summary>
    Public Function getDayRangeMin(key As String) As Double Implements nortavikHttpData.getDayRangeMin
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            k = nortavikHttpDataUtils.getPosLabel(data, EncodedStrings.DecodeString(1589973076), 1)
            j = k + 44
            i = InStr(j, data, EncodedStrings.DecodeString(1589973297))
            getDayRangeMin = data.Substring(j, i - j - 1).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)

        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Takes the slice after its label at a 39-character offset, removes every occurrence of one
    ''' fixed string, then keeps only the text between two markers inside that cleaned slice.
    ''' </summary>
    Public Function getVolume(key As String) As Double Implements nortavikHttpData.getVolume
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim l As Integer
            Dim s As String
            k = nortavikHttpDataUtils.getPosLabel(data, EncodedStrings.DecodeString(1589973115), 1)
            j = k + 39
            i = InStr(j, data, EncodedStrings.DecodeString(1589983689))
            s = data.Substring(j, i - j - 1).Replace(EncodedStrings.DecodeString(1589977149), String.Empty)
            l = InStr(s, EncodedStrings.DecodeString(1589981638))
            j = InStr(s, EncodedStrings.DecodeString(1589973109))
            ' l and j are 1-based within s, so s.Substring(l, j - l - 1) runs from the character
            ' after l to just before j: l = 3 and j = 10 give Substring(3, 6), characters 4 to 9.
            ' A missing second marker makes the length negative and returns 0; a missing first
            ' marker leaves l at 0, so the text starts at the beginning of s.
            getVolume = s.Substring(l, j - l - 1)
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Label plus a 60-character offset up to the closing delimiter, with one fixed string removed;
    ''' unlike the price getters, no decimal separator is swapped before the conversion to Double.
    ''' </summary>
    Public Function getVolumeAverage(key As String) As Double Implements nortavikHttpData.getVolumeAverage
        If key <> nortavikHttpDataUtils.getKey() Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))
        End If
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            k = nortavikHttpDataUtils.getPosLabel(data, EncodedStrings.DecodeString(1589972994), 1)
            j = k + 60
            i = InStr(j, data, EncodedStrings.DecodeString(1589983689))

            getVolumeAverage = data.Substring(j, i - j - 1).Replace(EncodedStrings.DecodeString(1589977149), String.Empty)
        Catch
            Return 0
        End Try
    End Function


#End Region

#Region "balance"
    '======================
    'NortavikHttpBalance
    '----------------------
    Public Sub getBalanceData(ticker As String, key As String) Implements nortavikHttpBalance.getBalanceData
        ' Stores the balance page in datab, replacing any earlier one; the four getters below read
        ' only that field.
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Dim url As String = EncodedStrings.DecodeString(1589973025) & ticker
        datab = nortavikHttpDataUtils.getWeb(url)
    End Sub

    Public Function getCurrentAssets(key As String) As Double Implements nortavikHttpBalance.getCurrentAssets
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            ' The text getValue returns for this label has a fixed string removed and is then
            ' converted by CDbl in the current culture; an empty or unconvertible result throws
            ' and becomes 0.
            Return CDbl(nortavikHttpDataUtils.getValue(datab, EncodedStrings.DecodeString(1589973976), 0, EncodedStrings.DecodeString(1589973889), False).Replace(EncodedStrings.DecodeString(1589977149), String.Empty))
        Catch
            Return 0
        End Try
    End Function

    Public Function getCurrentLiabilities(key As String) As Double Implements nortavikHttpBalance.getCurrentLiabilities
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            ' Same steps as getCurrentAssets with a different label.
            Return CDbl(nortavikHttpDataUtils.getValue(datab, EncodedStrings.DecodeString(1589973908), 0, EncodedStrings.DecodeString(1589973889), False).Replace(EncodedStrings.DecodeString(1589977149), String.Empty))
        Catch
            Return 0
        End Try
    End Function

    Public Function getTotalAssets(key As String) As Double Implements nortavikHttpBalance.getTotalAssets
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            ' Same steps with the total assets label; 0 when nothing convertible is found.
            Return CDbl(nortavikHttpDataUtils.getValue(datab, EncodedStrings.DecodeString(1589973846), 0, EncodedStrings.DecodeString(1589973889), False).Replace(EncodedStrings.DecodeString(1589977149), String.Empty))
        Catch
            Return 0
        End Try
    End Function

    Public Function getTotalLiabilities(key As String) As Double Implements nortavikHttpBalance.getTotalLiabilities
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            ' Same steps with the total liabilities label; 0 when nothing convertible is found.
            Return CDbl(nortavikHttpDataUtils.getValue(datab, EncodedStrings.DecodeString(1589973767), 0, EncodedStrings.DecodeString(1589973889), False).Replace(EncodedStrings.DecodeString(1589977149), String.Empty))
        Catch
            Return 0
        End Try
    End Function
#End Region

#Region "profile"
    '======================
    'NortavikProfile
    '----------------------
    Public Sub getDataProfile(ticker As String, key As String) Implements nortavikHttpProfile.getDataProfile
        ' Stores the profile page in datap for the four profile getters.
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Dim url As String = EncodedStrings.DecodeString(1589973705) & ticker
        datap = nortavikHttpDataUtils.getWeb(url)
    End Sub

    Public Function getEmployees(key As String) As Integer Implements nortavikHttpProfile.getEmployees
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            ' CInt converts after a fixed string is removed; it rounds a fractional value to the
            ' nearest integer, ties to even, and fails on empty text, which gives 0.
            getEmployees = CInt(nortavikHttpDataUtils.getValue(datap, EncodedStrings.DecodeString(1589973728), 0, EncodedStrings.DecodeString(1589983689), False).Replace(EncodedStrings.DecodeString(1589977149), String.Empty))
        Catch ex As Exception
            getEmployees = 0
        End Try
    End Function
    Public Function getIndustry(key As String) As String Implements nortavikHttpProfile.getIndustry
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            ' The start offset passed to getValue is derived from the label's length, Len(label) -
            ' 1 + 11, so a 20-character label gives 30; the offset follows the label text
            ' automatically if the label changes.
            getIndustry = nortavikHttpDataUtils.getValue(datap, EncodedStrings.DecodeString(1589973676), Len(EncodedStrings.DecodeString(1589973676)) - 1 + 11, EncodedStrings.DecodeString(1589982759), True)
        Catch ex As Exception
            getIndustry = String.Empty
        End Try
    End Function

    Public Function getName(key As String) As String Implements nortavikHttpProfile.getName
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            ' Name, sector and industry return String.Empty on any failure rather than throwing.
            getName = nortavikHttpDataUtils.getValue(datap, EncodedStrings.DecodeString(1589973575), 0, EncodedStrings.DecodeString(1589985171), True)
        Catch ex As Exception
            getName = String.Empty
        End Try
    End Function

    Public Function getSector(key As String) As String Implements nortavikHttpProfile.getSector
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            ' Same call shape as getName with its own label and end marker.
            getSector = nortavikHttpDataUtils.getValue(datap, EncodedStrings.DecodeString(1589973621), 0, EncodedStrings.DecodeString(1589982759), True)
        Catch ex As Exception
            getSector = String.Empty
        End Try
    End Function
#End Region

#Region "analysts"
    '======================
    'NortavikHttpAnalyst
    '----------------------
    Public Sub getAnalystData(ticker As String, key As String) Implements nortavikHttpAnalystOpinion.getAnalystData
        ' Stores the analyst page in dataa for the five getters below.
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Dim url As String = EncodedStrings.DecodeString(1589973534) & ticker
        dataa = nortavikHttpDataUtils.getWeb(url)
    End Sub

    Public Function getHighTarget(key As String) As String Implements nortavikHttpAnalystOpinion.getHighTarget
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            ' An empty result is replaced by a fixed fallback string, so this getter never returns
            ' String.Empty; on an exception the Integer 0 is converted implicitly and the caller
            ' gets the text "0".
            Dim s As String = nortavikHttpDataUtils.getValue(dataa, EncodedStrings.DecodeString(1589973553), 0, EncodedStrings.DecodeString(1589983689), False)
            If s = String.Empty Then s = EncodedStrings.DecodeString(1589974501)
            getHighTarget = s
        Catch ex As Exception
            getHighTarget = 0
        End Try
    End Function

    Public Function getLowTarget(key As String) As String Implements nortavikHttpAnalystOpinion.getLowTarget
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            ' Same steps as getHighTarget with its own label, including the fixed fallback for an
            ' empty result.
            Dim s As String = nortavikHttpDataUtils.getValue(dataa, EncodedStrings.DecodeString(1589974525), 0, EncodedStrings.DecodeString(1589983689), False)
            If s = String.Empty Then s = EncodedStrings.DecodeString(1589974501)
            getLowTarget = s
        Catch ex As Exception
            getLowTarget = 0
        End Try
    End Function

    Public Function getMeanRecommendation(key As String) As String Implements nortavikHttpAnalystOpinion.getMeanRecommendation
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            ' Same steps with its own label; the recommendation comes back as text, never parsed.
            Dim s As String = nortavikHttpDataUtils.getValue(dataa, EncodedStrings.DecodeString(1589974432), 0, EncodedStrings.DecodeString(1589983689), False)
            If s = String.Empty Then s = EncodedStrings.DecodeString(1589974501)
            getMeanRecommendation = s
        Catch ex As Exception
            getMeanRecommendation = 0
        End Try


    End Function

    Public Function getMeanTarget(key As String) As String Implements nortavikHttpAnalystOpinion.getMeanTarget
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            ' Same steps with its own label and the same fallback and "0" cases.
            Dim s As String = nortavikHttpDataUtils.getValue(dataa, EncodedStrings.DecodeString(1589974392), 0, EncodedStrings.DecodeString(1589983689), False)
            If s = String.Empty Then s = EncodedStrings.DecodeString(1589974501)
            getMeanTarget = s
        Catch ex As Exception
            getMeanTarget = 0
        End Try
    End Function

    Public Function getMedianTarget(key As String) As String Implements nortavikHttpAnalystOpinion.getMedianTarget
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Try
            ' Same steps with its own label and the same fallback and "0" cases.
            Dim s As String = nortavikHttpDataUtils.getValue(dataa, EncodedStrings.DecodeString(1589974316), 0, EncodedStrings.DecodeString(1589983689), False)
            If s = String.Empty Then s = EncodedStrings.DecodeString(1589974501)
            getMedianTarget = s
        Catch ex As Exception
            getMedianTarget = 0
        End Try
    End Function

#End Region

#Region "options"
    '======================
    'NortavikHttpOptions
    '----------------------
    Public Sub getDataOptions(ticker As String, key As String) Implements NortavikHttpOptions.getDataOptions
        ' Stores the options page and its ticker together; getOptions cannot run without this call
        ' because it uppercases _optionsTicker to build its row label.
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Dim url As String = EncodedStrings.DecodeString(1589974230) & ticker
        optionsData = nortavikHttpDataUtils.getWeb(url)
        _optionsTicker = ticker
    End Sub

    ''' <summary>
    ''' Builds a DataSet with one table holding one row per option found in optionsData, tagged with
    ''' the days to expiry and with its group by position, optionally dropping rows that lack either
    ''' of two values.
    ''' </summary>
    Public Function getOptions(filterBidAsk As Boolean, key As String) As Data.DataSet Implements NortavikHttpOptions.getOptions
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Dim memu As String
        Dim meib As String
        Dim meia As String
        Dim memc As String
        Dim memt As String
        Dim r As Data.DataRow
        Dim w As DateTime
        Dim m As Integer
        Dim N1 As Integer
        Dim N2 As Integer
        Dim dc As Data.DataColumn
        Dim li As String
        Dim ds As Data.DataSet
        Dim dt As Data.DataTable
        Try
            Dim sd As String = nortavikHttpDataUtils.getValue(optionsData, EncodedStrings.DecodeString(1589974153), 0, EncodedStrings.DecodeString(1589983689), True)
            ' w = sd converts the text to a Date in the current culture; if getValue fails or the
            ' text is not a date, w falls back to today, which makes every row's day count 0.
            w = sd
        Catch ex As Exception
            w = Date.Now
        End Try

        ' n is the start of the chain section. The first row label, built from the uppercased
        ' _optionsTicker, is searched from there, and N2 marks where the second group of rows
        ' begins.
        Dim n As Object = nortavikHttpDataUtils.getPosLabel(optionsData, EncodedStrings.DecodeString(1589974177), 1)

        N1 = nortavikHttpDataUtils.getPosLabel(optionsData, EncodedStrings.DecodeString(1589974192) & _optionsTicker.ToUpper & EncodedStrings.DecodeString(1589974104), n)
        N2 = nortavikHttpDataUtils.getPosLabel(optionsData, EncodedStrings.DecodeString(1589974122), 1)

        memu = String.Empty
        meia = String.Empty
        meib = String.Empty
        memc = String.Empty
        ' The table gets 17 columns, but the loop fills six of them and leaves the rest DBNull;
        ' one column has a Caption different from its name, so code looking columns up must use
        ' the name.
        ds = New Data.DataSet
        dt = New Data.DataTable
        dt.Columns.Add(EncodedStrings.DecodeString(1589981262))
        dt.Columns.Add(EncodedStrings.DecodeString(1589983007))
        dt.Columns.Add(EncodedStrings.DecodeString(1589983016))
        dt.Columns.Add(EncodedStrings.DecodeString(1589983014))
        dt.Columns.Add(EncodedStrings.DecodeString(1589983036))
        dt.Columns.Add(EncodedStrings.DecodeString(1589982923))
        dc = New Data.DataColumn(EncodedStrings.DecodeString(1589982918))
        dc.Caption = EncodedStrings.DecodeString(1589982958)
        dt.Columns.Add(dc)
        dt.Columns.Add(EncodedStrings.DecodeString(1589982948))
        dt.Columns.Add(EncodedStrings.DecodeString(1589984313))
        dt.Columns.Add(EncodedStrings.DecodeString(1589982963))
        dt.Columns.Add(EncodedStrings.DecodeString(1589982863))
        dt.Columns.Add(EncodedStrings.DecodeString(1589982875))
        dt.Columns.Add(EncodedStrings.DecodeString(1589982871))
        dt.Columns.Add(EncodedStrings.DecodeString(1589982883))
        dt.Columns.Add(EncodedStrings.DecodeString(1589982911))
        dt.Columns.Add(EncodedStrings.DecodeString(1589982795))
        dt.Columns.Add(EncodedStrings.DecodeString(1589982811))

        ' Each pass handles one row: m is the end label searched from N1, the row text is
        ' characters N1 to m - 1, and the next N1 is searched from m. The loop stops when
        ' getPosLabel returns 0 or less for the next row label.
        Do While N1 > 0
            m = nortavikHttpDataUtils.getPosLabel(optionsData, EncodedStrings.DecodeString(1589974136), N1)
            ' Mid is 1-based: N1 = 200 and m = 260 give Mid(optionsData, 200, 60), characters 200
            ' to 259.
            li = Mid(optionsData, N1, m - N1)
            memu = nortavikHttpDataUtils.getValue(li, EncodedStrings.DecodeString(1589974025), 0, EncodedStrings.DecodeString(1589981202), True)
            meia = nortavikHttpDataUtils.getValue(li, EncodedStrings.DecodeString(1589974034), 0, EncodedStrings.DecodeString(1589974061), True)
            ' The labels for meib and memc embed memu in lower case, so memu has to be read first
            ' from the same row text.
            meib = nortavikHttpDataUtils.getValue(li, EncodedStrings.DecodeString(1589974077) & memu.ToLower & EncodedStrings.DecodeString(1589981202), 0, EncodedStrings.DecodeString(1589982481), True)
            memc = nortavikHttpDataUtils.getValue(li, EncodedStrings.DecodeString(1589975002) & memu.ToLower & EncodedStrings.DecodeString(1589981202), 0, EncodedStrings.DecodeString(1589982481), True)
            ' Rows starting after N2 get one fixed type string and earlier rows the other, which
            ' splits the chain into its two groups by position alone.
            memt = IIf(N1 > N2, EncodedStrings.DecodeString(1589983709), EncodedStrings.DecodeString(1589983723))
            r = dt.NewRow
            ' DateDiff with DateInterval.Day counts day boundaries from now to w: an expiry 30
            ' days ahead gives 30, a past one a negative number.
            r(EncodedStrings.DecodeString(1589982923)) = DateDiff(DateInterval.Day, Date.Now, w)
            r(EncodedStrings.DecodeString(1589983036)) = memt
            r(EncodedStrings.DecodeString(1589981262)) = memu
            r(EncodedStrings.DecodeString(1589983007)) = meia
            r(EncodedStrings.DecodeString(1589983016)) = meib
            r(EncodedStrings.DecodeString(1589983014)) = memc

            ' With filterBidAsk True a row is kept only when both meib and memc are non-empty;
            ' with False every row is kept. VB And evaluates both sides, which changes nothing
            ' here.
            If (meib <> String.Empty And memc <> String.Empty) Or filterBidAsk = False Then dt.Rows.Add(r)
            N1 = nortavikHttpDataUtils.getPosLabel(optionsData, EncodedStrings.DecodeString(1589974192) & _optionsTicker.ToUpper & EncodedStrings.DecodeString(1589974104), m)
        Loop
        ds.Tables.Add(dt)
        Return ds
    End Function
#End Region

#Region "yieldcurve"
    '======================
    'NortavikHttpYieldCurve
    '======================
    Public Function get10Years(key As String) As String Implements NortavikHttpYieldCurve.get10Years
        ' No Try block: a Nothing result from getValue would make Replace throw to the caller. The
        ' result stays text, with the current culture's decimal separator.
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Return nortavikHttpDataUtils.getValue(datayc, EncodedStrings.DecodeString(1589975011), 0, EncodedStrings.DecodeString(1589983689), True).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function get2Years(key As String) As String Implements NortavikHttpYieldCurve.get2Years
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' Same steps as get10Years with the 2-year label.
        Return nortavikHttpDataUtils.getValue(datayc, EncodedStrings.DecodeString(1589974930), 0, EncodedStrings.DecodeString(1589983689), True).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function get30Years(key As String) As String Implements NortavikHttpYieldCurve.get30Years
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' Same steps with the 30-year label.
        Return nortavikHttpDataUtils.getValue(datayc, EncodedStrings.DecodeString(1589974860), 0, EncodedStrings.DecodeString(1589983689), True).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function get3Months(key As String) As String Implements NortavikHttpYieldCurve.get3Months
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' Same steps with the 3-month label.
        Return nortavikHttpDataUtils.getValue(datayc, EncodedStrings.DecodeString(1589974911), 0, EncodedStrings.DecodeString(1589983689), True).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function get3Years(key As String) As String Implements NortavikHttpYieldCurve.get3Years
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' Same steps with the 3-year label.
        Return nortavikHttpDataUtils.getValue(datayc, EncodedStrings.DecodeString(1589974830), 0, EncodedStrings.DecodeString(1589983689), True).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function get5Years(key As String) As String Implements NortavikHttpYieldCurve.get5Years
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' Same steps with the 5-year label.
        Return nortavikHttpDataUtils.getValue(datayc, EncodedStrings.DecodeString(1589974744), 0, EncodedStrings.DecodeString(1589983689), True).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function get6Months(key As String) As String Implements NortavikHttpYieldCurve.get6Months
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' Same steps with the 6-month label.
        Return nortavikHttpDataUtils.getValue(datayc, EncodedStrings.DecodeString(1589974666), 0, EncodedStrings.DecodeString(1589983689), True).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    ''' <summary>
    ''' Takes no ticker: one fixed URL supplies the page all six maturity getters read, and they
    ''' must run after this call.
    ''' </summary>
    Public Sub getYieldCurveData(key As String) Implements NortavikHttpYieldCurve.getYieldCurveData
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Dim url As String = EncodedStrings.DecodeString(1589974693)
        datayc = nortavikHttpDataUtils.getWeb(url)
    End Sub
#End Region

#Region "returns"
    '======================
    'NortavikHttpReturns
    '======================
    Public Sub getHistoricReturns(startDay As Integer, startmonth As Integer, startyear As Integer, endday As Integer, endMonth As Integer, endYear As Integer, periodicity As String, ticker As String, key As String) Implements NortavikHttpReturns.getHistoricReturns
        ' Builds a query from fixed pieces around the ticker, end date, periodicity and start
        ' date, and stores the response for getReturns.
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' Both month values are sent one lower than given, so March (3) goes out as 2, while days
        ' and years pass unchanged.
        Dim url As String =
            EncodedStrings.DecodeString(1589974622) & ticker & EncodedStrings.DecodeString(1589974541) & (endMonth - 1) & EncodedStrings.DecodeString(1589974555) & endday & EncodedStrings.DecodeString(1589974545) & endYear & EncodedStrings.DecodeString(1589974575) & periodicity & EncodedStrings.DecodeString(1589974565) & (startmonth - 1) & EncodedStrings.DecodeString(1589974579) & startDay & EncodedStrings.DecodeString(1589975497) & startyear & EncodedStrings.DecodeString(1589975495)
        historicReturnsData = nortavikHttpDataUtils.getWeb(url)
    End Sub

    ''' <summary>
    ''' Turns historicReturnsData into a table with one row per record, reading the tokens from a
    ''' single split in strides of six and carrying each row's first field over from the previous
    ''' token.
    ''' </summary>
    Public Function getReturns(key As String) As Data.DataTable Implements NortavikHttpReturns.getReturns
        Dim index As Integer
        Dim ds As String
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' Strips a fixed string from the stored field itself, so the change persists for any later
        ' call.
        historicReturnsData = historicReturnsData.Replace(EncodedStrings.DecodeString(1589975530), String.Empty)
        Dim eof As Boolean
        Dim dr As Data.DataRow
        Dim dt As DataTable
        dt = New Data.DataTable
        dt.Columns.Add(EncodedStrings.DecodeString(1589975450))
        dt.Columns.Add(EncodedStrings.DecodeString(1589975446))
        dt.Columns.Add(EncodedStrings.DecodeString(1589975469))
        dt.Columns.Add(EncodedStrings.DecodeString(1589975480))
        dt.Columns.Add(EncodedStrings.DecodeString(1589975478))
        dt.Columns.Add(EncodedStrings.DecodeString(1589975362))
        dt.Columns.Add(EncodedStrings.DecodeString(1589975391))
        dt.Columns.Add(EncodedStrings.DecodeString(1589975406))
        dt.Columns.Add(EncodedStrings.DecodeString(1589975408))
        ' A response shorter than 48 characters counts as empty and gives a table with columns but
        ' no rows.
        eof = Len(historicReturnsData) < 48
        Dim dataSplitted() As String
        ' After the split, token 0 is the first row's first field; each row then uses the next six
        ' tokens, so row index 2 reads tokens 13 to 18.
        dataSplitted = Split(historicReturnsData, EncodedStrings.DecodeString(1589977149))
        index = 0
        ds = dataSplitted(0)
        While eof = False
            dr = dt.NewRow
            dr(EncodedStrings.DecodeString(1589975450)) = ds
            dr(EncodedStrings.DecodeString(1589975322)) = dataSplitted(index * 6 + 1).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            dr(EncodedStrings.DecodeString(1589975469)) = dataSplitted(index * 6 + 2).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            dr(EncodedStrings.DecodeString(1589975480)) = dataSplitted(index * 6 + 3).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            dr(EncodedStrings.DecodeString(1589975478)) = dataSplitted(index * 6 + 4).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            dr(EncodedStrings.DecodeString(1589975362)) = dataSplitted(index * 6 + 5).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            dr(EncodedStrings.DecodeString(1589975406)) = String.Empty
            dr(EncodedStrings.DecodeString(1589975408)) = String.Empty
            ' A row's sixth token holds that row's last value and the next row's first field run
            ' together; the first occurrence of a fixed marker decides where they split, and a
            ' token without the marker ends the table.
            If InStr(dataSplitted(index * 6 + 6), EncodedStrings.DecodeString(1589985141)) > 0 Then
                ' With the marker first at position 12, the value is Mid(token, 1, 7), characters
                ' 1 to 7, and the next first field is Mid(token, 8, 10), characters 8 to 17, so
                ' the code relies on that field being ten characters long with the marker as its
                ' fifth.
                dr(EncodedStrings.DecodeString(1589975391)) = Mid(dataSplitted(index * 6 + 6), 1, InStr(dataSplitted(index * 6 + 6), EncodedStrings.DecodeString(1589985141)) - 5).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                ds = Mid(dataSplitted(index * 6 + 6), InStr(dataSplitted(index * 6 + 6), EncodedStrings.DecodeString(1589985141)) - 4, 10)
            Else
                dr(EncodedStrings.DecodeString(1589975391)) = dataSplitted(index * 6 + 6).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                eof = True
            End If
            index = index + 1
            ' The row is added even on the pass that sets eof, so the final record is kept.
            dt.Rows.Add(dr)
        End While
        Return dt
    End Function

#End Region

#Region "news"
    '======================
    'NortavikHttpNews
    '======================
    Public Function getNews(key As String) As DataTable Implements NortavikHttpNews.getNews

        ' Parses newsData into one row per item: the page is narrowed to the text between s1 and
        ' s2, then items between the next pair of markers are read and cut off one at a time.
        Dim dat2 As String
        Dim s1 As String = EncodedStrings.DecodeString(1589975313)
        Dim s2 As String = EncodedStrings.DecodeString(1589975240)

        dat2 = nortavikHttpDataUtils.getValue(newsData, s1, 0, s2, True)
        s1 = EncodedStrings.DecodeString(1589975254)
        s2 = EncodedStrings.DecodeString(1589975267)
        Dim dt As DataTable
        Dim dr As Data.DataRow
        dt = New Data.DataTable
        dt.Columns.Add(EncodedStrings.DecodeString(1589975295))
        dt.Columns.Add(EncodedStrings.DecodeString(1589975178))
        dt.Columns.Add(EncodedStrings.DecodeString(1589975174))
        dt.Columns.Add(EncodedStrings.DecodeString(1589975187))
        ' newsData is overwritten with the narrowed section, so the downloaded page is gone after
        ' this call.
        newsData = dat2
        ' pos and du belong together: pos is where the next item label starts and du that item's
        ' text, and both are recomputed on the same remaining text at the end of each pass.
        Dim pos As Integer = nortavikHttpDataUtils.getPosLabel(newsData, s1, 1)
        Dim du As String = nortavikHttpDataUtils.getValue(newsData, s1, 0, s2, True)
        While du <> String.Empty
            dr = dt.NewRow
            ' Takes du from character 7 to just before the first occurrence of a fixed string,
            ' splits on '*' and keeps the last piece; with that string first at 40 this is Mid(du,
            ' 7, 33), characters 7 to 39. If the string is missing, the length is negative and Mid
            ' throws to the caller.
            Dim Sa() As String = Mid(du, 7, InStr(du, EncodedStrings.DecodeString(1589981202)) - 7).Split("*"c)

            dr(EncodedStrings.DecodeString(1589975214)) = Sa(Sa.Length - 1).Replace(EncodedStrings.DecodeString(1589975205), EncodedStrings.DecodeString(1589975219))

            dr(EncodedStrings.DecodeString(1589975115)) = nortavikHttpDataUtils.getValue(du, EncodedStrings.DecodeString(1589981202), 0, EncodedStrings.DecodeString(1589982759), True)
            dr(EncodedStrings.DecodeString(1589975111)) = Trim(nortavikHttpDataUtils.getValue(du, EncodedStrings.DecodeString(1589975120), 0, EncodedStrings.DecodeString(1589985171), True))
            ' An empty trimmed value is replaced by a fixed default, so this column is never
            ' empty.
            If dr(EncodedStrings.DecodeString(1589975111)) = String.Empty Then dr(EncodedStrings.DecodeString(1589975111)) = EncodedStrings.DecodeString(1589975148)
            dr(EncodedStrings.DecodeString(1589982923)) = nortavikHttpDataUtils.getValue(du, EncodedStrings.DecodeString(1589975160), 0, EncodedStrings.DecodeString(1589983489), True)
            dt.Rows.Add(dr)
            ' Drops the consumed part: pos = 100, Len(du) = 50 and 1000 characters give
            ' Mid$(newsData, 150, 850), characters 150 to 999, so the next search finds the
            ' following item.
            newsData = Mid$(newsData, pos + Len(du), Len(newsData) - pos - Len(du))
            ' The loop relies on getValue returning String.Empty once no item is left.
            du = nortavikHttpDataUtils.getValue(newsData, s1, 0, s2, True)
            pos = nortavikHttpDataUtils.getPosLabel(newsData, s1, 1)

        End While
        Return dt
    End Function

    Public Sub getNewsData(ticker As String, dat As Date, key As String) Implements NortavikHttpNews.getNewsData
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' Joins year, month and day with a fixed separator; Right(padding & value, 2) keeps at
        ' most the last two characters, so a two-digit month such as 11 is never lengthened and a
        ' one-digit month is preceded by the end of the padding string.
        Dim dat2 As String = dat.Year() & EncodedStrings.DecodeString(1589985141) & Right(EncodedStrings.DecodeString(1589974501) & dat.Month(), 2) & EncodedStrings.DecodeString(1589985141) & Right(EncodedStrings.DecodeString(1589974501) & dat.Day, 2)
        ' The ticker and formatted date are appended to fixed URL pieces; the response replaces
        ' newsData for the next getNews call.
        Dim url As String = EncodedStrings.DecodeString(1589975050) & ticker & EncodedStrings.DecodeString(1589975084) & dat2
        newsData = nortavikHttpDataUtils.getWeb(url)
    End Sub
#End Region

#Region "indexes"
    ''' <summary>
    ''' Fetches and parses in one call, independent of the other fetches: it requests numbered pages
    ''' 0 to 100 for the ticker, adds a trimmed title row from page 0, then one row per matching
    ''' label on each page, and stops at the first page without that label.
    ''' </summary>
    Public Function getIndexesData(ticker As String, key As String) As DataTable Implements NortavikHttpIndexes.getIndexesData
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Dim c As Char = "A"c
        indexesData = String.Empty
        Dim dt As DataTable
        Dim dr As Data.DataRow
        dt = New Data.DataTable
        dt.Columns.Add(EncodedStrings.DecodeString(1589981262))

        For k As Byte = 0 To 100
            c = Chr(Asc("A") + k)
            ' The loop counter k is appended to the URL as the page number, so at most 101
            ' requests are made.
            Dim url As String = EncodedStrings.DecodeString(1589975098) & ticker & EncodedStrings.DecodeString(1589975497) & k
            indexesData = nortavikHttpDataUtils.getWeb(url)
            ' This local named len shadows the Len function in the loop body; it holds a label
            ' position, not a length.
            Dim len As Integer
            Dim s As String
            If k = 0 Then
                s = nortavikHttpDataUtils.getValue(indexesData, EncodedStrings.DecodeString(1589976016), 0, EncodedStrings.DecodeString(1589983497), True)

                dr = dt.NewRow
                dr(EncodedStrings.DecodeString(1589981262)) = Trim(s)
                dt.Rows.Add(dr)
            End If
            len = nortavikHttpDataUtils.getPosLabel(indexesData, EncodedStrings.DecodeString(1589975947), 1)
            ' A page without the label ends all paging, even when k is below 100.
            If len <= 0 Then Exit For
            While len > 0
                Dim l As Byte
                Dim du As String = nortavikHttpDataUtils.getValue(indexesData, EncodedStrings.DecodeString(1589975947), 1, EncodedStrings.DecodeString(1589975987), True)
                ' du is cut to the part after the last occurrence of a fixed string: a
                ' 20-character du with that string last at 12 gives Mid(du, 13, 8), characters 13
                ' to 20; when it is absent, InStrRev gives 0 and du is kept whole.
                l = InStrRev(du, EncodedStrings.DecodeString(1589981638))
                du = Mid(du, l + 1, du.Length - l)
                ' Mid(indexesData, len + 1, ...) drops everything up to and including position
                ' len, so the next search starts past the current label.
                indexesData = Mid(indexesData, len + 1, indexesData.Length - len)
                len = nortavikHttpDataUtils.getPosLabel(indexesData, EncodedStrings.DecodeString(1589975947), 1)

                dr = dt.NewRow
                dr(EncodedStrings.DecodeString(1589981262)) = du
                dt.Rows.Add(dr)

            End While
        Next
        Return dt
    End Function

#End Region

#Region "FX"
    Public Function getFXAsk(key As String) As String Implements IFxData.getFXAsk
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' The label embeds the lowercased pair from getFXData; one fixed string is removed and the
        ' decimal separator swapped, but the result is returned as text, so no number conversion
        ' happens here.
        Return nortavikHttpDataUtils.getValue(fxData, EncodedStrings.DecodeString(1589975879) & _FXticker & EncodedStrings.DecodeString(1589975809), 0, EncodedStrings.DecodeString(1589982481), True).Replace(EncodedStrings.DecodeString(1589977149), String.Empty).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function getFXBid(key As String) As String Implements IFxData.getFXBid
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' Same steps as getFXAsk with the bid label prefix.
        Return nortavikHttpDataUtils.getValue(fxData, EncodedStrings.DecodeString(1589975836) & _FXticker & EncodedStrings.DecodeString(1589975809), 0, EncodedStrings.DecodeString(1589982481), True).Replace(EncodedStrings.DecodeString(1589977149), String.Empty).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function getFXChange(key As String) As String Implements IFxData.getFXChange
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' Removes several fixed strings before the separator swap; getFXDate uses the same chain
        ' with its own label.
        Return nortavikHttpDataUtils.getValue(fxData, EncodedStrings.DecodeString(1589975774) & _FXticker & EncodedStrings.DecodeString(1589975783), 0, EncodedStrings.DecodeString(1589985171), True).Replace(EncodedStrings.DecodeString(1589977149), String.Empty).Replace(EncodedStrings.DecodeString(1589983497), String.Empty).Replace(EncodedStrings.DecodeString(1589983489), String.Empty).Replace(EncodedStrings.DecodeString(1589977876), String.Empty).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Sub getFXData(pair As String, key As String) Implements IFxData.getFXData
        ' The labels use this lowercased copy while the URL below uses pair as passed, followed by
        ' a fixed suffix.
        _FXticker = LCase(pair)
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        Dim url As String = EncodedStrings.DecodeString(1589973263) & pair & EncodedStrings.DecodeString(1589975734)
        fxData = nortavikHttpDataUtils.getWeb(url)
    End Sub

    Public Function getFXDate(key As String) As String Implements IFxData.getFXDate
        If key <> nortavikHttpDataUtils.getKey() Then Throw New Exception(EncodedStrings.DecodeString(1589981468))
        ' Returns the cleaned text only; any date parsing is left to the caller.
        Return nortavikHttpDataUtils.getValue(fxData, EncodedStrings.DecodeString(1589975629) & _FXticker & EncodedStrings.DecodeString(1589975558), 0, EncodedStrings.DecodeString(1589982481), True).Replace(EncodedStrings.DecodeString(1589977149), String.Empty).Replace(EncodedStrings.DecodeString(1589983497), String.Empty).Replace(EncodedStrings.DecodeString(1589983489), String.Empty).Replace(EncodedStrings.DecodeString(1589977876), String.Empty).Replace(EncodedStrings.DecodeString(1589981564), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    Public Function getFXDayRange(key As String) As String Implements IFxData.getFXDayRange

    End Function

    Public Function getFXPrice(key As String) As String Implements IFxData.getFXPrice

    End Function
#End Region

    ''' <summary>
    ''' The fields hold only strings and a Boolean, so there is nothing to release in the disposing
    ''' branch; the method only records that disposal ran.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then

            End If

        End If
        Me.disposedValue = True
    End Sub
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' Tells the runtime not to run a finalizer for this instance, since disposal has already
        ' run.
        GC.SuppressFinalize(Me)
    End Sub

End Class

''' <summary>The name the other parts call this source by.</summary>
Public Class yahoo
    Inherits YahooDataSource
End Class
