Imports PodPhone2PC

''' <summary>
''' The program's main window, as My.Application makes it, on copies of the sample device in
''' stubs/devices under a devices folder of the tests' own.
''' </summary>
Module Sample
    Public ReadOnly Devices As String = Path.Combine(Path.GetTempPath(), "podphone-devices-" & Process.GetCurrentProcess().Id)

    Function Repo(ByVal ParamArray parts As String()) As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(dir, "stubs", "devices"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Return Path.Combine({dir}.Concat(parts).ToArray())
    End Function

    Function MainForm() As Form1
        Environment.SetEnvironmentVariable("PODPHONE_DEVICES", Devices)
        Directory.CreateDirectory(Devices)
        Dim form As Form1 = PodPhone2PC.My.MyProject.Forms.Form1
        If Not form.Visible Then form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Plugs in a fresh copy of the sample device (the only one) and waits until it is shown.
    ''' </summary>
    Function WithSampleDevice(Optional ByVal name As String = "SampleiPhone") As Form1
        Dim form As Form1 = MainForm()
        For Each old As String In Directory.GetDirectories(Devices)
            Directory.Delete(old, True)
        Next
        WaitFor(Function() form.currentDevice Is Nothing, "the old device to leave")
        CopyFolder(Repo("stubs", "devices", "SampleiPhone"), Path.Combine(Devices, name))
        WaitFor(Function() form.currentDevice IsNot Nothing, "the device to come")
        Return form
    End Function

    Sub CopyFolder(ByVal source As String, ByVal target As String)
        For Each file As String In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
            Dim copy As String = target & file.Substring(source.Length)
            Directory.CreateDirectory(Path.GetDirectoryName(copy))
            IO.File.Copy(file, copy)
        Next
    End Sub
End Module
