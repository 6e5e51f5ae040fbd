' Stand-in for the device library MobileDeviceManager, which talks to an iPod or iPhone over USB.
' Here a device is a folder: the device's own files, plus device.xml with its info, tracks,
' playlists and photo albums. Device folders sit under the folder named by the environment
' variable PODPHONE_DEVICES.

''' <summary>
''' Reads files from a device's file system. Paths are device paths such as "/DCIM/a.jpg".
''' </summary>
Public Interface IMobileDevice
    Function readFileAtPath(ByVal path As String, ByVal offset As Long, ByVal length As Long) As Byte()
    Function contentsOfFileAtPath(ByVal path As String) As Byte()
    Function downloadFile(ByVal path As String, ByVal localPath As String) As Boolean
End Interface

Public Class ReadWriteEventArgs
    Inherits EventArgs
    Public Total As Long
    Public Current As Long
End Class

Public Class CMobileDevice
    Implements IMobileDevice

    Public ReadOnly Folder As String
    Friend ReadOnly Info As XElement

    ''' <summary>
    ''' Raised while downloadFile copies, after each block.
    ''' </summary>
    Public Event ReadWriteProgress As EventHandler(Of ReadWriteEventArgs)

    Public Sub New(ByVal deviceFolder As String)
        Folder = deviceFolder
        Info = XElement.Load(Path.Combine(deviceFolder, "device.xml"))
    End Sub

    Public ReadOnly Property DeviceName() As String
        Get
            Return Info.@name
        End Get
    End Property

    Public ReadOnly Property SerialNumber() As String
        Get
            Return Info.@serial
        End Get
    End Property

    Public ReadOnly Property FirmwareVersion() As String
        Get
            Return Info.@firmware
        End Get
    End Property

    Public ReadOnly Property ProductVersion() As String
        Get
            Return Info.@iosVersion
        End Get
    End Property

    Public ReadOnly Property UniqueDeviceID() As String
        Get
            Return Info.@uuid
        End Get
    End Property

    Public ReadOnly Property TotalCapacity() As Long
        Get
            Return CLng(Info.@capacity)
        End Get
    End Property

    ''' <summary>
    ''' The bytes of every file the device folder holds.
    ''' </summary>
    Public ReadOnly Property UsedCapacity() As Long
        Get
            Return Directory.GetFiles(Folder, "*", SearchOption.AllDirectories).Sum(Function(f) New FileInfo(f).Length)
        End Get
    End Property

    Friend Function LocalPath(ByVal devicePath As String) As String
        Return Path.Combine(Folder, devicePath.TrimStart("/"c).Replace("/"c, Path.DirectorySeparatorChar))
    End Function

    Public Function readFileAtPath(ByVal path As String, ByVal offset As Long, ByVal length As Long) As Byte() Implements IMobileDevice.readFileAtPath
        Using fs As FileStream = File.OpenRead(LocalPath(path))
            fs.Seek(offset, SeekOrigin.Begin)
            Dim buffer(CInt(Math.Max(0, Math.Min(length, fs.Length - offset))) - 1) As Byte
            Dim read As Integer = 0
            While read < buffer.Length
                read += fs.Read(buffer, read, buffer.Length - read)
            End While
            Return buffer
        End Using
    End Function

    Public Function contentsOfFileAtPath(ByVal path As String) As Byte() Implements IMobileDevice.contentsOfFileAtPath
        Return File.ReadAllBytes(LocalPath(path))
    End Function

    ''' <summary>
    ''' Copies a device file to localPath; False when it can't be read or written.
    ''' </summary>
    Public Function downloadFile(ByVal path As String, ByVal localPath As String) As Boolean Implements IMobileDevice.downloadFile
        Try
            Using src As FileStream = File.OpenRead(Me.LocalPath(path)), dst As FileStream = File.Create(localPath)
                Dim buffer(65535) As Byte
                Dim progress As New ReadWriteEventArgs With {.Total = src.Length}
                Dim n As Integer = src.Read(buffer, 0, buffer.Length)
                While n > 0
                    dst.Write(buffer, 0, n)
                    progress.Current += n
                    RaiseEvent ReadWriteProgress(Me, progress)
                    n = src.Read(buffer, 0, buffer.Length)
                End While
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Overrides Function ToString() As String
        Return DeviceName
    End Function
End Class

''' <summary>
''' Reports device folders that appear under PODPHONE_DEVICES, and those that leave it.
''' </summary>
Public Class DeviceWatcher
    Public Event DeviceConnected(ByVal device As CMobileDevice)
    Public Event DeviceDisconnected(ByVal device As CMobileDevice)

    Private known As New Dictionary(Of String, CMobileDevice)
    Private WithEvents timer As New Timers.Timer(1000)

    ''' <summary>
    ''' Scans now, then every second; events come through syncObject (the form) when given.
    ''' </summary>
    Public Sub Start(Optional ByVal syncObject As ComponentModel.ISynchronizeInvoke = Nothing)
        Scan()
        timer.SynchronizingObject = syncObject
        timer.Start()
    End Sub

    Public Sub Scan()
        Dim root As String = Environment.GetEnvironmentVariable("PODPHONE_DEVICES")
        Dim found As New List(Of String)
        If Not String.IsNullOrEmpty(root) AndAlso Directory.Exists(root) Then
            found = Directory.GetDirectories(root).Where(Function(d) File.Exists(Path.Combine(d, "device.xml"))).ToList()
        End If
        For Each gone As String In known.Keys.Except(found).ToList()
            Dim device As CMobileDevice = known(gone)
            known.Remove(gone)
            RaiseEvent DeviceDisconnected(device)
        Next
        For Each folder As String In found.Except(known.Keys).ToList()
            Dim device As CMobileDevice
            Try
                device = New CMobileDevice(folder)
            Catch ex As Exception
                ' device.xml still being written, or not valid: tried again on the next scan
                Continue For
            End Try
            known.Add(folder, device)
            RaiseEvent DeviceConnected(device)
        Next
    End Sub

    Private Sub timer_Elapsed(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs) Handles timer.Elapsed
        Scan()
    End Sub
End Class
