Namespace Controls
    Partial NotInheritable Class AnimationControl
        Inherits TransparentControl
        Private components As System.ComponentModel.IContainer
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Not (components Is Nothing) Then
                components.Dispose()
            End If
            If disposing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            ' 
            'Animation
            ' 
            Me.Name = "Animation"
            Me.Size = New System.Drawing.Size(130, 120)
        End Sub
    End Class
End Namespace
