''' <summary>
''' Shown while the program starts; My.Application closes it when Form1 is up.
''' </summary>
Public NotInheritable Class SplashScreen
    Inherits Form

    ''' <summary>
    ''' Borderless, centred and kept off the taskbar, with the product name and version taken from
    ''' the assembly information. The Bottom label is docked first, and the Fill label takes the
    ''' space that remains.
    ''' </summary>
    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
        BackColor = Color.SteelBlue
        BackgroundImage = My.Resources.bluebg
        Size = New Size(420, 200)
        Controls.Add(New Label With {.Text = My.Application.Info.ProductName, .ForeColor = Color.White, .BackColor = Color.Transparent, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font("Microsoft Sans Serif", 20.0!, FontStyle.Bold)})
        Controls.Add(New Label With {.Text = "Version " & My.Application.Info.Version.ToString(), .ForeColor = Color.White, .BackColor = Color.Transparent, .Dock = DockStyle.Bottom, .Height = 40, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub
End Class
