Imports JalriBex

Public Class ClientTests
    <Fact>
    Sub SignedListIsVerified()
        ClearSettings()
        Dim client As UpdateClient = NewClient(NewFolder())
        client.FetchManifest()
        Assert.Equal(UpdateState.Verified, client.State)
    End Sub

    <Fact>
    Sub LocalFilesAreComparedWithTheList()
        ClearSettings()
        Dim target As String = NewFolder()
        Dim client As UpdateClient = NewClient(target)
        Dim total As Integer
        AddHandler client.VerifyProgress, Sub(current, count) total = count
        client.FetchManifest()
        client.CompareFiles()
        Assert.Equal(UpdateState.UpdateAvailable, client.State)
        Assert.Equal(4, total)
        ' current files, the optional one missing
        Directory.CreateDirectory(Path.Combine(target, "sub"))
        ' The served copies have the listed checksums; c.txt is optional, so its absence queues
        ' nothing.
        File.Copy(ServedFile(client.Product, "a.txt"), Path.Combine(target, "a.txt"))
        File.Copy(ServedFile(client.Product, Path.Combine("sub", "b.bin")), Path.Combine(target, "sub", "b.bin"))
        ' CompareFiles works from the manifest fetched earlier, without asking the server again.
        client.CompareFiles()
        Assert.Equal(UpdateState.NoUpdateNeeded, client.State)
        ' a change after the first kilobyte
        Dim bytes As Byte() = File.ReadAllBytes(Path.Combine(target, "sub", "b.bin"))
        ' This changes byte 1500 of 2000, so the hash must cover more than the first kilobyte for
        ' the change to be seen.
        bytes(1500) = 1
        File.WriteAllBytes(Path.Combine(target, "sub", "b.bin"), bytes)
        client.CompareFiles()
        Assert.Equal(UpdateState.UpdateAvailable, client.State)
    End Sub

    <Fact>
    Sub ChangedAndMissingFilesAreDownloaded()
        ClearSettings()
        Dim target As String = NewFolder()
        ' a.txt differs and sub\b.bin is missing, so both are queued; the optional c.txt is not.
        File.WriteAllText(Path.Combine(target, "a.txt"), "changed")
        Dim client As UpdateClient = NewClient(target)
        client.FetchManifest()
        client.CompareFiles()
        client.DownloadUpdates()
        Assert.Equal(UpdateState.Updated, client.State)
        Assert.Equal("first file", File.ReadAllText(Path.Combine(target, "a.txt")))
        ' NewProduct serves 2000 zero bytes.
        Assert.Equal(New Byte(1999) {}, File.ReadAllBytes(Path.Combine(target, "sub", "b.bin")))
        Assert.False(File.Exists(Path.Combine(target, "c.txt")))
    End Sub

    <Fact>
    Sub AFileThatCannotBeInstalledIsNotReportedAsUpdated()
        ClearSettings()
        Dim target As String = NewFolder()
        ' a file stands where the update needs the folder sub
        File.WriteAllText(Path.Combine(target, "sub"), "")
        Dim client As UpdateClient = NewClient(target)
        client.FetchManifest()
        client.CompareFiles()
        ' CreateDirectory throws IOException on that file, which DownloadUpdates reports as
        ' ClientError.
        client.DownloadUpdates()
        Assert.Equal(UpdateState.ClientError, client.State)
    End Sub

    <Fact>
    Sub FetchReportsEachKindOfFailure()
        ClearSettings()
        Dim client As UpdateClient = NewClient(NewFolder())
        TrustAnotherKey()
        client.FetchManifest()
        Assert.Equal(UpdateState.ServerError, client.State)

        client = NewClient(NewFolder())
        client.LicenseKey = "KEY"
        client.FetchManifest()
        Assert.Equal(UpdateState.ServerMessage, client.State)
        Assert.Equal("This license key was not accepted.", client.ServerMessage)

        Dim lost As New UpdateClient(ServerUrl().Replace("/Update/", "/Elsewhere/"))
        lost.Product = "Demo"
        lost.FetchManifest()
        Assert.Equal(UpdateState.Unknown, lost.State)

        Dim offline As New UpdateClient("http://127.0.0.1:" & FreePort() & "/Update/")
        offline.Product = "Demo"
        offline.FetchManifest()
        Assert.Equal(UpdateState.ClientError, offline.State)
    End Sub
End Class
