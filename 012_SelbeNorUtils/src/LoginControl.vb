''' <summary>
''' Sends a login check and a logout request over HTTP. control builds a request from the login,
''' password, machine name, OS user name and four random challenge numbers, then sends it through
''' getWeb. It accepts the login only when the semicolon-separated reply starts with an expected
''' token and carries four numbers that match values computed locally from the challenges. The
''' credentials are kept in shared fields, so logout sends whatever the latest control call stored.
''' </summary>
Public Class LoginControl

    ''' <summary>
    ''' Written by control and read by logout; being Shared, the most recent control call decides
    ''' what logout sends.
    ''' </summary>
    Public Shared _userName As String
    Public Shared _password As String

    Private Shared ReadOnly challengeRng As New System.Security.Cryptography.RNGCryptoServiceProvider()

    ''' <summary>
    ''' Reads four random bytes as an unsigned 32-bit integer and reduces it modulo 10000001, so
    ''' each challenge lies between 0 and 10000000.
    ''' </summary>
    Private Shared Function nextChallenge() As Long
        Dim bytes(3) As Byte
        challengeRng.GetBytes(bytes)
        Return CLng(BitConverter.ToUInt32(bytes, 0) Mod 10000001UI)
    End Function

    Public Shared Function control(ByVal login As String, ByVal password As String) As Boolean
        _userName = login
        _password = password
        Dim challenge1 As Long = nextChallenge()
        Dim challenge2 As Long = nextChallenge()
        Dim challenge3 As Long = nextChallenge()
        Dim challenge4 As Long = nextChallenge()
        Dim response As String
        Dim parts As String()
        ' Even indexes hold fixed StringTable fragments and odd indexes hold the values,
        ' concatenated in order into one request string.
        Dim urlParts(15) As String
        urlParts(0) = StringTable.ab(1074983727)
        urlParts(1) = login
        urlParts(2) = StringTable.ab(1074983662)
        urlParts(3) = password
        urlParts(4) = StringTable.ab(1074983581)
        urlParts(5) = Environment.MachineName
        urlParts(6) = StringTable.ab(1074983601)
        urlParts(7) = Environment.UserName
        urlParts(8) = StringTable.ab(1074983584)
        urlParts(9) = CStr(challenge1)
        urlParts(10) = StringTable.ab(1074983596)
        urlParts(11) = CStr(challenge2)
        urlParts(12) = StringTable.ab(1074983512)
        urlParts(13) = CStr(challenge3)
        urlParts(14) = StringTable.ab(1074983492)
        urlParts(15) = CStr(challenge4)
        response = PrileLia.nortavikHttpDataUtils.getWeb(String.Concat(urlParts))
        ' An empty reply counts as a failed login.
        If response <> String.Empty Then
            parts = response.Split(";"c)
            ' Fields 1 to 4 are normalized with getNumberInCulture before CDbl parses them below.
            parts(1) = SelbeNorUtils.getNumberInCulture(parts(1))
            parts(2) = SelbeNorUtils.getNumberInCulture(parts(2))
            parts(3) = SelbeNorUtils.getNumberInCulture(parts(3))
            parts(4) = SelbeNorUtils.getNumberInCulture(parts(4))
            ' Both sides go through the same format pattern, so they need only agree at that
            ' precision. Example: challenge1 = 10, challenge2 = 20, challenge3 = 70 expects 6,
            ' sqrt(100) = 10, 50 * sqrt(70) and 47.4.
            If parts(0) = StringTable.ab(1074983536) _
                AndAlso Format(CDbl(parts(1)), StringTable.ab(1074983544)) = Format(challenge1 / 2 + 1, StringTable.ab(1074983544)) _
                AndAlso Format(CDbl(parts(2)), StringTable.ab(1074983544)) = Format(Math.Sqrt(challenge1 + challenge2 + challenge3), StringTable.ab(1074983544)) _
                AndAlso Format(CDbl(parts(3)), StringTable.ab(1074983544)) = Format((challenge3 - challenge2) * Math.Sqrt(challenge3), StringTable.ab(1074983544)) _
                AndAlso Format(CDbl(parts(4)), StringTable.ab(1074983544)) = Format(challenge1 * 4.53 + 2.1, StringTable.ab(1074983544)) Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Reuses the stored credentials with a different leading fragment; the reply is not inspected
    ''' and Nothing is returned.
    ''' </summary>
    Public Shared Function logout() As Object
        Dim response As String
        Dim urlParts(7) As String
        urlParts(0) = StringTable.ab(1074983530)
        urlParts(1) = _userName
        urlParts(2) = StringTable.ab(1074983662)
        urlParts(3) = _password
        urlParts(4) = StringTable.ab(1074983581)
        urlParts(5) = Environment.MachineName
        urlParts(6) = StringTable.ab(1074983601)
        urlParts(7) = Environment.UserName
        response = PrileLia.nortavikHttpDataUtils.getWeb(String.Concat(urlParts))
        Return Nothing
    End Function

End Class
