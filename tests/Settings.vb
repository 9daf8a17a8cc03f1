' Helpers shared by the tests: the updater's settings and loopback ports
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Module Settings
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
