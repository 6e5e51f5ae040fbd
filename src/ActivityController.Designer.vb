<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivityController
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents jobInfo As System.Windows.Forms.Label
    Friend WithEvents taskProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents taskInfo As System.Windows.Forms.Label
    Friend WithEvents jobProgress As System.Windows.Forms.ProgressBar
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.jobInfo = New System.Windows.Forms.Label
        Me.taskProgress = New System.Windows.Forms.ProgressBar
        Me.taskInfo = New System.Windows.Forms.Label
        Me.jobProgress = New System.Windows.Forms.ProgressBar
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(143, 133)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(39, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'jobInfo
        '
        Me.jobInfo.BackColor = System.Drawing.Color.Transparent
        Me.jobInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.jobInfo.Location = New System.Drawing.Point(12, 18)
        Me.jobInfo.Name = "jobInfo"
        Me.jobInfo.Size = New System.Drawing.Size(419, 23)
        Me.jobInfo.TabIndex = 1
        Me.jobInfo.Text = "Job  Progress"
        '
        'taskProgress
        '
        Me.taskProgress.Location = New System.Drawing.Point(12, 100)
        Me.taskProgress.Name = "taskProgress"
        Me.taskProgress.Size = New System.Drawing.Size(417, 17)
        Me.taskProgress.TabIndex = 2
        '
        'taskInfo
        '
        Me.taskInfo.BackColor = System.Drawing.Color.Transparent
        Me.taskInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taskInfo.Location = New System.Drawing.Point(12, 74)
        Me.taskInfo.Name = "taskInfo"
        Me.taskInfo.Size = New System.Drawing.Size(419, 23)
        Me.taskInfo.TabIndex = 3
        Me.taskInfo.Text = "Task Progress"
        '
        'jobProgress
        '
        Me.jobProgress.Location = New System.Drawing.Point(14, 44)
        Me.jobProgress.Name = "jobProgress"
        Me.jobProgress.Size = New System.Drawing.Size(417, 17)
        Me.jobProgress.TabIndex = 4
        '
        'ActivityController
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(443, 169)
        Me.ControlBox = False
        Me.Controls.Add(Me.jobProgress)
        Me.Controls.Add(Me.taskInfo)
        Me.Controls.Add(Me.taskProgress)
        Me.Controls.Add(Me.jobInfo)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActivityController"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ActivityController"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
