Imports PodPhone2PC

<Collection("Program")>
Public Class MediaTests
    ''' <summary>
    ''' The sample device's tree has two roots. LIBRARY holds Music, Movies and Podcasts, and
    ''' PLAYLISTS holds the device's own playlists. Choosing a node fills the track list and the
    ''' status line from that node's tracks, and choosing the LIBRARY root itself lists every track.
    ''' </summary>
    <Fact>
    Sub PlaylistTreeListsEachPlaylistsTracksInItsOrder()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   Dim roots As TreeNodeCollection = form.tvPlaylists.Nodes
                   Assert.Equal({"LIBRARY", "PLAYLISTS"}, roots.Cast(Of TreeNode)().Select(Function(n) n.Text))
                   Assert.Equal({"Music", "Movies", "Podcasts"}, roots(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                   Assert.Equal({"Road Trip", "Favourites"}, roots(1).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                   Assert.Equal("music", roots(0).Nodes(0).ImageKey)

                   Choose.Playlist(form, "Favourites")
                   Assert.Equal({"Evening Drive", "Quiet Hours", "City Rain"}, Titles(form))
                   ' The first column shows each track's place in the chosen playlist, counting
                   ' from 1.
                   Assert.Equal({"1", "2", "3"}, Enumerable.Range(0, 3).Select(Function(i) form.lvTracks.Items(i).Text))
                   ' The expected size is the sum of the three tracks' files on the device:
                   ' EFGH.mp3 in F00, and MNOP.mp3 and IJKL.mp3 in F01. It therefore follows
                   ' whatever sample files the fixture holds.
                   Dim size As Long = {"EFGH", "MNOP"}.Sum(Function(f) New FileInfo(Path.Combine(Devices, "SampleiPhone", "iTunes_Control", "Music", If(f = "EFGH", "F00", "F01"), f & ".mp3")).Length) + _
                                      New FileInfo(Path.Combine(Devices, "SampleiPhone", "iTunes_Control", "Music", "F01", "IJKL.mp3")).Length
                   ' The status line gives the count, then the total length as hh:mm:ss, then the
                   ' size; here the three tracks come to 7 seconds.
                   Assert.Equal("3 Tracks, 00:00:07, " & CapacityString(size), form.labelStatusTracks.Text)
                   Choose.Playlist(form, "Podcasts")
                   Assert.Equal({"Weekly Tones Episode 1"}, Titles(form))
                   Choose.Playlist(form, "Movies")
                   ' An empty playlist gives the bare text, with no length or size.
                   Assert.Equal("No Track", form.labelStatusTracks.Text)

                   form.tvPlaylists.SelectedNode = roots(0)
                   ' Selecting the LIBRARY root lists all five sample tracks, as the virtual
                   ' list's size shows.
                   Assert.Equal(5, form.lvTracks.VirtualListSize)
               End Sub)
    End Sub

    ''' <summary>
    ''' A click on a column header sorts ascending, and a second click on the same header sorts
    ''' descending. Column 2 is the third column, since the index counts from 0.
    ''' </summary>
    <Fact>
    Sub ColumnClickSortsUpThenDown()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   Choose.Playlist(form, "Music")
                   UI.Raise(form.lvTracks, "OnColumnClick", New ColumnClickEventArgs(2))
                   Assert.Equal({"Evening Drive", "City Rain"}, Titles(form).Take(2))
                   Assert.Equal("Weekly Tones Episode 1", Titles(form).Last())
                   UI.Raise(form.lvTracks, "OnColumnClick", New ColumnClickEventArgs(2))
                   Assert.Equal("Weekly Tones Episode 1", Titles(form).First())
               End Sub)
    End Sub

    ''' <summary>
    ''' The search box shows only on the media tab. Entering it clears the grey Search placeholder,
    ''' typing filters the current playlist, and leaving it brings the placeholder back without
    ''' filtering on it.
    ''' </summary>
    <Fact>
    Sub SearchBoxOnMediaTabFiltersTracks()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   form.TabControl1.SelectedTab = form.tabSummary
                   Assert.False(form.searchbox.Visible)
                   form.TabControl1.SelectedTab = form.tabMedia
                   Assert.True(form.searchbox.Visible)
                   Choose.Playlist(form, "Music")

                   UI.Raise(form.searchbox, "OnEnter", EventArgs.Empty)
                   Assert.Equal("", form.searchbox.Text)
                   form.searchbox.Text = "NORTHERN"
                   ' Neither NORTHERN nor cover appears in the matching titles, so the filter also
                   ' searches other fields, and it matches in either letter case.
                   Assert.Equal({"City Rain", "Quiet Hours"}, Titles(form))
                   Assert.StartsWith("2 Tracks, 00:00:05", form.labelStatusTracks.Text)
                   form.searchbox.Text = "cover"
                   Assert.Equal({"Morning Light", "Evening Drive"}, Titles(form))
                   form.searchbox.Text = "zzz"
                   ' Having no matches gives the same status as an empty playlist.
                   Assert.Equal("No Track", form.labelStatusTracks.Text)
                   form.searchbox.Text = ""
                   Assert.Equal(5, form.lvTracks.VirtualListSize)

                   UI.Raise(form.searchbox, "OnLostFocus", EventArgs.Empty)
                   Assert.Equal("Search", form.searchbox.Text)
                   Assert.Equal(Color.LightGray, form.searchbox.ForeColor)
                   ' The restored placeholder is not taken as a filter, so all five tracks stay
                   ' listed.
                   Assert.Equal(5, form.lvTracks.VirtualListSize)
               End Sub)
    End Sub

    ''' <summary>
    ''' Row 0 has a cover in its tag, row 1 has only the device's own artwork, and row 2 has neither
    ''' and shows a 160 by 160 default image.
    ''' </summary>
    <Fact>
    Sub DetailsShowEmbeddedCoverDeviceArtworkOrDefault()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   Choose.Playlist(form, "Music")
                   Choose.Rows(form, 0)
                   Assert.Equal("The Test Tones", form.infoArtist.Text)
                   Assert.Equal("00:00:03", form.infoDuration.Text)
                   Assert.Equal("Cover in its tag", form.infoComments.Text)
                   ' The embedded cover runs from orange at the top to purple at the bottom.
                   Dim cover As Bitmap = form.imageTrack.Image
                   Assert.Equal(New Size(64, 64), cover.Size)
                   ' Near the top the red channel is high and near the bottom green is low, which
                   ' fits the gradient without pinning exact colours.
                   Assert.True(cover.GetPixel(32, 1).R > 200 AndAlso cover.GetPixel(32, 62).G < 60)

                   Choose.Rows(form, 1)
                   ' The device's raw artwork is a red and white checkerboard.
                   Dim art As Bitmap = form.imageTrack.Image
                   Assert.Equal(New Size(64, 64), art.Size)
                   ' Rebuilding each colour from its ARGB value makes the comparison rest on the
                   ' channels alone. Pixels (1,1) and (9,1) must differ, so they fall in different
                   ' squares.
                   Assert.Equal(Color.FromArgb(250, 250, 250), Color.FromArgb(art.GetPixel(1, 1).ToArgb()))
                   Assert.Equal(Color.FromArgb(200, 40, 40), Color.FromArgb(art.GetPixel(9, 1).ToArgb()))

                   Choose.Rows(form, 2)
                   Assert.Equal(New Size(160, 160), form.imageTrack.Image.Size)

                   ' Shown again from the cache, and once the cache is cleared.
                   Choose.Rows(form, 1)
                   Assert.Equal(Color.FromArgb(200, 40, 40), Color.FromArgb(CType(form.imageTrack.Image, Bitmap).GetPixel(9, 1).ToArgb()))
                   ' Once the cache is cleared, switching away and back makes the artwork be read
                   ' again, and it must come out the same.
                   TracksHandler.ClearAWCache()
                   Choose.Rows(form, 2)
                   Choose.Rows(form, 1)
                   Assert.Equal(Color.FromArgb(200, 40, 40), Color.FromArgb(CType(form.imageTrack.Image, Bitmap).GetPixel(9, 1).ToArgb()))
               End Sub)
    End Sub
End Class
