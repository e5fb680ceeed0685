''' <summary>
''' another form for the stripped down interface and dictation control
''' </summary>
Public Class Form3

    Private Sub ShowmainwindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowmainwindowToolStripMenuItem.Click
        ' Hides rather than closes, so this controller keeps its state.
        Me.Hide()
        ' Uses Form1's default instance; no new window is created.
        Form1.Show()
    End Sub

    Private Sub MainWindowItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_play.Click, ToolStripButton_pause.Click, ToolStripButton_rewind.Click, ToolStripButton_fastforward.Click, ToolStripButton_stop.Click, ToolStripButton_record.Click, ToolStripButton1.Click, EmailToolStripMenuItem.Click, PauseToolStripMenuItem.Click, SkipforwardToolStripMenuItem.Click, SkipbackToolStripMenuItem.Click, StopToolStripMenuItem.Click, AboutToolStripMenuItem.Click
        ' Each item does what Form1's item of the same name does, on the dictation Form1 holds.
        For Each item As ToolStripItem In {Form1.ToolStripButton_play, Form1.ToolStripButton_pause, Form1.ToolStripButton_rewind, Form1.ToolStripButton_fastforward, Form1.ToolStripButton_stop, Form1.ToolStripButton_record, Form1.ToolStripButton1, Form1.EmailToolStripMenuItem, Form1.PauseToolStripMenuItem, Form1.SkipforwardToolStripMenuItem, Form1.SkipbackToolStripMenuItem, Form1.StopToolStripMenuItem, Form1.AboutToolStripMenuItem}
            If item.Name = sender.Name Then item.PerformClick()
        Next
    End Sub

End Class
