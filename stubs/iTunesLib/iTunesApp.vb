' Stand-in for iTunes' automation library (iTunesLib). No iTunes runs here: the library is kept in
' memory, written after every change to LibraryXMLPath as plain XML, and read back from there by
' the next iTunesApp.

Public Class iTunesApp
    Private ReadOnly tracks As New List(Of IITTrack)
    ''' <summary>The library's playlists, the library playlist first.</summary>
    Private ReadOnly playlists As New List(Of IITPlaylist)
    Public ReadOnly Property LibraryPlaylist As IITLibraryPlaylist
    Public ReadOnly Property LibrarySource As IITSource

    Public Sub New()
        LibraryPlaylist = New IITLibraryPlaylist(Me)
        playlists.Add(LibraryPlaylist)
        LibrarySource = New IITSource(playlists)
        If Not File.Exists(LibraryXMLPath) Then Return
        Dim library As XElement = XElement.Load(LibraryXMLPath)
        For Each t As XElement In library.<track>
            Dim track As New IITTrack(Me, t.@location)
            track.Load(t)
            tracks.Add(track)
            LibraryPlaylist.Tracks.Add(track)
        Next
        For Each p As XElement In library.<playlist>
            Dim playlist As New IITPlaylist(Me, p.@name)
            playlist.Tracks.AddRange(p.<track>.Select(Function(t) tracks(CInt(t.@index))))
            playlists.Add(playlist)
        Next
    End Sub

    Public ReadOnly Property LibraryXMLPath As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic), "iTunes", "iTunes Music Library.xml")
        End Get
    End Property

    Public Function CreatePlaylist(ByVal name As String) As IITPlaylist
        Dim playlist As New IITPlaylist(Me, name)
        playlists.Add(playlist)
        Save()
        Return playlist
    End Function

    Friend Function AddTrack(ByVal location As String) As IITTrack
        Dim track As New IITTrack(Me, location)
        tracks.Add(track)
        Return track
    End Function

    Friend Sub Save()
        SyncLock tracks
            Directory.CreateDirectory(Path.GetDirectoryName(LibraryXMLPath))
            ' The library file is written in this stub's own shape, with track and playlist
            ' elements, and not in the property-list layout that iTunes itself uses for its
            ' library XML.
            Dim library As New XElement("library", tracks.Select(Function(t) t.ToXml()))
            For Each playlist As IITPlaylist In playlists.Skip(1)
                library.Add(<playlist name=<%= playlist.Name %>>
                            <%= playlist.Tracks.Select(Function(t) <track index=<%= tracks.IndexOf(t) %>/>) %>
                        </playlist>)
            Next
            library.Save(LibraryXMLPath)
        End SyncLock
    End Sub
End Class

Public Class IITSource
    Public ReadOnly Playlists As IEnumerable(Of IITPlaylist)

    Friend Sub New(ByVal list As List(Of IITPlaylist))
        Playlists = list
    End Sub
End Class

Public Class IITPlaylist
    Protected ReadOnly app As iTunesApp
    Public ReadOnly Property Name As String
    Friend ReadOnly Tracks As New List(Of IITTrack)

    Friend Sub New(ByVal owner As iTunesApp, ByVal playlistName As String)
        app = owner
        Name = playlistName
    End Sub

    Public Sub AddTrack(ByVal track As IITTrack)
        Tracks.Add(track)
        app.Save()
    End Sub
End Class

Public Class IITLibraryPlaylist
    Inherits IITPlaylist

    Friend Sub New(ByVal owner As iTunesApp)
        MyBase.New(owner, "Library")
    End Sub

    ''' <summary>
    ''' Adds a file to the library; Nothing when there is no such file.
    ''' </summary>
    Public Function AddFile(ByVal path As String) As IITOperationStatus
        If Not File.Exists(path) Then Return Nothing
        Dim track As IITTrack = app.AddTrack(path)
        Tracks.Add(track)
        app.Save()
        Return New IITOperationStatus(track)
    End Function
End Class

Public Class IITOperationStatus
    ''' <summary>Always False: the stand-in adds files at once.</summary>
    Public ReadOnly InProgress As Boolean = False
    Public ReadOnly Tracks As IITTrackCollection

    Friend Sub New(ByVal track As IITTrack)
        Tracks = New IITTrackCollection(track)
    End Sub
End Class

Public Class IITTrackCollection
    Private ReadOnly items As IITTrack()

    Friend Sub New(ByVal ParamArray tracks As IITTrack())
        items = tracks
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return items.Length
        End Get
    End Property

    ''' <summary>One-based, as iTunes' collections are.</summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As IITTrack
        Get
            Return items(index - 1)
        End Get
    End Property
End Class

Public Class IITTrack
    Private ReadOnly app As iTunesApp
    Private ReadOnly fields As New Dictionary(Of String, String)
    Public ReadOnly Location As String
    ''' <summary>Files of the artwork added, kept beside the library file.</summary>
    Public ReadOnly Artwork As New List(Of String)

    Friend Sub New(ByVal owner As iTunesApp, ByVal file As String)
        app = owner
        Location = file
        ' A new track is always named after its file, without the extension, and has no artist,
        ' album or genre, because this stub reads no tags; iTunes takes these from the file's tags
        ' where it finds them.
        fields("name") = Path.GetFileNameWithoutExtension(file)
    End Sub

    Private Property Field(ByVal key As String) As String
        Get
            Dim value As String = Nothing
            fields.TryGetValue(key, value)
            Return value
        End Get
        Set(ByVal value As String)
            fields(key) = value
            app.Save()
        End Set
    End Property

    Public Property Name As String
        Get
            Return Field("name")
        End Get
        Set(ByVal value As String)
            Field("name") = value
        End Set
    End Property

    Public Property Artist As String
        Get
            Return Field("artist")
        End Get
        Set(ByVal value As String)
            Field("artist") = value
        End Set
    End Property

    Public Property Album As String
        Get
            Return Field("album")
        End Get
        Set(ByVal value As String)
            Field("album") = value
        End Set
    End Property

    Public Property Genre As String
        Get
            Return Field("genre")
        End Get
        Set(ByVal value As String)
            Field("genre") = value
        End Set
    End Property

    Public Property Comment As String
        Get
            Return Field("comment")
        End Get
        Set(ByVal value As String)
            Field("comment") = value
        End Set
    End Property

    Public Property PlayedCount As Integer
        Get
            Return Val(Field("playedCount"))
        End Get
        Set(ByVal value As Integer)
            Field("playedCount") = value
        End Set
    End Property

    Public Property Rating As Integer
        Get
            Return Val(Field("rating"))
        End Get
        Set(ByVal value As Integer)
            Field("rating") = value
        End Set
    End Property

    Public Sub AddArtworkFromFile(ByVal file As String)
        Dim folder As String = Path.Combine(Path.GetDirectoryName(app.LibraryXMLPath), "Artwork")
        Directory.CreateDirectory(folder)
        Dim copy As String = Path.Combine(folder, Guid.NewGuid().ToString("N") & Path.GetExtension(file))
        IO.File.Copy(file, copy)
        Artwork.Add(copy)
        app.Save()
    End Sub

    Friend Function ToXml() As XElement
        Return <track location=<%= Location %>>
                   <%= fields.Select(Function(f) New XAttribute(f.Key, f.Value)) %>
                   <%= Artwork.Select(Function(a) <artwork><%= a %></artwork>) %>
               </track>
    End Function

    Friend Sub Load(ByVal t As XElement)
        For Each a As XAttribute In t.Attributes().Where(Function(x) x.Name <> "location")
            fields(a.Name.LocalName) = a.Value
        Next
        Artwork.AddRange(t.<artwork>.Select(Function(a) a.Value))
    End Sub
End Class
