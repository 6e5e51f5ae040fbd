Imports PodPhone2PC

''' <summary>
''' Joins the "Program" collection, so these tests share the one UI thread and main window with the
''' other test classes and run one at a time.
''' </summary>
<Collection("Program")>
Public Class SummaryTests
    <Fact>
    Sub DeviceThatComesIsListedAndSummedUpAndOneThatLeavesIsDropped()
        UI.Run(Sub()
                   Dim form As Form1 = WithSampleDevice()
                   Assert.Equal("Sample iPhone", form.cbDevices.Text)
                   Assert.Equal("Sample iPhone", form.labelDeviceName.Text)
                   Assert.Equal("GB013TEST01", form.labelSerialNumber.Text)
                   Assert.Equal("iBoot-1072.61", form.labelFirmware.Text)
                   Assert.Equal("4.3.3", form.labelModelNumber.Text)
                   Assert.Equal("8c1f5b2e9d0a4f6b7c3e2d1a0b9c8d7e6f5a4b3c", form.labelPhoneNumber.Text)
                   Assert.Equal("14.00 GB", form.labelCapacity.Text)
                   ' The expected used space is the summed byte length of every file in the copied
                   ' device folder. Adding or changing a file under stubs/devices/SampleiPhone
                   ' moves this figure.
                   Dim used As Long = Directory.GetFiles(Path.Combine(Devices, "SampleiPhone"), "*", SearchOption.AllDirectories).Sum(Function(f) New FileInfo(f).Length)
                   Assert.Equal("Used " & CapacityString(used), form.devUsed.Text)
                   Assert.Equal(used, form.cpCapacity.Value)
                   ' The four counts are compared in order: tracks, videos, playlists, photos.
                   Assert.Equal({"5", "0", "2", "2"}, {form.labelTotalTracks.Text, form.labelTotalVideos.Text, form.labelTotalPlaylists.Text, form.labelTotalPhotos.Text})

                   ' The value labels' right-click Copy; an empty one has nothing to copy.
                   form.labelSerialNumber.OnCopy(New ToolStripMenuItem With {.Tag = form.labelSerialNumber}, EventArgs.Empty)
                   Assert.Equal("GB013TEST01", Clipboard.GetText())
                   form.labelPhoneNumber.Text = ""
                   form.labelPhoneNumber.OnCopy(New ToolStripMenuItem With {.Tag = form.labelPhoneNumber}, EventArgs.Empty)
                   ' The phone number label was blanked, yet the clipboard still holds the serial
                   ' number from the copy before. That shows the empty label's Copy put nothing
                   ' there.
                   Assert.Equal("GB013TEST01", Clipboard.GetText())

                   ' The capacity bar fills the value's share of its range; an empty range fills none.
                   Dim drawn = Function(min As Long, max As Long, value As Long)
                                   form.cpCapacity.MinValue = min
                                   form.cpCapacity.MaxValue = max
                                   form.cpCapacity.Value = value
                                   Dim bar As New Bitmap(form.cpCapacity.Width, form.cpCapacity.Height)
                                   form.cpCapacity.DrawToBitmap(bar, New Rectangle(Point.Empty, bar.Size))
                                   ' The lambda returns one ARGB value per pixel column along the
                                   ' bar's horizontal middle line, so two equal arrays mean two
                                   ' identical fills.
                                   Return Enumerable.Range(0, bar.Width).Select(Function(x) bar.GetPixel(x, bar.Height \ 2).ToArgb()).ToArray()
                               End Function
                   ' A value of 50 in 0–100 and a value of 100 in 50–150 are both half full, so
                   ' their rows must match. At 150 the second range is full and must differ.
                   Assert.Equal(drawn(0, 100, 50), drawn(50, 150, 100))
                   Assert.NotEqual(drawn(50, 150, 100), drawn(50, 150, 150))
                   ' Drawn last with the minimum back at 0, which the next device's summary leaves as it is.
                   Assert.Equal(drawn(100, 100, 100), drawn(0, 100, 0))

                   ' Deleting the copied folder acts as unplugging. The list, the current device
                   ' and the blank screen must all return to the no-device state.
                   Directory.Delete(Path.Combine(Devices, "SampleiPhone"), True)
                   WaitFor(Function() form.cbDevices.Items.Count = 0, "the device to leave")
                   Assert.Null(form.currentDevice)
                   Assert.True(form.Controls.OfType(Of BlankScreen)().Single().Visible)
               End Sub)
    End Sub
End Class
