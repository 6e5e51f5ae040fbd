Imports PodPhone2PC

<Collection("Program")>
Public Class PlayerTests
    ''' <summary>
    ''' Selects the row, then raises a left double-click inside the list, which starts a preview of
    ''' that track.
    ''' </summary>
    Private Shared Sub DoubleClickRow(ByVal form As Form1, ByVal row As Integer)
        Choose.Rows(form, row)
        UI.Raise(form.lvTracks, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0))
    End Sub

    ''' <summary>
    ''' Row 4 of Music previews for its 4 seconds. The play button toggles between pause and play,
    ''' and a click at three quarters of the time slider seeks.
    ''' </summary>
    <Fact>
    Sub DoubleClickPreviewsTheTrackWhichPausesAndSeeks()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   Choose.Playlist(form, "Music")
                   DoubleClickRow(form, 4)
                   Assert.Equal("Weekly Tones Episode 1 - Tone Talk", form.labelPlaying.Text)
                   Assert.Equal("00:00:04", form.labelTotal.Text)
                   WaitFor(Function() form.labelPlayed.Text = "00:00:01", "a second played")

                   UI.Raise(form.btnPlay, "OnClick", EventArgs.Empty)
                   Dim paused As String = form.labelPlayed.Text
                   ' Over 1.3 seconds a running clock would pass a whole second, so an unchanged
                   ' label shows that the pause held.
                   UI.Pause(1300)
                   Assert.Equal(paused, form.labelPlayed.Text)

                   UI.Raise(form.timeSlider, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, form.timeSlider.Width * 3 \ 4, 5, 0))
                   UI.Raise(form.timeSlider, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, form.timeSlider.Width * 3 \ 4, 5, 0))
                   ' Three quarters of 4 seconds is 3, and the slider counts whole seconds, so its
                   ' value is at least 3.
                   Assert.True(form.timeSlider.Value >= 3)
                   Assert.Equal(TimeString(form.timeSlider.Value * 1000), form.labelPlayed.Text)

                   UI.Raise(form.btnPlay, "OnClick", EventArgs.Empty)
                   ' Played time stops at the track's length instead of running past it.
                   WaitFor(Function() form.labelPlayed.Text = "00:00:04", "the end")

                   ' Another track takes its place.
                   DoubleClickRow(form, 2)
                   Assert.Equal("City Rain - Northern Sample", form.labelPlaying.Text)
                   ' Starting another track begins it at zero.
                   Assert.Equal("00:00:00", form.labelPlayed.Text)

                   ' The sliders' points read back as written where the decimal separator is a comma.
                   Dim converter As ComponentModel.TypeConverter = ComponentModel.TypeDescriptor.GetProperties(form.timeSlider)("SliderFocalPt").Converter
                   Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                   ' German formatting writes decimals with a comma, and the string must still
                   ' parse back to the same point.
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                   Try
                       Assert.Equal(New PointF(0.5, 1.25), converter.ConvertFrom(converter.ConvertTo(New PointF(0.5, 1.25), GetType(String))))
                   Finally
                       Threading.Thread.CurrentThread.CurrentCulture = culture
                   End Try
               End Sub)
    End Sub

    <Fact>
    Sub TrackMissingOnTheDeviceGivesAMessage()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   ' IJKL.mp3 is the file behind City Rain, row 2 of Music, so previewing that row
                   ' can't read it from the device.
                   IO.File.Delete(Path.Combine(Devices, "SampleiPhone", "iTunes_Control", "Music", "F01", "IJKL.mp3"))
                   Choose.Playlist(form, "Music")
                   DoubleClickRow(form, 2)
                   WaitFor(Function() Messages.Count = 1, "the message")
                   Assert.Equal("Can't read ""City Rain"" from the device.", Messages(0))
               End Sub)
    End Sub
End Class
