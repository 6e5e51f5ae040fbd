' Wraps one device photo and lazily builds its full image and thumbnail as bitmaps. The photo
' comes from the constructor, and tag must hold the IMobileDevice before Image or Thumbnail is
' read, because GetImage reads the device files through it. Each property caches a successful
' result in its field, while a Nothing result is retried on the next read. Decoding is serialized
' by a lock shared across all instances. DCIM photos are decoded from the whole file; others read
' a byte range and are either decoded as an encoded image or copied as raw pixels into a bitmap
' whose format is chosen from the correlation value.
Imports MobileDeviceManager
Imports System.IO
Imports System.Drawing.Imaging
Imports PixelFormat = System.Drawing.Imaging.PixelFormat

Public Class PodPhotoItem

    ''' <summary>
    ''' A fresh GUID for each instance, returned by ToString, so two items for the same photo still
    ''' have different strings.
    ''' </summary>
    Public uid As String = ""

    Public ReadOnly Property Name() As String
        Get
            Return photo.Name
        End Get
    End Property

    Private thumb As System.Drawing.Image = Nothing
    Private fullimage As Image = Nothing
    Public tag As Object = Nothing
    Public photo As IPodPhoto
    Public album As IPodPhotoAlbum
    ''' <summary>
    ''' Shared by every instance, so only one GetImage call runs at a time across the process.
    ''' </summary>
    Public Shared theLock As New Object

    Public ReadOnly Property Image() As Image
        Get

            ' If GetImage returns Nothing, the field stays empty and the next read tries again.
            If fullimage Is Nothing Then

                fullimage = GetImage(False)
            End If
            Return fullimage
        End Get
    End Property
    Public ReadOnly Property IsDCIM() As Boolean
        Get
            Return photo.IsDCIM
        End Get
    End Property

    ''' <summary>
    ''' The setter replaces the cached thumbnail, and the getter then returns that value without
    ''' reading the device.
    ''' </summary>
    Public Property Thumbnail() As Image
        Get
            If thumb Is Nothing Then
                thumb = GetImage(True)
            End If

            Return thumb

        End Get
        Set(ByVal value As Image)
            thumb = value
        End Set
    End Property
    ''' <summary>
    ''' Leaves photo Nothing, so GetImage returns Nothing for both properties.
    ''' </summary>
    Public Sub New()
        uid = Guid.NewGuid.ToString

    End Sub
    Public Sub New(ByVal iPhoto As IPodPhoto)
        photo = iPhoto
        uid = Guid.NewGuid.ToString
    End Sub

    Public Overrides Function ToString() As String
        Return uid

    End Function
    Private Function GetImage(ByVal isThumb As Boolean) As Image

        SyncLock theLock

            If Not photo Is Nothing Then
                ' Read through tag, which the caller must set to the device before any image is
                ' requested.
                Dim device As IMobileDevice = tag
                ' DCIM photos have no thumbnail here; the full image is decoded from the whole
                ' file at ImagePath, and any decode failure returns Nothing.
                If photo.IsDCIM Then
                    If isThumb Then
                        Return Nothing
                    Else
                        Dim dcim As System.Array = device.contentsOfFileAtPath(photo.ImagePath)
                        Try
                            Dim ms As New MemoryStream
                            ms.Write(dcim, 0, dcim.Length)
                            ms.Position = 0
                            Dim im As New Bitmap(ms)
                            Return im
                        Catch ex As Exception

                            Return Nothing
                        End Try
                    End If
                End If

                ' The correlation value selects both whether an encoded decode is tried and which
                ' pixel format the raw path uses.
                Dim cor As Integer = If(isThumb, photo.ThumbnailCorrelation, photo.FullCorrelation)

                Dim height, width, size, size2 As UInteger
                width = If(isThumb, photo.ThumbWidth, photo.Width)
                height = If(isThumb, photo.ThumbHeight, photo.Height)
                size = If(isThumb, photo.ThumbSize, photo.size)
                size2 = If(isThumb, photo.ThumbSize2, photo.Size2)

                Dim path = If(isThumb, photo.ThumbPath, photo.ImagePath)
                Dim offset = If(isThumb, photo.ThumbnailOffset, photo.ImageOffset)
                ' Reads size bytes starting at offset from the thumbnail or image file.
                Dim bytes As System.Array = device.readFileAtPath(path, offset, size)

                ' First tries to decode the bytes as an encoded image. If that fails and neither
                ' width nor height is zero, it falls through and treats the bytes as raw pixels.
                If (((width = 0 Or height = 0) Or size = size2) Or cor = 4006) Then
                    ' The encoded decode is tried only when a dimension is zero, size equals
                    ' size2, or the correlation is 4006; the Bitmap stream constructor throws on
                    ' unrecognized data, so the catch is where the raw fallback begins.
                    Dim encodedStream As New MemoryStream
                    encodedStream.Write(bytes, 0, bytes.Length)
                    encodedStream.Position = 0
                    Try
                        Dim fullsizebitmap As Image = New Bitmap(encodedStream)
                        If fullsizebitmap IsNot Nothing Then

                            Return fullsizebitmap
                        Else
                            If width = 0 Or height = 0 Then
                                Return Nothing
                            End If
                        End If
                    Catch ex As Exception
                        If width = 0 Or height = 0 Then
                            Return Nothing
                        End If
                    End Try
                End If


                Dim formatp As System.Drawing.Imaging.PixelFormat = PixelFormat.Undefined
                ' Raw rows include padding, so each dimension is widened by it; for example, width
                ' 100 with padding 4 gives 104.
                Dim w As UInteger = width + (If(isThumb, photo.ThumbHorzPadding, photo.HorizontalPadding))

                Dim h As UInteger = height + (If(isThumb, photo.ThumbVertPadding, photo.VerticalPadding))

                Const MaxH = 480
                Const maxw = 720
                Dim newh As UInteger = h
                Dim neww As UInteger = w

                ' Correlations not listed use 16-bit RGB565, the same as the first case.
                Select Case cor
                    Case 1009, 1015, 1035
                        formatp = PixelFormat.Format16bppRgb565

                    Case 1019, 1020
                        ' Adds the full image's horizontal padding again, even for thumbnails,
                        ' then rounds each dimension up to even and caps it at 720x480; for
                        ' example, w 203 with padding 0 gives 204.
                        neww = w + (photo.HorizontalPadding)
                        newh = h
                        neww = neww + (neww And 1)
                        newh = newh + (newh And 1)
                        neww = If(neww > maxw, maxw, neww)
                        newh = If(newh > MaxH, MaxH, newh)
                        formatp = PixelFormat.Undefined

                    Case 3004, 3011, 3039, 4032
                        formatp = PixelFormat.Format16bppRgb555

                    Case 4005
                        formatp = PixelFormat.Format24bppRgb

                    Case Else

                        formatp = PixelFormat.Format16bppRgb565


                End Select


                Dim rect As New Rectangle(0, 0, neww, newh)

                Dim rawBitmap As New Bitmap(neww, newh, formatp)

                Dim data As Imaging.BitmapData = rawBitmap.LockBits(rect, ImageLockMode.ReadWrite, formatp)
                ' Total locked buffer bytes, stride times height; for example, stride 208 and
                ' height 80 give 16640, so a longer read copies only that many bytes and a shorter
                ' one copies what was read.
                Dim rowSize As Integer = data.Stride * newh
                Dim rgbValues() As Byte
                rgbValues = bytes
                Dim copyLength As Integer = Math.Min(rowSize, rgbValues.Length)
                ' Bytes are copied unchanged, so the source rows must already match the bitmap's
                ' stride.
                System.Runtime.InteropServices.Marshal.Copy(rgbValues, 0, data.Scan0, copyLength)
                rawBitmap.UnlockBits(data)
                Return rawBitmap

            Else
                Return Nothing
            End If

        End SyncLock
    End Function

End Class
