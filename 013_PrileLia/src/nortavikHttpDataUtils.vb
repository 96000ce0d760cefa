' Shared helpers download web pages as text and cut values out of that text by plain substring
' search. getWeb returns a page as one string, and getPosLabel finds a label in it. getValue,
' getValueWithOffset and getValueRange take the text between that label and an end marker, turning
' a missing label or an exception into a default. Positions come from 1-based InStr while text is
' cut with 0-based Substring, so each start index bridges the two. getWebFile, the only instance
' method, saves a download to disk and raises downloadProgress after each chunk.
Imports System.IO
Imports System.Threading

Public Class nortavikHttpDataUtils
    ''' <summary>
    ''' Fetches url with getWeb, hands the unmodified page back through byRefOriginalHtml, and works
    ''' on a shrinking copy. Each pass takes the first "&gt;" (pos), the next "&lt;" (tagIni) and
    ''' the "&gt;" after it (tagEnd). For a bracket spanning more than 70 characters, the text
    ''' between those brackets is added as one line. This happens only if the text from pos to
    ''' tagIni lacks "script" and "style", and the bracket text lacks "href" and "javascript",
    ''' checked case-insensitively.
    ''' </summary>
    Public Shared Function getWebText(ByVal url As String, ByRef byRefOriginalHtml As String) As String

        Dim html As String = getWeb(url)
        byRefOriginalHtml = html
        Dim pos As Integer
        pos = InStr(html, ">")
        Dim res As String
        res = String.Empty
        Dim tagIni As Integer
        Dim tagEnd As Integer
        Dim block As String
        Dim blockCont As String
        While pos > 0
            tagIni = InStr(pos, html, "<")
            If tagIni = 0 Then Exit While
            tagEnd = InStr(tagIni, html, ">")
            ' Short brackets give no output. For "<p>Hi<br>x", pos is 3, tagIni 6 and tagEnd 9;
            ' the span of 3 is not over 70, so html becomes ">x" and the next pass finds no "<".
            If (tagEnd - tagIni) > 70 Then
                If pos = 1 Then
                    block = Mid(html, pos, tagIni)
                    If Not block.ToLower.Contains("script") And Not block.ToLower.Contains("style") Then
                        blockCont = Mid(html, tagIni + 1, tagEnd - tagIni - 1)
                        If Not blockCont.ToLower.Contains("href") And Not blockCont.ToLower.Contains("javascript") Then
                            res = res & blockCont & vbCrLf
                        End If
                    End If
                    html = Mid(html, tagIni + 1, Len(html) - tagIni)
                Else
                    block = Mid(html, pos, tagIni - pos + 1)
                    If Not block.ToLower.Contains("script") And Not block.ToLower.Contains("style") Then
                        blockCont = Mid(html, tagIni + 1, tagEnd - tagIni - 1)
                        If Not blockCont.ToLower.Contains("href") And Not blockCont.ToLower.Contains("javascript") Then
                            res = res & blockCont & vbCrLf
                        End If
                    End If
                    html = Mid(html, 1, pos - 1) & Mid(html, tagIni + 1, Len(html) - tagIni)
                End If
            Else
                If tagEnd > 0 Then
                    html = Mid(html, tagEnd, Len(html) - tagEnd + 1)
                Else
                    html = String.Empty
                End If
            End If

            pos = InStr(html, ">")
        End While
        ' Replace already changes every occurrence in one pass. Repeating only matters when
        ' removing "$" forms a new "&nbsp;": "&nb$sp;" becomes "&nbsp;" in the first pass and a
        ' space in the second.
        For i As Integer = 1 To 100
            res = res.Replace("&nbsp;", " ")
            res = res.Replace("$", String.Empty)
        Next
        Return res
    End Function
    ''' <summary>
    ''' Sends a GET with a 10-second timeout and a browser-like User-Agent. Any exception returns
    ''' String.Empty, including a timeout, an error status that GetResponse raises as WebException,
    ''' or a url whose request is not an HttpWebRequest.
    ''' </summary>
    Public Shared Function getWeb(ByVal url As String) As String
        Try
            Dim req As System.Net.HttpWebRequest = System.Net.WebRequest.Create(url)
            req.Timeout = 10000
            req.UserAgent = "User-Agent: Mozilla/4.0 (Compatible; Windows NT 5.1; MSIE 6.0) (compatible; MSIE 6.0; Windows NT 5.1; .NET CLR 1.1.4322; .NET CLR 2.0.50727; OfficeLiveConnector.1.4; OfficeLivePatch.0.0)"
            Dim res As System.Net.WebResponse = req.GetResponse()
            Using res
                Dim sr As New System.IO.StreamReader(res.GetResponseStream)
                Using sr
                    ' Lines are joined with nothing between them, so line breaks vanish and text
                    ' split over lines becomes contiguous. An empty body leaves html as Nothing,
                    ' which is returned as is.
                    Dim html As String = sr.ReadLine()
                    Dim temp As String = html
                    While temp IsNot Nothing
                        temp = sr.ReadLine()
                        html &= temp
                    End While
                    req = Nothing
                    res = Nothing

                    sr.Dispose()
                    sr = Nothing

                    Return html
                End Using
            End Using
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function
    Public Delegate Sub downloadProgressEventHandler(ByVal totalBytes As Long, ByVal progressBytes As Long)
    Event downloadProgress As downloadProgressEventHandler
    ''' <summary>
    ''' Reads the whole body into memory, then writes the iRead bytes to destination with
    ''' FileMode.Create, replacing any existing file. downloadProgress is an instance event, so
    ''' raising it needs this instance method.
    ''' </summary>
    Public Function getWebFile(ByVal url As String, ByVal destination As String) As String
        Try
            Dim req As System.Net.HttpWebRequest = System.Net.WebRequest.Create(url)
            req.Timeout = 10000
            req.UserAgent = "User-Agent: Mozilla/4.0 (Compatible; Windows NT 5.1; MSIE 6.0) (compatible; MSIE 6.0; Windows NT 5.1; .NET CLR 1.1.4322; .NET CLR 2.0.50727; OfficeLiveConnector.1.4; OfficeLivePatch.0.0)"
            Dim res As System.Net.WebResponse = req.GetResponse()
            Using res

                ' The buffer holds ContentLength + 1 bytes. An unknown length of -1 starts with an
                ' empty buffer that grows as data arrives. A length beyond Integer range throws, and
                ' the call returns String.Empty.
                Dim returnValue(CInt(res.ContentLength)) As Byte
                Dim iSize As Integer = returnValue.Length
                Dim iRead As Integer
                iRead = 0
                Dim stream As System.IO.Stream = res.GetResponseStream
                Using stream
                    While iSize > 0 OrElse res.ContentLength < 0
                        If iSize = 0 Then
                            ' For an unknown length the upper bound doubles the old length, so the
                            ' buffer grows through 0, 1, 3, 7, 15 bytes. iSize becomes the free
                            ' space after the iRead bytes already held.
                            ReDim Preserve returnValue(returnValue.Length * 2)
                            iSize = returnValue.Length - iRead
                        End If
                        ' Reading stops when a buffer of known length is full or the stream returns 0.
                        ' Only iRead bytes are written, so a shorter body leaves no trailing zeros.
                        Dim read As Integer = stream.Read(returnValue, iRead, iSize)
                        If read = 0 Then
                            Exit While
                        End If
                        iRead += read
                        iSize -= read
                        RaiseEvent downloadProgress(res.ContentLength, iRead)
                        Thread.Sleep(100)
                    End While
                    Dim fs As New FileStream(destination, FileMode.Create)
                    Using fs
                        fs.Write(returnValue, 0, iRead)
                        stream.Close()
                        fs.Close()
                    End Using
                End Using
                req = Nothing
                res = Nothing
            End Using
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function
    'Returns the position of label in data, searching from position offset
    Public Shared Function getPosLabel(ByVal data As String, ByVal label As String, _
        Optional ByVal offset As Integer = 1) As String
        ' InStr is 1-based and gives 0 when label is absent, and the result leaves as text because
        ' of the String return type. An offset below 1 makes InStr throw, and nothing here catches
        ' it.
        Return InStr(offset, data, label)
    End Function
    'Returns a value with offset = 0 if the number begins inmediately after label
    Public Shared Function getValue(ByVal data As String, ByVal label As String, ByVal offset As Integer, _
        ByVal labelEnd As String, _
        Optional ByVal isString As Boolean = False) As String
        Try
            Dim posLabelStart As Integer = getPosLabel(data, label)
            If posLabelStart > 0 Then
                Dim startValuePos As Integer
                ' With offset 0 the value starts right after the label. For "xx<L>3.5</TD>" and
                ' label "<L>", InStr gives 3, so startValuePos is 3 + 3 - 1 = 5, the 0-based index
                ' of "3". "</TD>" sits at 9, so the length is 9 - 5 - 1 = 3 and ret is "3.5".
                startValuePos = posLabelStart + IIf(offset <> 0, offset, Len(label) - 1)
                Dim posEnd As Integer
                posEnd = InStr(startValuePos, data, labelEnd)
                Dim ret As String
                ret = data.Substring(startValuePos, posEnd - startValuePos - 1)
                If Not isString Then
                    ret = ret.Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                End If
                Return ret
            Else
                ' A missing label returns "" for strings, or Integer 0, which the String return
                ' type turns into "0". A missing labelEnd makes the length negative, so Substring
                ' throws and the catch returns the same default.
                Return IIf(isString, String.Empty, 0)
            End If
        Catch ex As Exception
            Return IIf(isString, String.Empty, 0)
        End Try

    End Function
    ''' <summary>
    ''' Works like getValue, but the label search starts at primaryOffset, and posEnd receives the
    ''' 1-based position of the labelEnd found, so a caller can continue from there. Returning
    ''' Object keeps a numeric miss as Integer 0. getDataHelperFunction passes one variable as both
    ''' posEnd and primaryOffset.
    ''' </summary>
    Public Shared Function getValueWithOffset(ByRef posEnd As Integer, ByVal primaryOffset As Integer, ByVal data As String, ByVal label As String, ByVal offset As Integer, _
        ByVal labelEnd As String, _
        Optional ByVal isString As Boolean = False) As Object
        Try
            Dim posLabelStart As Integer = getPosLabel(data, label, primaryOffset)
            If posLabelStart > 0 Then
                Dim startValuePos As Integer
                startValuePos = posLabelStart + IIf(offset <> 0, offset, Len(label) - 1)
                posEnd = InStr(startValuePos, data, labelEnd)
                Dim ret As String
                ret = data.Substring(startValuePos, posEnd - startValuePos - 1)
                If Not isString Then
                    ret = ret.Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                End If
                Return ret
            Else
                Return IIf(isString, String.Empty, 0)
            End If
        Catch ex As Exception
            Return IIf(isString, String.Empty, 0)
        End Try
    End Function
    
    'Gets a value range between labels
    Public Shared Function getValueRange(ByVal data As String, ByVal label As String, ByVal offset As Integer, _
        ByVal labelEnd As String, ByVal rangeEnd As String) As ArrayList
        ' Returns two strings: the text from the label up to rangeEnd, then the text after
        ' rangeEnd up to labelEnd, each with "." swapped for the culture's separator. With offset
        ' 0 the start is one character earlier than in getValue. A missing label or any exception
        ' returns Nothing.
        Try
            Dim posLabelStart As Integer = getPosLabel(data, label)
            If posLabelStart = 0 Then Return Nothing
            Dim startValuePos As Integer
            startValuePos = posLabelStart + IIf(offset <> 0, offset, Len(label) - 2)
            Dim posEnd As Integer
            posEnd = InStr(startValuePos, data, rangeEnd)
            Dim arr As New ArrayList
            arr.Add(data.Substring(startValuePos, posEnd - startValuePos - 1).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))
            startValuePos = InStr(startValuePos, data, rangeEnd) + Len(rangeEnd) - 2
            posEnd = InStr(startValuePos, data, labelEnd)
            arr.Add(data.Substring(startValuePos, posEnd - startValuePos - 1).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))
            Return arr
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Takes the text between the first charOpen and the first charClose. For "(abc)", posOpen is 1
    ''' and posClose is 5, so Substring(1, 3) gives "abc". There is no Try, so a missing charClose,
    ''' or one before charOpen, makes the length negative and Substring throws.
    ''' </summary>
    Public Shared Function getInfoBetweenChars(ByVal data As String, ByVal charOpen As Char, ByVal charClose As Char) As String
        Dim posOpen As Integer
        posOpen = InStr(data, charOpen)
        Dim posClose As Integer
        posClose = InStr(data, charClose)
        Dim dataClear As String
        dataClear = data.Substring(posOpen, posClose - posOpen - 1)
        Return dataClear
    End Function
    'Creates a license for calling Nortavik indicators
    Public Shared Function getKey() As String
        ' Hour and day are joined with no separator: at 9:xx on the 5th this part is "95", giving
        ' MachineName#OSVersion#95#. The value changes whenever the local hour or day changes.
        Return Environment.MachineName.ToString & "#" & Environment.OSVersion.ToString & "#" & Date.Now.Hour & Date.Now.Day & "#"
    End Function
End Class
