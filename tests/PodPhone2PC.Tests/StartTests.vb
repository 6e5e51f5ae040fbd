Imports PodPhone2PC

<Collection("Program")>
Public Class StartTests
    <Fact>
    Sub MainWindowWithoutDeviceShowsBlankScreen()
        UI.Run(Sub()
                   Dim form As Form1 = MainForm()
                   For Each old As String In Directory.GetDirectories(Devices)
                       Directory.Delete(old, True)
                   Next
                   ' WaitFor pumps the message loop until the device list is empty, so the program
                   ' can notice the deleted folders on its own. It throws after 20 s if the list
                   ' never empties.
                   WaitFor(Function() form.cbDevices.Items.Count = 0, "no device")
                   Assert.Equal("PodPhone to PC", form.Text)
                   Dim blank As BlankScreen = form.Controls.OfType(Of BlankScreen)().Single()
                   Assert.True(blank.Visible)
                   ' Hit-testing the centre of the client area checks that the blank screen is the
                   ' control actually on top there, not just that it is marked visible.
                   Assert.Equal(blank, form.GetChildAtPoint(New Point(form.ClientSize.Width \ 2, form.ClientSize.Height \ 2)))
               End Sub)
    End Sub
End Class
