Namespace Controls
    Partial Class TransparentControl
        Friend Sub New()
            InitializeComponent()
            SetStyle(ControlStyles.Opaque, False)

            ' Setting a fully transparent BackColor is allowed only because this style is enabled
            ' first; without it the assignment throws.
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Drawing.Color.FromArgb(0, 0, 0, 0)
            SetStyle(ControlStyles.DoubleBuffer, True)
            SetStyle(ControlStyles.UserPaint, True)
            SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        End Sub
    End Class
End Namespace
