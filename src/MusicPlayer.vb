Imports System.IO

''' <summary>
''' Previews a device track with the player bar under the track list. The track is copied to a
''' temporary file, which the player plays.
''' </summary>
Module MusicPlayer

    ''' <summary>
    ''' Form1_Load sets all these fields, and the handlers below use them unchecked. Assigning a
    ''' WithEvents field hooks the Handles methods in this module to that control.
    ''' </summary>
    Public mainForm As Form1
    Public WithEvents btnPlay As ImageButton
    Public WithEvents btnMute As ImageButton
    Public WithEvents btnMinVolume As ImageButton
    Public WithEvents btnMaxVolume As ImageButton
    Public WithEvents timeSlider As gTrackBar
    Public WithEvents sliderVolume As gTrackBar
    Public WithEvents Timer1 As Timer

    ''' <summary>
    ''' One player serves the whole program, and each preview replaces its URL.
    ''' </summary>
    Private player As New WMPLib.WindowsMediaPlayer
    ''' <summary>
    ''' Whether the player should be running; btnPlay_Click toggles on it and Timer1_Tick clears it
    ''' at the end.
    ''' </summary>
    Private playing As Boolean = False

    Sub PreviewTrack(ByVal track As MobileDeviceManager.iPodTrack, ByVal device As MobileDeviceManager.IMobileDevice)
        ' The current preview stops before the temporary file is written again.
        player.controls.stop()
        Timer1.Stop()
        playing = False
        ' The name is always the same apart from the track's extension, so each preview overwrites
        ' the last one that had that extension.
        Dim file As String = Path.Combine(Path.GetTempPath(), "ip2ppreview" & Path.GetExtension(track.Location))
        If device Is Nothing OrElse Not device.downloadFile(track.Location, file) Then
            MsgBox(String.Format("Can't read ""{0}"" from the device.", track.Title))
            Exit Sub
        End If
        player.URL = file
        playing = True
        mainForm.labelPlaying.Text = track.Title & " - " & track.Artist
        ' duration is in seconds: 215.4 s gives "00:03:35", and the slider's maximum becomes 216.
        mainForm.labelTotal.Text = TimeString(player.currentMedia.duration * 1000)
        timeSlider.MaxValue = CInt(Math.Ceiling(player.currentMedia.duration))
        ShowPosition()
        Timer1.Start()
    End Sub

    Private Sub ShowPosition()
        Dim position As Double = player.controls.currentPosition
        mainForm.labelPlayed.Text = TimeString(position * 1000)
        ' Rounded down, so 12.8 s puts the slider at 12.
        timeSlider.Value = CInt(Math.Floor(position))
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ShowPosition()
        ' At the end the player stops; Play starts the track again.
        If player.controls.currentPosition >= player.currentMedia.duration Then
            player.controls.stop()
            playing = False
            Timer1.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Pauses, or resumes what was paused or stopped.
    ''' </summary>
    Private Sub btnPlay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPlay.Click
        If player.currentMedia Is Nothing Then Exit Sub
        If playing Then
            player.controls.pause()
        Else
            player.controls.play()
        End If
        playing = Not playing
        Timer1.Enabled = playing
    End Sub

    Private Sub timeSlider_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles timeSlider.Scroll
        If player.currentMedia Is Nothing Then Exit Sub
        ' The slider counts seconds, the same unit as currentPosition.
        player.controls.currentPosition = timeSlider.Value
        ShowPosition()
    End Sub

    Private Sub sliderVolume_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sliderVolume.ValueChanged
        ' Integer division maps the slider onto the player's 0 to 100 scale; for example, 30 out
        ' of a maximum of 50 gives 60.
        player.settings.volume = sliderVolume.Value * 100 \ sliderVolume.MaxValue
    End Sub

    Private Sub btnMute_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMute.Click
        player.settings.mute = Not player.settings.mute
    End Sub

    Private Sub btnMinVolume_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMinVolume.Click
        ' Setting Value raises ValueChanged, which passes the new volume to the player.
        sliderVolume.Value = sliderVolume.MinValue
    End Sub

    Private Sub btnMaxVolume_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMaxVolume.Click
        sliderVolume.Value = sliderVolume.MaxValue
    End Sub

End Module
