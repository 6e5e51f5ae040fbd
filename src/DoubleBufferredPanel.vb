Public Class DoubleBufferredPanel
    Inherits Panel

    Public Sub New()
        ' Painting through an off-screen buffer cuts flicker of the background images.
        Me.DoubleBuffered = True
    End Sub
End Class
