''' <summary>
''' Shows a captionless progress dialog pinned to the top of its owner form, with separate job and
''' task bars fed by activity events. ShowMe resets the bars and labels, shows the dialog over the
''' owner, positions it and subscribes to the owner's Move event so MoveMe keeps it in place. HideMe
''' unsubscribes and closes it. fullyLoaded turns true once Shown fires.
''' </summary>
Public Class ActivityController

    Public fullyLoaded As Boolean = False

    Public Sub ShowMe(ByRef owner As Form, _
                      Optional ByVal showCancel As Boolean = False)

        taskProgress.Visible = False
        jobProgress.Visible = False
        jobInfo.Text = ""
        taskInfo.Text = ""

        Cancel_Button.Visible = showCancel

        ' Show(owner) must come before MoveMe, because it sets the Owner property that MoveMe
        ' needs; without an owner, MoveMe returns early.
        Me.Show(owner)
        Me.MoveMe()
        AddHandler owner.Move, AddressOf Owner_Moved
    End Sub

    Public Sub HideMe()
        If Owner IsNot Nothing Then RemoveHandler Owner.Move, AddressOf Owner_Moved
        Me.Close()
    End Sub

    Public Sub UpdateProgress(ByVal e As MobileDeviceManager.ActivityEventArgs)
        If e.IsJob = True Then
            If e.JobProgress <> jobProgress.Visible Then
                jobProgress.Visible = e.JobProgress
            End If

            ' The range is reset, and the bar restarted at zero, only when the total changes;
            ' JobCurrent must then lie between 0 and JobTotal, or the Value assignment below
            ' throws.
            If jobProgress.Visible AndAlso jobProgress.Maximum <> e.JobTotal Then
                jobProgress.Minimum = 0
                jobProgress.Maximum = e.JobTotal
                jobProgress.Value = 0
            End If

            jobInfo.Text = e.JobInfo

            If jobProgress.Visible Then
                jobProgress.Value = e.JobCurrent
            End If
        Else
            If e.TaskProgress <> taskProgress.Visible Then
                taskProgress.Visible = e.TaskProgress
            End If

            If taskProgress.Visible AndAlso taskProgress.Maximum <> e.TaskTotal Then
                taskProgress.Minimum = 0
                taskProgress.Maximum = e.TaskTotal
                taskProgress.Value = 0
            End If

            ' Unlike jobInfo, the task label keeps its previous text when TaskInfo is Nothing.
            If e.TaskInfo IsNot Nothing Then taskInfo.Text = e.TaskInfo

            If taskProgress.Visible Then
                taskProgress.Value = e.TaskCurrent
            End If
        End If
    End Sub

    Private Sub MoveMe()
        If Owner Is Nothing Then
            Return
        End If

        ' Aligns the dialog's top with the owner's client area and centres it horizontally. For
        ' example, an 816x639 owner with an 800x600 client gives X_PADDING 8 and Y_PADDING
        ' 39-8=31, and a 400-wide dialog gets x_margin 208.
        Dim X_PADDING As Integer = (Me.Owner.Width - Me.Owner.ClientSize.Width) / 2
        Dim Y_PADDING As Integer = Me.Owner.Height - Me.Owner.ClientSize.Height - X_PADDING
        Dim x_margin As Double = (Me.Owner.Width - Me.Width) / 2
        Dim y_margin As Integer = Y_PADDING
        Me.Left = Me.Owner.Left + x_margin
        Me.Top = Me.Owner.Top + y_margin
    End Sub

    Private Sub Owner_Moved(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.MoveMe()
    End Sub

    Private Sub ActivityController_Load(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles Me.Load
        ' Hides the caption bar on the dialog.
        Call HideCaption(Me)
    End Sub

    Private Sub ActivityController_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        fullyLoaded = True
    End Sub
End Class
