' Helpers shared by the tests: the updater's settings and loopback ports
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Module Settings
    Private _serverRoot As String
    Private _serverUrl As String

    ' The update server stand-in, started once on a free loopback port; the updater is given its key
    Function ServerUrl() As String
        If _serverUrl Is Nothing Then
            _serverRoot = NewFolder()
            Dim port As Integer = FreePort()
            Dim server As New UpdateServerStub.UpdateServer(port, _serverRoot)
            _serverUrl = "http://127.0.0.1:" & port & "/Update/"
        End If
        JalriBex.RegistrySettings.SetSetting("ServerKey", File.ReadAllText(Path.Combine(_serverRoot, "server-key.xml")))
        Return _serverUrl
    End Function

    ' The updater then trusts a key that did not sign the stand-in's lists
    Sub TrustAnotherKey()
        Using other As New Security.Cryptography.RSACryptoServiceProvider
            JalriBex.RegistrySettings.SetSetting("ServerKey", other.ToXmlString(False))
        End Using
    End Sub

    ' A product on the stand-in with a.txt, sub\b.bin (2000 bytes) and the optional c.txt
    Function NewProduct() As String
        NewProduct = "P" & Guid.NewGuid().ToString("N")
        Dim folder As String = Path.Combine(_serverRoot, NewProduct)
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        File.WriteAllText(Path.Combine(folder, "a.txt"), "first file")
        File.WriteAllBytes(Path.Combine(folder, "sub", "b.bin"), New Byte(1999) {})
        File.WriteAllText(Path.Combine(folder, "c.txt"), "optional file")
        File.WriteAllText(Path.Combine(folder, "optional.txt"), "c.txt")
    End Function

    ' A client for a new product on the stand-in, made as UpdateManager.Main makes it
    Function NewClient(ByVal target As String) As JalriBex.UpdateClient
        NewClient = New JalriBex.UpdateClient(ServerUrl())
        NewClient.Product = NewProduct()
        NewClient.Path = target
    End Function

    ' Where the stand-in keeps a product's file
    Function ServedFile(ByVal product As String, ByVal name As String) As String
        Return Path.Combine(_serverRoot, product, name)
    End Function

    Sub ClearSettings()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Example Vendor\BELBEREL Updater", False)
    End Sub

    ' A loopback port that nothing listens on
    Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
    End Function

    Function NewFolder() As String
        NewFolder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(NewFolder)
    End Function
End Module
