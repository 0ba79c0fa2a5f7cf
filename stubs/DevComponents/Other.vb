' Stand-in for the DotNetBar control library's on-screen keyboard (DevComponents.DotNetBar.Keyboard) and Metro colour
' parameters (DevComponents.DotNetBar.Metro.ColorTables); the other namespaces below are only imported by the program.

Namespace DevComponents.DotNetBar.Keyboard
    Public Class VirtualKeyboardColorTable
        Public Property BackgroundColor As Color
        Public Property DarkKeysColor As Color
        Public Property DownKeysColor As Color
        Public Property DownTextColor As Color
        Public Property KeysColor As Color
        Public Property LightKeysColor As Color
        Public Property PressedKeysColor As Color
        Public Property TextColor As Color
        Public Property ToggleTextColor As Color
        Public Property TopBarTextColor As Color
    End Class

    Public Class FlatStyleRenderer
        Public Property ColorTable As VirtualKeyboardColorTable
        Public Property ForceAntiAlias As Boolean
    End Class

    ''' <summary>
    ''' In this stub the control paints no keys and sends no keystrokes, so ColorTable, Renderer and
    ''' IsTopBarVisible are only stored; DotNetBar's KeyboardControl draws the on-screen keyboard
    ''' with them.
    ''' </summary>
    Public Class KeyboardControl
        Inherits Control
        Public Property ColorTable As VirtualKeyboardColorTable
        Public Property IsTopBarVisible As Boolean
        Public Property Renderer As FlatStyleRenderer
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Metro.ColorTables
    Public Class MetroColorGeneratorParameters
        Public Sub New(ByVal canvasColor As Color, ByVal baseColor As Color)
            Me.CanvasColor = canvasColor
            Me.BaseColor = baseColor
        End Sub
        Public ReadOnly Property CanvasColor As Color
        Public ReadOnly Property BaseColor As Color
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Metro
    Friend Class NamespaceMarker
    End Class
End Namespace
Namespace DevComponents.DotNetBar.Rendering
    Friend Class NamespaceMarker
    End Class
End Namespace
Namespace DevComponents.DotNetBar.SuperGrid
    Friend Class NamespaceMarker
    End Class
End Namespace
Namespace DevComponents.DotNetBar.SuperGrid.Style
    Friend Class NamespaceMarker
    End Class
End Namespace
Namespace DevComponents.Schedule
    Friend Class NamespaceMarker
    End Class
End Namespace
Namespace DevComponents.Schedule.Model
    Friend Class NamespaceMarker
    End Class
End Namespace
Namespace DevComponents.Tree
    Friend Class NamespaceMarker
    End Class
End Namespace
