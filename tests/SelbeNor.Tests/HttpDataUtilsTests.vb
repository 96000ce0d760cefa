Imports System.Net
Imports PrileLia

''' <summary>
''' Each test serves its page from a loopback HttpListener, so the utilities read over real HTTP.
''' </summary>
Public Class HttpDataUtilsTests
    ' Serves one page on a free loopback port and returns its address.
    Private Shared Function Serve(ByVal page As String) As String
        ' Port 0 makes the system pick a free port. HttpListener cannot bind port 0 itself, so the
        ' port is found first with a TcpListener and then released.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        ' The task answers exactly one request and then ends.
        Threading.Tasks.Task.Run(Sub()
                                     Dim ctx As HttpListenerContext = listener.GetContext()
                                     Dim body As Byte() = Text.Encoding.UTF8.GetBytes(page)
                                     ctx.Response.OutputStream.Write(body, 0, body.Length)
                                     ctx.Response.Close()
                                 End Sub)
        Return "http://127.0.0.1:" & port & "/page"
    End Function

    <Fact>
    Public Sub GetWebJoinsTheLinesOfThePage()
        Assert.Equal("<p>one</p><p>two</p>", nortavikHttpDataUtils.getWeb(Serve("<p>one</p>" & vbLf & "<p>two</p>" & vbLf)))
        ' Nothing listens on port 1. getWeb returns an empty string instead of throwing.
        Assert.Equal(String.Empty, nortavikHttpDataUtils.getWeb("http://127.0.0.1:1/closed"))
    End Sub

    <Fact>
    Public Sub GetWebTextKeepsOnlyTheLongTagsWithoutLinks()
        ' The div tag is over 70 characters long. The short <b> tag and the href tag are expected
        ' to be dropped.
        Dim longTag As String = "<div class=""" & New String("x"c, 70) & """>"
        Dim page As String = "<html>" & longTag & "<b>short</b><a href=""" & New String("y"c, 70) & """>&nbsp;$5</html>"
        Dim html As String = String.Empty
        Dim text As String = nortavikHttpDataUtils.getWebText(Serve(page), html)
        ' The raw page comes back unchanged through the ByRef argument.
        Assert.Equal(page, html)
        Assert.Contains("div class=", text)
        Assert.DoesNotContain("href", text)
        Assert.DoesNotContain("short", text)
    End Sub

    <Fact>
    Public Sub MarkerCuttersReadTheValueAfterTheLabel()
        Dim sep As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim data As String = "<td>Price:</td><td>12.5</td><td>Range:</td><td>10.5 - 20.3</td>"
        ' Without the last argument, the decimal point is converted to the current culture's
        ' separator.
        Assert.Equal("12" & sep & "5", nortavikHttpDataUtils.getValue(data, "Price:</td><td>", 0, "</td>"))
        Assert.Equal("12.5", nortavikHttpDataUtils.getValue(data, "Price:</td><td>", 0, "</td>", True))
        ' A missing label gives "0" in numeric mode and an empty string in raw mode.
        Assert.Equal("0", nortavikHttpDataUtils.getValue(data, "Volume:", 0, "</td>"))
        Assert.Equal(String.Empty, nortavikHttpDataUtils.getValue(data, "Volume:", 0, "</td>", True))

        ' Walking a row cell by cell: each call starts where the last cell ended.
        Dim posEnd As Integer
        ' posEnd is ByRef and ends where the matched cell closed, which is the start offset for
        ' the next call.
        Assert.Equal("Price:", nortavikHttpDataUtils.getValueWithOffset(posEnd, 1, data, "<td>", 0, "</td>", True))
        Assert.Equal("12" & sep & "5", nortavikHttpDataUtils.getValueWithOffset(posEnd, posEnd, data, "<td>", 0, "</td>"))
        ' A start marker that is not found gives 0.
        Assert.Equal(0, nortavikHttpDataUtils.getValueWithOffset(posEnd, 1, data, "<th>", 0, "</td>"))

        ' The start offset is one less than the label's length. The text is split on " - ", and
        ' the second part is trimmed because of leftover spaces.
        Dim range As ArrayList = nortavikHttpDataUtils.getValueRange(data, "Range:</td><td>", Len("Range:</td><td>") - 1, "</td>", " - ")
        Assert.Equal("10" & sep & "5", range(0))
        Assert.Equal("20" & sep & "3", CStr(range(1)).Trim())
        ' When the separator is missing, the result is Nothing.
        Assert.Null(nortavikHttpDataUtils.getValueRange(data, "Range:</td><td>", 0, "</td>", " to "))

        Assert.Equal("1.5", nortavikHttpDataUtils.getInfoBetweenChars("up (1.5%)", "("c, "%"c))
        ' With no '(' in the text, the substring bounds go out of range.
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() nortavikHttpDataUtils.getInfoBetweenChars("up 1.5%", "("c, ")"c))
    End Sub
End Class
