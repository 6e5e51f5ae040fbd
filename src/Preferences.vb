''' <summary>
''' A preferences dialog that copies the shared Settings.settings values into its controls on load
''' and writes them back only after OK, once both folder fields pass Helper.MakeDir. Cancel closes
''' with DialogResult.Cancel and leaves the settings untouched. Defaults resets the shared settings
''' object itself before reloading the controls, so that reset stands even if the dialog is then
''' cancelled. The default-playlist group is enabled only while neither playlist checkbox is ticked.
''' </summary>
Public Class Preferences


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        ' Each path is trimmed both here and when saved, so the stored path is the one that was
        ' checked; a failed check returns with nothing saved and the dialog still open.
        If Not Helper.MakeDir(fbtbTracks.TextBox1.Text.Trim) Then
            MsgBox("Choose a valid directory for transferred tracks")
            Exit Sub
        End If

        If Not Helper.MakeDir(fbtbPhotos.TextBox1.Text.Trim) Then
            MsgBox("Choose a valid directory for copied photos")
            Exit Sub
        End If

        With Settings.settings
            .TracksPath = fbtbTracks.TextBox1.Text.Trim
            .PhotosPath = fbtbPhotos.TextBox1.Text.Trim
            ' Unlike the paths and playlist name, the filename pattern is stored untrimmed.
            .FilenamePattern = txtPattern.Text
            .AskForPlaylist = chkChoose.Checked
            .AddToSourcePlaylist = chkSource.Checked
            .AvoidDuplicates = chkAvoidDuplicates.Checked
            .IncludeTime = chkTime.Checked
            .AppPlaylist = txtDefaultName.Text.Trim

        End With

        ' Setting DialogResult lets a ShowDialog caller tell that the settings were saved.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub LoadSettings()
        fbtbTracks.TextBox1.Text = Settings.settings.TracksPath
        fbtbPhotos.TextBox1.Text = Settings.settings.PhotosPath
        txtPattern.Text = Settings.settings.FilenamePattern
        chkChoose.Checked = Settings.settings.AskForPlaylist
        chkSource.Checked = Settings.settings.AddToSourcePlaylist
        chkAvoidDuplicates.Checked = Settings.settings.AvoidDuplicates
        chkTime.Checked = Settings.settings.IncludeTime
        txtDefaultName.Text = Settings.settings.AppPlaylist
    End Sub

    Private Sub Preferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadSettings()
        ' Called explicitly because LoadSettings raises CheckedChanged only for a box whose state
        ' actually changes.
        UpdateAppPlaylistControls()
    End Sub

    Private Sub btnDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaults.Click
        Settings.settings.Defaults()
        LoadSettings()
        UpdateAppPlaylistControls()
    End Sub

    Private Sub UpdateAppPlaylistControls()
        ' With chkChoose ticked and chkSource clear, the OrElse is True, so the group is disabled;
        ' only both clear enables it.
        If Not (chkChoose.Checked OrElse chkSource.Checked) Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If
    End Sub

    Private Sub chkSource_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSource.CheckedChanged
        UpdateAppPlaylistControls()
    End Sub

    Private Sub chkChoose_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkChoose.CheckedChanged
        UpdateAppPlaylistControls()
    End Sub
End Class
