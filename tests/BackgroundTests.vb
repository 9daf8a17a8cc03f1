Imports JalriBex

Public Class BackgroundTests
    ' Runs the worker thread's job against a status window and returns the result prompt it showed
    Friend Shared Function Prompt(ByVal client As UpdateClient) As String
        ' Reset first, so a False asserted afterwards comes from this run.
        UpdateManager.CanClose = True
        UpdateManager.Client = client
        UpdateManager.Status = New Controls.StatusForm
        UpdateManager.DoBackground()
        Return UpdateManager.Status.lblTitle.Text
    End Function

    <Fact>
    Sub EachFetchFailureEndsInItsPrompt()
        ClearSettings()
        ' With no product, FetchManifest leaves State at Unknown, which DoBackground shows as
        ' Updater Obsolete.
        Assert.Equal("Updater Obsolete", Prompt(New UpdateClient))
        Assert.False(UpdateManager.CanClose)
        ' Nothing listens on this port, so the connection fails and ClientError shows Server
        ' Offline.
        Dim offline As New UpdateClient("http://127.0.0.1:" & FreePort() & "/Update/")
        offline.Product = "Demo"
        Assert.Equal("Server Offline", Prompt(offline))
        Dim refused As UpdateClient = NewClient(NewFolder())
        refused.LicenseKey = "KEY"
        Assert.Equal("Server Error", Prompt(refused))
        Assert.Equal("This license key was not accepted.", UpdateManager.Status.lblDescription.Text)
        Dim forged As UpdateClient = NewClient(NewFolder())
        TrustAnotherKey()
        Assert.Equal("Server Sent Bad Data", Prompt(forged))
    End Sub

    <Fact>
    Sub VerifiedListEndsInUpdateOrNoDownload()
        ClearSettings()
        Dim target As String = NewFolder()
        Dim client As UpdateClient = NewClient(target)
        Assert.Equal("Update Successful", Prompt(client))
        Assert.True(UpdateManager.CanClose)
        Assert.True(File.Exists(Path.Combine(target, "a.txt")))
        ' The same client fetches again. Both required files now match and the optional c.txt
        ' stays absent, so nothing is queued.
        Assert.Equal("No Download Required", Prompt(client))
        Assert.True(UpdateManager.CanClose)
    End Sub
End Class
