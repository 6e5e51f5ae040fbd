Imports PodPhone2PC

<Collection("Program")>
Public Class MenuTests
    ''' <summary>
    ''' UI.Answer handles the modal Preferences dialog that each menu click opens. Three rounds
    ''' follow: the first saves new values, the second refuses a folder that can't be made and keeps
    ''' the saved ones, and the third restores the defaults.
    ''' </summary>
    <Fact>
    Sub PreferencesSaveRefuseAFolderThatCantBeMadeAndRestoreDefaults()
        UI.Run(Sub()
                   Dim form As Form1 = MainForm()
                   ' Starting from the defaults makes the pattern shown in the first dialog
                   ' predictable.
                   Settings.settings.Defaults()
                   Dim shown As String = Nothing
                   ' This is a fresh name under the temp folder, so the folder does not exist yet;
                   ' OK still accepts it.
                   Dim tracks As String = Path.Combine(Path.GetTempPath(), "podphone-prefs-" & Guid.NewGuid().ToString("N"))
                   UI.Answer = Sub(dialog)
                                   With CType(dialog, Preferences)
                                       shown = .txtPattern.Text
                                       .fbtbTracks.TextBox1.Text = tracks
                                       .txtPattern.Text = "$g/$t"
                                       .OK.PerformClick()
                                   End With
                               End Sub
                   form.PreferencesToolStripMenuItem.PerformClick()
                   Assert.Equal("/$a/$b/$n $t", shown)
                   Assert.Equal(tracks, Settings.settings.TracksPath)
                   Assert.Equal("$g/$t", Settings.settings.FilenamePattern)

                   ' A folder under a file can't be made.
                   Dim file As String = Path.GetTempFileName()
                   UI.Answer = Sub(dialog)
                                   With CType(dialog, Preferences)
                                       .fbtbTracks.TextBox1.Text = Path.Combine(file, "songs")
                                       .txtPattern.Text = "$t"
                                       .OK.PerformClick()
                                       ' After the refusal, Cancel ends the dialog, and the values
                                       ' saved in the first round must remain.
                                       .Cancel_Button.PerformClick()
                                   End With
                               End Sub
                   form.PreferencesToolStripMenuItem.PerformClick()
                   Assert.Equal({"Choose a valid directory for transferred tracks"}, Messages)
                   Assert.Equal(tracks, Settings.settings.TracksPath)
                   Assert.Equal("$g/$t", Settings.settings.FilenamePattern)

                   UI.Answer = Sub(dialog)
                                   With CType(dialog, Preferences)
                                       .btnDefaults.PerformClick()
                                       .OK.PerformClick()
                                   End With
                               End Sub
                   form.PreferencesToolStripMenuItem.PerformClick()
                   Assert.Equal("/$a/$b/$n $t", Settings.settings.FilenamePattern)
                   ' The default tracks folder is Transferred Songs beside the iTunes library
                   ' file, which here is the stub's file under My Music.
                   Assert.Equal(Path.Combine(Path.GetDirectoryName(iTunesHelper.itunes.LibraryXMLPath), "Transferred Songs"), Settings.settings.TracksPath)
               End Sub)
    End Sub

    <Fact>
    Sub RegisterRefusesEveryCodeAndStaysUnregistered()
        UI.Run(Sub()
                   Dim form As Form1 = MainForm()
                   Dim code As String = ""
                   Dim typeCode As Action(Of Form) = Sub(dialog)
                                                         ' The register dialog is reached only through its
                                                         ' controls, so it must hold exactly one text box and
                                                         ' a button labelled OK.
                                                         dialog.Controls.OfType(Of TextBox)().Single().Text = code
                                                         dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                                     End Sub
                   UI.Answer = typeCode
                   form.RegisterToolStripMenuItem.PerformClick()
                   Assert.Empty(Messages)

                   code = "ABCDE-FGHIJ-KLMNO-PQ"
                   UI.Answer = typeCode
                   form.RegisterToolStripMenuItem.PerformClick()
                   Assert.Single(Messages)
                   Assert.StartsWith("The registration code is invalid.", Messages(0))
                   Assert.False(Settings.settings.Registered)
                   Assert.Equal("", Settings.settings.RegisterKey)
                   ' The check also refuses a short code and Nothing.
                   Assert.False(RegisterManager.checkRegKey("ABCDE", False))
                   Assert.False(RegisterManager.checkRegKey(Nothing, False))
               End Sub)
    End Sub

    <Fact>
    Sub AboutShowsVersionAndThePurchaseButton()
        UI.Run(Sub()
                   Dim form As Form1 = MainForm()
                   Dim version As String = Nothing
                   Dim unregistered As Boolean
                   ' Both values are read inside the answer, while the modal about box is still
                   ' open.
                   UI.Answer = Sub(dialog)
                                   With CType(dialog, AboutBox)
                                       version = .LabelVersion.Text
                                       unregistered = .btnUnregistered.Visible
                                       ' No browser here: the purchase page fails to open, quietly.
                                       .btnUnregistered.PerformClick()
                                       .OKButton.PerformClick()
                                   End With
                               End Sub
                   form.AboutToolStripMenuItem.PerformClick()
                   Assert.Equal("Version 1.0.0.0", version)
                   Assert.True(unregistered)
               End Sub)
    End Sub

    <Fact>
    Sub ExitClosesTheMainWindow()
        UI.Run(Sub()
                   Dim form As Form1 = MainForm()
                   Dim closing As Boolean = False
                   ' The handler records the close request and cancels it, so the form stays open
                   ' after Exit.
                   Dim keepOpen As FormClosingEventHandler = Sub(sender, e)
                                                                  closing = True
                                                                  e.Cancel = True
                                                              End Sub
                   AddHandler form.FormClosing, keepOpen
                   form.ExitToolStripMenuItem.PerformClick()
                   ' The handler is removed right away, so later closes of this form are not
                   ' cancelled.
                   RemoveHandler form.FormClosing, keepOpen
                   Assert.True(closing)
               End Sub)
    End Sub
End Class
