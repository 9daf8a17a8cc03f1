Namespace Controls
    Partial Class TransparentControl
        Inherits Windows.Forms.UserControl
        Private components As System.ComponentModel.IContainer
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Not (components Is Nothing) Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            ' 
            'TransparentControl
            ' 
            Name = "TransparentControl"
            Size = New System.Drawing.Size(200, 100)
        End Sub
    End Class
End Namespace
