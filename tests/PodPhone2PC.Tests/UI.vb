Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs each test on one UI thread with a message loop, as the program runs, answers the
''' program's dialogs and keeps what its message boxes said.
''' </summary>
Module UI
    Private host As Control
    ''' <summary>What message boxes said, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers the next modal dialog that is not a message box.</summary>
    Public Answer As Action(Of Form)

    Sub Run(ByVal body As Action)
        If host Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim uiThread As New Thread(Sub()
                                           host = New Control()
                                           host.CreateControl()
                                           Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                                           AddHandler timer.Tick, AddressOf AnswerDialogs
                                           timer.Start()
                                           ready.Set()
                                           Application.Run()
                                       End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
            ready.WaitOne()
        End If
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim work As IAsyncResult = host.BeginInvoke(New Action(Sub()
                                                                   Try
                                                                       Messages.Clear()
                                                                       Answer = Nothing
                                                                       body()
                                                                   Catch ex As Exception
                                                                       failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                                                   End Try
                                                               End Sub))
        ' A dialog nobody answers would hold the UI thread for good.
        If Not work.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The UI thread is held, by a dialog nobody answered?")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.Close()
            ElseIf Answer IsNot Nothing Then
                ' Answered after this tick, so that a message box the answer brings gets its own.
                Dim reply As Action(Of Form) = Answer
                Answer = Nothing
                host.BeginInvoke(reply, f)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lets the program run (events, other threads' results) until done, for at most 20 s.
    ''' </summary>
    Sub WaitFor(ByVal done As Func(Of Boolean), Optional ByVal what As String = "")
        Dim clock As Stopwatch = Stopwatch.StartNew()
        While Not done()
            If clock.Elapsed.TotalSeconds > 20 Then Throw New TimeoutException(String.Format("Waited for {0}; messages: {1}; windows: {2}", what, String.Join(" | ", Messages), String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name))))
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Lets the program run for a while.
    ''' </summary>
    Sub Pause(ByVal milliseconds As Integer)
        Dim clock As Stopwatch = Stopwatch.StartNew()
        WaitFor(Function() clock.ElapsedMilliseconds >= milliseconds)
    End Sub

    ''' <summary>
    ''' Runs an event handler that only the user's mouse or keys reach.
    ''' </summary>
    Sub Raise(ByVal target As Object, ByVal onEvent As String, ByVal args As EventArgs)
        target.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(target, New Object() {args})
    End Sub
End Module

''' <summary>
''' All tests share the program's one UI thread; after the last one its windows are disposed and
''' its message loop ends, before the test domain unloads.
''' </summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

Public Class ProgramFixture
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        UI.Run(Sub()
                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                       f.Dispose()
                   Next
                   Application.ExitThread()
               End Sub)
    End Sub
End Class
