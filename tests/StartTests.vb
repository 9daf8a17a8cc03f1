Imports JalriBex

Public Class StartTests
    <Fact>
    Sub MainOpensTheWindowWithTheStoredSettingsAndExitsOneAfterAnError()
        ClearSettings()
        Dim target As String = NewFolder()
        Dim result As Integer = -1
        Dim run As New Thread(Sub() result = UpdateManager.Main(New String() {"Server=" & ServerUrl(), "Product=" & NewProduct(), "Path=" & target, "LicenseKey=KEY", "NoValue"}))
        ' Cleared so the wait below sees only the window this Main creates.
        UpdateManager.Status = Nothing
        run.Start()
        Dim waited As Integer = 0
        ' Polls every 50 ms, for up to about 10 s, until that window exists and Label3 is
        ' disabled.
        Do Until (UpdateManager.Status IsNot Nothing AndAlso Not UpdateManager.Status.Label3.Enabled) OrElse waited > 10000
            Thread.Sleep(50) : waited += 50
        Loop
        Assert.StartsWith("P", UpdateManager.Client.Product)
        Assert.Equal(target, UpdateManager.Client.Path)
        Assert.Equal("KEY", UpdateManager.Client.LicenseKey)
        Assert.StartsWith("Discordi Update ", UpdateManager.Status.Text)
        Assert.True(UpdateManager.Status.Label1.Enabled)
        Assert.True(UpdateManager.Status.pbList.Enabled)
        Assert.False(UpdateManager.Status.Label3.Enabled)
        ' Main returns only once the window has closed.
        Assert.True(run.Join(20000), "the window did not close itself")
        ' the stand-in at Server refused the licence key
        Assert.Equal("Server Error", UpdateManager.Status.lblTitle.Text)
        Assert.False(UpdateManager.CanClose)
        ' CanClose is False after the error, so Main returns 1.
        Assert.Equal(1, result)
        ' leave no licence key behind for later runs
        ClearSettings()
    End Sub
End Class
