' Lets the user pick an iTunes library playlist, or create a new one, and hands the choice back
' through the public playlist field. The list box holds MyITPlaylist wrappers so each entry
' displays its playlist name. fillListBox rebuilds the list from the library source's playlists on
' load and after each creation. The OK handler copies the selected wrapper's playlist into the
' field before closing with DialogResult OK.
Imports PodPhone2PC.iTunesHelper
Imports iTunesLib

Public Class ChoosePlaylistDialog
    ''' <summary>
    ''' Wraps a playlist so the list box shows its Name through ToString.
    ''' </summary>
    Private Class MyITPlaylist

        Public itplaylist As IITPlaylist

        Public Sub New(ByRef plist As IITPlaylist)
            itplaylist = plist
        End Sub

        Public Overrides Function ToString() As String
            Return itplaylist.Name
        End Function

    End Class

    Public playlist As IITPlaylist = Nothing

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim x As MyITPlaylist = ListBox1.SelectedItem
        playlist = x.itplaylist
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ChoosePlaylistDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fillListBox()

        ListBox1.SelectedIndex = 0
    End Sub

    Private Sub fillListBox()
        Dim pl As IITPlaylist

        ListBox1.Items.Clear()

        For Each pl In itunes.LibrarySource.Playlists
            ListBox1.Items.Add(New MyITPlaylist(pl))
        Next

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim plName As String = TextBox1.Text
        If plName.Trim.Length = 0 Then
            MsgBox("Playlist name can not be empty!")
            Exit Sub
        End If

        ' Duplicates are checked case-insensitively: with "Music" listed, typing "music" is
        ' rejected.
        For Each obj As MyITPlaylist In ListBox1.Items
            If obj.ToString.ToLower = plName.ToLower Then
                MsgBox("The playlist " + plName + " already exists!")
                Exit Sub
            End If
        Next

        itunes.CreatePlaylist(plName)

        fillListBox()

        ' After the rebuild, the new entry is reselected only on an exact, case-sensitive name
        ' match.
        For c = 0 To ListBox1.Items.Count - 1
            If ListBox1.Items(c).ToString = plName Then
                ListBox1.SelectedIndex = c
                Exit For
            End If
        Next

        TextBox1.Text = ""
    End Sub
End Class
