Imports PodPhone2PC

''' <summary>
''' The program's main window, as My.Application makes it, on copies of the sample device in
''' stubs/devices under a devices folder of the tests' own.
''' </summary>
Module Sample
    Public ReadOnly Devices As String = Path.Combine(Path.GetTempPath(), "podphone-devices-" & Process.GetCurrentProcess().Id)

    Function Repo(ByVal ParamArray parts As String()) As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(dir, "stubs", "devices"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Return Path.Combine({dir}.Concat(parts).ToArray())
    End Function

    Function MainForm() As Form1
        Environment.SetEnvironmentVariable("PODPHONE_DEVICES", Devices)
        Directory.CreateDirectory(Devices)
        Dim form As Form1 = PodPhone2PC.My.MyProject.Forms.Form1
        If Not form.Visible Then form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Plugs in a fresh copy of the sample device (the only one) and waits until it is shown.
    ''' </summary>
    Function WithSampleDevice(Optional ByVal name As String = "SampleiPhone") As Form1
        Dim form As Form1 = MainForm()
        For Each old As String In Directory.GetDirectories(Devices)
            Directory.Delete(old, True)
        Next
        WaitFor(Function() form.currentDevice Is Nothing, "the old device to leave")
        CopyFolder(Repo("stubs", "devices", "SampleiPhone"), Path.Combine(Devices, name))
        WaitFor(Function() form.currentDevice IsNot Nothing, "the device to come")
        Return form
    End Function

    Sub CopyFolder(ByVal source As String, ByVal target As String)
        For Each file As String In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
            Dim copy As String = target & file.Substring(source.Length)
            Directory.CreateDirectory(Path.GetDirectoryName(copy))
            IO.File.Copy(file, copy)
        Next
    End Sub
End Module

''' <summary>
''' Choosing in the program's lists as the user does.
''' </summary>
Module Choose
    Sub Playlist(ByVal form As Form1, ByVal name As String)
        form.TabControl1.SelectedTab = form.tabMedia
        form.tvPlaylists.SelectedNode = form.tvPlaylists.Nodes.Cast(Of TreeNode)().SelectMany(Function(root) root.Nodes.Cast(Of TreeNode)()).First(Function(n) n.Text = name)
    End Sub

    Function Titles(ByVal form As Form1) As String()
        Return Enumerable.Range(0, form.lvTracks.VirtualListSize).Select(Function(i) form.lvTracks.Items(i).SubItems(1).Text).ToArray()
    End Function

    Sub Rows(ByVal form As Form1, ByVal ParamArray indices As Integer())
        form.lvTracks.SelectedIndices.Clear()
        For Each i As Integer In indices
            form.lvTracks.SelectedIndices.Add(i)
        Next
    End Sub

    ''' <summary>
    ''' Settings for a transfer into a folder of the test's own; returns the folder.
    ''' </summary>
    Function TransferSettings(Optional ByVal askForPlaylist As Boolean = False, Optional ByVal sourcePlaylist As Boolean = False, Optional ByVal includeTime As Boolean = False) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "podphone-out-" & Guid.NewGuid().ToString("N"))
        With Settings.settings
            .Defaults()
            .TracksPath = folder
            .PhotosPath = Path.Combine(folder, "Photos")
            .AskForPlaylist = askForPlaylist
            .AddToSourcePlaylist = sourcePlaylist
            .IncludeTime = includeTime
        End With
        Return folder
    End Function
End Module
