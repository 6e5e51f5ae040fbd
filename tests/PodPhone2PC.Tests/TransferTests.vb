Imports MobileDeviceManager
Imports PodPhone2PC

''' <summary>
''' Each test starts with WithSampleDevice, which deletes and re-copies the device folder, so one
''' test's changes to the device files don't reach the next.
''' </summary>
<Collection("Program")>
Public Class TransferTests
    Private Shared Function Library() As XElement
        ' With no library XML on disk yet, an empty library element is returned, so Added yields
        ' no names instead of throwing.
        If Not IO.File.Exists(iTunesHelper.itunes.LibraryXMLPath) Then Return <library/>
        Return XElement.Load(iTunesHelper.itunes.LibraryXMLPath)
    End Function

    ''' <summary>Names of the library's tracks under folder, and of those in the playlist.</summary>
    Private Shared Function Added(ByVal folder As String, Optional ByVal playlist As String = Nothing) As String()
        Dim tracks As XElement() = Library().<track>.ToArray()
        Dim chosen As IEnumerable(Of XElement) = tracks
        ' Playlist entries point at tracks by @index into the library's track elements in document
        ' order, which is why tracks is kept as an array. A name matching no playlist gives an
        ' empty result.
        If playlist IsNot Nothing Then chosen = Library().<playlist>.Where(Function(p) p.@name = playlist).<track>.Select(Function(t) tracks(CInt(t.@index)))
        ' The location prefix keeps only tracks copied into this test's Guid-named folder, since
        ' the library file can also hold tracks added by earlier runs.
        Return chosen.Where(Function(t) t.@location.StartsWith(folder)).Select(Function(t) t.@name).ToArray()
    End Function

    <Fact>
    Sub TransferSelectedCopiesByPatternIntoITunesPlaylistOnce()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   ' TransferSettings resets every setting to its defaults and points the tracks
                   ' path at a new folder. Under those defaults the assertions below expect the
                   ' app's own "PodPhone to PC" playlist.
                   Dim folder As String = TransferSettings()
                   Choose.Playlist(form, "Music")
                   ' In the Music list, rows 0 and 1 are Morning Light and Evening Drive, in that
                   ' order, as the playlist assertion below expects.
                   Choose.Rows(form, 0, 1)
                   form.btnTransferSelected.PerformClick()
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   Assert.Equal("2 track(s) transferred, 2 copied, 2 added into playlists, 0 failed.", Messages(0))
                   ' With the default pattern, the expected path is artist folder, album folder,
                   ' then number and title, with spaces turned into underscores.
                   Dim copy As String = Path.Combine(folder, "The_Test_Tones", "Sine_Songs", "2_Evening_Drive.mp3")
                   ' Comparing the copy's bytes with the file stored in the device's
                   ' iTunes_Control/Music folder shows the copy is the track's own data.
                   Assert.Equal(IO.File.ReadAllBytes(Path.Combine(Devices, "SampleiPhone", "iTunes_Control", "Music", "F00", "EFGH.mp3")), IO.File.ReadAllBytes(copy))
                   Assert.True(IO.File.Exists(Path.Combine(folder, "The_Test_Tones", "Sine_Songs", "1_Morning_Light.mp3")))
                   Assert.Equal({"Morning Light", "Evening Drive"}, Added(folder, "PodPhone to PC"))
                   Dim evening As XElement = Library().<track>.Single(Function(t) t.@location = copy)
                   ' Artist, album, genre, rating and play count are all expected to be carried
                   ' from the device into the library entry.
                   Assert.Equal({"The Test Tones", "Sine Songs", "Ambient", "60", "1"}, {evening.@artist, evening.@album, evening.@genre, evening.@rating, evening.@playedCount})
                   ' The device's artwork of the track goes with it.
                   Assert.True(IO.File.Exists(evening.<artwork>.Single().Value))
                   ' Index 1 of the selection is Evening Drive; a successful transfer marks it as
                   ' downloaded.
                   Assert.Equal(iPodTrackStatus.TrackStatusDownloaded, GetSelectedTracks()(1).Status)

                   ' Avoid Duplicates: the same tracks again add nothing.
                   Messages.Clear()
                   form.btnTransferSelected.PerformClick()
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   Assert.StartsWith("0 track(s) transferred, 0 copied", Messages(0))
                   ' The second run must leave the library with the same two tracks under this
                   ' folder, not four.
                   Assert.Equal(2, Added(folder).Length)
               End Sub)
    End Sub

    <Fact>
    Sub CopyToComputerLeavesITunesAloneAndAddToITunesAddsNoPlaylist()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   Dim folder As String = TransferSettings()
                   Dim chosen As String = Path.Combine(folder, "chosen")
                   Choose.Playlist(form, "Road Trip")
                   Choose.Rows(form, 0, 1)
                   Dim before As String = Library().ToString()
                   ' In the expected files, this pattern gives a genre folder, then "number. title
                   ' - artist". Spaces become underscores while the dot is kept.
                   Settings.settings.FilenamePattern = "$g/$n. $t - $a"
                   ' Called with an explicit target and both flags False, the run copies into
                   ' chosen; the unchanged library text below shows it adds nothing to the
                   ' library.
                   form.TransferSongs(GetSelectedTracks(), chosen, False, False)
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   Assert.Equal("2 track(s) transferred, 2 copied, 0 added into playlists, 0 failed.", Messages(0))
                   Assert.True(IO.File.Exists(Path.Combine(chosen, "Rock", "1._City_Rain_-_Northern_Sample.mp3")))
                   Assert.True(IO.File.Exists(Path.Combine(chosen, "Ambient", "1._Morning_Light_-_The_Test_Tones.mp3")))
                   ' Comparing the whole library text catches any change at all, not just new
                   ' tracks.
                   Assert.Equal(before, Library().ToString())
                   ' A copy-only run leaves the track's status at Normal rather than Downloaded.
                   Assert.Equal(iPodTrackStatus.TrackStatusNormal, GetSelectedTracks()(0).Status)

                   Messages.Clear()
                   Settings.settings.FilenamePattern = ""
                   form.AddToITunesToolStripMenuItem.PerformClick()
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   Assert.Equal("2 track(s) transferred, 2 copied, 0 added into playlists, 0 failed.", Messages(0))
                   ' The prefix also matches the chosen subfolder, but the copy-only run left the
                   ' library as it was. So these two names come from the Add to iTunes run alone.
                   Assert.Equal({"City Rain", "Morning Light"}, Added(folder))
                   ' No playlist entry may point at a track under this folder, since Add to iTunes
                   ' adds tracks without a playlist.
                   Assert.Empty(Library().<playlist>.<track>.Where(Function(t) Library().<track>(CInt(t.@index)).@location.StartsWith(folder)))
               End Sub)
    End Sub

    <Fact>
    Sub PlaylistIsTheOneChosenTheSourceOrTheTimedAppPlaylist()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   Choose.Playlist(form, "Music")
                   Choose.Rows(form, 0, 1)

                   ' Cancel in the playlist dialog ends the job with nothing copied.
                   Dim folder As String = TransferSettings(askForPlaylist:=True)
                   ' UI's timer sees the modal playlist dialog and runs this answer once. Without
                   ' an answer the dialog would hold the UI thread until Run's two-minute timeout.
                   UI.Answer = Sub(dialog) CType(dialog, ChoosePlaylistDialog).Cancel_Button.PerformClick()
                   form.AddIntoITunesPlaylistToolStripMenuItem.PerformClick()
                   Assert.Empty(Directory.GetFiles(folder, "*", SearchOption.AllDirectories))
                   Assert.Empty(Messages)
                   ' After a cancel, no file, no closing message and no progress window may
                   ' appear.
                   Assert.False(PodPhone2PC.My.MyProject.Forms.ActivityController.Visible)

                   ' A playlist made in the dialog.
                   UI.Answer = Sub(dialog)
                                   With CType(dialog, ChoosePlaylistDialog)
                                       ' Naming the playlist after the Guid folder keeps it apart
                                       ' from playlists made in earlier runs in the same library.
                                       .TextBox1.Text = "Made " & Path.GetFileName(folder)
                                       .Button1.PerformClick()
                                       .OK_Button.PerformClick()
                                   End With
                               End Sub
                   form.AddIntoITunesPlaylistToolStripMenuItem.PerformClick()
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   Assert.Equal({"Morning Light", "Evening Drive"}, Added(folder, "Made " & Path.GetFileName(folder)))

                   ' The device playlist the track is in: 101 is in Road Trip, 102 in Favourites.
                   Messages.Clear()
                   folder = TransferSettings(sourcePlaylist:=True)
                   ' A fresh device copy gives each part the same starting tracks. The main window
                   ' is the same form, so the return value is not needed.
                   WithSampleDevice()
                   Choose.Playlist(form, "Music")
                   Choose.Rows(form, 0, 1)
                   form.AddIntoITunesPlaylistToolStripMenuItem.PerformClick()
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   Assert.Equal({"Morning Light"}, Added(folder, "Road Trip"))
                   Assert.Equal({"Evening Drive"}, Added(folder, "Favourites"))

                   ' The app playlist with the date and time, one for the whole run.
                   Messages.Clear()
                   folder = TransferSettings(includeTime:=True)
                   WithSampleDevice()
                   Choose.Playlist(form, "Music")
                   Choose.Rows(form, 0, 1)
                   form.AddIntoITunesPlaylistToolStripMenuItem.PerformClick()
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   ' Single demands exactly one playlist named with today's date that holds tracks
                   ' from this folder, so a run making one timed playlist per track would fail
                   ' here.
                   Dim timed As XElement = Library().<playlist>.Single(Function(p) p.@name.StartsWith("PodPhone to PC " & Date.Now.ToString("yyyy-MM-dd")) AndAlso Added(folder, p.@name).Length > 0)
                   ' Both tracks of the run must have gone into that one timed playlist.
                   Assert.Equal(2, Added(folder, timed.@name).Length)
               End Sub)
    End Sub

    <Fact>
    Sub FailedCopyShowsErrorAndGoesToTheTransferLog()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   TransferSettings()
                   ' Deleting the device file behind row 2 (City Rain) makes that track's copy
                   ' fail while the database still lists it.
                   IO.File.Delete(Path.Combine(Devices, "SampleiPhone", "iTunes_Control", "Music", "F01", "IJKL.mp3"))
                   Choose.Playlist(form, "Music")
                   Choose.Rows(form, 2)
                   form.btnTransferSelected.PerformClick()
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   Assert.Equal("0 track(s) transferred, 0 copied, 0 added into playlists, 1 failed.", Messages(0))
                   Assert.Equal(iPodTrackStatus.TrackStatusError, GetSelectedTracks()(0).Status)
                   ' Along with the error status, the row's icon switches to image 3 of the list.
                   Assert.Equal(3, form.lvTracks.Items(2).ImageIndex)

                   form.TransferLogToolStripMenuItem.PerformClick()
                   ' The log window is found among the open forms by its title; Single fails if it
                   ' opened twice or not at all.
                   Dim logWindow As Form = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Text = "Transfer Log")
                   ' Trailing whitespace is trimmed so the check looks only at the last logged
                   ' entry.
                   Assert.EndsWith("Failed to copy track: City Rain", logWindow.Controls(0).Text.TrimEnd())
                   logWindow.Close()
                   ' the log's folder (Application.UserAppDataPath) holds this version: it may not change with each commit
                   Assert.Equal("1.0.0", Diagnostics.FileVersionInfo.GetVersionInfo(GetType(Form1).Assembly.Location).ProductVersion)
               End Sub)
    End Sub

    <Fact>
    Sub TrialStopsARunAtItsLimitAndTransferAllTakesEveryTrack()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   Dim folder As String = TransferSettings()
                   form.TabControl1.SelectedTab = form.tabSummary
                   ' From the Summary tab, Transfer All takes all five tracks of the device,
                   ' whatever is selected in the track list.
                   form.btnTransferAll.PerformClick()
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   Assert.Equal("5 track(s) transferred, 5 copied, 5 added into playlists, 0 failed.", Messages(0))
                   Assert.Equal(5, Added(folder).Length)

                   ' Unregistered (the key checker refuses every key): 10 of 12 items, and why.
                   Messages.Clear()
                   Settings.settings.Registered = True
                   Settings.settings.RegisterKey = "ABCDE-FGHIJ-KLMNO-PQ"
                   Choose.Playlist(form, "Music")
                   Choose.Rows(form, 0, 1, 2, 3, 4)
                   ' Five selected tracks, five again, then the first two: 5 + 5 + 2 = 12 items.
                   ' The trial limit then stops the run after 10.
                   Dim twelve As iPodTrack() = GetSelectedTracks().Concat(GetSelectedTracks()).Concat(GetSelectedTracks().Take(2)).ToArray()
                   form.TransferSongs(twelve, Path.Combine(folder, "trial"), False, False)
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   Assert.StartsWith("10 track(s) transferred, 10 copied", Messages(0))
                   Assert.Contains("unregistered version transfers 10 items", Messages(0))
                   ' Exactly 10 files in the new trial folder confirms the run stopped at the
                   ' limit rather than only reporting it.
                   Assert.Equal(10, Directory.GetFiles(Path.Combine(folder, "trial"), "*", SearchOption.AllDirectories).Length)
                   ' The flag is put back so it doesn't carry into later tests that share the
                   ' settings.
                   Settings.settings.Registered = False
               End Sub)
    End Sub

    <Fact>
    Sub CancelInTheProgressWindowStopsTheRun()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   Dim folder As String = TransferSettings()
                   Choose.Playlist(form, "Music")
                   Choose.Rows(form, 0, 1, 2, 3, 4)
                   Dim cancel As Button = Nothing
                   ' The handler clicks Cancel when a read/write reaches its total, through Invoke
                   ' on the button's thread, since progress may be raised off the UI thread.
                   AddHandler form.currentDevice.ReadWriteProgress, Sub(sender, e)
                                                                        If e.Current = e.Total Then cancel.Invoke(New Action(AddressOf cancel.PerformClick))
                                                                    End Sub
                   form.TransferSongs(GetSelectedTracks(), folder, False, False)
                   ' cancel is assigned only after TransferSongs returns with the progress window
                   ' shown. The handler reads it when progress arrives, so it finds the button
                   ' set.
                   cancel = PodPhone2PC.My.MyProject.Forms.ActivityController.Cancel_Button
                   Assert.True(cancel.Visible)
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   ' Cancelling once the first track's copy completes lets that one track finish
                   ' and stops the other four.
                   Assert.StartsWith("1 track(s) transferred, 1 copied", Messages(0))
               End Sub)
    End Sub
End Class
