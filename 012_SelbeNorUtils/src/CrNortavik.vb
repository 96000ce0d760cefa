''' <summary>
''' Checks that a local encrypted file matches this machine. VerifyFileSignature reads items.data,
''' and DecryptToText Triple-DES-decrypts it through decodeBytesArray, using the key from encription
''' and a fixed IV. The resulting UTF-8 text is compared with the identifier GetMachineId builds,
''' and any exception along that path yields False.
''' </summary>
Public Class CrNortavik
    Public Shared Function GetMachineId() As String
        ' The identifier is a plain concatenation of machine name, OS version, domain and user
        ' name with no separators, so any change in these values changes the result.
        Dim node As String = System.Environment.MachineName + System.Environment.OSVersion.ToString + System.Environment.UserDomainName + System.Environment.UserName

        Dim objwmi As New Management.ManagementScope("\\" + System.Environment.MachineName + "\root\CIMV2")
        objwmi.Connect()
        Dim query As New Management.ObjectQuery("SELECT * FROM Win32_DiskDrive")
        Dim searcher As New Management.ManagementObjectSearcher(objwmi, query)
        Dim info As Management.ManagementObjectCollection = searcher.Get
        Dim info2 As String = String.Empty
        ' Serial numbers of all WMI disk drives are appended in enumeration order, so adding a
        ' drive or a change in order alters the identifier.
        For Each obj As Management.ManagementObject In info
            info2 += obj("SerialNumber")
        Next
        node += info2
        Return node
    End Function
    Public Shared Function DecryptToText(ByVal inputInBytes As Byte()) As String
        Return decodeBytesArray(inputInBytes)
    End Function
    Private Shared Function decodeBytesArray(ByVal inputInBytes As Byte()) As Object
        Dim privateKey As Byte() = encription()
        Dim tripleDes As New System.Security.Cryptography.TripleDESCryptoServiceProvider

        Dim initVector(7) As Byte
        initVector(0) = &H5
        initVector(1) = &H1
        initVector(2) = &H6
        initVector(3) = &HF4
        initVector(4) = &HDB
        initVector(5) = &H4E
        initVector(6) = &H14
        initVector(7) = &H13

        Dim dTransform As System.Security.Cryptography.ICryptoTransform = tripleDes.CreateDecryptor(privateKey, initVector)
        Dim stream As New System.IO.MemoryStream
        Dim crypstream As New System.Security.Cryptography.CryptoStream(stream, dTransform, System.Security.Cryptography.CryptoStreamMode.Write)
        crypstream.Write(inputInBytes, 0, inputInBytes.Length)
        ' FlushFinalBlock processes the last block and strips padding; it must run before the
        ' stream is read, or the final plaintext bytes are missing.
        crypstream.FlushFinalBlock()
        stream.Position = 0
        ' VB array bounds are upper indexes, so Length - 1 sizes the buffer to exactly the
        ' decrypted byte count.
        Dim retorno(stream.Length - 1) As Byte
        stream.Read(retorno, 0, stream.Length)
        crypstream.Close()
        Dim stringEncoding As New System.Text.UTF8Encoding
        Return stringEncoding.GetString(retorno)
    End Function

    Private Shared Function encription() As Byte()
        ' Placeholder: supply the real 24-byte key.
        Dim strI As Byte() = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
        Return strI
    End Function
    Public Shared Function VerifyFileSignature() As Boolean
        Try
            Dim fi As New System.IO.FileInfo("items.data")
            Dim size As Long = fi.Length
            Dim fs As New System.IO.FileStream("items.data", IO.FileMode.Open, IO.FileAccess.Read)
            Dim br As IO.BinaryReader = New IO.BinaryReader(fs)
            Dim bytesBinarydata() As Byte = br.ReadBytes(size)
            br.Close()
            fs.Close()
            Dim user As String = CrNortavik.DecryptToText(bytesBinarydata)
            ' A match needs exact, case-sensitive equality with the freshly computed identifier; a
            ' missing or undecryptable file ends in the Catch instead.
            Return user = GetMachineId()
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
