' Stand-in for WPF's PresentationFramework, which Mono lacks: it does no WPF work and holds only
' what the program touches under Mono. CropPreview is a UserControl holding the other elements.
Namespace Global.System.Windows
    Public Class FrameworkElement
        Inherits UIElement
    End Class

    Public Class Application
        ''' <summary>
        ''' Loads nothing: the XAML's elements stay unset.
        ''' </summary>
        Public Shared Sub LoadComponent(ByVal component As Object, ByVal resourceLocator As Uri)
        End Sub
    End Class
End Namespace

Namespace Global.System.Windows.Controls
    Public Class Control
        Inherits FrameworkElement
    End Class

    Public Class ContentControl
        Inherits Control
    End Class

    Public Class UserControl
        Inherits ContentControl
    End Class

    Public Class Panel
        Inherits FrameworkElement
    End Class

    Public Class Grid
        Inherits Panel
    End Class

    Public Class Canvas
        Inherits Panel
    End Class

    Public Class Image
        Inherits FrameworkElement
    End Class
End Namespace

Namespace Global.System.Windows.Shapes
    Public Class Rectangle
        Inherits FrameworkElement
    End Class
End Namespace
