Imports MobileDeviceManager

''' <summary>
''' Copies photo items to disk on a background thread, writing each album into its own subfolder
''' under an output folder and reporting progress through events. TransferPhotos sets the target
''' folder, raises a starting job and task progress pair, then starts TransferProc, which walks the
''' array, builds each path with FilepathForPodPhoto and saves the image. Path building uses
''' IsWithinFolder to confirm that the album folder and the final file resolve under the output
''' folder; otherwise the path is empty and the photo is skipped. Events from TransferProc are
''' raised on the worker thread, and EvtTransferDone carries the output folder.
''' </summary>
Public Class PhotoTransfer

    ''' <summary>
    ''' Starts as the configured photos path; a non-empty outPath given to TransferPhotos replaces
    ''' it and stays in effect for later transfers on this instance.
    ''' </summary>
    Private outputDir As String
    ''' <summary>
    ''' Counts photos whose save threw; this class only increments it, so it accumulates across
    ''' transfers.
    ''' </summary>
    Public numOfFailed As Integer = 0
    Private devLoader As MediaLoader

    Public Event EvtJobProgress(ByVal sender As Object, ByVal e As ActivityEventArgs)
    Public Event EvtTaskProgress(ByVal sender As Object, ByVal e As ActivityEventArgs)
    Public Event EvtTransferDone(ByVal result As Object)

    Public Sub New(ByRef loader As MediaLoader)
        outputDir = Settings.settings.PhotosPath
        devLoader = loader
    End Sub

    ''' <summary>
    ''' Builds "&lt;output&gt;\&lt;album&gt;\&lt;name&gt;.jpg", using "Photo" when the name is
    ''' empty. It returns "" on any exception or failed containment check, and the caller treats ""
    ''' as skip. The extension is .jpg whatever the source image format.
    ''' </summary>
    Private Function FilepathForPodPhoto(ByRef photo As PodPhotoItem) As String
        Dim filepath As String = ""
        Try
            Dim defExt As String = ".jpg"
            Dim filename As String = photo.Name
            If String.IsNullOrEmpty(filename) Then
                filename = "Photo"
            End If
            ' Each Album in a folder
            Dim outDir As String = Helper.CombinePath(outputDir, photo.album.Name)
            ' allowSame is True here, so an album name that resolves to the output folder itself
            ' is accepted and its photos land directly there.
            If Not IsWithinFolder(outputDir, outDir, True) Then Return ""
            Dim path As String = Helper.CombinePath(outDir, filename & defExt)
            If Not IsWithinFolder(outDir, path, False) Then Return ""
            ' The folder is created only after both checks pass, so nothing is created outside the
            ' output folder.
            System.IO.Directory.CreateDirectory(outDir)
            filepath = Helper.incrementFilename(path)
            ' The name from incrementFilename may differ from path, so it is checked again before
            ' use.
            If Not IsWithinFolder(outDir, filepath, False) Then Return ""
        Catch ex As Exception : Return "" : End Try
        Return filepath
    End Function

    ''' <summary>
    ''' Both paths are fully resolved and stripped of trailing separators, then compared ignoring
    ''' case. Equal paths return allowSame; otherwise the target must start with root plus a
    ''' separator, so "C:\Photos2" is not inside "C:\Photos". An empty baseDir means the current
    ''' directory.
    ''' </summary>
    Private Shared Function IsWithinFolder(ByVal baseDir As String, ByVal target As String, ByVal allowSame As Boolean) As Boolean
        Dim sep As String = System.IO.Path.DirectorySeparatorChar.ToString()
        Dim root As String = System.IO.Path.GetFullPath(If(String.IsNullOrEmpty(baseDir), ".", baseDir)).TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar)
        Dim full As String = System.IO.Path.GetFullPath(target).TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar)
        If String.Equals(full, root, StringComparison.OrdinalIgnoreCase) Then Return allowSame
        Return full.StartsWith(root & sep, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function ConfirmPath() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns as soon as the worker starts; callers learn of completion only through
    ''' EvtTransferDone.
    ''' </summary>
    Public Sub TransferPhotos(ByVal photos As PodPhotoItem(), ByVal outPath As String)
        If (Not String.IsNullOrEmpty(outPath)) Then
            outputDir = outPath
        End If
        Dim aargs As ActivityEventArgs = NewActivityEventArgs("Transferring photos...", 0, 0, True, False)
        RaiseEvent EvtJobProgress(Me, aargs)
        aargs = NewActivityEventArgs("", 0, 0, False, True)
        RaiseEvent EvtTaskProgress(Me, aargs)
        Dim transferThread As Threading.Thread = New Threading.Thread(AddressOf TransferProc)
        transferThread.Start(photos)
    End Sub

    ''' <summary>
    ''' Stops early when checkTrial returns False but still raises EvtTransferDone. Nothing entries
    ''' are skipped before the counter advances: with three photos and the second Nothing, progress
    ''' reads "1 of 3" then "2 of 3".
    ''' </summary>
    Private Sub TransferProc(ByVal photos As PodPhotoItem())
        Dim totalPhotos As Integer = photos.Length
        Dim transferred As Integer = 0
        Dim activityArg As New ActivityEventArgs
        For Each aPhoto As PodPhotoItem In photos
            If Not (checkTrial()) Then
                Exit For
            End If
            If aPhoto Is Nothing Then Continue For
            totalTransferred += 1
            activityArg = NewActivityEventArgs(String.Format("Transferring photos {0} of {1}...", transferred + 1, totalPhotos), totalPhotos, transferred, True, False)
            RaiseEvent EvtJobProgress(Me, activityArg)
            transferred += 1
            activityArg = NewActivityEventArgs(String.Format("Copying {0} in {1}", aPhoto.Name, aPhoto.album.Name), 0, 0, False, True)
            RaiseEvent EvtTaskProgress(Me, activityArg)
            Dim filepath As String = FilepathForPodPhoto(aPhoto)
            ' An empty path or a Nothing image skips the photo without counting it in numOfFailed.
            If Not String.IsNullOrEmpty(filepath) Then
                Try
                    Dim img As Image = aPhoto.Image
                    If (img IsNot Nothing) Then
                        img.Save(filepath)
                    End If
                Catch ex As Exception
                    Helper.EventLogger.Log(String.Format("Failed to copy photo: {0}", aPhoto.Name))
                    numOfFailed += 1
                End Try
            End If
        Next
        RaiseEvent EvtTransferDone(outputDir)
    End Sub

End Class
