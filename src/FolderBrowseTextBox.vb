''' <summary>
''' A folder path the user types, or picks with the browse button.
''' </summary>
Public Class FolderBrowseTextBox
    Inherits UserControl

    Public WithEvents TextBox1 As New TextBox With {.Dock = DockStyle.Fill}
    Private WithEvents btnBrowse As New Button With {.Dock = DockStyle.Right, .Width = 30, .Text = "..."}

    Public Sub New()
        Controls.Add(TextBox1)
        Controls.Add(btnBrowse)
        Height = TextBox1.Height
    End Sub

    ''' <summary>False leaves only the browse button to change the path.</summary>
    Public Property Editable() As Boolean
        Get
            Return Not TextBox1.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            TextBox1.ReadOnly = Not value
        End Set
    End Property

    Public Property SelectedPath() As String
        Get
            Return TextBox1.Text
        End Get
        Set(ByVal value As String)
            TextBox1.Text = value
        End Set
    End Property

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click
        Using dlg As New FolderBrowserDialog With {.SelectedPath = TextBox1.Text}
            If dlg.ShowDialog(Me) = DialogResult.OK Then TextBox1.Text = dlg.SelectedPath
        End Using
    End Sub
End Class
