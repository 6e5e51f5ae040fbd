Imports PodPhone2PC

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
                   Dim used As Long = Directory.GetFiles(Path.Combine(Devices, "SampleiPhone"), "*", SearchOption.AllDirectories).Sum(Function(f) New FileInfo(f).Length)
                   Assert.Equal("Used " & CapacityString(used), form.devUsed.Text)
                   Assert.Equal(used, form.cpCapacity.Value)
                   Assert.Equal({"5", "0", "2", "2"}, {form.labelTotalTracks.Text, form.labelTotalVideos.Text, form.labelTotalPlaylists.Text, form.labelTotalPhotos.Text})

                   ' The value labels' right-click Copy.
                   form.labelSerialNumber.OnCopy(New ToolStripMenuItem With {.Tag = form.labelSerialNumber}, EventArgs.Empty)
                   Assert.Equal("GB013TEST01", Clipboard.GetText())

                   Directory.Delete(Path.Combine(Devices, "SampleiPhone"), True)
                   WaitFor(Function() form.cbDevices.Items.Count = 0, "the device to leave")
                   Assert.Null(form.currentDevice)
                   Assert.True(form.Controls.OfType(Of BlankScreen)().Single().Visible)
               End Sub)
    End Sub
End Class
