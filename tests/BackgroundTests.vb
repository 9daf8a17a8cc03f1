Imports JalriBex

Public Class BackgroundTests
    ' Runs the worker thread's job against a status window and returns the result prompt it showed
    Friend Shared Function Prompt(ByVal client As UpdateClient) As String
        UpdateManager.CanClose = True
        UpdateManager.Client = client
        UpdateManager.Status = New Controls.StatusForm
        UpdateManager.DoBackground()
        Return UpdateManager.Status.lblTitle.Text
    End Function

    <Fact>
    Sub EachFetchStateEndsInItsPrompt()
        Assert.Equal("Updater Obsolete", Prompt(New UpdateClient))
        Assert.False(UpdateManager.CanClose)
        Dim offline As New UpdateClient("http://127.0.0.1:" & FreePort() & "/Update/")
        offline.Product = "Demo"
        Assert.Equal("Server Offline", Prompt(offline))
    End Sub
End Class
