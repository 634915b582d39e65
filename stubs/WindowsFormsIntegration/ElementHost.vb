' Stand-in for WPF's WindowsFormsIntegration, which Mono lacks: a plain Windows Forms control that
' holds its WPF child without showing it.
Namespace Global.System.Windows.Forms.Integration
    Public Class ElementHost
        Inherits System.Windows.Forms.Control

        Public Property Child As System.Windows.UIElement
    End Class
End Namespace
