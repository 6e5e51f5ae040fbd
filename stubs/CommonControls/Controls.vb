' Stand-in for the maker's control library CommonControls: the controls and helpers the program
' names, each as small as its callers need.
Imports System.Windows.Forms

''' <summary>
''' A tab control whose tabs are drawn flat, on myBackColor; the selected tab on white.
''' </summary>
Public Class FlatTabControl
    Inherits TabControl

    Public Property myBackColor As Color = SystemColors.Control

    Public Sub New()
        DrawMode = TabDrawMode.OwnerDrawFixed
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        Dim page As TabPage = TabPages(e.Index)
        Using back As New SolidBrush(If(e.Index = SelectedIndex, Color.White, myBackColor))
            e.Graphics.FillRectangle(back, e.Bounds)
        End Using
        Dim textLeft As Integer = e.Bounds.Left + 4
        If ImageList IsNot Nothing AndAlso page.ImageIndex >= 0 AndAlso page.ImageIndex < ImageList.Images.Count Then
            Dim image As Image = ImageList.Images(page.ImageIndex)
            e.Graphics.DrawImage(image, textLeft, e.Bounds.Top + (e.Bounds.Height - image.Height) \ 2)
            textLeft += image.Width + 4
        End If
        Dim textBounds As New Rectangle(textLeft, e.Bounds.Top, e.Bounds.Right - textLeft, e.Bounds.Height)
        TextRenderer.DrawText(e.Graphics, page.Text, Font, textBounds, Color.Black, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
    End Sub
End Class

''' <summary>
''' A split container that hands the focus back to its first panel after the splitter is dragged,
''' so the splitter keeps no focus.
''' </summary>
Public Class SplitContainerFix
    Inherits SplitContainer

    Private Sub SplitContainerFix_SplitterMoved(ByVal sender As Object, ByVal e As SplitterEventArgs) Handles Me.SplitterMoved
        Panel1.SelectNextControl(Nothing, True, True, True, False)
    End Sub
End Class

Public Class HardwareInfo
    ''' <summary>
    ''' An ID of this machine: a hash of its name, processors and system.
    ''' </summary>
    Public Shared Function Value() As String
        Dim machine As String = Environment.MachineName & Environment.ProcessorCount & Environment.OSVersion.ToString()
        Using md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
            Return BitConverter.ToString(md5.ComputeHash(Text.Encoding.UTF8.GetBytes(machine)), 0, 8).Replace("-", "")
        End Using
    End Function
End Class

''' <summary>
''' A server's answer: &lt;response&gt;&lt;result&gt;true|false&lt;/result&gt;&lt;message/&gt;&lt;code/&gt;&lt;/response&gt;.
''' </summary>
Public Class XMLMessage
    Public result As Boolean
    Public message As String
    Public code As String

    Public Sub Parse(ByVal xml As String)
        Dim answer As XElement = XElement.Parse(xml)
        result = answer.<result>.Value = "true"
        message = answer.<message>.Value
        code = answer.<code>.Value
    End Sub
End Class

Namespace Windows.Forms
    ''' <summary>
    ''' A list of thumbnails. Each item is keyed by its object's ToString and keeps the object in Tag.
    ''' </summary>
    Public Class ImageListView
        Inherits System.Windows.Forms.ListView

        Private ReadOnly thumbnails As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit}

        ''' <summary>Space kept free around each image inside its thumbnail.</summary>
        Public Property IconPadding As Size

        Public Sub New()
            View = System.Windows.Forms.View.LargeIcon
            LargeImageList = thumbnails
            HideSelection = False
        End Sub

        Public Property ThumbnailSize As Size
            Get
                Return thumbnails.ImageSize
            End Get
            Set(ByVal value As Size)
                thumbnails.ImageSize = value
            End Set
        End Property

        Public Function AddItem(ByVal item As Object, ByVal text As String, ByVal image As Image) As ListViewItem
            Dim key As String = item.ToString()
            thumbnails.Images.Add(key, Thumbnail(image))
            Dim listItem As ListViewItem = Items.Add(key, text, key)
            listItem.Tag = item
            Return listItem
        End Function

        Public Sub ClearItems()
            Items.Clear()
            thumbnails.Images.Clear()
        End Sub

        ''' <summary>
        ''' The image scaled to fit inside the padding, centred on a thumbnail-sized bitmap.
        ''' </summary>
        Private Function Thumbnail(ByVal image As Image) As Image
            Dim thumb As New Bitmap(ThumbnailSize.Width, ThumbnailSize.Height)
            If image Is Nothing Then Return thumb
            Dim room As New Size(ThumbnailSize.Width - 2 * IconPadding.Width, ThumbnailSize.Height - 2 * IconPadding.Height)
            Dim scale As Double = Math.Min(room.Width / image.Width, room.Height / image.Height)
            Dim w As Integer = CInt(image.Width * scale), h As Integer = CInt(image.Height * scale)
            Using g As Graphics = Graphics.FromImage(thumb)
                g.DrawImage(image, (ThumbnailSize.Width - w) \ 2, (ThumbnailSize.Height - h) \ 2, w, h)
            End Using
            Return thumb
        End Function
    End Class
End Namespace
