Namespace App.Controls
    ''' <summary>
    ''' The panel the forms use for title bars and tile strips; its mouse events drive the
    ''' forms' window dragging.
    ''' </summary>
    Public Class TrackingPanel
        Inherits Panel

        Public Sub New()
            Me.DoubleBuffered = True
        End Sub
    End Class
End Namespace
