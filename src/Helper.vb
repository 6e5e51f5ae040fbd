Imports System.IO

''' <summary>
''' Paths, formats, the transfer log and the trial rule, shared by the transfer classes and the
''' lists.
''' </summary>
Module Helper

    ''' <summary>Items an unregistered copy transfers in one run.</summary>
    Public Const TrialLimit As Integer = 10

    ''' <summary>Items the current run has transferred, tracks and photos alike.</summary>
    Public totalTransferred As Integer = 0

    ''' <summary>
    ''' Joins a folder and a relative path whose parts may be separated by "\" or "/".
    ''' </summary>
    Function CombinePath(ByVal dir As String, ByVal relative As String) As String
        relative = relative.Replace("\"c, Path.DirectorySeparatorChar).Replace("/"c, Path.DirectorySeparatorChar)
        Return Path.Combine(dir, relative.TrimStart(Path.DirectorySeparatorChar))
    End Function

    ''' <summary>
    ''' Makes the folder if it isn't there; False when it can't be made.
    ''' </summary>
    Function MakeDir(ByVal dir As String) As Boolean
        If String.IsNullOrEmpty(dir) Then Return False
        Try
            Directory.CreateDirectory(dir)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Drops the white space and the NUL characters device strings may carry at either end.
    ''' </summary>
    Function TrimWhiteSpace(ByVal str As String) As String
        Return str.Trim().Trim(ChrW(0)).Trim()
    End Function

    ''' <summary>
    ''' The path itself when no file is there, else the first free "name (N).ext" beside it.
    ''' </summary>
    Function incrementFilename(ByVal filepath As String) As String
        Dim candidate As String = filepath
        Dim n As Integer = 1
        While File.Exists(candidate)
            candidate = Path.Combine(Path.GetDirectoryName(filepath), String.Format("{0} ({1}){2}", Path.GetFileNameWithoutExtension(filepath), n, Path.GetExtension(filepath)))
            n += 1
        End While
        Return candidate
    End Function

    ''' <summary>
    ''' Progress of the job, or with isTask of its current task; progress shows the bar.
    ''' </summary>
    Function NewActivityEventArgs(ByVal info As String, ByVal total As Integer, ByVal current As Integer, _
                                  Optional ByVal progress As Boolean = False, _
                                  Optional ByVal isTask As Boolean = False) As MobileDeviceManager.ActivityEventArgs
        Dim args As New MobileDeviceManager.ActivityEventArgs With {.IsJob = Not isTask}
        If isTask Then
            args.TaskInfo = info
            args.TaskTotal = total
            args.TaskCurrent = current
            args.TaskProgress = progress
        Else
            args.JobInfo = info
            args.JobTotal = total
            args.JobCurrent = current
            args.JobProgress = progress
        End If
        Return args
    End Function

    ''' <summary>
    ''' Milliseconds as "00:00:00".
    ''' </summary>
    Function TimeString(ByVal milliseconds As Long) As String
        Dim span As TimeSpan = TimeSpan.FromMilliseconds(milliseconds)
        Return String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(span.TotalHours), span.Minutes, span.Seconds)
    End Function

    ''' <summary>
    ''' Bytes as "14.00 GB", in steps of 1024.
    ''' </summary>
    Function CapacityString(ByVal bytes As Long) As String
        Dim units As String() = {"B", "KB", "MB", "GB", "TB"}
        Dim value As Double = bytes
        Dim unit As Integer = 0
        While value >= 1024 AndAlso unit < units.Length - 1
            value /= 1024
            unit += 1
        End While
        Return value.ToString("0.00") & " " & units(unit)
    End Function

    ''' <summary>
    ''' Takes the caption bar off a window.
    ''' </summary>
    Sub HideCaption(ByVal form As Form)
        form.ControlBox = False
        form.Text = String.Empty
    End Sub

    ''' <summary>
    ''' True while the run may go on: always when registered, else for TrialLimit items.
    ''' </summary>
    Function checkTrial() As Boolean
        If Settings.settings.Registered AndAlso RegisterManager.checkRegKey(Settings.settings.RegisterKey, False) Then
            Return True
        End If
        Return totalTransferred < TrialLimit
    End Function

    ''' <summary>
    ''' The transfer log, a text file in the user's application data folder.
    ''' </summary>
    Public Class EventLogger
        Private Shared ReadOnly theLock As New Object

        Public Shared ReadOnly Property LogPath() As String
            Get
                Return Path.Combine(Application.UserAppDataPath, "Transfer.log")
            End Get
        End Property

        Public Shared Sub Log(ByVal message As String)
            SyncLock theLock
                File.AppendAllText(LogPath, String.Format("{0:u}  {1}{2}", Date.Now, message, Environment.NewLine))
            End SyncLock
        End Sub
    End Class

End Module
