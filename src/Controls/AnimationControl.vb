Namespace Controls
    Partial Class AnimationControl
        ''' <summary>
        ''' Timer whose Elapsed event advances the frame; it runs only between Start and StopTimer.
        ''' </summary>
        Private _timer As New System.Timers.Timer
        ''' <summary>
        ''' Vertical strip of equally tall frames stacked top to bottom, so frame n occupies rows
        ''' n*Height up to (n+1)*Height.
        ''' </summary>
        Private _templateImage As Drawing.Bitmap
        Private _frameCount As Integer = 1
        Private _currentFrame As Integer = 0
        Friend Sub New()
            InitializeComponent()
            AddHandler _timer.Elapsed, AddressOf __OnTick
            ' Raises Elapsed on the control's UI thread, so the tick handler can change fields and
            ' call Invalidate without cross-thread access.
            _timer.SynchronizingObject = Me
        End Sub
        <System.ComponentModel.Description("Template Image.")> <System.ComponentModel.Browsable(True)> Property TemplateImage() As Drawing.Bitmap
            Get
                Return _templateImage
            End Get
            Set(ByVal value As Drawing.Bitmap)
                _templateImage = value
            End Set
        End Property
        <System.ComponentModel.Description("Frame Count.")> <System.ComponentModel.Browsable(True)> Property FrameCount() As Integer
            Get
                Return _frameCount
            End Get
            Set(ByVal value As Integer)
                If value < 1 Then Exit Property
                _frameCount = value
            End Set
        End Property
        Friend Sub StopTimer()
            _timer.Stop()
        End Sub
        Friend Sub StartDefault()
            Start(2000)
        End Sub
        Friend Sub Start(ByVal speed As Double)
            ' Intervals under one millisecond and single-frame templates are ignored, and any
            ' running timer is left as it is.
            If speed < 1 Then Exit Sub
            If _frameCount <= 1 Then Exit Sub
            If _timer.Enabled Then StopTimer()
            ' Playback starts on the second frame, and later ticks walk through the rest.
            _currentFrame = 1
            __updateSize()
            _timer.Interval = speed
            _timer.Start()
        End Sub
        Private Sub __OnTick(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
            If _frameCount > 1 Then
                ' With 4 frames the index goes 1, 2, 3, then wraps to 0.
                If _currentFrame >= _frameCount - 1 Then
                    _currentFrame = 0
                Else
                    _currentFrame += 1
                End If
            End If
            Invalidate()
        End Sub
        Private Sub __updateSize()
            If _templateImage Is Nothing Then Exit Sub
            ' Sizes the control to one frame, so a 64×256 template with 4 frames gives 64×64; the
            ' "/" yields a Double that is rounded on assignment.
            Me.Height = _templateImage.Height / _frameCount
            Me.Width = _templateImage.Width
        End Sub
        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            If _templateImage Is Nothing Then
                e.Graphics.DrawLine(Drawing.Pens.Red, 0, 0, Width, Height)
                e.Graphics.DrawLine(Drawing.Pens.Red, 0, Height, Width, 0)
                Exit Sub
            End If
            If _frameCount < 1 Then Exit Sub
            ' target is the source band of the current frame, so frame 2 of 64-high frames starts
            ' at y=128; frame is the destination at the control's origin, and DrawImage takes the
            ' destination before the source.
            Dim target As New System.Drawing.Rectangle(0, _currentFrame * Height, Width, Height)
            Dim frame As New System.Drawing.Rectangle(0, 0, Width, Height)

            e.Graphics.DrawImage(_templateImage, frame, target, GraphicsUnit.Pixel)

        End Sub
    End Class
End Namespace
