' Shows the tracks of one device playlist in a virtual-mode ListView and handles selecting,
' sorting, transferring and showing artwork for them. UpdateTracks stores the loader and playlist,
' and refreshTracksToDisplay rebuilds the shared displayedTracks list from the playlist type and
' the keyword filter. The view then pulls each row on demand through RetrieveVirtualItem, which
' looks up displayedTracks by row index. Selection handlers map the selected indices back into
' displayedTracks, fill the info panel on Form1 and find artwork in a temp-folder cache, then
' through the loader, then in tags embedded in the media file. The form must assign the public
' control fields before UpdateTracks runs, because it and the handlers use them directly.
Imports System.IO

Module TracksHandler

    Public statusTracks As Label
    ''' <summary>
    ''' Row i of the virtual list is displayedTracks(i), so every index lookup (selection,
    ''' double-click, transfer, info panel) depends on this list and VirtualListSize staying in
    ''' step.
    ''' </summary>
    Dim displayedTracks As New ArrayList
    ''' <summary>
    ''' Items already built for a run of rows, with firstItem as the row index of myCache(0);
    ''' UpdateTracks and UpdateTrackStatus set it back to Nothing so rows are rebuilt from
    ''' displayedTracks.
    ''' </summary>
    Dim myCache() As ListViewItem
    Dim firstItem As Integer
    ''' <summary>
    ''' Nothing or empty shows every track of the playlist; refreshTracksToDisplay stores it back
    ''' lowercased.
    ''' </summary>
    Public keyword As String = Nothing

	'Artworks cache: track location to cached file name
	Dim awCache As New Dictionary(Of String, String)

    ''' <summary>
    ''' These values become ListViewItem.ImageIndex, so they must match the image order in the list
    ''' view's image list; they are not in status order (downloading is 2, downloaded is 1).
    ''' </summary>
    Const StateNormalIndex = 0
    Const StateDownloadingIndex = 2
    Const StateInITunesIndex = 1
    Const StateErrorIndex = 3
    Const StateAddingToiTunes = 4

	''' <summary>
	''' Kept from the last UpdateTracks call so UpdateTrackByKeyword can rebuild the list and the
	''' selection handler can ask the loader for artwork.
	''' </summary>
	Dim devLoader As MobileDeviceManager.MediaLoader
	Dim playlist As MobileDeviceManager.iPodPlaylist
	Public WithEvents splitTracks As SplitContainer
	Public WithEvents lvTracks As ListView
	Public WithEvents btnSelectAll As Button
	Public WithEvents btnSelectInverse As Button
	Public WithEvents btnTransferSelected As Button

	''' <summary>
	''' Rebuilds the displayed list for a playlist inside BeginUpdate/EndUpdate, resizes the virtual
	''' list to match and writes a summary of count, total time and total size to statusTracks.
	''' </summary>
	Sub UpdateTracks(ByRef loader As MobileDeviceManager.MediaLoader, ByRef plist As MobileDeviceManager.iPodPlaylist)
        ' With either argument Nothing the view and status label keep their previous contents.
        If loader Is Nothing Or plist Is Nothing Then
            Exit Sub
        End If
        ' Cached items belong to the old list and would show wrong rows after the rebuild.
        myCache = Nothing
		firstItem = 0

		devLoader = loader
		playlist = plist

		lvTracks.BeginUpdate()

        refreshTracksToDisplay(loader, plist)

        ' The size is set only after displayedTracks is rebuilt, because the view requests rows 0
        ' to Count-1 and each one indexes displayedTracks.
        lvTracks.VirtualMode = True
        lvTracks.VirtualListSize = displayedTracks.Count

        lvTracks.EndUpdate()

        'Status Label
        Dim total_duration As Long = 0
        Dim total_size As Long = 0
        For Each tr As MobileDeviceManager.iPodTrack In displayedTracks
            total_duration += tr.Duration
            total_size += tr.size
        Next
        ' Zero tracks gives "No Track", one gives the singular form, and any larger count gives "N
        ' Tracks".
        If displayedTracks.Count = 0 Then
            statusTracks.Text = "No Track"
        ElseIf displayedTracks.Count = 1 Then
            statusTracks.Text = "1 Track, " & TimeString(total_duration) & ", " & CapacityString(total_size)
        Else
            statusTracks.Text = displayedTracks.Count.ToString & " Tracks, " & TimeString(total_duration) & ", " & CapacityString(total_size)
        End If
    End Sub

    ''' <summary>
    ''' Column order here (order, title, time, genre, artist, album, kind, rating, size) must match
    ''' the column numbers that ListViewComparer sorts by; Tag keeps the track itself.
    ''' </summary>
    Private Function ItemForTrack(ByRef track As MobileDeviceManager.iPodTrack)
        Dim item As New ListViewItem(track.Order.ToString)
        item.SubItems.Add(track.Title)
        item.SubItems.Add(TimeString(track.Duration))
        item.SubItems.Add(track.Genre)
        item.SubItems.Add(track.Artist)
        item.SubItems.Add(track.Album)
        item.SubItems.Add(track.FileType)
        item.SubItems.Add(track.ContentRating.ToString)
        item.SubItems.Add(CapacityString(track.size))
        item.Tag = track
        item.ImageIndex = ImageIndexForTrack(track)
        Return item
    End Function

    ''' <summary>
    ''' Any status not listed, or a later value added to the enum, falls back to the normal icon.
    ''' </summary>
    Private Function ImageIndexForTrack(ByRef track As MobileDeviceManager.iPodTrack) As Integer
        Select Case track.Status
            Case MobileDeviceManager.iPodTrackStatus.TrackStatusNormal
                Return StateNormalIndex
            Case MobileDeviceManager.iPodTrackStatus.TrackStatusError
                Return StateErrorIndex
            Case MobileDeviceManager.iPodTrackStatus.TrackStatusDownloading
                Return StateDownloadingIndex
            Case MobileDeviceManager.iPodTrackStatus.TrackStatusDownloaded
                Return StateInITunesIndex
            Case MobileDeviceManager.iPodTrackStatus.TrackStatusAddingToITunes
                Return StateAddingToiTunes
            Case Else
                Return StateNormalIndex
        End Select
    End Function

	''' <summary>
	''' Opens the info panel when rows are selected and collapses it otherwise; OnMouseUp collapses
	''' it too when nothing is selected.
	''' </summary>
	Private Sub lvTracks_Click(sender As Object, e As EventArgs) Handles lvTracks.Click
		If lvTracks.SelectedIndices.Count > 0 Then
			If splitTracks.Panel2Collapsed Then
				splitTracks.Panel2Collapsed = False
			End If
		Else
			splitTracks.Panel2Collapsed = True
		End If
  
    End Sub

	''' <summary>
	''' Serves a row from the cached window when it falls inside it, and otherwise builds a new item
	''' from displayedTracks; with firstItem 0 and ten cached items, rows 1 to 9 come from the cache
	''' and every other row is built by ItemForTrack.
	''' </summary>
	Private Sub lvTracks_RetrieveVirtualItem(sender As Object, e As RetrieveVirtualItemEventArgs) Handles lvTracks.RetrieveVirtualItem
		If myCache IsNot Nothing Then
			If e.ItemIndex > firstItem AndAlso e.ItemIndex < (firstItem + myCache.Length) Then
				e.Item = myCache(e.ItemIndex - firstItem)
			End If
		End If

		If e.Item Is Nothing Then
			e.Item = ItemForTrack(displayedTracks(e.ItemIndex))
		End If

		' Striping is set from the row index on each retrieval, so stripes stay alternating after
		' a sort or filter; odd rows get the light blue tint and even rows white.
		e.Item.BackColor = If(e.ItemIndex Mod 2 <> 0, Color.FromArgb(255, 236, 242, 254), Color.White)
	End Sub

	Private Sub lvTracks_CacheVirtualItems(sender As Object, e As CacheVirtualItemsEventArgs) Handles lvTracks.CacheVirtualItems
		If myCache IsNot Nothing Then
			If e.StartIndex > firstItem AndAlso e.EndIndex <= (e.StartIndex + myCache.Length) Then
				Exit Sub
			End If
		End If
	End Sub

    ''' <summary>
    ''' Previews the first selected track on the current device; the bounds check skips an index
    ''' that no longer exists in displayedTracks.
    ''' </summary>
    Private Sub lvTracks_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvTracks.MouseDoubleClick
        With lvTracks
            Dim index As Integer = .SelectedIndices(0)
            If index > -1 AndAlso index < displayedTracks.Count Then
                MusicPlayer.PreviewTrack(displayedTracks(index), Form1.currentDevice)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds a temporary list for the playlist, numbering Order from 1, then copies it into
    ''' displayedTracks whole or filtered by keyword.
    ''' </summary>
    Private Sub refreshTracksToDisplay(ByRef loader As MobileDeviceManager.MediaLoader, ByRef plist As MobileDeviceManager.iPodPlaylist)
        displayedTracks.Clear()
        Dim tmp_tracks As New ArrayList()
        If plist IsNot Nothing Then

            ' Auto and user playlists list track IDs, so each ID is matched by a linear search of
            ' AllTracks on PID and the result keeps playlist order.
            If plist.Type = MobileDeviceManager.iPodPlaylistType.iPodPlaylistTypeAuto Or _
                plist.Type = MobileDeviceManager.iPodPlaylistType.iPodPlaylistTypeUser Then

                Dim idx As Integer = 0
                For Each item As Long In plist.TrackIDs
                    ' idx advances even when no track matches, so Order follows playlist position
                    ' with gaps; IDs [5, 9, 7] with 9 missing give Orders 1 and 3.
                    idx += 1
                    For Each itrack As MobileDeviceManager.iPodTrack In loader.AllTracks
                        Dim pid As Long = itrack.PID
                        If pid = item Then
                            'It's the track we want
                            itrack.Order = idx
                            tmp_tracks.Add(itrack)
                            Exit For
                        End If
                    Next
                Next
            Else
                ' Category playlists scan every track and keep those whose flag fits the type;
                ' Order counts only kept tracks, and a type not listed yields an empty list.
                Dim click_order As Integer = 1
                For Each track As MobileDeviceManager.iPodTrack In loader.AllTracks
                    Select Case plist.Type
                        Case MobileDeviceManager.iPodPlaylistType.iPodPlaylistTypeLibrary
                            track.Order = click_order
                            click_order += 1
                            tmp_tracks.Add(track)
                        Case MobileDeviceManager.iPodPlaylistType.iPodPlaylistTypeMusic
                            track.Order = click_order
                            click_order += 1
                            tmp_tracks.Add(track)
                        Case MobileDeviceManager.iPodPlaylistType.iPodPlaylistTypeVideo
                            If track.IsMovie Then
                                track.Order = click_order
                                click_order += 1
                                tmp_tracks.Add(track)
                            End If
                        Case MobileDeviceManager.iPodPlaylistType.iPodPlaylistTypeTV
                            If track.IsTVShow Then
                                track.Order = click_order
                                click_order += 1
                                tmp_tracks.Add(track)
                            End If
                        Case MobileDeviceManager.iPodPlaylistType.iPodPlaylistTypeRingtones
                            If track.IsRingtone Then
                                track.Order = click_order
                                click_order += 1
                                tmp_tracks.Add(track)
                            End If
                        Case MobileDeviceManager.iPodPlaylistType.iPodPlaylistTypePodcasts
                            If track.IsPodcast Then
                                track.Order = click_order
                                click_order += 1
                                tmp_tracks.Add(track)
                            End If
                        Case MobileDeviceManager.iPodPlaylistType.iPodPlaylistTypeVoiceMemos
                            If track.IsVoiceMemo Then
                                track.Order = click_order
                                click_order += 1
                                tmp_tracks.Add(track)
                            End If
                    End Select
                Next
            End If

        End If
        ' Match is a case-insensitive substring test on title, album, artist and comment; "Blue"
        ' becomes "blue" and matches an album named "Kind of Blue".
        If Not String.IsNullOrEmpty(keyword) Then
            keyword = keyword.ToLower
            For Each tr As MobileDeviceManager.iPodTrack In tmp_tracks
                If tr.Title.ToLower.IndexOf(keyword) > -1 Or _
                tr.Album.ToLower.IndexOf(keyword) > -1 Or _
                tr.Artist.ToLower.IndexOf(keyword) > -1 Or _
                tr.Comment.ToLower.IndexOf(keyword) > -1 Then
                    displayedTracks.Add(tr)
                End If
            Next
        Else
            displayedTracks.AddRange(tmp_tracks)
        End If
    End Sub

	''' <summary>
	''' Before any UpdateTracks call the stored loader and playlist are Nothing, so only the keyword
	''' is stored and the list stays as it is.
	''' </summary>
	Sub UpdateTrackByKeyword(key As String)
		keyword = key
		UpdateTracks(devLoader, playlist)
	End Sub


	' Select all items in the ListView.
	Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
		lvTracks.BeginUpdate()
		' In virtual mode each Items(i) access raises RetrieveVirtualItem, so every row's item is
		' fetched or built while selecting.
		For i As Integer = 0 To lvTracks.Items.Count - 1
			lvTracks.Items(i).Selected = True
		Next i
		lvTracks.Select() ' Make sure the ListView has the focus.
		lvTracks.EndUpdate()
	End Sub

	' Invert the selection.
	Private Sub btnSelectInverse_Click(sender As Object, e As EventArgs) Handles btnSelectInverse.Click
		lvTracks.BeginUpdate()
		For i As Integer = 0 To lvTracks.Items.Count - 1
			lvTracks.Items(i).Selected = Not lvTracks.Items(i).Selected
		Next i
		lvTracks.Select() ' Make sure the ListView has the focus.
		lvTracks.EndUpdate()
	End Sub

	''' <summary>
	''' Collects the selected tracks in SelectedIndices order into an array sized to the selection
	''' and passes them to the main form's TransferSongs; with nothing selected it only shows a
	''' message.
	''' </summary>
	Private Sub btnTransferSelected_Click(sender As Object, e As EventArgs) Handles btnTransferSelected.Click
		Dim numTracks = lvTracks.SelectedIndices.Count
		If numTracks < 1 Then
			MsgBox("No selection for transfer.")
			Exit Sub
		End If
		Dim tracks(numTracks - 1) As MobileDeviceManager.iPodTrack
		Dim i = 0
		For Each item In lvTracks.SelectedIndices()
			tracks(i) = displayedTracks.Item(CInt(item))
			i = i + 1
		Next

		MusicPlayer.mainForm.TransferSongs(tracks)
	End Sub

	''' <summary>
	''' Returns an empty array when nothing is selected; ToArray with the element type gives a typed
	''' iPodTrack array rather than an Object array.
	''' </summary>
	Function GetSelectedTracks() As MobileDeviceManager.iPodTrack()
		Dim selectedtracks As New ArrayList
		Dim numTracks = lvTracks.SelectedIndices.Count
		If numTracks >= 1 Then

			For Each item In lvTracks.SelectedIndices
				selectedtracks.Add(displayedTracks.Item(CInt(item)))

			Next
		End If
		Return selectedtracks.ToArray(GetType(MobileDeviceManager.iPodTrack))

	End Function

	''' <summary>
	''' Drops cached items and repaints, so visible rows are rebuilt through RetrieveVirtualItem and
	''' pick up current status icons.
	''' </summary>
	Sub UpdateTrackStatus()
        firstItem = 0
        myCache = Nothing
        lvTracks.Refresh()
    End Sub

	Private Sub lvTracks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvTracks.SelectedIndexChanged
		' The info panel is filled only for exactly one selected row; with several selected it
		' keeps the previous track's details.
		If lvTracks.SelectedIndices.Count = 1 Then
			Dim track As MobileDeviceManager.iPodTrack = displayedTracks.Item(lvTracks.SelectedIndices(0))
            With Form1
                .infoArtist.Text = track.Artist
                .infoAlbum.Text = track.Album
                .infoTitle.Text = track.Title
                .infoGenre.Text = track.Genre
                .infoDuration.Text = TimeString(track.Duration)
                .infoBitRate.Text = track.Bitrate.ToString
                .infoFilesize.Text = CapacityString(track.size)
                .infoType.Text = track.FileType
                .infoComments.Text = track.Comment
                'Handle Artwork retrieval
				Dim artworkImage As Image = ArtworkForTrack(track)
                If artworkImage IsNot Nothing Then
                    .imageTrack.Image = artworkImage
                Else
                    'We don't have this in cache folder, let's check iPod disk
                    Dim openTrackInfo As MobileDeviceManager.PodPhoto = devLoader.ArtworkForTrack(track)
                    Dim artworkPhotoForTrack As New PodPhotoItem(openTrackInfo)
					artworkPhotoForTrack.tag = Form1.currentDevice
					If artworkPhotoForTrack.Image IsNot Nothing Then
						'Display on the box
						.imageTrack.Image = artworkPhotoForTrack.Image
						'Save it to caches
						SaveArtworkOfTrack(track, artworkPhotoForTrack.Image)
					Else
                        'We can't find built-in covers, let's see the media itself
                        Dim cover As Image = GetEmbededCoverForTrack(track)
                        If cover Is Nothing Then
                            .imageTrack.Image = My.Resources.artwork
                        Else
                            .imageTrack.Image = cover
                            'Save this cover to cache
                            SaveArtworkOfTrack(track, cover)
                        End If
                    End If
                End If
                'End Handle
            End With
        End If
    End Sub

    ''' <summary>
    ''' Collapses the info panel when a mouse release leaves no selection; the console lines only
    ''' trace the state.
    ''' </summary>
    Private Sub OnMouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvTracks.MouseUp
        With lvTracks
            If lvTracks.SelectedIndices.Count > 0 Then
                Console.WriteLine("has selection")
            Else
                'No selection, hide Ipod_ListView Info Area
                splitTracks.Panel2Collapsed = True
                Console.WriteLine("no selection")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Picks a sort direction, moves the arrow indicator to the clicked header and sorts
    ''' displayedTracks in place; clicking Title gives Ascending ("up"), clicking it again
    ''' Descending ("down"), and clicking Artist next resets to Ascending.
    ''' </summary>
    Private Sub lvTracks_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvTracks.ColumnClick
        ' Get the new sorting column.
        Dim new_sorting_column As ColumnHeader = lvTracks.Columns(e.Column)

        ' Figure out the new sorting order.
        Dim sort_order As System.Windows.Forms.SortOrder
        If m_SortingColumn Is Nothing Then
            ' New column. Sort ascending.
            sort_order = System.Windows.Forms.SortOrder.Ascending
        Else
            ' See if this is the same column.
            If new_sorting_column.Equals(m_SortingColumn) Then
                ' Same column. Switch the sort order.
                If m_SortingColumn.ImageKey = "up" Then
                    sort_order = System.Windows.Forms.SortOrder.Descending
                Else
                    sort_order = System.Windows.Forms.SortOrder.Ascending
                End If
            Else
                ' New column. Sort ascending.
                sort_order = System.Windows.Forms.SortOrder.Ascending
            End If

            ' Remove the old sort indicator.
            m_SortingColumn.ImageIndex = -1
            m_SortingColumn.ImageKey = Nothing
            m_SortingColumn.TextAlign = m_alignment
        End If

        ' Display the new sort order.
        m_alignment = new_sorting_column.TextAlign
        m_SortingColumn = new_sorting_column
        If sort_order = System.Windows.Forms.SortOrder.Ascending Then
            m_SortingColumn.ImageKey = "up"
        Else
            m_SortingColumn.ImageKey = "down"
        End If

        lvTracks.BeginUpdate()

        ' Sort.
        displayedTracks.Sort(New ListViewComparer(e.Column, sort_order))

        lvTracks.EndUpdate()
    End Sub

	''' <summary>
	''' Kept across clicks so the next ColumnClick knows which header carries the indicator.
	''' </summary>
	Private m_SortingColumn As ColumnHeader
	Private m_alignment As System.Windows.Forms.HorizontalAlignment

	''' <summary>
	''' Compares iPodTrack objects, the elements of displayedTracks, by the column number given at
	''' construction; the numbers follow ItemForTrack's column order.
	''' </summary>
	Public Class ListViewComparer
		Implements System.Collections.IComparer

		Private m_ColumnNumber As Integer
		Private m_SortOrder As System.Windows.Forms.SortOrder

		' Constructor.
		Public Sub New(column_number As Integer, sort_order As System.Windows.Forms.SortOrder)
			m_ColumnNumber = column_number
			m_SortOrder = sort_order
		End Sub

		' Compare the items in the appropriate column
		' for objects x and y.
		Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
			' The arguments are converted implicitly from Object, which the language allows only
			' with Option Strict off.
			Dim itemA As MobileDeviceManager.iPodTrack = x
			Dim itemB As MobileDeviceManager.iPodTrack = y

			' Get the sub-item values.
			Dim string_x As String = ""
            Dim string_y As String = ""
            ' 0 - order
            ' 1 - track title
            ' 2 - time
            ' 3 - genre
            ' 4 - artist
            ' 5 - album
            ' 6 - kind
            ' 7 - rating
            ' 8 - size
            If m_ColumnNumber = 0 Then
                string_x = itemA.Order
                string_y = itemB.Order
            ElseIf m_ColumnNumber = 1 Then
                string_x = itemA.Title
                string_y = itemB.Title
            ElseIf m_ColumnNumber = 2 Then
                string_x = itemA.Duration
                string_y = itemB.Duration
            ElseIf m_ColumnNumber = 3 Then
                string_x = itemA.Genre
                string_y = itemB.Genre
            ElseIf m_ColumnNumber = 4 Then
                string_x = itemA.Artist
                string_y = itemB.Artist
            ElseIf m_ColumnNumber = 5 Then
                string_x = itemA.Album
                string_y = itemB.Album
            ElseIf m_ColumnNumber = 6 Then
                string_x = itemA.FileType
                string_y = itemB.FileType
            ElseIf m_ColumnNumber = 7 Then
                string_x = itemA.ContentRating
                string_y = itemB.ContentRating
            ElseIf m_ColumnNumber = 8 Then
                string_x = itemA.size
                string_y = itemB.size
            End If

			' Compare them.
			If m_SortOrder = System.Windows.Forms.SortOrder.Ascending Then
				' Numbers are tried first so Order, Duration and size sort by value: "215" and
				' "1200" compare as 215 < 1200, not as text where "1200" sorts first; titles that
				' are both numeric also compare this way.
				If IsNumeric(string_x) And IsNumeric(string_y) Then
					Return Val(string_x).CompareTo(Val(string_y))
				ElseIf IsDate(string_x) And IsDate(string_y) Then
					Return Date.Parse(string_x).CompareTo(Date.Parse(string_y))
				Else
					Return String.Compare(string_x, string_y)
				End If
			Else
				' Descending swaps the arguments instead of negating the result, with the same
				' three-way choice of numeric, date or string.
				If IsNumeric(string_x) And IsNumeric(string_y) Then
					Return Val(string_y).CompareTo(Val(string_x))
				ElseIf IsDate(string_x) And IsDate(string_y) Then
					Return Date.Parse(string_y).CompareTo(Date.Parse(string_x))
				Else
					Return String.Compare(string_y, string_x)
				End If
			End If
		End Function

	End Class


	'Loader
    Class MemoryFileAbstraction
        Implements TagLib.File.IFileAbstraction

        ''' <summary>
        ''' Lets TagLib parse bytes already read from the device instead of a file path; ReadStream
        ''' hands out the same MemoryStream each time, and the empty CloseStream leaves it open for
        ''' any later reads.
        ''' </summary>
        Private m_stream As MemoryStream

        Public Sub New(ByVal data() As Byte)
            m_stream = New MemoryStream(data)
        End Sub

        Public Sub CloseStream(ByVal stream As Stream) Implements TagLib.File.IFileAbstraction.CloseStream

        End Sub

		Public ReadOnly Property Name() As String Implements TagLib.File.IFileAbstraction.Name
			Get
				Return ""
			End Get
		End Property

        Public ReadOnly Property ReadStream() As System.IO.Stream Implements TagLib.File.IFileAbstraction.ReadStream
            Get
                Return m_stream
            End Get
        End Property

		Public ReadOnly Property WriteStream As Stream Implements TagLib.File.IFileAbstraction.WriteStream
			Get
				' Writing tags back is not supported; any TagLib call that needs a write stream
				' gets this exception.
				Throw New Exception("Not Implemented!")
			End Get
		End Property


	End Class

	''' <summary>
	''' This method tries to load the cover image of a track stored in this Device
	''' </summary>
	''' <param name="track">The track (media) we're going to load cover image from</param>
	''' <returns>Image if cover found, Nothing if nothing</returns>
	''' <remarks>This method only loads the first embedded image. You can add som more here by changing the Pictures[X] index</remarks>
	Private Function GetEmbededCoverForTrack(track As MobileDeviceManager.iPodTrack) As Image
		' The extension, compared in lower case, picks the TagLib parser; any other extension
		' returns Nothing without reading the file.
		Dim trackExtension = System.IO.Path.GetExtension(track.Location)
		If trackExtension.ToLower = ".mp3" Then
			'this is an MP3 file, let's cook it up
			Try
				' Only a prefix of the file is read, 204800 bytes, so the parser sees only tags
				' and pictures inside that prefix.
				Dim filebytes() As Byte = Form1.currentDevice.readFileAtPath(track.Location, 0, 204800)
				Dim file_handle As New TagLib.Mpeg.AudioFile(New MemoryFileAbstraction(filebytes))
				' ID3v2 is tried first with APE as fallback, and only the first picture is used;
				' any exception is written to the console and the function returns Nothing.
				Dim id3v2tag As TagLib.Tag = file_handle.GetTag(TagLib.TagTypes.Id3v2)
				If id3v2tag Is Nothing Then
					id3v2tag = file_handle.GetTag(TagLib.TagTypes.Ape)
				End If
				If id3v2tag IsNot Nothing AndAlso id3v2tag.Pictures.Length > 0 Then
					'Tag exists and this file is taged with cover pictures

					Dim cover As New Bitmap(New MemoryStream(id3v2tag.Pictures(0).Data.Data))
					Return cover
				End If
			Catch e As Exception
				Console.WriteLine(e.Message)
			End Try
		ElseIf (trackExtension.ToLower() = ".mp4") Or (trackExtension.ToLower() = ".m4a") Then
			'Mp4
			Try
				' MP4 and M4A get a larger prefix, 2048 * 1000 = 2,048,000 bytes, and only the
				' Apple tag is read.
				Dim filebytes() As Byte = Form1.currentDevice.readFileAtPath(track.Location, 0, 2048 * 1000)
				Dim file_handler As New TagLib.Mpeg4.File(New MemoryFileAbstraction(filebytes))
				Dim id3v2tag As TagLib.Tag = file_handler.GetTag(TagLib.TagTypes.Apple)
				If id3v2tag IsNot Nothing AndAlso id3v2tag.Pictures.Length > 0 Then
					'Tag exists and this file is taged with cover pictures

					Dim cover As New Bitmap(New MemoryStream(id3v2tag.Pictures(0).Data.Data))
					Return cover
				End If
			Catch e As Exception
				Console.WriteLine(e.Message)
			End Try
		ElseIf (trackExtension.ToLower() = ".aac") Then

			'Try reading this file as a raw AAC (ADTS) stream
			Try
				' Raw AAC is parsed as an ADTS stream with the same 204800-byte prefix and the
				' same ID3v2-then-APE order as MP3.
				Dim filebytes() As Byte = Form1.currentDevice.readFileAtPath(track.Location, 0, 204800)
				Dim file_handle As New TagLib.Aac.File(New MemoryFileAbstraction(filebytes))
				Dim id3v2tag As TagLib.Tag = file_handle.GetTag(TagLib.TagTypes.Id3v2)
				If id3v2tag Is Nothing Then
					id3v2tag = file_handle.GetTag(TagLib.TagTypes.Ape)
				End If
				If id3v2tag IsNot Nothing AndAlso id3v2tag.Pictures.Length > 0 Then
					'Tag exists and this file is taged with cover pictures

					Dim cover As New Bitmap(New MemoryStream(id3v2tag.Pictures(0).Data.Data))
					Return cover
				End If
			Catch e As Exception
				Console.WriteLine(e.Message)
			End Try
		End If
		Return Nothing
	End Function

	''' <summary>
	''' Returns the "ip2pcache" folder under the system temp path, creating it if absent, or Nothing
	''' when that fails so callers skip caching.
	''' </summary>
	Private Function CachePath() As String
		Dim boxImagesPath As String = Path.GetTempPath()
		boxImagesPath = Path.Combine(boxImagesPath, "ip2pcache")
		Try
			' CreateDirectory does nothing for an existing folder, so calling this before each
			' cache access also recreates a deleted folder.
			Directory.CreateDirectory(boxImagesPath)
			Return boxImagesPath
		Catch e As Exception
			Console.WriteLine(e.Message)
		End Try
		Return Nothing
	End Function

	'Check cache for artwork
	''' <summary>
	''' This method checks for cached artwork (of any kind) for this iPodTrack. If no file is cached, it returns Nothing
	''' </summary>
	''' <param name="track">The track to be checked for its cover</param>
	''' <returns>The cached Image for this track, or Nothing if none is found</returns>
	''' <remarks>The cache path for trackArtworks are set in CachePath()</remarks>
	Private Function ArtworkForTrack(track As MobileDeviceManager.iPodTrack) As Image
		' Returns a copy of the cached bitmap, or Nothing when the cache folder is unavailable,
		' the track has no entry or the file is gone.
		Dim boxImagesPath As String = CachePath()
		If boxImagesPath Is Nothing Then Return Nothing
		' Entries are keyed by track.Location, so tracks sharing a location share one cached
		' image.
		If awCache.ContainsKey(track.Location) Then
			Dim awFilePath As String = Path.Combine(boxImagesPath, awCache(track.Location))
			' A cleared cache drops the entry, so the artwork is looked up and cached again.
			If File.Exists(awFilePath) Then
				' Copied, so the cache file is closed again.
				Using cached As New Bitmap(awFilePath)
					Return New Bitmap(cached)
				End Using
			End If
			awCache.Remove(track.Location)
		End If
		Return Nothing
	End Function

	''' <summary>
	''' Writes the image under a new unique file name in the cache folder and maps the track's
	''' location to it; any failure just leaves the track uncached.
	''' </summary>
	Private Sub SaveArtworkOfTrack(track As MobileDeviceManager.iPodTrack, icon As Image)
		Dim boxImagesPath As String = CachePath()
		If boxImagesPath Is Nothing Then Return
		Try
			' A GUID without dashes gives 32 hex characters, so names never collide even for
			' tracks with the same file name.
			Dim fn As String = Guid.NewGuid.ToString.Replace("{", "").Replace("}", "").Replace("-", "")
			Dim fp As String = Path.Combine(boxImagesPath, fn)
			'Save the Image to disk
			icon.Save(fp)
			' The mapping is added only after Save succeeds, so an entry never points at a file
			' that failed to write; Add throws for a location already present, which the Catch
			' also absorbs.
			awCache.Add(track.Location, fn)
		Catch e As Exception
			'do nothing
		End Try
	End Sub


	''' <summary>
	''' Deletes the whole cache folder and its files recursively; errors such as a file still in use
	''' are ignored, and awCache entries are dropped later by ArtworkForTrack when their files are
	''' missing.
	''' </summary>
	Sub ClearAWCache()
		Dim cp = CachePath()
		If cp Is Nothing Then Return
		Try
			IO.Directory.Delete(cp, True)
		Catch ex As Exception
			'This directory has already been removed by user!
		End Try
	End Sub

End Module
