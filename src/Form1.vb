Imports MobileDeviceManager

''' <summary>
''' The main window: the connected devices, the Summary, Media and Photo tabs, the transfers and
''' the menus. The track list, the playlist tree and the player are handled by TracksHandler,
''' PlaylistsHandler and MusicPlayer, which get this form's controls on Load.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' The device every tab shows, or Nothing while BlankScreen covers the form; LoadDevice sets
    ''' it, and the Summary and the photo items read it.
    ''' </summary>
    Public currentDevice As CMobileDevice
    ''' <summary>
    ''' Built anew for each device in LoadDevice and read by the Summary counts, the playlist tree,
    ''' the albums and both transfer classes. It is Nothing until a device has been loaded, which is
    ''' why both Transfer All buttons check it first.
    ''' </summary>
    Private loader As MediaLoader
    ''' <summary>
    ''' Its DeviceConnected and DeviceDisconnected events reach the two handlers below; Start is
    ''' called only at the end of Form1_Load.
    ''' </summary>
    Private WithEvents deviceWatcher As New DeviceWatcher
    ''' <summary>
    ''' Replaced for each device in LoadDevice; because the field is WithEvents, assigning it moves
    ''' the Handles methods below to the new instance.
    ''' </summary>
    Private WithEvents tracksTransfer As TracksTransfer
    ''' <summary>
    ''' Made anew for every photo run in TransferPhotos, and assigning it hooks its done and
    ''' progress handlers before the run starts.
    ''' </summary>
    Private WithEvents photoTransfer As PhotoTransfer
    ''' <summary>
    ''' Fills the form and hides every tab while no device is loaded; LoadDevice toggles Visible.
    ''' </summary>
    Private blankScreen As New BlankScreen With {.Dock = DockStyle.Fill}

    ''' <summary>
    ''' The shared modules get their controls first, BlankScreen is put in place next, and the
    ''' watcher starts last. Device events therefore find the modules wired and the blank screen
    ''' already covering the tabs.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        TracksHandler.lvTracks = lvTracks
        TracksHandler.splitTracks = splitTracks
        TracksHandler.btnSelectAll = btnSelectAll
        TracksHandler.btnSelectInverse = btnSelectInverse
        TracksHandler.btnTransferSelected = btnTransferSelected
        TracksHandler.statusTracks = labelStatusTracks
        PlaylistsHandler.tvPlaylists = tvPlaylists
        MusicPlayer.mainForm = Me
        MusicPlayer.btnPlay = btnPlay
        MusicPlayer.btnMute = btnMute
        MusicPlayer.btnMinVolume = btnMinVolume
        MusicPlayer.btnMaxVolume = btnMaxVolume
        MusicPlayer.timeSlider = timeSlider
        MusicPlayer.sliderVolume = sliderVolume
        MusicPlayer.Timer1 = Timer1
        ' Mono draws no line of text that doesn't fit its label whole; the time labels get the
        ' height their font needs.
        labelPlayed.Height = labelPlayed.PreferredHeight
        labelTotal.Height = labelTotal.PreferredHeight

        ' Added after the designer's controls; BringToFront then puts it above all of them in the
        ' z-order.
        Controls.Add(blankScreen)
        blankScreen.BringToFront()
        deviceWatcher.Start(Me)
    End Sub

    ''' <summary>
    ''' Drops the cache TracksHandler keeps once the main window has closed.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        TracksHandler.ClearAWCache()
    End Sub

#Region "Devices and Summary"
    Private Sub deviceWatcher_DeviceConnected(ByVal device As CMobileDevice) Handles deviceWatcher.DeviceConnected
        ' Only the first device to arrive is selected, and selecting it loads it through
        ' cbDevices_SelectedIndexChanged. Devices that connect later are only listed while one is
        ' shown.
        cbDevices.Items.Add(device)
        If currentDevice Is Nothing Then cbDevices.SelectedIndex = cbDevices.Items.Count - 1
    End Sub

    Private Sub deviceWatcher_DeviceDisconnected(ByVal device As CMobileDevice) Handles deviceWatcher.DeviceDisconnected
        cbDevices.Items.Remove(device)
        ' When nothing is selected after the removal, the first remaining device is selected, or
        ' LoadDevice(Nothing) brings BlankScreen back if none is left. Removing a device that
        ' isn't shown keeps the current selection.
        If cbDevices.SelectedItem Is Nothing Then
            If cbDevices.Items.Count > 0 Then cbDevices.SelectedIndex = 0 Else LoadDevice(Nothing)
        End If
    End Sub

    Private Sub cbDevices_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbDevices.SelectedIndexChanged
        ' Runs both for the user's choice and for the SelectedIndex the watcher handlers set in
        ' code.
        LoadDevice(cbDevices.SelectedItem)
    End Sub

    ''' <summary>
    ''' Shows a device on every tab, or with Nothing BlankScreen over them.
    ''' </summary>
    Private Sub LoadDevice(ByVal device As CMobileDevice)
        ' Choosing the device already shown does nothing, so its loader and lists aren't rebuilt.
        ' Nothing always passes this test, so BlankScreen can be shown again even when no device
        ' was loaded.
        If device Is currentDevice AndAlso device IsNot Nothing Then Exit Sub
        currentDevice = device
        blankScreen.Visible = device Is Nothing
        If device Is Nothing Then Exit Sub
        ' The loader must exist before ShowSummary, UpdatePlaylists and ShowAlbums, because all
        ' three read it. The TracksTransfer built on it replaces the previous device's one.
        loader = New MediaLoader(device)
        tracksTransfer = New TracksTransfer(loader, device)
        ShowSummary()
        PlaylistsHandler.UpdatePlaylists(loader)
        ShowAlbums()
    End Sub

    ''' <summary>
    ''' Reads both currentDevice and loader, so it runs only after LoadDevice has set them.
    ''' </summary>
    Private Sub ShowSummary()
        labelDeviceName.Text = currentDevice.DeviceName
        labelSerialNumber.Text = currentDevice.SerialNumber
        labelFirmware.Text = currentDevice.FirmwareVersion
        labelModelNumber.Text = currentDevice.ProductVersion
        labelPhoneNumber.Text = currentDevice.UniqueDeviceID
        ' CapacityString works in steps of 1024; for example, a total of 17179869184 bytes shows
        ' as "16.00 GB".
        labelCapacity.Text = CapacityString(currentDevice.TotalCapacity)
        Dim used As Long = currentDevice.UsedCapacity
        cpCapacity.MaxValue = currentDevice.TotalCapacity
        cpCapacity.Value = used
        devUsed.Text = "Used " & CapacityString(used)
        ' Free is total minus used: with 17179869184 total and 6442450944 used, the labels read
        ' "Used 6.00 GB" and "Free 10.00 GB".
        devFree.Text = "Free " & CapacityString(currentDevice.TotalCapacity - used)
        ' Both counts use the same test, so each track is counted once: movies and TV shows as
        ' videos, everything else as tracks.
        labelTotalTracks.Text = loader.AllTracks.Count(Function(t) Not (t.IsMovie Or t.IsTVShow)).ToString
        labelTotalVideos.Text = loader.AllTracks.Count(Function(t) t.IsMovie Or t.IsTVShow).ToString
        labelTotalPlaylists.Text = loader.UserPlaylists.Length.ToString
        ' Summed album by album, so a photo held by two albums is counted twice.
        labelTotalPhotos.Text = loader.PhotoAlbums.Sum(Function(a) a.Photos.Length).ToString
    End Sub
#End Region

#Region "Media tab"
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The search box belongs to the Media tab and is hidden on the others.
        searchbox.Visible = TabControl1.SelectedTab Is tabMedia
    End Sub

    ''' <summary>
    ''' The grey "Search" is a placeholder: it goes on click and comes back when left empty.
    ''' </summary>
    Private Sub searchbox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles searchbox.Click, searchbox.Enter
        ' The grey colour, not the text, marks the placeholder state, so a user who types "Search"
        ' in black still gets a search. Text is cleared while the box is still grey, so that
        ' change runs no search.
        If searchbox.ForeColor = Color.LightGray Then
            searchbox.Text = ""
            searchbox.ForeColor = Color.Black
        End If
    End Sub

    Private Sub searchbox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles searchbox.LostFocus
        ' ForeColor turns grey before Text is set, so the TextChanged this raises sees the
        ' placeholder colour and does not search for "Search".
        If searchbox.Text = "" Then
            searchbox.ForeColor = Color.LightGray
            searchbox.Text = "Search"
        End If
    End Sub

    Private Sub searchbox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles searchbox.TextChanged
        ' Each change of the user's own text searches again; changes made while the box is grey
        ' never do.
        If searchbox.ForeColor <> Color.LightGray Then UpdateTrackByKeyword(searchbox.Text)
    End Sub
#End Region

#Region "Track transfers"
    ''' <summary>
    ''' Copies tracks to the tracks folder (or output) and, unless told not to, into iTunes and a
    ''' playlist, on TracksTransfer's thread.
    ''' </summary>
    Public Sub TransferSongs(ByVal tracks As iPodTrack(), Optional ByVal output As String = Nothing, _
                             Optional ByVal add2iTunes As Boolean = True, Optional ByVal add2playlist As Boolean = True)
        ' Nothing and an empty array are both reported here, so menu items that pass
        ' GetSelectedTracks straight in need no check of their own.
        If tracks Is Nothing OrElse tracks.Length = 0 Then
            MsgBox("No selection for transfer.")
            Exit Sub
        End If
        ' Resets the shared counter that checkTrial compares with TrialLimit, so an unregistered
        ' copy gets TrialLimit tracks on each call.
        totalTransferred = 0
        ' True lets a track run be cancelled: Cancel sets cancelTransferring, and TransferProc
        ' reads it before each track.
        ShowActivity(True)
        ' Results come back through EvtTransferDone and the progress events, not through this
        ' call.
        tracksTransfer.TransferTracks(tracks, output, add2iTunes, add2playlist)
    End Sub

    Private Sub btnTransferAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTransferAll.Click
        If loader IsNot Nothing Then TransferSongs(loader.AllTracks)
    End Sub

    Private Sub CopyToComputerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyToComputerToolStripMenuItem.Click
        Dim tracks As iPodTrack() = GetSelectedTracks()
        ' The selection is checked before the folder dialog, so an empty selection never asks for
        ' a folder. False, False means copy only, with no iTunes and no playlist.
        If tracks.Length = 0 Then
            MsgBox("No selection for transfer.")
            Exit Sub
        End If
        Dim folder As String = AskFolder()
        If folder IsNot Nothing Then TransferSongs(tracks, folder, False, False)
    End Sub

    Private Sub AddToITunesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddToITunesToolStripMenuItem.Click
        ' Into iTunes without a playlist, copied to the default tracks folder because output is
        ' Nothing.
        TransferSongs(GetSelectedTracks(), Nothing, True, False)
    End Sub

    Private Sub AddIntoITunesPlaylistToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddIntoITunesPlaylistToolStripMenuItem.Click
        ' All defaults: the default folder, iTunes and a playlist.
        TransferSongs(GetSelectedTracks())
    End Sub

    Private Sub tracksTransfer_EvtUpdateTrackStatus() Handles tracksTransfer.EvtUpdateTrackStatus
        ' The event is raised on the transfer thread. BeginInvoke runs this handler again on the
        ' UI thread without making the transfer wait, so the controls are touched only there.
        If InvokeRequired Then
            BeginInvoke(New Action(AddressOf tracksTransfer_EvtUpdateTrackStatus))
            Exit Sub
        End If
        UpdateTrackStatus()
    End Sub

    Private Sub tracksTransfer_EvtTransferDone(ByVal result As Object) Handles tracksTransfer.EvtTransferDone
        If InvokeRequired Then
            ' The same marshalling, with result passed along to the UI-thread call.
            BeginInvoke(New Action(Of Object)(AddressOf tracksTransfer_EvtTransferDone), result)
            Exit Sub
        End If
        ' The progress dialog is hidden before anything else, so it also closes when the run was
        ' cancelled.
        ActivityController.HideMe()
        ' Nothing: the playlist dialog was cancelled and nothing ran.
        If result Is Nothing Then Exit Sub
        UpdateTrackStatus()
        ' The counters are read only after TransferProc has left its loop, so the transfer thread
        ' no longer changes them.
        With tracksTransfer
            ShowDone(String.Format("{0} track(s) transferred, {1} copied, {2} added into playlists, {3} failed.", _
                                   .numOfSucceed, .numOfCopied, .numOfAddToPlaylist, .numOfFailed))
        End With
    End Sub
#End Region

#Region "Photos tab"
    Private Sub ShowAlbums()
        ' Rebuilds the album tree from the loader, and each node's Tag holds its album for
        ' tvAlbums_AfterSelect. Selecting the first node fills the photo list; with no albums, the
        ' list stays empty after ClearItems.
        tvAlbums.Nodes.Clear()
        ilvPhotos.ClearItems()
        For Each album As IPodPhotoAlbum In loader.PhotoAlbums
            tvAlbums.Nodes.Add(album.Name).Tag = album
        Next
        If tvAlbums.Nodes.Count > 0 Then tvAlbums.SelectedNode = tvAlbums.Nodes(0)
    End Sub

    Private Function PhotosOfAlbum(ByVal album As IPodPhotoAlbum) As PodPhotoItem()
        ' Builds new items on every call, each carrying the device and its album, so switching
        ' albums makes the items again.
        Return album.Photos.Select(Function(p) New PodPhotoItem(p) With {.tag = currentDevice, .album = album}).ToArray()
    End Function

    ''' <summary>
    ''' A DCIM photo has no thumbnail, so its image is shown.
    ''' </summary>
    Private Sub tvAlbums_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles tvAlbums.AfterSelect
        ilvPhotos.ClearItems()
        ' Each node's Tag is the album ShowAlbums stored there.
        For Each photo As PodPhotoItem In PhotosOfAlbum(e.Node.Tag)
            ilvPhotos.AddItem(photo, photo.Name, If(photo.Thumbnail, photo.Image))
        Next
    End Sub

    Private Function SelectedPhotos() As PodPhotoItem()
        ' Reads the PodPhotoItem from each selected row's Tag; the order is that of SelectedItems.
        Return ilvPhotos.SelectedItems.Cast(Of ListViewItem)().Select(Function(i) CType(i.Tag, PodPhotoItem)).ToArray()
    End Function

    Private Sub btnPhotoSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPhotoSelectAll.Click, SelectAllToolStripMenuItem.Click
        ' Also serves the Select All menu item.
        For Each item As ListViewItem In ilvPhotos.Items
            item.Selected = True
        Next
    End Sub

    Private Sub btnPhotoSelectInverse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPhotoSelectInverse.Click
        For Each item As ListViewItem In ilvPhotos.Items
            ' Flips each row, so selected rows become unselected and the others become selected.
            item.Selected = Not item.Selected
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click, CopyToComputerToolStripMenuItem1.Click
        ' Copies to the Photos folder from the preferences, because no folder is passed.
        TransferPhotos(SelectedPhotos())
    End Sub

    Private Sub btnPhotoCopyTo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPhotoCopyTo.Click, CopyToDirectoryToolStripMenuItem.Click
        Dim photos As PodPhotoItem() = SelectedPhotos()
        ' Checked before the folder dialog, the same way as for tracks.
        If photos.Length = 0 Then
            MsgBox("No selection for transfer.")
            Exit Sub
        End If
        Dim folder As String = AskFolder()
        If folder IsNot Nothing Then TransferPhotos(photos, folder)
    End Sub

    Private Sub btnPhotoTransferAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPhotoTransferAll.Click
        ' Takes the photos of every album; a photo held by several albums is sent once for each of
        ' them.
        If loader IsNot Nothing Then TransferPhotos(loader.PhotoAlbums.SelectMany(AddressOf PhotosOfAlbum).ToArray())
    End Sub

    ''' <summary>
    ''' Copies photos to the Photos folder of the preferences, or to folder, on PhotoTransfer's thread.
    ''' </summary>
    Private Sub TransferPhotos(ByVal photos As PodPhotoItem(), Optional ByVal folder As String = Nothing)
        ' photos may be empty but must be an array; every caller here passes one.
        If photos.Length = 0 Then
            MsgBox("No selection for transfer.")
            Exit Sub
        End If
        ' Tracks and photos share one counter, so the same trial limit applies to each run.
        totalTransferred = 0
        photoTransfer = New PhotoTransfer(loader)
        ' False: photo runs offer no Cancel.
        ShowActivity(False)
        photoTransfer.TransferPhotos(photos, folder)
    End Sub

    Private Sub photoTransfer_EvtTransferDone(ByVal result As Object) Handles photoTransfer.EvtTransferDone
        If InvokeRequired Then
            BeginInvoke(New Action(Of Object)(AddressOf photoTransfer_EvtTransferDone), result)
            Exit Sub
        End If
        ActivityController.HideMe()
        ' result fills the {0}, the place the photos went.
        ShowDone(String.Format("Photos copied to {0}, {1} failed.", result, photoTransfer.numOfFailed))
    End Sub
#End Region

#Region "Progress"
    Private Sub ShowActivity(ByVal canCancel As Boolean)
        ' With canCancel set, the dialog's Cancel button reaches Cancel_Click through the handler
        ' added below.
        ActivityController.ShowMe(Me, canCancel)
        AddHandler ActivityController.Cancel_Button.Click, AddressOf Cancel_Click
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Only raises the flag; the track in progress still finishes, and TransferProc stops
        ' before the next one.
        tracksTransfer.cancelTransferring = True
    End Sub

    ''' <summary>
    ''' One handler serves job and task progress from both transfer kinds. Off the UI thread it
    ''' passes sender and args through BeginInvoke and returns.
    ''' </summary>
    Private Sub transfer_Progress(ByVal sender As Object, ByVal e As ActivityEventArgs) Handles tracksTransfer.EvtJobProgress, tracksTransfer.EvtTaskProgress, photoTransfer.EvtJobProgress, photoTransfer.EvtTaskProgress
        If InvokeRequired Then
            BeginInvoke(New Action(Of Object, ActivityEventArgs)(AddressOf transfer_Progress), sender, e)
            Exit Sub
        End If
        ActivityController.UpdateProgress(e)
    End Sub

    ''' <summary>
    ''' The closing message of a run, saying so when the trial stopped it.
    ''' </summary>
    Private Sub ShowDone(ByVal message As String)
        ' False once an unregistered run has used up TrialLimit. For example, with 10 and 25
        ' tracks selected, TransferProc stops after the tenth and this note is added. A run of
        ' exactly 10 ends the same way and gets the note too.
        If Not checkTrial() Then
            message &= String.Format("{0}{0}This unregistered version transfers {1} items at a time. Register to transfer them all.", vbCrLf, TrialLimit)
        End If
        MsgBox(message, MsgBoxStyle.Information)
    End Sub

    Private Function AskFolder() As String
        Using dlg As New FolderBrowserDialog
            ' Returns Nothing on Cancel, which the callers take as a sign to skip the transfer.
            If dlg.ShowDialog(Me) = DialogResult.OK Then Return dlg.SelectedPath
        End Using
        Return Nothing
    End Function
#End Region

#Region "Menus"
    Private Sub RegisterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RegisterToolStripMenuItem.Click
        ' InputBox gives "" on Cancel, so cancelling and an empty entry both leave here.
        Dim code As String = InputBox("Enter your registration code:", "Register").Trim()
        If code = "" Then Exit Sub
        Dim errMsg As String = ""
        ' AndAlso means a code that fails the local check never reaches DoVerifyCodeInstant, which
        ' can fill errMsg. The settings are stored only when both checks pass.
        If RegisterManager.checkRegKey(code, False) AndAlso RegisterManager.DoVerifyCodeInstant(code, errMsg) Then
            Settings.settings.RegisterKey = code
            Settings.settings.Registered = True
            MsgBox("Thank you for registering.", MsgBoxStyle.Information)
        Else
            ' The message shown is serverMessage followed by whatever errMsg holds.
            MsgBox("The registration code is invalid. " & RegisterManager.serverMessage & errMsg, MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click, VisitOurWebsiteToolStripMenuItem.Click
        ' Both menu items open the same page.
        RegisterManager.Website()
    End Sub

    Private Sub ProductInfoPageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProductInfoPageToolStripMenuItem.Click
        RegisterManager.Support()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub PreferencesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreferencesToolStripMenuItem.Click
        Using dlg As New Preferences
            dlg.ShowDialog(Me)
        End Using
    End Sub

    Private Sub TransferLogToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TransferLogToolStripMenuItem.Click
        ' Shows empty text if no log has been written yet. The file is read once, so the window
        ' does not follow later transfers.
        Dim text As String = If(IO.File.Exists(EventLogger.LogPath), IO.File.ReadAllText(EventLogger.LogPath), "")
        Dim logWindow As New Form With {.Text = "Transfer Log", .Size = New Size(600, 400), .StartPosition = FormStartPosition.CenterParent}
        logWindow.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = text})
        ' Show(Me) keeps the log window above the main window without blocking it.
        logWindow.Show(Me)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        Using dlg As New AboutBox
            dlg.ShowDialog(Me)
        End Using
    End Sub
#End Region

End Class
