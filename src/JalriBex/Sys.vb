Imports System.Xml
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Windows.Forms

Namespace JalriBex
    Class RegistrySettings
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Per-user registry key under which the settings are stored.
        ''' </summary>
        Const RegPath As String = "Software\Example Vendor\BELBEREL Updater\"
        ''' <summary>
        ''' Stores value as a string under key and closes the key after each write.
        ''' </summary>
        Friend Shared Function SetSetting(ByVal key As String, ByVal value As String) As String
            Dim reg As Microsoft.Win32.RegistryKey = GetBaseKey()
            reg.SetValue(key, value)
            reg.Close()
        End Function
        Friend Shared Function GetSetting(ByVal key As String) As String
            Dim reg As Microsoft.Win32.RegistryKey = GetBaseKey()
            ' A missing value comes back as Nothing, which lets VerifySignature fall back to its
            ' built-in key.
            GetSetting = reg.GetValue(key)
            reg.Close()
        End Function
        Private Shared Function GetBaseKey() As Microsoft.Win32.RegistryKey
            ' Opens the key writable and creates it on first use; callers must close the key this
            ' returns.
            GetBaseKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegPath, True)
            If GetBaseKey Is Nothing Then GetBaseKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegPath)
        End Function
    End Class
    NotInheritable Class SignatureVerifier
        ''' <summary>
        ''' Public RSA key in XML form, used when the registry holds no ServerKey value.
        ''' </summary>
        Private Const key As String = "<RSAKeyValue><Modulus>mkJ8cR8Lz0JycZpaZWljapd0rzgapcI0Jd2m8pZO/+pz76CjyiwQpCtrd2PozLPRdADUdO47n1sWfaRhYUAcDC9i4rMAD/Yr7Ig3mNtMid2JUlBmw3daPVvzockABFg4RZjw94d5Enw7kV4S+L5OHClRpBzqP4RG/RZNSICUI7M=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"
        Private Sub New()
        End Sub
        Friend Shared Function VerifySignature(ByRef xml As XmlDocument) As Boolean
            Dim cp As New CspParameters()
            ' Keeps the CSP key container in the machine store rather than the user profile.
            cp.Flags = CspProviderFlags.UseMachineKeyStore
            Dim rs As New RSACryptoServiceProvider(cp)
            ' A ServerKey registry value overrides the built-in key.
            rs.FromXmlString(If(RegistrySettings.GetSetting("ServerKey"), key))
            Dim sig As New System.Security.Cryptography.Xml.SignedXml(xml)
            ' A document with no Signature element fails; otherwise only the first Signature
            ' element is checked against the RSA key.
            If xml.GetElementsByTagName("Signature").Count = 0 Then Return False
            sig.LoadXml(xml.GetElementsByTagName("Signature")(0))
            Return sig.CheckSignature(rs)
        End Function
    End Class
    NotInheritable Class FileHasher
        Private Sub New()
        End Sub
        Friend Shared Function ComputeFileHash(ByVal path As String) As String
            Dim b() As Byte
            Dim srcFile As FileStream
            Try
                ' Opens the file exclusively, so a file held open elsewhere raises IOException,
                ' and the function then returns Nothing.
                srcFile = New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.None)
                ' The buffer is sized to the whole file, and its MD5 digest is returned in Base64,
                ' 24 characters long.
                ReDim b(srcFile.Length - 1)
                srcFile.Read(b, 0, b.Length)
                ComputeFileHash = System.Convert.ToBase64String(FileHasher.ComputeBytesHash(b))
            Catch e As IOException
            Finally
                If Not srcFile Is Nothing Then srcFile.Close()
            End Try
        End Function
        Friend Shared Function ComputeStringHash(ByVal str As String) As String
            ' Hashes the string's UTF-16 little-endian bytes, so the result differs from a hash of
            ' its UTF-8 form.
            Dim getBytes As New Text.UnicodeEncoding
            Dim startBytes As Byte() = getBytes.GetBytes(str)
            Dim md5 As New MD5CryptoServiceProvider
            Dim resultBytes As Byte() = md5.ComputeHash(startBytes)
            ComputeStringHash = System.Convert.ToBase64String(resultBytes)
        End Function
        Friend Shared Function ComputeBytesHash(ByVal bytes() As Byte) As Byte()
            Dim md5 As New MD5CryptoServiceProvider
            ComputeBytesHash = md5.ComputeHash(bytes)
        End Function
    End Class
End Namespace
