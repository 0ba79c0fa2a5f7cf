''' <summary>
''' ListView that turns on double buffering when constructed, reducing flicker during redraws.
''' </summary>
Public Class ListViewDoubleBuffered
    Inherits System.Windows.Forms.ListView
    Sub New()
        MyBase.New()
        DoubleBuffered = True
    End Sub
End Class
