''' <summary>
''' Label with a right-click menu that copies its text.
''' </summary>
Public Class CopyLabel
    Inherits System.Windows.Forms.Label

    Public Sub New()
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        AddHandler Me.MouseUp, AddressOf Me_MouseUp
    End Sub

    Public Sub OnCopy(ByVal sender As Object, ByVal e As EventArgs)
        ' Tag holds the label the menu was opened on, set in Me_MouseUp.
        Dim ParentLabel As Label = CType(CType(sender, ToolStripMenuItem).Tag, Label)
        ' The clipboard takes no empty text; an empty label has nothing to copy.
        If ParentLabel.Text <> "" Then Clipboard.SetText(ParentLabel.Text)
    End Sub

    Public Sub Me_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Dim cms As New ContextMenuStrip()
            Dim tsmi As ToolStripItem = cms.Items.Add("&Copy", Nothing, AddressOf OnCopy)
            ' Released once closed, after the click it may be carrying has run.
            AddHandler cms.Closed, Sub() BeginInvoke(New MethodInvoker(AddressOf cms.Dispose))
            tsmi.Tag = sender
            ' e.Location is in label coordinates; Show needs screen coordinates.
            Dim loc As Point = DirectCast(sender, Label).PointToScreen(e.Location)
            cms.Show(loc)
        End If
    End Sub
End Class
