''' <summary>
''' Downloads stock, bond and option pages and parses each one into a DataTable by scanning for
''' label strings with getPosLabel and cutting out one row block at a time. Each getData method
''' checks the key, fetches a page through nortavikHttpDataUtils.getWeb into its own string field,
''' and then calls the matching parser. Every parser's table ends up in the shared mdTbl field,
''' either directly or through its getData caller. getInstrument and the getPrice, getChange and
''' getDate lookups search whichever table was stored last. Stock tickers are mapped to codes
''' through a hashtable that is filled once, and Dispose releases both the table and the hashtable.
''' </summary>
Public Class laNacion
    Implements NortavikHttpEPortal
    Implements IDisposable

    ''' <summary>
    ''' Raw page text for each data kind, each set by its getData method.
    ''' </summary>
    Private mcdataStocks, mcDataBonds, mcDataOptions, mcDataCurrencies As String
    ''' <summary>
    ''' Shared result table. getStocks builds it only while it is Nothing, and getDataBonds and
    ''' getDataOptions replace it. After those calls, getStocks returns the bonds or options table
    ''' until getDataStocks resets it.
    ''' </summary>
    Private mdTbl As System.Data.DataTable
    ''' <summary>
    ''' Ticker-to-code lookup filled by initHashTable and read by getHash.
    ''' </summary>
    Private mdHash As New System.Collections.Hashtable
    ''' <summary>
    ''' Set by Dispose(Boolean) so that cleanup runs only once.
    ''' </summary>
    Private disposed As Boolean = False


    Sub getDataStocks(ByVal key As String) Implements NortavikHttpEPortal.getDataStocks
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If


        Dim mc As String = EncodedStrings.DecodeString(1589978101)
        mcdataStocks = nortavikHttpDataUtils.getWeb(mc)
        ' Clearing the cached table forces getStocks to rebuild it from the new page instead of
        ' returning the previous table.
        mdTbl = Nothing
        mdTbl = getStocks(key)
    End Sub


    Function getStocks(ByVal key As String) As System.Data.DataTable Implements NortavikHttpEPortal.getStocks

        ' Fills the lookup before any row needs getHash; this runs even when the key check that
        ' follows fails.
        initHashTable()

        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If

        ' Acts as a cache: a table that is already stored is returned unchanged without reparsing
        ' mcdataStocks.
        If mdTbl Is Nothing Then

            mdTbl = New System.Data.DataTable

            ' getPosLabel returns the position as an Object; the search starts at character 1 and
            ' the loop runs while the position is above 0.
            Dim pos As Object = nortavikHttpDataUtils.getPosLabel(mcdataStocks, EncodedStrings.DecodeString(1589978044), 1)
            Dim mcTicker As String
            Dim mcVolumen As String
            Dim mcPrice, mcDate As String
            Dim mdrow As System.Data.DataRow
            Dim posVario As Object

            mdTbl.Columns.Add(EncodedStrings.DecodeString(1589981262))
            mdTbl.Columns.Add(EncodedStrings.DecodeString(1589981275))
            mdTbl.Columns.Add(EncodedStrings.DecodeString(1589981269))
            mdTbl.Columns.Add(EncodedStrings.DecodeString(1589981285))
            mdTbl.Columns.Add(EncodedStrings.DecodeString(1589981300))


            While pos > 0
                ' A row block runs from the ticker label to the next end label. Because the search
                ' for the next ticker resumes at that end position, blocks never overlap.
                posVario = nortavikHttpDataUtils.getPosLabel(mcdataStocks, EncodedStrings.DecodeString(1589981190), pos)
                Dim cxSubstring As String = Mid(mcdataStocks, pos, posVario - pos)
                mcTicker = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589978044), 0, EncodedStrings.DecodeString(1589982759), True)
                mcVolumen = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589982770), 0, EncodedStrings.DecodeString(1589983689), True)
                mcPrice = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589977921), 0, EncodedStrings.DecodeString(1589982481), True)
                ' The price falls back to a second start label when the first one yields an empty
                ' string.
                If mcPrice = String.Empty Then mcPrice = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589977967), 0, EncodedStrings.DecodeString(1589982481), True)
                mcDate = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589977973), 0, EncodedStrings.DecodeString(1589982481), True)
                mdrow = mdTbl.NewRow
                ' Hashtable.Item returns Nothing for a ticker that is not in the lookup instead of
                ' throwing, so unknown tickers still get a row.
                mdrow(EncodedStrings.DecodeString(1589981262)) = CStr(getHash(mcTicker))
                mdrow(EncodedStrings.DecodeString(1589981275)) = mcTicker
                ' getPrice later returns this column, which holds the value extracted as
                ' mcVolumen, while getChange returns the column holding mcPrice.
                mdrow(EncodedStrings.DecodeString(1589981269)) = mcVolumen
                mdrow(EncodedStrings.DecodeString(1589981285)) = mcDate
                mdrow(EncodedStrings.DecodeString(1589981300)) = mcPrice
                mdTbl.Rows.Add(mdrow)
                pos = nortavikHttpDataUtils.getPosLabel(mcdataStocks, EncodedStrings.DecodeString(1589978044), posVario)
            End While
        End If
        Return mdTbl
    End Function

    ''' <summary>
    ''' Returns the first row of mdTbl that matches the filter, or Nothing when none matches,
    ''' because the function then ends without a Return. The table searched is whatever mdTbl held
    ''' last.
    ''' </summary>
    Function getInstrument(ByVal ticker As String, ByVal key As String)
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))
        End If

        Dim mdrow() As System.Data.DataRow

        ' Single quotes in the ticker are doubled so they stay inside the quoted literal of the
        ' Select filter expression.
        mdrow = mdTbl.Select(EncodedStrings.DecodeString(1589981753) & Replace(ticker, "'", "''") & EncodedStrings.DecodeString(1589982670))
        If mdrow.Length > 0 Then
            Return mdrow(0)
        End If

    End Function

    Function getPrice(ByVal ticker As String, ByVal key As String)
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))
        End If

        ' getInstrument repeats the key check and returns Nothing when no row matches, in which
        ' case Nothing is returned here as well.
        Dim mdrow As System.Data.DataRow = getInstrument(ticker, key)
        If Not (mdrow Is Nothing) Then
            Return mdrow(EncodedStrings.DecodeString(1589981269))
        End If

        Return Nothing
    End Function

    Function getChange(ByVal ticker As String, ByVal key As String)
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If


        Dim mdrow As System.Data.DataRow = getInstrument(ticker, key)
        If Not (mdrow Is Nothing) Then
            ' Converts the stored value to a string and removes one fixed substring from it before
            ' returning it.
            Return mdrow(EncodedStrings.DecodeString(1589981300)).ToString.Replace(EncodedStrings.DecodeString(1589977876), String.Empty)
        End If
        Return Nothing
    End Function

    Function getDate(ByVal ticker As String, ByVal key As String)
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))
        End If

        Dim mdrow As System.Data.DataRow = getInstrument(ticker, key)

        If Not (mdrow Is Nothing) Then
            Return mdrow(EncodedStrings.DecodeString(1589981285))
        End If
        Return Nothing


    End Function


    ''' <summary>
    ''' Builds and returns a new table on every call; the local mdTbl declared here hides the field,
    ''' so only getDataBonds stores the result.
    ''' </summary>
    Function getBonds(ByVal key As String) As System.Data.DataTable Implements NortavikHttpEPortal.getBonds

        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))
        End If

        Dim pos As Object = nortavikHttpDataUtils.getPosLabel(mcDataBonds, EncodedStrings.DecodeString(1589978044), 1)
        Dim mcTicker As String
        Dim mcVolumen As String
        Dim mcPrice, mcDate As String
        Dim mdrow As System.Data.DataRow
        Dim posVario As Object
        Dim mdTbl = New System.Data.DataTable




        ' There are four columns with no code column: the first column takes the ticker itself
        ' instead of a hashtable code.
        mdTbl.Columns.Add(EncodedStrings.DecodeString(1589981262))
        mdTbl.Columns.Add(EncodedStrings.DecodeString(1589981269))
        mdTbl.Columns.Add(EncodedStrings.DecodeString(1589981285))
        mdTbl.Columns.Add(EncodedStrings.DecodeString(1589981300))


        While pos > 0
            posVario = nortavikHttpDataUtils.getPosLabel(mcDataBonds, EncodedStrings.DecodeString(1589981190), pos)
            Dim cxSubstring As String = Mid(mcDataBonds, pos, posVario - pos)
            mcTicker = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589978044), 0, EncodedStrings.DecodeString(1589982759), True)
            mcVolumen = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589982770), 0, EncodedStrings.DecodeString(1589983689), True)
            mcPrice = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589977921), 0, EncodedStrings.DecodeString(1589982481), True)
            If mcPrice = String.Empty Then
                mcPrice = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589977967), 0, EncodedStrings.DecodeString(1589982481), True)
            End If
            mcDate = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589977973), 0, EncodedStrings.DecodeString(1589982481), True)
            mdrow = mdTbl.NewRow
            mdrow(EncodedStrings.DecodeString(1589981262)) = mcTicker
            mdrow(EncodedStrings.DecodeString(1589981269)) = mcVolumen
            mdrow(EncodedStrings.DecodeString(1589981285)) = mcDate
            mdrow(EncodedStrings.DecodeString(1589981300)) = mcPrice
            mdTbl.Rows.Add(mdrow)
            pos = nortavikHttpDataUtils.getPosLabel(mcDataBonds, EncodedStrings.DecodeString(1589978044), posVario)
        End While
        Return mdTbl
    End Function


    Function getCurrencies(ByVal key As String) As System.Data.DataTable Implements NortavikHttpEPortal.getCurrencies

    End Function

    Sub getDataBonds(ByVal key As String) Implements NortavikHttpEPortal.getDataBonds
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If


        Dim mc As String = EncodedStrings.DecodeString(1589977900)
        mcDataBonds = nortavikHttpDataUtils.getWeb(mc)
        ' Parses immediately and replaces the shared table with the bonds table.
        mdTbl = getBonds(key)
    End Sub
    Sub getDataCurrencies(ByVal key As String) Implements NortavikHttpEPortal.getDataCurrencies

    End Sub

    Sub getDataOptions(ByVal key As String) Implements NortavikHttpEPortal.getDataOptions
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If

        Dim mc As String = EncodedStrings.DecodeString(1589977808)
        mcDataOptions = nortavikHttpDataUtils.getWeb(mc)
        ' Parses immediately; getOptions has already stored the table in the field, so this
        ' assignment stores the same instance.
        mdTbl = getOptions(key)
    End Sub


    Function getOptions(ByVal key As String) As System.Data.DataTable Implements NortavikHttpEPortal.getOptions
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))

        End If


        Dim pos As Object = nortavikHttpDataUtils.getPosLabel(mcDataOptions, EncodedStrings.DecodeString(1589978044), 1)
        Dim mcTicker As String
        Dim mcbase, forward, mcexpiration As String
        Dim mdrow As System.Data.DataRow
        Dim posVario As Object

        ' Replaces the shared table directly, so any stock or bond table stored earlier is
        ' dropped.
        mdTbl = New System.Data.DataTable

        mdTbl.Columns.Add(EncodedStrings.DecodeString(1589981262))
        mdTbl.Columns.Add(EncodedStrings.DecodeString(1589981269))
        mdTbl.Columns.Add(EncodedStrings.DecodeString(1589981285))
        mdTbl.Columns.Add(EncodedStrings.DecodeString(1589981300))
        While pos > 0
            posVario = nortavikHttpDataUtils.getPosLabel(mcDataOptions, EncodedStrings.DecodeString(1589981190), pos)
            Dim cxSubstring As String = Mid(mcDataOptions, pos, posVario - pos)
            mcTicker = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589978044), 0, EncodedStrings.DecodeString(1589982759), True)
            Dim cxSubstring2 As String = cxSubstring
            ' Each of the four passes drops everything up to and including the first character of
            ' the label's first occurrence: with a 50-character string and the label at 10, Mid(s,
            ' 11, 40) keeps positions 11 to 50. A missing label gives InStr 0, and Mid(s, 1, Len)
            ' leaves the string unchanged.
            For countChr As Integer = 1 To 4
                cxSubstring2 = Mid(cxSubstring2, InStr(cxSubstring2, EncodedStrings.DecodeString(1589982770)) + 1, Len(cxSubstring2) - InStr(cxSubstring2, EncodedStrings.DecodeString(1589982770)))
            Next
            ' The base value is read from the text after the fourth pass, while forward and
            ' expiration come from the full block.
            mcbase = nortavikHttpDataUtils.getValue(cxSubstring2, EncodedStrings.DecodeString(1589977755), 0, EncodedStrings.DecodeString(1589983689), True)
            forward = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589977921), 0, EncodedStrings.DecodeString(1589982481), True)
            If forward = String.Empty Then
                forward = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589977967), 0, EncodedStrings.DecodeString(1589982481), True)
            End If
            mcexpiration = nortavikHttpDataUtils.getValue(cxSubstring, EncodedStrings.DecodeString(1589977973), 0, EncodedStrings.DecodeString(1589982481), True)

            mdrow = mdTbl.NewRow
            mdrow(EncodedStrings.DecodeString(1589981262)) = mcTicker
            mdrow(EncodedStrings.DecodeString(1589981269)) = mcbase
            mdrow(EncodedStrings.DecodeString(1589981285)) = mcexpiration
            mdrow(EncodedStrings.DecodeString(1589981300)) = forward
            mdTbl.Rows.Add(mdrow)
            pos = nortavikHttpDataUtils.getPosLabel(mcDataOptions, EncodedStrings.DecodeString(1589978044), posVario)
        End While
        Return mdTbl
    End Function
    ''' <summary>
    ''' Returns Nothing for a missing key; the return type is Object.
    ''' </summary>
    Private Function getHash(ByVal key As String)

        Return mdHash.Item(key)

    End Function

    ''' <summary>
    ''' Adds 25 pairs. The Count check makes the filling happen only once, because on a second call
    ''' Hashtable.Add would throw on the duplicate keys.
    ''' </summary>
    Private Function initHashTable()
        If mdHash.Count = 0 Then

            mdHash.Add(EncodedStrings.DecodeString(1589977745), EncodedStrings.DecodeString(1589977787))
            mdHash.Add(EncodedStrings.DecodeString(1589977782), EncodedStrings.DecodeString(1589977671))
            mdHash.Add(EncodedStrings.DecodeString(1589977682), EncodedStrings.DecodeString(1589977725))
            mdHash.Add(EncodedStrings.DecodeString(1589977608), EncodedStrings.DecodeString(1589977621))
            mdHash.Add(EncodedStrings.DecodeString(1589977632), EncodedStrings.DecodeString(1589978571))
            mdHash.Add(EncodedStrings.DecodeString(1589978561), EncodedStrings.DecodeString(1589978604))
            mdHash.Add(EncodedStrings.DecodeString(1589978619), EncodedStrings.DecodeString(1589978522))
            mdHash.Add(EncodedStrings.DecodeString(1589978513), EncodedStrings.DecodeString(1589978535))
            mdHash.Add(EncodedStrings.DecodeString(1589978546), EncodedStrings.DecodeString(1589978462))
            mdHash.Add(EncodedStrings.DecodeString(1589978452), EncodedStrings.DecodeString(1589978491))
            mdHash.Add(EncodedStrings.DecodeString(1589978486), EncodedStrings.DecodeString(1589978399))
            mdHash.Add(EncodedStrings.DecodeString(1589978410), EncodedStrings.DecodeString(1589978307))
            mdHash.Add(EncodedStrings.DecodeString(1589978334), EncodedStrings.DecodeString(1589978354))
            mdHash.Add(EncodedStrings.DecodeString(1589978249), EncodedStrings.DecodeString(1589978262))
            mdHash.Add(EncodedStrings.DecodeString(1589978285), EncodedStrings.DecodeString(1589978301))
            mdHash.Add(EncodedStrings.DecodeString(1589978184), EncodedStrings.DecodeString(1589978202))
            mdHash.Add(EncodedStrings.DecodeString(1589978193), EncodedStrings.DecodeString(1589978228))
            mdHash.Add(EncodedStrings.DecodeString(1589978115), EncodedStrings.DecodeString(1589978150))
            mdHash.Add(EncodedStrings.DecodeString(1589978173), EncodedStrings.DecodeString(1589979098))
            mdHash.Add(EncodedStrings.DecodeString(1589979089), EncodedStrings.DecodeString(1589979122))
            mdHash.Add(EncodedStrings.DecodeString(1589979016), EncodedStrings.DecodeString(1589979050))
            mdHash.Add(EncodedStrings.DecodeString(1589979041), EncodedStrings.DecodeString(1589978946))
            mdHash.Add(EncodedStrings.DecodeString(1589978974), EncodedStrings.DecodeString(1589978999))
            mdHash.Add(EncodedStrings.DecodeString(1589978883), EncodedStrings.DecodeString(1589978900))
            mdHash.Add(EncodedStrings.DecodeString(1589978915), EncodedStrings.DecodeString(1589978934))

        End If
    End Function

#Region "NortavikHttpData Members"

    Sub getDataIndexes(ByVal key As String) Implements NortavikHttpEPortal.getDataIndexes
    End Sub

    Function getIndexes(ByVal key As String) As System.Data.DataTable Implements NortavikHttpEPortal.getIndexes

    End Function

    Sub getDataFutures(ByVal key As String) Implements NortavikHttpEPortal.getDataFutures

    End Sub


    Sub getDataRates(ByVal key As String) Implements NortavikHttpEPortal.getDataRates

    End Sub

    Function getFutures(ByVal key As String) As System.Data.DataTable Implements NortavikHttpEPortal.getFutures

    End Function

    Function getRates(ByVal key As String) As System.Data.DataTable Implements NortavikHttpEPortal.getRates
    End Function
#End Region


    ''' <summary>
    ''' Called with True, clears and disposes the shared table and drops the hashtable. The instance
    ''' should not be used afterwards, because initHashTable would dereference a hashtable that is
    ''' Nothing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposed Then
            If disposing Then
                ' Liberar los recursos administrados aquí.
                If mdTbl IsNot Nothing Then
                    mdTbl.Clear()
                    mdTbl.Dispose()
                    mdTbl = Nothing
                End If
                mdHash.Clear()
                mdHash = Nothing
            End If

            ' Liberar los recursos no administrados aquí.
        End If
        ' The flag is set even when disposing is False, so any later call does nothing.
        Me.disposed = True
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' No cambiar este código. Coloque el código de limpieza en Dispose(ByVal disposing As Boolean).
        Dispose(True)
        ' Tells the runtime not to run a finalizer for this object, because cleanup has already
        ' been done.
        GC.SuppressFinalize(Me)
    End Sub
End Class
