Namespace Controls
    Partial NotInheritable Class ProgressBarControl
        Inherits TransparentControl
        Private components As System.ComponentModel.IContainer

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            ' 
            'ProgressBar
            ' 
            Me.Name = "ProgressBar"
            Me.Size = New System.Drawing.Size(276, 20)
        End Sub
    End Class
End Namespace
