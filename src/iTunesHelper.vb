''' <summary>
''' The iTunes application the program adds tracks and playlists to.
''' </summary>
Module iTunesHelper

    Public itunes As iTunesLib.iTunesApp = New iTunesLib.iTunesApp()

    ''' <summary>
    ''' Creating the application object starts iTunes; it is made again if it was let go.
    ''' </summary>
    Sub MakesureITunesRunning()
        If itunes Is Nothing Then itunes = New iTunesLib.iTunesApp()
    End Sub

End Module
