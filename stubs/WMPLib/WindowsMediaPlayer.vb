' Stand-in for Windows Media Player's automation object (WMPLib). There is no sound here: the
' player plays silently by the clock, with the length TagLib reads from the file.

Public Class WindowsMediaPlayer
    Public ReadOnly controls As IWMPControls
    Public ReadOnly settings As New IWMPSettings
    Private media As IWMPMedia
    Private mediaURL As String

    Public Sub New()
        controls = New IWMPControls(Me)
    End Sub

    ''' <summary>
    ''' Opens the file and starts it, as the player's autoStart does.
    ''' </summary>
    Public Property URL As String
        Get
            Return mediaURL
        End Get
        Set(ByVal value As String)
            controls.stop()
            mediaURL = value
            media = New IWMPMedia(value)
            controls.play()
        End Set
    End Property

    Public ReadOnly Property currentMedia As IWMPMedia
        Get
            Return media
        End Get
    End Property
End Class

Public Class IWMPMedia
    ''' <summary>Seconds; 0 when the file can't be read as media.</summary>
    Public ReadOnly duration As Double

    Friend Sub New(ByVal file As String)
        Try
            Using tagFile As TagLib.File = TagLib.File.Create(file)
                duration = tagFile.Properties.Duration.TotalSeconds
            End Using
        Catch ex As Exception
            duration = 0
        End Try
    End Sub
End Class

Public Class IWMPControls
    Private ReadOnly player As WindowsMediaPlayer
    Private ReadOnly clock As New Stopwatch
    Private startPosition As Double

    Friend Sub New(ByVal owner As WindowsMediaPlayer)
        player = owner
    End Sub

    Public Sub play()
        clock.Start()
    End Sub

    Public Sub pause()
        clock.Stop()
    End Sub

    Public Sub [stop]()
        clock.Reset()
        startPosition = 0
    End Sub

    ''' <summary>
    ''' Seconds played, up to the media's length.
    ''' </summary>
    Public Property currentPosition As Double
        Get
            If player.currentMedia Is Nothing Then Return 0
            Return Math.Min(startPosition + clock.Elapsed.TotalSeconds, player.currentMedia.duration)
        End Get
        Set(ByVal value As Double)
            startPosition = value
            If clock.IsRunning Then clock.Restart() Else clock.Reset()
        End Set
    End Property
End Class

Public Class IWMPSettings
    ''' <summary>0 to 100.</summary>
    Public volume As Integer = 50
    Public mute As Boolean
End Class
