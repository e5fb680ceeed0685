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

End Class
