''' <summary>
''' Scrapes one ticker's quote page and statistics page. Call getData first, because every getter
''' reads the stored page text.
''' </summary>
Public Class StockQuote
    Implements nortavikHttpData




    ''' <summary>
    ''' Quote and statistics page text from the last getData call.
    ''' </summary>
    Private mcDataFool, mcDataStatsFool As String

    ''' <summary>
    ''' The text found is converted to Double on return, so text that is not a number throws.
    ''' </summary>
    Function get52wMax(ByVal key As String) As Double Implements nortavikHttpData.get52wMax
        ' Each getter hands getValue the stored page text, a start marker, an offset and an end
        ' marker. This one reads the quote page with offset 0 and does not compare the key, as
        ' get52wMin and getChange also don't.
        Return nortavikHttpDataUtils.getValue(mcDataFool, EncodedStrings.DecodeString(1589985067), 0, EncodedStrings.DecodeString(1589982481))
    End Function

    Function get52wMin(ByVal key As String) As Double Implements nortavikHttpData.get52wMin
        ' Only the start marker differs from get52wMax, so that marker alone decides which value
        ' is read from the same quote page text.
        Return nortavikHttpDataUtils.getValue(mcDataFool, EncodedStrings.DecodeString(1589984994), 0, EncodedStrings.DecodeString(1589982481))
    End Function

    Function getChange(ByVal key As String) As Double Implements nortavikHttpData.getChange
        ' The change is the text between "(" and "%". For example, "+1.25 (0.85%)" gives 0.85.
        Dim mc As String = nortavikHttpDataUtils.getValue(mcDataFool, EncodedStrings.DecodeString(1589984932), 0, EncodedStrings.DecodeString(1589982481))
        Return nortavikHttpDataUtils.getInfoBetweenChars(mc, "("c, "%"c)
    End Function


    Sub getData(ByVal ticker As String, ByVal key As String) Implements nortavikHttpData.getData
        ' The key must equal nortavikHttpDataUtils.getKey. On a mismatch this throws before
        ' anything is fetched, so both stored page texts keep the contents from the previous
        ' successful call.
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If

        ' The quote address is a fixed prefix, then the ticker, then a fixed suffix. The ticker is
        ' inserted exactly as passed, with no trimming or encoding here.
        Dim mc As String = EncodedStrings.DecodeString(1589984832) & ticker & EncodedStrings.DecodeString(1589984871)
        mcDataFool = nortavikHttpDataUtils.getWeb(mc)
        ' The statistics page is fetched on every getData call, so getVolumeAverage reads the same
        ' ticker as the other getters.
        getStatsData(ticker, key)

    End Sub

    Sub getStatsData(ByVal ticker As String, ByVal key As String)
        ' The key check is repeated here because this Sub has no access modifier, which makes it
        ' Public in a Visual Basic class, so it can be called directly and not only through
        ' getData.
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If


        ' Unlike the quote address, this statistics address ends with the ticker and has no suffix
        ' after it.
        Dim mc As String = EncodedStrings.DecodeString(1589984883) & ticker
        ' Overwrites mcDataStatsFool, which only getVolumeAverage reads.
        mcDataStatsFool = nortavikHttpDataUtils.getWeb(mc)
    End Sub

    Function getDayRangeMax(ByVal key As String) As Double Implements nortavikHttpData.getDayRangeMax
        ' From here on, every getter repeats the same key check, so a wrong key throws even when
        ' getData has already stored page text.
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If


        ' The day range maximum and minimum differ only in their start markers and share the end
        ' marker used by the other quote-page reads.
        Return nortavikHttpDataUtils.getValue(mcDataFool, EncodedStrings.DecodeString(1589977472), 0, EncodedStrings.DecodeString(1589982481))
    End Function

    Function getDayRangeMin(ByVal key As String) As Double Implements nortavikHttpData.getDayRangeMin
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If

        Return nortavikHttpDataUtils.getValue(mcDataFool, EncodedStrings.DecodeString(1589977408), 0, EncodedStrings.DecodeString(1589982481))
    End Function

    Function getOpen(ByVal key As String) As Double Implements nortavikHttpData.getOpen
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If

        Return nortavikHttpDataUtils.getValue(mcDataFool, EncodedStrings.DecodeString(1589977347), 0, EncodedStrings.DecodeString(1589982481))

    End Function
    Function getPE(ByVal key As String) As Double Implements nortavikHttpData.getPE
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If

        Return nortavikHttpDataUtils.getValue(mcDataFool, EncodedStrings.DecodeString(1589977294), 0, EncodedStrings.DecodeString(1589982481))

    End Function
    Function getPrevClose(ByVal key As String) As Double Implements nortavikHttpData.getPrevClose
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If

        Return nortavikHttpDataUtils.getValue(mcDataFool, EncodedStrings.DecodeString(1589977334), 0, EncodedStrings.DecodeString(1589982481))

    End Function

    Function getPrice(ByVal key As String) As Double Implements nortavikHttpData.getPrice
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If

        ' This is the only call that passes a nonzero offset, 56, to getValue; every other read
        ' here passes 0.
        Return nortavikHttpDataUtils.getValue(mcDataFool, EncodedStrings.DecodeString(1589977162), 56, EncodedStrings.DecodeString(1589982481))

    End Function

    ''' <summary>
    ''' Replace runs on the extracted text before the implicit conversion to Double. Conversion
    ''' therefore succeeds only if removing that one substring leaves valid number text.
    ''' </summary>
    Function getVolume(ByVal key As String) As Double Implements nortavikHttpData.getVolume
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If

        ' Removes one substring before the text is converted to Double.
        Return nortavikHttpDataUtils.getValue(mcDataFool, EncodedStrings.DecodeString(1589977098), 0, EncodedStrings.DecodeString(1589982481)).Replace(EncodedStrings.DecodeString(1589977149), String.Empty)

    End Function

    ''' <summary>
    ''' This is the only getter that reads mcDataStatsFool, and the only one with its own end
    ''' marker. It depends on getStatsData having run, which every successful getData call ensures.
    ''' </summary>
    Function getVolumeAverage(ByVal key As String) As Double Implements nortavikHttpData.getVolumeAverage
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If


        ' The text is scaled by 1,000,000. For example, 2.5 becomes 2500000.
        Return nortavikHttpDataUtils.getValue(mcDataStatsFool, EncodedStrings.DecodeString(1589977141), 0, EncodedStrings.DecodeString(1589983689)) * 1000000

    End Function


End Class
