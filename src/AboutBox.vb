''' <summary>
''' Fills the About dialog from the assembly's metadata when the form loads. It shows a purchase
''' button unless the settings report a registration whose key also passes
''' RegisterManager.checkRegKey, and clicking that button hands off to RegisterManager.Buy.
''' </summary>
Public NotInheritable Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        ' An empty assembly title falls back to the assembly name without its extension, so the
        ' caption always reads "About" followed by some name.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
        ' And does not short-circuit, so checkRegKey runs even when Registered is False; both must
        ' be True to hide the button.
        If Settings.settings.Registered And RegisterManager.checkRegKey(Settings.settings.RegisterKey, True) Then
            btnUnregistered.Visible = False
        Else
            btnUnregistered.Visible = True
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnUnregistered_Click(sender As Object, e As EventArgs) Handles btnUnregistered.Click
        RegisterManager.Buy()
    End Sub
End Class
