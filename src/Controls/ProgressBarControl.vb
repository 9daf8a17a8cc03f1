Namespace Controls
    Partial Class ProgressBarControl
        Friend Sub New()
            InitializeComponent()
            ' Not focusable, with a fixed size under auto-scaling; the last three styles paint
            ' into an off-screen buffer and skip background erasing, which avoids flicker.
            Me.SetStyle(ControlStyles.Selectable, False)
            Me.SetStyle(ControlStyles.FixedHeight, True)
            Me.SetStyle(ControlStyles.FixedWidth, True)
            Me.SetStyle(ControlStyles.DoubleBuffer, True)
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        End Sub
        Private _value As Integer = 0
        Private _max As Integer = 100
        Private _templateImage As Drawing.Bitmap

        ''' <summary>
        ''' Height of one of the template's three horizontal bands, and also the control's height;
        ''' set by __updateSize.
        ''' </summary>
        Private PartHeight As Integer

        ''' <summary>
        ''' Band 0 of the template is the empty track, band 1 the enabled fill and band 2 the
        ''' disabled fill; each band has a 10-pixel left cap at x 0, tiles at x 10..70 (track) and
        ''' 20..60 (fill), and right caps at the last 10 columns (track) or x 70..80 (fill).
        ''' </summary>
        <System.ComponentModel.Browsable(True), System.ComponentModel.Description("Template of the progress bar to display.")> _
        Property TemplateImage() As Drawing.Bitmap
            Get
                Return _templateImage
            End Get
            Set(ByVal value As Drawing.Bitmap)
                _templateImage = value
                ' Resizes before repainting so the new band height takes effect.
                __updateSize()
                Invalidate()
            End Set
        End Property
        <System.ComponentModel.Browsable(True), System.ComponentModel.Description("Current value of the progress bar.")> _
        Property Value() As Integer
            Get
                Return _value
            End Get
            Set(ByVal value As Integer)
                ' Values above Max are ignored, and the previous value stays.
                If value > _max Then Exit Property
                _value = value
                Invalidate()
            End Set
        End Property
        <System.ComponentModel.Description("Maximum value the progress bar can display."), System.ComponentModel.Browsable(True)> _
        Property Max() As Integer
            Get
                Return _max
            End Get
            Set(ByVal value As Integer)
                ' Max cannot drop below the current value; such assignments are ignored.
                If value < _value Then Exit Property
                _max = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' Without a template, a red cross is drawn over the control's bounds.
            If _templateImage Is Nothing Then
                e.Graphics.DrawLine(Pens.Red, 0, 0, Width, Height)
                e.Graphics.DrawLine(Pens.Red, 0, Height, Width, 0)
                Exit Sub
            End If
            Dim brush As Drawing.TextureBrush
            Dim target As New System.Drawing.Rectangle
            Dim frame As New System.Drawing.Rectangle
            target.Height = PartHeight
            frame.Height = PartHeight
            target.X = 0
            target.Width = 10
            frame.X = 0
            frame.Y = 0
            frame.Width = 10
            'end left
            e.Graphics.DrawImage(_templateImage, frame, target, GraphicsUnit.Pixel)
            ' The right cap comes from the template's last 10 columns but lands at the control's
            ' right edge, so the caps fit any control width.
            target.X = _templateImage.Width - 10
            target.Width = 10
            frame.X = Width - 10
            frame.Y = 0
            'end right
            e.Graphics.DrawImage(_templateImage, frame, target, GraphicsUnit.Pixel)
            target.X = 10
            target.Width = 60
            frame.X = 10
            frame.Y = 0
            frame.Width = Width - 20
            ' The track middle tiles template columns 10..70 across the space between the caps.
            brush = New System.Drawing.TextureBrush(_templateImage, Drawing2D.WrapMode.Tile, target)
            ' Draw background
            e.Graphics.FillRectangle(brush, frame)
            brush.Dispose()
            ' An empty bar shows only the track.
            If _value = 0 Then Exit Sub
            target.Y = PartHeight
            ' A disabled control takes its fill from the third band instead of the second.
            If Not Enabled Then target.Y += PartHeight
            ' Multiplying before dividing keeps precision: Width 220, value 50 and Max 100 give
            ' 50*200/100 = 100 pixels of fill.
            Dim x As Integer = _value * (Width - 20)
            x = x / _max
            'end left
            target.X = 0
            target.Width = 10
            frame.X = 0
            frame.Y = 0
            frame.Width = 10
            e.Graphics.DrawImage(_templateImage, frame, target, GraphicsUnit.Pixel)

            target.X = 70
            target.Width = 10
            ' The fill's right cap sits just after the fill at x+10, covering 110..120 in the
            ' example above.
            frame.X = x + 10
            frame.Y = 0
            frame.Width = 10

            e.Graphics.DrawImage(_templateImage, frame, target, GraphicsUnit.Pixel)

            target.X = 20
            target.Width = 40
            frame.X = 10
            frame.Y = 0
            frame.Width = x

            brush = New System.Drawing.TextureBrush(_templateImage, Drawing2D.WrapMode.Tile, target)
            ' Shifts the tile origin to x 10 so the 40-pixel pattern starts at its beginning where
            ' the fill begins.
            brush.TranslateTransform(10, 0)
            e.Graphics.FillRectangle(brush, frame)
            brush.Dispose()

        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
            MyBase.OnEnabledChanged(e)
            ' The fill band depends on Enabled, so the bar is redrawn when it changes.
            Me.Invalidate()
        End Sub
        Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
            MyBase.OnResize(e)
            ' The right cap and fill width depend on Width, so a resize needs a full redraw.
            Me.Invalidate()
        End Sub
        Private Sub __updateSize()
            If _templateImage Is Nothing Then Exit Sub
            ' A 30-pixel-tall template gives 10-pixel bands, and the control shows one band.
            PartHeight = _templateImage.Height / 3
            Height = PartHeight
        End Sub

    End Class
End Namespace
