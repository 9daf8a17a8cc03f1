Imports Controls

Public Class ControlTests
    ''' <summary>
    ''' Colours the tests expect in painted pixels: the empty bar, its fill, and the fill when
    ''' disabled.
    ''' </summary>
    Private Shared ReadOnly Background As Integer = Drawing.Color.FromArgb(&HE0, &HE0, &HE0).ToArgb()
    Private Shared ReadOnly Fill As Integer = Drawing.Color.FromArgb(&H30, &H70, &HC0).ToArgb()
    Private Shared ReadOnly DisabledFill As Integer = Drawing.Color.FromArgb(&HA0, &HA0, &HA0).ToArgb()

    ''' <summary>
    ''' Renders the control into a bitmap of its own size, so pixels can be read without showing it
    ''' on screen.
    ''' </summary>
    Private Shared Function Painted(ByVal control As Windows.Forms.Control) As Drawing.Bitmap
        Painted = New Drawing.Bitmap(control.Width, control.Height)
        control.DrawToBitmap(Painted, New Drawing.Rectangle(0, 0, control.Width, control.Height))
    End Function

    <Fact>
    Sub ProgressBarKeepsValueWithinARaisedMax()
        Dim form As New StatusForm
        ' 150 reports out of 150 are expected to leave both Max and Value at 150.
        For i As Integer = 1 To 150
            form.UpdateVerifyProgress(i, 150)
        Next
        Dim bar As ProgressBarControl = form.pbVerify
        Assert.Equal(150, bar.Max)
        Assert.Equal(150, bar.Value)
        ' A Value above Max is expected to be ignored, as is a Max below Value; lowering Value
        ' first lets Max drop to 20.
        bar.Value = 151
        Assert.Equal(150, bar.Value)
        bar.Max = 149
        Assert.Equal(150, bar.Max)
        bar.Value = 20
        bar.Max = 20
        Assert.Equal(20, bar.Max)
    End Sub

    <Fact>
    Sub ProgressBarFillsTheShareValueOfMax()
        Dim bar As New ProgressBarControl
        bar.TemplateImage = New StatusForm().pbList.TemplateImage
        ' At Value 0 the bar is expected to show only background here.
        Assert.Equal(Background, Painted(bar).GetPixel(20, 5).ToArgb())
        bar.Max = 200
        bar.Value = 150
        ' the fill covers 10 + 150 / 200 of the 256 px between the ends, then its 10 px end
        Dim image As Drawing.Bitmap = Painted(bar)
        ' 150 / 200 of 256 is 192, so the fill reaches 10 + 192 = 202 and its end 212: x 210 is
        ' filled, x 214 is not.
        Assert.Equal(Fill, image.GetPixel(20, 5).ToArgb())
        Assert.Equal(Fill, image.GetPixel(210, 5).ToArgb())
        Assert.Equal(Background, image.GetPixel(214, 5).ToArgb())
        bar.Enabled = False
        ' When disabled, the bar is expected to paint its fill grey.
        Assert.Equal(DisabledFill, Painted(bar).GetPixel(20, 5).ToArgb())
    End Sub

    ' The colour the animation paints after the window has handled its messages: one per frame of StatusForm's template
    Private Shared Function Frame(ByVal animation As AnimationControl) As Integer
        ' The pause and DoEvents let pending timer ticks and paint messages run on this thread
        ' before the pixel is read.
        Thread.Sleep(5)
        Windows.Forms.Application.DoEvents()
        Return Painted(animation).GetPixel(5, 5).ToArgb()
    End Function

    <Fact>
    Sub AnimationStepsThroughItsFramesAndWraps()
        Dim animation As New AnimationControl
        Dim window As New Windows.Forms.Form
        window.Controls.Add(animation)
        window.Show()
        Dim paintedOn As New Collections.Generic.List(Of Integer)
        ' Records the thread of each invalidation for the check after the loop.
        AddHandler animation.Invalidated, Sub() paintedOn.Add(Thread.CurrentThread.ManagedThreadId)
        animation.TemplateImage = New StatusForm().IdleAnimation.TemplateImage
        animation.FrameCount = 0
        ' A frame count of 0 is expected to read back as 1.
        Assert.Equal(1, animation.FrameCount)
        animation.Start(10)
        ' The test expects Start(10) with one frame and Start(0) with six to leave the size at 130
        ' by 120, and Start(100) to make it 64 by 64.
        Assert.Equal(New Drawing.Size(130, 120), animation.Size)
        animation.FrameCount = 6
        animation.Start(0)
        Assert.Equal(New Drawing.Size(130, 120), animation.Size)
        animation.Start(100)
        Assert.Equal(New Drawing.Size(64, 64), animation.Size)
        Dim first As Integer = animation.TemplateImage.GetPixel(5, 5).ToArgb()
        Dim seen As New Collections.Generic.List(Of Integer)
        Dim waited As Integer = 0
        ' Samples until the first frame's colour comes back, giving up once the counted 5 ms steps
        ' pass 3000; time spent in DoEvents and painting is not counted.
        Do Until seen.Contains(first) OrElse waited > 3000
            Dim colour As Integer = Frame(animation)
            If Not seen.Contains(colour) Then seen.Add(colour)
            waited += 5
        Loop
        ' Start shows the second frame; the first comes back only after the last
        Assert.True(seen.Count > 2)
        Assert.Equal(first, seen(seen.Count - 1))
        ' each frame is invalidated on the window's thread, not the timer's
        Assert.All(paintedOn, Sub(id) Assert.Equal(Thread.CurrentThread.ManagedThreadId, id))
        ' Two samples after StopTimer let a tick already queued be handled; the colour must then
        ' hold through 100 ms.
        animation.StopTimer()
        Frame(animation)
        Dim stopped As Integer = Frame(animation)
        Thread.Sleep(100)
        Assert.Equal(stopped, Frame(animation))
        window.Dispose()
    End Sub

    <Fact>
    Sub WorkerProgressIsShownOnTheWindowsThread()
        Dim form As New StatusForm
        ' Reading Handle creates the window handle, which WinForms needs before a call from
        ' another thread can be marshalled to this one.
        Dim handle As IntPtr = form.Handle
        Dim shownOn As Integer
        AddHandler form.Label6.TextChanged, Sub() shownOn = Thread.CurrentThread.ManagedThreadId
        Dim worker As New Thread(Sub() form.UpdateDownloadProgress(3, 150))
        worker.Start()
        ' Messages are pumped while the worker runs, so calls it sends to this thread are handled
        ' here.
        Do While worker.IsAlive
            Windows.Forms.Application.DoEvents()
        Loop
        Assert.Equal(Thread.CurrentThread.ManagedThreadId, shownOn)
        Assert.Equal("Updating software [3 of 150]", form.Label6.Text)
        Assert.Equal(3, form.pbDownload.Value)
        form.Dispose()
    End Sub
End Class
