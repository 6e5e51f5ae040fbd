' Copies tracks from a mobile device into a local folder and can then import them into the iTunes
' library and a playlist, carrying over metadata and artwork. TransferTracks is the public entry
' point: it records the options and output folder, may ask the user for a playlist, raises a
' progress event and then starts TransferProc on a new thread with a copy of the track list. The
' private helpers cover the per-track steps: FilePathForTrack and CopyTrack place and download a
' file, AddTrackToITunes imports it and calls UpdateTrackMeta, and PlaylistForTrack and
' AddTrackIntoPlaylist place the result. The counters, the cached playlist and doneTracks are
' instance state shared by these calls.
Imports System.Threading
Imports MobileDeviceManager
Partial Public Class TracksTransfer

    ''' <summary>
    ''' CopyTrack adds one here both when the device download reports failure and when any exception
    ''' is thrown.
    ''' </summary>
    Public numOfFailed As Integer = 0
    Public numOfSucceed As Integer = 0
    ''' <summary>
    ''' Raised only after a download succeeded, outside the lock that guards the download itself.
    ''' </summary>
    Public numOfCopied As Integer = 0
    ''' <summary>
    ''' Counts only AddTrack calls that did not throw, so it can be lower than the number of tracks
    ''' imported.
    ''' </summary>
    Public numOfAddToPlaylist As Integer = 0
    Public cancelTransferring As Boolean = False

    ''' <summary>
    ''' Keyed by the track PID as text, with the imported iTunes track as value; the indexer
    ''' assignment overwrites an earlier entry for the same PID instead of throwing.
    ''' </summary>
    Dim doneTracks As New Dictionary(Of String, Object)
    Dim devLoader As MobileDeviceManager.MediaLoader
    Private WithEvents theDevice As MobileDeviceManager.CMobileDevice

    ''' <summary>
    ''' Starts from the settings path, but TransferTracks overwrites it on every call.
    ''' </summary>
    Dim outputDir As String = Settings.settings.TracksPath
    Dim canCopyTo As Boolean = False
    ''' <summary>
    ''' Once set, PlaylistForTrack returns it for every later track, so one choice covers the whole
    ''' transfer.
    ''' </summary>
    Dim choosedPlaylist As iTunesLib.IITPlaylist = Nothing

    Dim addToITunes As Boolean = False
    Dim addToPlaylist As Boolean = False

    Public Sub New(ByRef loader As MobileDeviceManager.MediaLoader, _
                   ByRef device As MobileDeviceManager.IMobileDevice)
        devLoader = loader
        theDevice = device
    End Sub

    ''' <summary>
    ''' Makes a string usable in a file path: ":" and "?" become "_", while "/", "|", quotes,
    ''' "&lt;", "&gt;" and "*" are removed. Backslash is kept, so the filename pattern can still
    ''' create subfolders. Example: "AC/DC: Live?" becomes "AC/DC_ Live_" and then "ACDC_ Live_".
    ''' </summary>
    Private Function GoodPath(ByVal path As String) As String
        If path Is Nothing Then Return ""
        Return path.Replace(":", "_").Replace("?", "_").Replace("/", "").Replace("|", "").Replace("""", "").Replace("<", "").Replace(">", "").Replace("*", "")
    End Function
    ''' <summary>
    ''' Null or whitespace-only values become "Unknown". Backslash, "%" and "$" become "_" first, so
    ''' a tag value cannot add folders or form a "$t"-style token for a later Replace in the
    ''' pattern. Example: "50% Off\Live" gives "50_ Off_Live".
    ''' </summary>
    Private Function ValidMetaString(ByVal str As String) As String
        If str Is Nothing Then Return "Unknown"
        str = Helper.TrimWhiteSpace(str)
        If String.IsNullOrEmpty(str) Then
            Return "Unknown"
        End If
        Return GoodPath(str.Replace("\", "_").Replace("%", "_").Replace("$", "_")).Trim()
    End Function

    Private Function FilePathForTrack(ByVal track As MobileDeviceManager.iPodTrack) As String
        Dim relative As String
        Dim filepath As String
        Dim arrangedName As String = Settings.settings.FilenamePattern
        ' Tokens are replaced first and spaces turned into underscores afterwards. Example: the
        ' pattern "$a/$b/$n $t" with artist "The Band", no album, track 3 and title "Hi" gives
        ' "The_Band/Unknown/3_Hi".
        Dim tmp As String = arrangedName.Replace("$t", ValidMetaString(track.Title)).Replace("$a", ValidMetaString(track.Artist)).Replace("$b", ValidMetaString(track.Album)).Replace("$g", ValidMetaString(track.Genre)).Replace("$n", ValidMetaString(track.TrackNumber.ToString)).Replace(" ", "_")
        Console.WriteLine(tmp)
        tmp = tmp.Replace("/", "\")
        ' A tag made only of removed characters, such as "*", becomes empty and leaves a doubled
        ' separator. The loop collapses these until none remain.
        While tmp.Contains("\\")
            tmp = tmp.Replace("\\", "\")
        End While
        ' The extension comes from the file's location on the device, not from the pattern.
        relative = tmp & System.IO.Path.GetExtension(track.Location)
        filepath = Helper.CombinePath(outputDir, relative)
        Console.WriteLine(relative)
        Return Helper.incrementFilename(filepath)
    End Function

    Private Sub ConfirmPath(ByVal path As String)
    End Sub

    ''' <summary>
    ''' The target path is computed outside the lock. Folder creation, the download and the failure
    ''' count run under SyncLock Me, so threads sharing this instance copy one at a time. On success
    ''' the local path is stored in track.Filepath, which AddTrackToITunes needs before it will
    ''' import anything.
    ''' </summary>
    Private Function CopyTrack(ByRef track As MobileDeviceManager.iPodTrack, ByRef device As MobileDeviceManager.IMobileDevice) As Boolean
        Dim filepath As String = FilePathForTrack(track)
        Dim dir As String = System.IO.Directory.GetParent(filepath).FullName
        SyncLock Me
            Try
                System.IO.Directory.CreateDirectory(dir)
                Dim okay As Boolean = device.downloadFile(track.Location, filepath)
                If okay = False Then
                    Helper.EventLogger.Log(String.Format("Failed to copy track: {0}", track.Title))
                    Console.WriteLine("Device file path: {0}", track.Location)
                    numOfFailed += 1
                    Return False
                Else
                    track.Filepath = filepath
                End If
            Catch ex As Exception
                Helper.EventLogger.Log(String.Format("Exception to copy track: {0}", track.Title))
                numOfFailed += 1
                Return False
            End Try
        End SyncLock
        numOfCopied += 1
        Return True
    End Function

    ''' <summary>
    ''' Returns True without doing anything when either argument is Nothing, so True only means that
    ''' no AddTrack call failed.
    ''' </summary>
    Private Function AddTrackIntoPlaylist(ByRef iTrack As iTunesLib.IITTrack, _
                                          ByRef iTunesPlaylist As iTunesLib.IITPlaylist) As Boolean
        If Not iTunesPlaylist Is Nothing AndAlso Not iTrack Is Nothing Then
            Try
                ' The call goes through Object, so AddTrack is bound at run time rather than
                ' through the typed playlist interface.
                CObj(iTunesPlaylist).AddTrack(iTrack)
                numOfAddToPlaylist += 1
            Catch ex As Exception
                Helper.EventLogger.Log(String.Format("Failed to add [{0}] into playlist", iTrack.Name))
                Return False
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing when the track was never copied, when AddFile gives no status, when the
    ''' import is still running after polling, or on any exception.
    ''' </summary>
    Private Function AddTrackToITunes(ByRef track As MobileDeviceManager.iPodTrack) As iTunesLib.IITTrack
        Dim fiTrack As iTunesLib.IITTrack = Nothing

        If track.Filepath Is Nothing Then Return fiTrack

        Dim OperationStatus As iTunesLib.IITOperationStatus
        Try
            OperationStatus = iTunesHelper.itunes.LibraryPlaylist.AddFile(track.Filepath)
            If OperationStatus Is Nothing Then
                Helper.EventLogger.Log(String.Format("Failed to add [{0}] to iTunes", track.Filepath))
                Return fiTrack
            End If

            ' Polls every 50 ms and gives up once the count passes 20, so after 21 sleeps (about
            ' 1.05 s). In that case the track status is left unchanged.
            Dim numOfSleeps As Integer = 0
            While OperationStatus.InProgress
                Thread.Sleep(50)
                If OperationStatus Is Nothing Then
                    Return fiTrack
                End If
                numOfSleeps += 1
                If OperationStatus.InProgress AndAlso numOfSleeps > 20 Then
                    Return fiTrack
                End If
            End While
            track.Status = MobileDeviceManager.iPodTrackStatus.TrackStatusDownloaded

            If OperationStatus.Tracks Is Nothing Then
                Return fiTrack
            End If

            If OperationStatus.Tracks.Count >= 1 Then

                ' The iTunes Tracks collection is one-based, so Item(1) is the first imported
                ' track.
                fiTrack = OperationStatus.Tracks.Item(1)

                'add into cache
                doneTracks.Item(track.PID.ToString) = fiTrack

                ' The result is ignored; the retry counter starts at zero.
                UpdateTrackMeta(track, fiTrack, 0)
            End If

        Catch ex As Exception
            Helper.EventLogger.Log(String.Format("Exception during add [{0}] to iTunes", track.Title))
            Return Nothing
        End Try
        Return fiTrack
    End Function
    Event EvtBeginTransfer()
    Event EvtJobProgress(ByVal sender As Object, ByVal e As ActivityEventArgs)
    Event EvtTaskProgress(ByVal sender As Object, ByVal e As ActivityEventArgs)
    Event EvtTransferDone(ByVal result As Object)
    Event EvtUpdateTrackStatus()

    ''' <summary>
    ''' When an iTunes property is passed ByRef, VB writes left back into that property after the
    ''' call. A Nothing source leaves the existing iTunes value as it is.
    ''' </summary>
    Private Sub UpdateMetaString(ByRef left As String, ByRef right As String)
        If right Is Nothing Then Exit Sub
        left = right
    End Sub

    'return true if meta updated, Or the tries called is bigger than tries.
    Private Function UpdateTrackMeta(ByRef track As MobileDeviceManager.iPodTrack, _
                               ByRef iTrack As iTunesLib.IITTrack, _
                               ByRef tries As Integer) As Boolean
        ' This is the only path that returns False; every other path ends in True, including when
        ' all retries have failed.
        If track Is Nothing Or iTrack Is Nothing Then Return False
        Try
            UpdateMetaString(iTrack.Name, track.Title)
            UpdateMetaString(iTrack.Artist, track.Artist)
            UpdateMetaString(iTrack.Album, track.Album)
            iTrack.PlayedCount = track.PlayCount
            iTrack.Rating = track.StarRating
            UpdateMetaString(iTrack.Genre, track.Genre)
            UpdateMetaString(iTrack.Comment, track.Comment)
        Catch ex As Exception
            ' tries is shared ByRef through the recursion, and each retry restarts the whole field
            ' list from Name. Example: an attempt that enters with tries 19 and fails raises it to
            ' 20 and stops, so there are at most 20 attempts. A successful retry returns at once,
            ' because the inner call has already handled the artwork.
            tries += 1
            If tries < 20 Then
                If UpdateTrackMeta(track, iTrack, tries) Then
                    Return True
                End If
            End If
        End Try

        ' Artwork is only added to tracks that have none. Any failure while fetching or attaching
        ' it is swallowed.
        If iTrack.Artwork.Count = 0 Then
            Try
                Dim phot As MobileDeviceManager.IPodPhoto = devLoader.ArtworkForTrack(track)
                Dim pphot As New PodPhotoItem(phot)
                pphot.tag = theDevice
                If Not phot Is Nothing AndAlso Not pphot.Image Is Nothing Then
                    ' AddArtworkFromFile needs a file path, so the image goes through a temporary
                    ' JPEG beside the empty file GetTempFileName makes. Failures to delete them are
                    ' ignored.
                    Dim tempName As String = My.Computer.FileSystem.GetTempFileName()
                    Dim path As String = tempName & ".jpg"
                    pphot.Image.Save(path, System.Drawing.Imaging.ImageFormat.Jpeg)
                    iTrack.AddArtworkFromFile(path)
                    Try
                        System.IO.File.Delete(path)
                        System.IO.File.Delete(tempName)
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns the first library playlist whose name matches exactly, otherwise creates one.
    ''' Returns Nothing if creation throws.
    ''' </summary>
    Private Function PlaylistForName(ByVal playlistName As String) As iTunesLib.IITPlaylist
        For Each playlist As iTunesLib.IITPlaylist In iTunesHelper.itunes.LibrarySource.Playlists
            If playlist.Name = playlistName Then
                Return playlist
            End If
        Next
        Try
            Return iTunesHelper.itunes.CreatePlaylist(playlistName)
        Catch ex As Exception
            Helper.EventLogger.Log(String.Format("Failed to create iTunes Playlist: {0}", playlistName))
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' A cached choice always wins. If the dialog returned no playlist, or AddToSourcePlaylist is
    ''' set, the first device playlist containing the track's PID is used, looked up per track and
    ''' not cached. Nothing is returned when no device playlist contains the track. Otherwise the
    ''' app playlist is used and cached.
    ''' </summary>
    Private Function PlaylistForTrack(ByRef track As MobileDeviceManager.iPodTrack) As iTunesLib.IITPlaylist
        Dim playlist As iTunesLib.IITPlaylist = Nothing
        Dim shouldAsk As Boolean = False
        If Settings.settings.AskForPlaylist Then
            If Not choosedPlaylist Is Nothing Then
                playlist = choosedPlaylist
                Return playlist
            End If
            shouldAsk = True
        End If

        If Not choosedPlaylist Is Nothing Then
            Return choosedPlaylist
        End If

        If Settings.settings.AddToSourcePlaylist Or shouldAsk Then
            For Each plst As MobileDeviceManager.iPodPlaylist In _
            devLoader.UserPlaylists
                If Array.IndexOf(plst.TrackIDs, track.PID) > -1 Then
                    playlist = PlaylistForName(plst.Name)
                    Exit For
                End If
            Next
        Else
            If Settings.settings.IncludeTime Then
                Dim playlistName As String = Settings.settings.AppPlaylist
                ' The timestamp, in universal sortable format, is taken once and then cached. All
                ' tracks in this transfer share that playlist, and later transfers get their own.
                playlistName &= " " & Date.Now.ToString("u")
                playlist = PlaylistForName(playlistName)
                choosedPlaylist = playlist
            Else
                playlist = PlaylistForName(Settings.settings.AppPlaylist)
                choosedPlaylist = playlist
            End If
        End If
        Return playlist
    End Function

    ''' <summary>
    ''' It shows a modal dialog owned by the main form. Cancelling it raises EvtTransferDone with
    ''' Nothing and returns without starting any thread. If the dialog does not run, choosedPlaylist
    ''' is not cleared, so a value cached by an earlier call on this instance still applies.
    ''' </summary>
    Public Sub TransferTracks(ByRef tracks() As MobileDeviceManager.iPodTrack, _
                              ByVal output As String, _
                              Optional ByVal add2iTunes As Boolean = True, _
                              Optional ByVal add2playlist As Boolean = True)

        addToITunes = add2iTunes
        addToPlaylist = add2playlist

        If addToITunes Then
            'premake sure the iTunes running
            iTunesHelper.MakesureITunesRunning()
        End If

        ' Without an explicit folder, the tracks go to the settings path and canCopyTo stays
        ' False.
        If String.IsNullOrEmpty(output) Then
            canCopyTo = False
            outputDir = Settings.settings.TracksPath
        Else
            canCopyTo = True
            outputDir = output
        End If

        If add2playlist Then
            If Settings.settings.AskForPlaylist Then
                Dim dlg As New ChoosePlaylistDialog
                If dlg.ShowDialog(MusicPlayer.mainForm) = Windows.Forms.DialogResult.OK Then
                    If dlg.playlist Is Nothing Then
                        choosedPlaylist = Nothing
                    Else
                        choosedPlaylist = dlg.playlist
                    End If
                Else
                    RaiseEvent EvtTransferDone(Nothing)
                    Exit Sub
                End If
            End If
        End If

        Dim act As MobileDeviceManager.ActivityEventArgs = Helper.NewActivityEventArgs("Preparing transfer...", 0, 0, , )

        RaiseEvent EvtJobProgress(Me, act)

        ' The thread start takes a single Object, so the tracks are passed as an ArrayList. It
        ' holds the same track objects, so changes made on the worker thread are visible to the
        ' caller. The method returns right after starting the thread, and results arrive only
        ' through events.
        Dim list As New ArrayList
        list.AddRange(tracks)
        Dim starter As New Thread(AddressOf TransferProc)
        starter.Start(list)

    End Sub

    ''' <summary>
    ''' Turns the device's Total and Current byte counts into activity arguments and re-raises them
    ''' as task progress, on whatever thread raised the device event.
    ''' </summary>
    Private Sub OnUpdateProgress(ByVal sender As Object, ByVal e As MobileDeviceManager.ReadWriteEventArgs)
        Dim act As MobileDeviceManager.ActivityEventArgs = Helper.NewActivityEventArgs(Nothing, e.Total, e.Current, True, True)
        RaiseEvent EvtTaskProgress(Me, act)
    End Sub

End Class
