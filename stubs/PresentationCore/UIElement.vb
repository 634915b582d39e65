' Stand-in for WPF's PresentationCore, which Mono lacks: it does no WPF work and holds only what
' the program touches under Mono.
Namespace Global.System.Windows
    Public Class UIElement
    End Class
End Namespace
