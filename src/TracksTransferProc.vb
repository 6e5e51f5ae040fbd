Imports MobileDeviceManager

Partial Public Class TracksTransfer

    ''' <summary>
    ''' Runs on its own thread. Per track: the trial check, copy, then iTunes and its playlist as
    ''' the run asks. Tracks already added to iTunes in this session are skipped when the
    ''' preferences avoid duplicates. Cancel stops before the next track.
    ''' </summary>
    Private Sub TransferProc(ByVal list As ArrayList)
        numOfFailed = 0
        numOfSucceed = 0
        numOfCopied = 0
        numOfAddToPlaylist = 0
        cancelTransferring = False
        AddHandler theDevice.ReadWriteProgress, AddressOf OnUpdateProgress
        RaiseEvent EvtBeginTransfer()

        Dim index As Integer = 0
        For Each track As iPodTrack In list
            index += 1
            If cancelTransferring OrElse Not checkTrial() Then Exit For
            If track Is Nothing Then Continue For
            If addToITunes AndAlso Settings.settings.AvoidDuplicates AndAlso doneTracks.ContainsKey(track.PID.ToString) Then Continue For
            totalTransferred += 1

            RaiseEvent EvtJobProgress(Me, NewActivityEventArgs(String.Format("Transferring {0} of {1}: {2}", index, list.Count, track.Title), list.Count, index - 1, True))
            track.Status = iPodTrackStatus.TrackStatusDownloading
            RaiseEvent EvtUpdateTrackStatus()

            If Not CopyTrack(track, theDevice) Then
                track.Status = iPodTrackStatus.TrackStatusError
            ElseIf addToITunes Then
                track.Status = iPodTrackStatus.TrackStatusAddingToITunes
                RaiseEvent EvtUpdateTrackStatus()
                Dim iTrack As iTunesLib.IITTrack = AddTrackToITunes(track)
                If iTrack Is Nothing Then
                    track.Status = iPodTrackStatus.TrackStatusError
                    numOfFailed += 1
                Else
                    If addToPlaylist Then AddTrackIntoPlaylist(iTrack, PlaylistForTrack(track))
                    numOfSucceed += 1
                End If
            Else
                track.Status = iPodTrackStatus.TrackStatusNormal
                numOfSucceed += 1
            End If
            RaiseEvent EvtUpdateTrackStatus()
        Next

        RemoveHandler theDevice.ReadWriteProgress, AddressOf OnUpdateProgress
        RaiseEvent EvtTransferDone(Me)
    End Sub

End Class
