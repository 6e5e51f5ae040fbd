' Stand-in for the device library MobileDeviceManager: reads the tracks, playlists, artwork and
' photo albums that a device folder's device.xml lists (see CMobileDevice.vb).

Public Enum iPodTrackStatus
    TrackStatusNormal
    TrackStatusDownloading
    TrackStatusAddingToITunes
    TrackStatusDownloaded
    TrackStatusError
End Enum

Public Enum iPodPlaylistType
    iPodPlaylistTypeLibrary
    iPodPlaylistTypeMusic
    iPodPlaylistTypeVideo
    iPodPlaylistTypeTV
    iPodPlaylistTypePodcasts
    iPodPlaylistTypeRingtones
    iPodPlaylistTypeVoiceMemos
    iPodPlaylistTypeBooks
    iPodPlaylistTypeGames
    iPodPlaylistTypePurchased
    iPodPlaylistTypeGenius
    iPodPlaylistTypeUser
    iPodPlaylistTypeAuto
End Enum

Public Class MediaLoader
    Public ReadOnly AllTracks As iPodTrack()
    ''' <summary>The device's own playlists: library, music, movies, podcasts...</summary>
    Public ReadOnly LibraryPlaylists As iPodPlaylist()
    ''' <summary>Playlists the user made, plain or smart.</summary>
    Public ReadOnly UserPlaylists As iPodPlaylist()
    Public ReadOnly PhotoAlbums As IPodPhotoAlbum()
    Private ReadOnly artworks As Dictionary(Of String, PodPhoto)

    Public Sub New(ByVal device As CMobileDevice)
        Dim info As XElement = device.Info
        artworks = info.<artwork>.ToDictionary(Function(a) a.@id, Function(a) New PodPhoto(a))
        AllTracks = info.<track>.Select(Function(t) New iPodTrack(t, device)).ToArray()
        Dim playlists As iPodPlaylist() = info.<playlist>.Select(Function(p) New iPodPlaylist(p)).ToArray()
        UserPlaylists = playlists.Where(Function(p) p.IsUserPlaylist).ToArray()
        LibraryPlaylists = playlists.Where(Function(p) Not p.IsUserPlaylist).ToArray()
        PhotoAlbums = info.<album>.Select(Function(a) New PodPhotoAlbum(a)).ToArray()
    End Sub

    ''' <summary>
    ''' The artwork the device keeps for a track, or Nothing.
    ''' </summary>
    Public Function ArtworkForTrack(ByVal track As iPodTrack) As PodPhoto
        Dim art As PodPhoto = Nothing
        If track.ArtworkID IsNot Nothing Then artworks.TryGetValue(track.ArtworkID, art)
        Return art
    End Function
End Class

Friend Module XmlValues
    Function Text(ByVal e As XElement, ByVal name As String) As String
        Return If(e.Attribute(name)?.Value, "")
    End Function

    Function Number(ByVal e As XElement, ByVal name As String) As Long
        Return CLng(If(e.Attribute(name)?.Value, "0"))
    End Function

    Function Flag(ByVal e As XElement, ByVal name As String) As Boolean
        Return Text(e, name) = "true"
    End Function
End Module

Public Class iPodTrack
    Public PID As Long
    Public Title, Artist, Album, Genre, Comment, FileType, Location As String
    Public TrackNumber, Bitrate, ContentRating, StarRating, PlayCount As Integer
    ''' <summary>Milliseconds.</summary>
    Public Duration As Long
    ''' <summary>Bytes of the file on the device.</summary>
    Public size As Long
    Public IsMovie, IsTVShow, IsPodcast, IsRingtone, IsVoiceMemo As Boolean
    ''' <summary>Set by the program: position in the list shown, transfer state, local copy.</summary>
    Public Order As Integer
    Public Status As iPodTrackStatus = iPodTrackStatus.TrackStatusNormal
    Public Filepath As String
    Friend ArtworkID As String

    Friend Sub New(ByVal t As XElement, ByVal device As CMobileDevice)
        PID = Number(t, "pid")
        Title = Text(t, "title")
        Artist = Text(t, "artist")
        Album = Text(t, "album")
        Genre = Text(t, "genre")
        Comment = Text(t, "comment")
        FileType = Text(t, "type")
        Location = Text(t, "location")
        TrackNumber = Number(t, "number")
        Bitrate = Number(t, "bitrate")
        ContentRating = Number(t, "contentRating")
        StarRating = Number(t, "rating")
        PlayCount = Number(t, "playCount")
        Duration = Number(t, "duration")
        ArtworkID = t.@artwork
        Dim kind As String = Text(t, "kind")
        IsMovie = kind = "movie"
        IsTVShow = kind = "tv"
        IsPodcast = kind = "podcast"
        IsRingtone = kind = "ringtone"
        IsVoiceMemo = kind = "voicememo"
        Dim file As New FileInfo(device.LocalPath(Location))
        If file.Exists Then size = file.Length
    End Sub
End Class

Public Class iPodPlaylist
    Public Name As String
    Public Type As iPodPlaylistType
    Public IsHidden As Boolean
    Public TrackIDs As Long()

    Friend Sub New(ByVal p As XElement)
        Name = Text(p, "name")
        Type = [Enum].Parse(GetType(iPodPlaylistType), "iPodPlaylistType" & Text(p, "type"))
        IsHidden = Flag(p, "hidden")
        TrackIDs = Text(p, "tracks").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(id) CLng(id)).ToArray()
    End Sub

    Friend ReadOnly Property IsUserPlaylist() As Boolean
        Get
            Return Type = iPodPlaylistType.iPodPlaylistTypeUser OrElse Type = iPodPlaylistType.iPodPlaylistTypeAuto
        End Get
    End Property
End Class

''' <summary>
''' Where a photo's full image and thumbnail lie: a whole encoded file (DCIM), or raw pixels at an
''' offset of a file, in the pixel format the correlation ID names.
''' </summary>
Public Interface IPodPhoto
    ReadOnly Property Name As String
    ReadOnly Property IsDCIM As Boolean
    ReadOnly Property ImagePath As String
    ReadOnly Property ImageOffset As Long
    ReadOnly Property Width As Integer
    ReadOnly Property Height As Integer
    ReadOnly Property size As Long
    ReadOnly Property Size2 As Long
    ReadOnly Property FullCorrelation As Integer
    ReadOnly Property HorizontalPadding As Integer
    ReadOnly Property VerticalPadding As Integer
    ReadOnly Property ThumbPath As String
    ReadOnly Property ThumbnailOffset As Long
    ReadOnly Property ThumbWidth As Integer
    ReadOnly Property ThumbHeight As Integer
    ReadOnly Property ThumbSize As Long
    ReadOnly Property ThumbSize2 As Long
    ReadOnly Property ThumbnailCorrelation As Integer
    ReadOnly Property ThumbHorzPadding As Integer
    ReadOnly Property ThumbVertPadding As Integer
End Interface

Public Class PodPhoto
    Implements IPodPhoto

    Public ReadOnly Property Name As String Implements IPodPhoto.Name
    Public ReadOnly Property IsDCIM As Boolean Implements IPodPhoto.IsDCIM
    Public ReadOnly Property ImagePath As String Implements IPodPhoto.ImagePath
    Public ReadOnly Property ImageOffset As Long Implements IPodPhoto.ImageOffset
    Public ReadOnly Property Width As Integer Implements IPodPhoto.Width
    Public ReadOnly Property Height As Integer Implements IPodPhoto.Height
    Public ReadOnly Property size As Long Implements IPodPhoto.size
    Public ReadOnly Property Size2 As Long Implements IPodPhoto.Size2
    Public ReadOnly Property FullCorrelation As Integer Implements IPodPhoto.FullCorrelation
    Public ReadOnly Property HorizontalPadding As Integer Implements IPodPhoto.HorizontalPadding
    Public ReadOnly Property VerticalPadding As Integer Implements IPodPhoto.VerticalPadding
    Public ReadOnly Property ThumbPath As String Implements IPodPhoto.ThumbPath
    Public ReadOnly Property ThumbnailOffset As Long Implements IPodPhoto.ThumbnailOffset
    Public ReadOnly Property ThumbWidth As Integer Implements IPodPhoto.ThumbWidth
    Public ReadOnly Property ThumbHeight As Integer Implements IPodPhoto.ThumbHeight
    Public ReadOnly Property ThumbSize As Long Implements IPodPhoto.ThumbSize
    Public ReadOnly Property ThumbSize2 As Long Implements IPodPhoto.ThumbSize2
    Public ReadOnly Property ThumbnailCorrelation As Integer Implements IPodPhoto.ThumbnailCorrelation
    Public ReadOnly Property ThumbHorzPadding As Integer Implements IPodPhoto.ThumbHorzPadding
    Public ReadOnly Property ThumbVertPadding As Integer Implements IPodPhoto.ThumbVertPadding

    Friend Sub New(ByVal e As XElement)
        Name = Text(e, "name")
        IsDCIM = Flag(e, "dcim")
        ImagePath = Text(e, "path")
        ImageOffset = Number(e, "offset")
        Width = Number(e, "width")
        Height = Number(e, "height")
        size = Number(e, "size")
        Size2 = Number(e, "size2")
        FullCorrelation = Number(e, "correlation")
        HorizontalPadding = Number(e, "hpad")
        VerticalPadding = Number(e, "vpad")
        ThumbPath = Text(e, "thumbPath")
        ThumbnailOffset = Number(e, "thumbOffset")
        ThumbWidth = Number(e, "thumbWidth")
        ThumbHeight = Number(e, "thumbHeight")
        ThumbSize = Number(e, "thumbSize")
        ThumbSize2 = Number(e, "thumbSize2")
        ThumbnailCorrelation = Number(e, "thumbCorrelation")
        ThumbHorzPadding = Number(e, "thumbHpad")
        ThumbVertPadding = Number(e, "thumbVpad")
    End Sub
End Class

Public Interface IPodPhotoAlbum
    ReadOnly Property Name As String
    ReadOnly Property Photos As IPodPhoto()
End Interface

Public Class PodPhotoAlbum
    Implements IPodPhotoAlbum
    Public ReadOnly Property Name As String Implements IPodPhotoAlbum.Name
    Public ReadOnly Property Photos As IPodPhoto() Implements IPodPhotoAlbum.Photos

    Friend Sub New(ByVal album As XElement)
        Name = Text(album, "name")
        Photos = album.<photo>.Select(Function(p) New PodPhoto(p)).ToArray()
    End Sub
End Class

''' <summary>
''' Progress of a job (the whole transfer) or of its current task (one file).
''' </summary>
Public Class ActivityEventArgs
    Inherits EventArgs
    Public IsJob As Boolean
    Public JobInfo As String
    Public JobTotal, JobCurrent As Integer
    Public JobProgress As Boolean
    Public TaskInfo As String
    Public TaskTotal, TaskCurrent As Integer
    Public TaskProgress As Boolean
End Class
