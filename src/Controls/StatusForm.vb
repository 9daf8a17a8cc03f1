' Runs the updater's progress window through three steps (acquire the update list, verify local
' files, download updates) while a background thread runs JalriBex.UpdateManager.DoBackground.
' Progress events from JalriBex.UpdateManager.Client and the Friend Show methods each check
' InvokeRequired and re-enter themselves on the UI thread, so any thread may call them. SetStep
' enables only the current step's labels and progress bar. Error and success prompts replace the
' download panel with the status panel and start a timer that closes the window. Progress handlers
' are attached on Load and removed on Closing.
Imports System.Threading
Namespace Controls
Friend Class StatusForm

	Friend Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	' Start the update when the window loads
	Private Sub StatusForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' Cosmetic
		Me.pbVerify.TemplateImage = Me.pbList.TemplateImage
		Me.pbDownload.TemplateImage = Me.pbList.TemplateImage
		Me.IdleAnimation.Start(400)

		' Set the title
		Me.Text = "Discordi Update " & Application.ProductVersion

		' Add event handlers for progress report
		AddHandler JalriBex.UpdateManager.Client.VerifyProgress, AddressOf UpdateVerifyProgress
		AddHandler JalriBex.UpdateManager.Client.DownloadProgress, AddressOf UpdateDownloadProgress

		' Start the background thread once the window's handle is complete, so that its prompts see
		' InvokeRequired
		Dim thrBack As New Thread(AddressOf JalriBex.UpdateManager.DoBackground)
		' A background thread does not keep the process alive, so closing the window can end the
		' program even if the update is still running.
		thrBack.IsBackground = True
		' BeginInvoke queues the start on the message loop, so the thread begins only after Load
		' returns and the handle exists, which Invoke needs.
		Me.BeginInvoke(New MethodInvoker(AddressOf thrBack.Start))

		' Set the step
		SetStep(1)
	End Sub

	''' <summary>
	''' Removing the handlers stops later progress events from being routed to this window once it
	''' has closed.
	''' </summary>
	Private Sub StatusForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

		' Detach events
		RemoveHandler JalriBex.UpdateManager.Client.VerifyProgress, AddressOf UpdateVerifyProgress
		RemoveHandler JalriBex.UpdateManager.Client.DownloadProgress, AddressOf UpdateDownloadProgress

	End Sub

	' Close the window
	Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

		' Close the status window
		Me.Close()

	End Sub

	' Closes the window
	Private Sub tmrClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClose.Tick
		' ShowStatusPanel is the only code here that starts this timer, so each error or success
		' prompt leads to an automatic close on the first tick.
		Me.Close()
	End Sub

	' Show a prompt
	Friend Sub ShowServerOffline()
		' Same pattern as every Show method: off the UI thread it calls itself again through
		' Invoke and waits, and on the UI thread it does the work.
		If Me.InvokeRequired Then
			Me.Invoke(New MethodInvoker(AddressOf ShowServerOffline))
		Else
			ShowError("Server Offline", "The updater was unable to communicate with the server. It may be offline." & vbNewLine & vbNewLine & "Please try running the updater later.")
		End If
	End Sub

	' Show a prompt
	Friend Sub ShowUpdaterObsolete()
		If Me.InvokeRequired Then
			Me.Invoke(New MethodInvoker(AddressOf ShowUpdaterObsolete))
		Else
			ShowError("Updater Obsolete", "This version of BELBEREL Updater is obsolete. " & vbNewLine & vbNewLine & "Please download the latest version of this product on the Northwind Software website.")
		End If
	End Sub

	' Show a prompt
	Friend Sub ShowBadServerData()
		If Me.InvokeRequired Then
			Me.Invoke(New MethodInvoker(AddressOf ShowBadServerData))
		Else
			ShowError("Server Sent Bad Data", "There was a problem communicating with the update server." & vbNewLine & vbNewLine & "Please contact Northwind Software so we can fix the problem.")
		End If
	End Sub

	Friend Sub ShowNoDownloadRequired()
		If Me.InvokeRequired Then
			Me.Invoke(New MethodInvoker(AddressOf ShowNoDownloadRequired))
		Else
			ShowCheck("No Download Required", "You already have the latest version of this product. You do not need to update." & vbNewLine & vbNewLine & "The updater will now close.")
		End If
	End Sub

	Friend Sub ShowServerError(ByVal strError As String)
		If Me.InvokeRequired Then
			' Action(Of String) carries the error text across to the UI thread, where the second
			' pass reaches ShowError.
			Me.Invoke(New Action(Of String)(AddressOf ShowServerError), strError)
			Exit Sub
		End If
		ShowError("Server Error", strError)
	End Sub

	Friend Sub UpdateVerifyProgress(ByVal intCurrent As Integer, ByVal intTotal As Integer)
		If Me.InvokeRequired Then
			' The delegate type matches the event signature, so both integers pass through Invoke
			' unchanged.
			Me.Invoke(New JalriBex.UpdateClient.VerifyProgressHandler(AddressOf UpdateVerifyProgress), intCurrent, intTotal)
			Exit Sub
		End If
		pbVerify.Value = intCurrent
		pbVerify.Max = intTotal
		' For example, intCurrent 3 and intTotal 10 give "Verifying local files [3 of 10]".
		Label4.Text = "Verifying local files [" & intCurrent & " of " & intTotal & "]"
	End Sub
	Friend Sub UpdateDownloadProgress(ByVal intCurrent As Integer, ByVal intTotal As Integer)
		If Me.InvokeRequired Then
			Me.Invoke(New JalriBex.UpdateClient.DownloadProgressHandler(AddressOf UpdateDownloadProgress), intCurrent, intTotal)
			Exit Sub
		End If
		pbDownload.Value = intCurrent
		pbDownload.Max = intTotal
		' Same shape as verify progress, but it drives the third step's bar and label.
		Label6.Text = "Updating software [" & intCurrent & " of " & intTotal & "]"
	End Sub

	Friend Sub ShowUpdateListAcquired()
		If Me.InvokeRequired Then
			Me.Invoke(New MethodInvoker(AddressOf ShowUpdateListAcquired))
		Else
			Label2.Text = "Acquiring update list [Done]"
			' The bar is filled to its maximum because the list step reports no progress of its
			' own, and then the verify step becomes active.
			pbList.Value = pbList.Max
			SetStep(2)
		End If
	End Sub

	Friend Sub ShowVerifyComplete()
		If Me.InvokeRequired Then
			Me.Invoke(New MethodInvoker(AddressOf ShowVerifyComplete))
		Else
			pbVerify.Value = pbVerify.Max
			SetStep(3)
		End If
	End Sub

	Friend Sub ShowUpdateSuccessful()
		If Me.InvokeRequired Then
			Me.Invoke(New MethodInvoker(AddressOf ShowUpdateSuccessful))
			Exit Sub
		End If
		ShowCheck("Update Successful", "All updates have been installed." & vbNewLine & vbNewLine & "The updater will now close.")
	End Sub

	' Setting the different steps
	Private Sub SetStep(ByVal intStep As Integer)

		' Disable the different stuff
		Label1.Enabled = False
		' Everything is cleared first, so exactly one step's controls stay enabled, and a value
		' other than 1, 2 or 3 leaves all of them disabled.
		Label2.Enabled = False
		pbList.Enabled = False
		Label3.Enabled = False
		Label4.Enabled = False
		pbVerify.Enabled = False
		Label5.Enabled = False
		Label6.Enabled = False
		pbDownload.Enabled = False

		' Enable the different steps
		Select Case intStep
			Case 1
				Label1.Enabled = True
				Label2.Enabled = True
				pbList.Enabled = True
			Case 2
				Label3.Enabled = True
				Label4.Enabled = True
				pbVerify.Enabled = True
			Case 3
				Label5.Enabled = True
				Label6.Enabled = True
				pbDownload.Enabled = True
		End Select

	End Sub

	' An error occured
	Private Sub ShowError(ByVal strTitle As String, ByVal strDescription As String)

		' Set the title and description
		lblTitle.Text = strTitle
		lblDescription.Text = strDescription
		picError.Visible = True

		' Show the status panel
		ShowStatusPanel()
		' Only the error path sets CanClose to False; ShowCheck leaves it unchanged.
		JalriBex.UpdateManager.CanClose = False
	End Sub

	' Finished
	Private Sub ShowCheck(ByVal strTitle As String, ByVal strDescription As String)

		' Set the title and description
		lblTitle.Text = strTitle
		lblDescription.Text = strDescription
		' Success shows the check picture, whereas ShowError shows picError; both then share the
		' same status panel.
		picSuccess.Visible = True

		' Show the status panel
		ShowStatusPanel()
	End Sub

	' Setup the status panel
	Private Sub ShowStatusPanel()

		' Safety
		If Me.InvokeRequired Then
			Me.Invoke(New MethodInvoker(AddressOf ShowStatusPanel))
			Exit Sub
		End If

		' Show the status panel
		pnlDownload.Hide()
		' Hiding the download panel and then showing the status panel puts the prompt in place of
		' the progress steps, and the timer then closes the window.
		pnlStatus.Show()
		tmrClose.Start()

	End Sub

End Class
End Namespace
