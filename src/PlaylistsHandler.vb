' Fills a tree view with a device's playlists and loads a playlist's tracks when its node is
' selected. UpdatePlaylists keeps the loader in module state and rebuilds two top-level groups,
' library and user playlists. Each visible playlist becomes a child node whose Tag holds the
' playlist object and whose icon key comes from the playlist type. AfterSelect passes that Tag and
' the stored loader to UpdateTracks, so UpdatePlaylists must run before a selection can load
' anything. Collapsing is always cancelled, and the selected node is tinted when the tree loses
' focus.
Imports CommonControls
Imports MobileDeviceManager
Module PlaylistsHandler


    Public WithEvents tvPlaylists As TreeView

    ''' <summary>
    ''' Loader from the last UpdatePlaylists call, which AfterSelect hands to UpdateTracks; it stays
    ''' Nothing until the first update.
    ''' </summary>
    Private devLoader As MediaLoader = Nothing
    ''' <summary>
    ''' Hidden library-type playlist found during the last update; it becomes the LIBRARY header's
    ''' Tag, so selecting the header shows it, and if none was found the header selection loads
    ''' nothing.
    ''' </summary>
    Private wholeLibraryPlaylist As iPodPlaylist

    ''' <summary>
    ''' Image list positions returned by ImageIndexForPlaylist; the nodes built in UpdatePlaylists
    ''' use string keys from ImageKeyForPlaylist instead.
    ''' </summary>
    Public Const PlaylistMovieImageIndex = 1
    Public Const PlaylistMusicImageIndex = 2
    Public Const PlaylistRingtoneImageIndex = 3
    Public Const PlaylistPodcastImageIndex = 4
    Public Const PlaylistUserImageIndex = 5

''' <summary>
''' Gives the selected node a light blue background while the tree is unfocused.
''' </summary>
Public Sub tvPlaylists_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles tvPlaylists.LostFocus
        If tvPlaylists.SelectedNode IsNot Nothing Then
            tvPlaylists.SelectedNode.BackColor = Drawing.Color.LightBlue
        End If
    End Sub
Public Sub tvPlaylists_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles tvPlaylists.GotFocus
        Dim selNode As TreeNode = tvPlaylists.SelectedNode
    End Sub
Public Sub UpdatePlaylists(ByRef loader As MediaLoader)
        Dim libParent As TreeNode
        ' Clearing nodes and the whole-library reference first keeps entries from a previous
        ' loader out of the rebuilt tree.
        tvPlaylists.Nodes.Clear()
        devLoader = loader
        wholeLibraryPlaylist = Nothing
        ' Header nodes get no image (index -1) and a steel blue background, which sets them apart
        ' from playlist children.
        libParent = tvPlaylists.Nodes.Add("LIBRARY")
        libParent.ImageIndex = -1
        libParent.BackColor = Drawing.Color.SteelBlue
        Dim pl As iPodPlaylist
        Dim n As TreeNode
        ' Hidden playlists get no node; only a hidden one of library type is kept, and if there
        ' are several, the last one wins.
        For Each pl In loader.LibraryPlaylists
            If pl.IsHidden Then
                If pl.Type = iPodPlaylistType.iPodPlaylistTypeLibrary Then
                    wholeLibraryPlaylist = pl
                End If
            Else
                If pl.TrackIDs.Length = 0 AndAlso pl.Type <> iPodPlaylistType.iPodPlaylistTypeMusic Then

                End If
                ' The Tag carries the playlist object that AfterSelect reads back with CType.
                n = libParent.Nodes.Add(pl.Name)
                n.Tag = pl
                n.ImageKey = ImageKeyForPlaylist(pl)
                ' Using the same key for the selected image keeps the icon from changing when the
                ' node is selected.
                n.SelectedImageKey = n.ImageKey
            End If
        Next
        libParent.Tag = wholeLibraryPlaylist
        libParent.Expand()
        ' The PLAYLISTS group is created only when the loader reports at least one user playlist;
        ' if all of them are hidden, the header appears with no children.
        If (loader.UserPlaylists.Length > 0) Then
            Dim playlistParent As TreeNode
            playlistParent = tvPlaylists.Nodes.Add("PLAYLISTS")
            playlistParent.ImageIndex = -1
            playlistParent.BackColor = Drawing.Color.SteelBlue

            Dim plp As iPodPlaylist
            Dim pln As TreeNode

            For Each plp In loader.UserPlaylists
                If plp.IsHidden Then
                    'set not visible
                Else
                    pln = playlistParent.Nodes.Add(plp.Name)
                    pln.Tag = plp
                    pln.ImageKey = ImageKeyForPlaylist(plp)
                    pln.SelectedImageKey = pln.ImageKey
                End If

            Next
            playlistParent.Expand()
        End If

        ' Selecting the first library child raises AfterSelect, which loads its tracks; with no
        ' visible library playlists, nothing is selected.
        If libParent.Nodes.Count > 0 Then
            tvPlaylists.SelectedNode = libParent.Nodes(0)
        End If

    End Sub
''' <summary>
''' Only video, music, ringtone, podcast and voice memo playlists get their own image key; every
''' other type, including unlisted ones, falls through to "user playlist".
''' </summary>
Private Function ImageKeyForPlaylist(ByRef plist As iPodPlaylist) As String
        Select Case plist.Type
            Case iPodPlaylistType.iPodPlaylistTypeVideo
                Return "movies"
            Case iPodPlaylistType.iPodPlaylistTypeMusic
                Return "music"
            Case iPodPlaylistType.iPodPlaylistTypeRingtones
                Return "ringtones"
            Case iPodPlaylistType.iPodPlaylistTypePodcasts
                Return "podcasts"
            Case iPodPlaylistType.iPodPlaylistTypeVoiceMemos
                Return "voicememo"
            Case iPodPlaylistType.iPodPlaylistTypeUser, iPodPlaylistType.iPodPlaylistTypeAuto
                Return "user playlist"
            Case iPodPlaylistType.iPodPlaylistTypeLibrary
                Return "user playlist"
            Case iPodPlaylistType.iPodPlaylistTypeTV
                Return "user playlist"
            Case iPodPlaylistType.iPodPlaylistTypeBooks
                Return "user playlist"
            Case iPodPlaylistType.iPodPlaylistTypeGames
                Return "user playlist"
            Case iPodPlaylistType.iPodPlaylistTypePurchased
                Return "user playlist"
            Case iPodPlaylistType.iPodPlaylistTypeGenius
                Return "user playlist"
            Case Else
                Return "user playlist"
        End Select
    End Function
''' <summary>
''' Integer form of the type mapping: voice memos and all types other than the five listed give -1.
''' </summary>
Private Function ImageIndexForPlaylist(ByRef plist As iPodPlaylist) As Integer
        Select Case plist.Type
            Case iPodPlaylistType.iPodPlaylistTypeVideo
                Return PlaylistMovieImageIndex
            Case iPodPlaylistType.iPodPlaylistTypeMusic
                Return PlaylistMusicImageIndex
            Case iPodPlaylistType.iPodPlaylistTypeRingtones
                Return PlaylistRingtoneImageIndex
            Case iPodPlaylistType.iPodPlaylistTypePodcasts
                Return PlaylistPodcastImageIndex
            Case iPodPlaylistType.iPodPlaylistTypeUser, iPodPlaylistType.iPodPlaylistTypeAuto
                Return PlaylistUserImageIndex
            Case Else
                Return -1
        End Select
    End Function
Private Sub tvPlaylists_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvPlaylists.AfterSelect
        ' Header nodes without a playlist Tag produce a Nothing playlist here and trigger no track
        ' update.
        If e.Node IsNot Nothing Then
            Dim pl As iPodPlaylist
            pl = CType(e.Node.Tag, iPodPlaylist)
            If pl IsNot Nothing Then
                UpdateTracks(devLoader, pl)
            End If
        End If
    End Sub

''' <summary>
''' Every collapse is cancelled, so both groups stay expanded.
''' </summary>
Private Sub tvPlaylists_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvPlaylists.BeforeCollapse
        e.Cancel = True
    End Sub
End Module
