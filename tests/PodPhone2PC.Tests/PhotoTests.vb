Imports MobileDeviceManager
Imports PodPhone2PC

<Collection("Program")>
Public Class PhotoTests
    ''' <summary>
    ''' Selects the photo tab and the album whose node text is exactly name, failing unless exactly
    ''' one node matches. It returns the root folder that photos are copied into, and each album
    ''' gets its own subfolder there.
    ''' </summary>
    Private Shared Function ShowAlbum(ByVal form As Form1, ByVal name As String) As String
        form.TabControl1.SelectedTab = form.tabPhoto
        form.tvAlbums.SelectedNode = form.tvAlbums.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = name)
        Return Settings.settings.PhotosPath
    End Function

    <Fact>
    Sub SelectedPhotosAreCopiedIntoTheirAlbumsFolder()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   TransferSettings()
                   Assert.Equal({"Camera Roll", "Holiday"}, form.tvAlbums.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                   Dim photos As String = ShowAlbum(form, "Holiday")
                   Assert.Equal({"Beach"}, form.ilvPhotos.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))

                   ' Button1 copies the selected photos; with none selected it only shows a
                   ' message.
                   form.Button1.PerformClick()
                   Assert.Equal({"No selection for transfer."}, Messages)
                   Messages.Clear()
                   form.btnPhotoSelectAll.PerformClick()
                   Assert.Equal(1, form.ilvPhotos.SelectedItems.Count)
                   form.Button1.PerformClick()
                   ' Copying finishes in the background, so the test waits for the closing message
                   ' before looking at files.
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   Assert.Equal("Photos copied to " & photos & ", 0 failed.", Messages(0))
                   Messages.Clear()
                   ' A second copy of the same photo keeps Beach.jpg and saves the new one as
                   ' Beach (1).jpg.
                   form.Button1.PerformClick()
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   Using beach As New Bitmap(Path.Combine(photos, "Holiday", "Beach (1).jpg"))
                       ' The saved size is that of the full image, not of the 48 by 32 thumbnail.
                       Assert.Equal(New Size(96, 64), beach.Size)
                       Assert.Equal(Color.FromArgb(135, 206, 250), Color.FromArgb(beach.GetPixel(10, 5).ToArgb()))
                       Assert.Equal(Color.FromArgb(240, 220, 130), Color.FromArgb(beach.GetPixel(10, 60).ToArgb()))
                   End Using
                   Assert.True(IO.File.Exists(Path.Combine(photos, "Holiday", "Beach.jpg")))

                   ' A photo that can't be saved is counted and logged as failed.
                   Directory.CreateDirectory(Path.Combine(photos, "Holiday", "Beach (2).jpg"))
                   Messages.Clear()
                   ' A folder already holds the name the next copy would take, so saving fails.
                   ' The failure is counted in the message, and the last line of the log names the
                   ' photo.
                   form.Button1.PerformClick()
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   Assert.Equal("Photos copied to " & photos & ", 1 failed.", Messages(0))
                   Assert.EndsWith("Failed to copy photo: Beach" & Environment.NewLine, IO.File.ReadAllText(Helper.EventLogger.LogPath))

                   form.btnPhotoSelectInverse.PerformClick()
                   ' Inverting a selection that holds the album's only photo leaves nothing
                   ' selected.
                   Assert.Equal(0, form.ilvPhotos.SelectedItems.Count)
               End Sub)
    End Sub

    <Fact>
    Sub CopyAllTakesEveryAlbum()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   TransferSettings()
                   Dim photos As String = ShowAlbum(form, "Camera Roll")
                   form.btnPhotoTransferAll.PerformClick()
                   WaitFor(Function() Messages.Count = 1, "the closing message")
                   Using camera As Image = Image.FromFile(Path.Combine(photos, "Camera Roll", "IMG_0001.jpg"))
                       Assert.Equal(New Size(120, 90), camera.Size)
                   End Using
                   Assert.True(IO.File.Exists(Path.Combine(photos, "Holiday", "Beach.jpg")))
               End Sub)
    End Sub

    <Fact>
    Sub PodPhotoItemDecodesRawPixelsAndEncodedFiles()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   ShowAlbum(form, "Holiday")
                   Dim beach As PodPhotoItem = form.ilvPhotos.Items(0).Tag
                   Assert.Equal(New Size(48, 32), beach.Thumbnail.Size)
                   Assert.Equal(Color.FromArgb(40, 120, 220), Color.FromArgb(CType(beach.Thumbnail, Bitmap).GetPixel(5, 15).ToArgb()))
                   Assert.Equal(New Size(96, 64), beach.Image.Size)

                   ShowAlbum(form, "Camera Roll")
                   Dim camera As PodPhotoItem = form.ilvPhotos.Items(0).Tag
                   Assert.True(camera.IsDCIM)
                   Assert.Null(camera.Thumbnail)
                   Assert.Equal(New Size(120, 90), camera.Image.Size)
                   Assert.Equal("Camera Roll", camera.album.Name)
                   ' An item built from Nothing gives Nothing for its image rather than throwing.
                   Assert.Null(New PodPhotoItem(Nothing).Image)
               End Sub)
    End Sub
End Class
