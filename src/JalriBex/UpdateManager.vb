Namespace JalriBex
    ''' <summary>
    ''' Shares the client, the window and the exit flag between Main, the status window and the
    ''' worker thread.
    ''' </summary>
    Module UpdateManager
        Friend Client As UpdateClient
        ''' <summary>
        ''' Main returns 0 while this is True and 1 otherwise; the tests find it False after an
        ''' error prompt and True after a successful update.
        ''' </summary>
        Friend CanClose As Boolean = True
        Friend Status As Controls.StatusForm

        ' Store each Name=Value argument as a setting, then run the status window with the stored settings
        Function Main(ByVal args() As String) As Integer
            Dim arg As String
            Dim split As Integer
            For Each arg In args
                ' Arguments without "=" or starting with it are skipped. The value is everything
                ' after the first "=", so "Path=a=b" stores "a=b".
                split = arg.IndexOf("="c)
                If split > 0 Then RegistrySettings.SetSetting(arg.Substring(0, split), arg.Substring(split + 1))
            Next
            ' Settings are read back only after all arguments are stored, so an argument wins over
            ' an older stored value.
            Dim server As String = RegistrySettings.GetSetting("Server")
            If server Is Nothing Then
                Client = New UpdateClient
            Else
                Client = New UpdateClient(server)
            End If
            Client.Product = RegistrySettings.GetSetting("Product")
            Client.Path = RegistrySettings.GetSetting("Path")
            If Client.Path Is Nothing Then Client.Path = Application.StartupPath
            Dim licenseKey As String = RegistrySettings.GetSetting("LicenseKey")
            If licenseKey IsNot Nothing Then Client.LicenseKey = licenseKey
            Status = New Controls.StatusForm
            ' Blocks until the status window closes.
            Application.Run(Status)
            If CanClose Then Return 0
            Return 1
        End Function

        ' Runs on the status window's worker thread; every path ends in one of the window's result prompts
        Sub DoBackground()
            Client.FetchManifest()
            Select Case Client.State
                Case UpdateState.Verified
                    Status.ShowUpdateListAcquired()
                Case UpdateState.ClientError
                    Status.ShowServerOffline()
                    Exit Sub
                Case UpdateState.ServerMessage
                    Status.ShowServerError(Client.ServerMessage)
                    Exit Sub
                Case UpdateState.ServerError
                    Status.ShowBadServerData()
                    Exit Sub
                ' Unknown ends here, as left by a client without Product or by an error status
                ' without a message.
                Case Else
                    Status.ShowUpdaterObsolete()
                    Exit Sub
            End Select
            Client.CompareFiles()
            Select Case Client.State
                Case UpdateState.NoUpdateNeeded
                    Status.ShowNoDownloadRequired()
                Case UpdateState.UpdateAvailable
                    Status.ShowVerifyComplete()
                    Client.DownloadUpdates()
                    If Client.State = UpdateState.Updated Then
                        Status.ShowUpdateSuccessful()
                    Else
                        Status.ShowBadServerData()
                    End If
                Case Else
                    Status.ShowBadServerData()
            End Select
        End Sub
    End Module
End Namespace
