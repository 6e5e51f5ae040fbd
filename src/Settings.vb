Imports Microsoft.Win32

''' <summary>
''' Stores user preferences in the current user's registry under a preferences key named after the
''' company and product, opened lazily and cached in appKey. One shared instance, Settings.settings,
''' serves the rest of the program. Getters return defaults for missing values, and the path getters
''' also fall back to their defaults when Helper.MakeDir fails. Defaults deletes only the keys
''' listed in defKeys, so the registration values survive a reset.
''' </summary>
Public Class Settings

    Public Shared settings As New Settings

    Private appKey As RegistryKey = Nothing

    ''' <summary>
    ''' CreateSubKey opens the key or creates it; if it returns Nothing, the application's common
    ''' data key is used instead, and either result is cached for later calls.
    ''' </summary>
    Private Function AppRegisty() As RegistryKey

        If appKey IsNot Nothing Then Return appKey

        Dim retVal As RegistryKey
        Dim currUser As RegistryKey
        currUser = Registry.CurrentUser
        retVal = currUser.CreateSubKey("Software\\" + Application.CompanyName + "\\" + Application.ProductName + "\\preferences")

        If retVal IsNot Nothing Then
            appKey = retVal
        Else
            appKey = Application.CommonAppDataRegistry
        End If

        Return appKey
    End Function

    ''' <summary>
    ''' Non-integer values are stored by SetValue as strings, so True is written as "True" and CType
    ''' converts it back; a missing value returns defValue.
    ''' </summary>
    Private Function BooleanValue(ByVal key As String, ByVal defValue As Boolean) As Boolean
        Dim val As Object = AppRegisty.GetValue(key)
        If val Is Nothing Then
            Return defValue
        Else
            Return CType(val, Boolean)
        End If
    End Function

    Private Function GetValue(ByVal key As String, ByRef defValue As Object) As Object
        Dim val As Object = AppRegisty.GetValue(key)
        If val Is Nothing Then
            Return defValue
        Else
            Return val
        End If
    End Function

    Private Sub SetValue(ByVal key As String, ByRef value As Object)
        AppRegisty().SetValue(key, value)
    End Sub

    Private defTrackPath As String
    Private defPhotoPath As String
    Private defPattern As String = "/$a/$b/$n $t"
    ''' <summary>
    ''' Keys removed by Defaults; the registration keys are deliberately absent.
    ''' </summary>
    Private defKeys As String() = New String() {"TracksPath", "PhotosPath", "Filename Pattern", _
                                                "Ask for choose Playlist", "Add to source Playlist", _
                                                "Transferred Playlist", "Include Datetime", "Avoid Duplicates"}

    ''' <summary>
    ''' Photos default to "Transferred Photos" in My Pictures, and tracks to "Transferred Songs"
    ''' beside the library XML file reported by the helper.
    ''' </summary>
    Public Sub New()
        Dim desPath As String = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
        defPhotoPath = Helper.CombinePath(desPath, "Transferred Photos")
        Dim desDir As String = System.IO.Path.GetDirectoryName(iTunesHelper.itunes.LibraryXMLPath)
        defTrackPath = Helper.CombinePath(desDir, "Transferred Songs")
    End Sub

    ''' <summary>
    ''' DeleteValue throws for a missing value; the exception is swallowed, so running the reset
    ''' again changes nothing.
    ''' </summary>
    Public Sub Defaults()
        For Each key As String In defKeys
            Try
                AppRegisty.DeleteValue(key)
            Catch ex As Exception

            End Try
        Next
    End Sub

    Public Property TracksPath() As String
        Get
            Dim val As Object = GetValue("TracksPath", defTrackPath)
            ' When Helper.MakeDir returns False for the stored path, the default is returned
            ' without being checked the same way.
            If Not Helper.MakeDir(val) Then
                val = defTrackPath
            End If
            Return val
        End Get
        Set(ByVal value As String)
            SetValue("TracksPath", value)
        End Set
    End Property

    Public Property PhotosPath() As String
        Get
            Dim val As Object = GetValue("PhotosPath", defPhotoPath)
            If Not Helper.MakeDir(val) Then
                val = defPhotoPath
            End If
            Return val
        End Get
        Set(ByVal value As String)
            SetValue("PhotosPath", value)
        End Set
    End Property

    Public Property FilenamePattern() As String
        Get
            Dim val As String = GetValue("Filename Pattern", defPattern)
            ' A stored pattern made only of whitespace is replaced by the default.
            If String.IsNullOrEmpty(val.Trim()) Then
                val = defPattern
            End If
            Return val
        End Get
        Set(ByVal value As String)
            SetValue("Filename Pattern", value)
        End Set
    End Property

    Public Property AskForPlaylist() As Boolean
        Get
            Return BooleanValue("Ask for choose Playlist", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("Ask for choose Playlist", value)
        End Set
    End Property

    Public Property AddToSourcePlaylist() As Boolean
        Get
            Return BooleanValue("Add to source Playlist", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("Add to source Playlist", value)
        End Set
    End Property

    Public Property AppPlaylist() As String
        Get
            Dim val As String = GetValue("Transferred Playlist", Application.ProductName)
            val = val.Trim()
            ' If Playlistname is empty and don't include datetime in playlist -> bug
            If String.IsNullOrEmpty(val) AndAlso Not IncludeTime Then
                val = Application.ProductName
            End If
            Return val
        End Get
        Set(ByVal value As String)
            SetValue("Transferred Playlist", value)
        End Set
    End Property

    Public Property IncludeTime() As Boolean
        Get
            Return BooleanValue("Include Datetime", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("Include Datetime", value)
        End Set
    End Property

    Public Property AvoidDuplicates() As Boolean
        Get
            Return BooleanValue("Avoid Duplicates", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("Avoid Duplicates", value)
        End Set
    End Property

    ''' <summary>
    ''' Stored under "Registration Code"; RegisterManager clears it when the server rejects the key.
    ''' </summary>
    Public Property RegisterKey() As String
        Get
            Return GetValue("Registration Code", "")
        End Get
        Set(ByVal value As String)
            SetValue("Registration Code", value)
        End Set
    End Property

    Public Property Registered() As Boolean
        Get
            Return BooleanValue("Registered", False)
        End Get
        Set(ByVal value As Boolean)
            SetValue("Registered", value)
        End Set
    End Property

    ''' <summary>
    ''' Kept under "RegisterOK"; only a server reply that matches the key's hash sets it True.
    ''' </summary>
    Public Property RegVerified() As Boolean
        Get
            Return BooleanValue("RegisterOK", False)
        End Get
        Set(ByVal value As Boolean)
            SetValue("RegisterOK", value)
        End Set
    End Property
End Class
