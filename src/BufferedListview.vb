''' <summary>
''' A ListView that turns on double buffering when constructed, to reduce redraw flicker.
''' </summary>
Public Class BufferedListview
    Inherits ListView

    Public Sub New()
        Me.DoubleBuffered = True
    End Sub
End Class
