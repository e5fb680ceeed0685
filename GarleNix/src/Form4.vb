' Runs a small always-on-top media player built on the Windows Media Player control. It plays the
' item selected in Form1's lbx_display2, takes its window position and skip lengths from Form2
' text boxes, and logs to Form1's lbx_display. Load starts playback, minimizes Form1 and pins this
' window on top. ACTIVATEDCOUNTER is shared by window activation and the play/pause menu, so each
' gain of focus or menu press flips between paused (1) and playing (2). Closing brings Form1 back.
Imports AxWMPLib


Public Class Form4
    Dim AUTOPAUSE As Boolean
    ''' <summary>
    ''' Tick count for Timer_rewindduration, reset to 0 by every skip back or forward.
    ''' </summary>
    Dim COUNTER1 As Double
    ' Starts at 1, so the activation that follows Load's playback keeps it playing (2).
    Dim ACTIVATEDCOUNTER As Integer = 1

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AxWindowsMediaPlayer1.Ctlcontrols.play()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' One-shot: the timer switches itself off on its first tick.
        Me.Timer1.Enabled = False
    End Sub

    Private Sub ToolStripButton_play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_play.Click
        ' Any failure, such as no selection in lbx_display2, jumps to err1, which logs the URL as
        ' unplayable and leaves the rate and labels unchanged.
        On Error GoTo err1

        ' The URL is loaded only while empty, so later calls resume the current media instead of
        ' reloading Form1's selection.
        If AxWindowsMediaPlayer1.URL = "" Then
            AxWindowsMediaPlayer1.URL = Form1.lbx_display2.Items.Item(Form1.lbx_display2.SelectedIndex())
            ' Mid from position 30 drops the first 29 characters of the path before showing it.
            lbl_filename.Text = "\\" & Mid(AxWindowsMediaPlayer1.URL, 30)
        End If
        ' The TrackBar1 value is divided by 50, so 50 gives normal speed 1.0 and 25 gives 0.5.
        AxWindowsMediaPlayer1.settings.rate = TrackBar1.Value / 50
        AxWindowsMediaPlayer1.Ctlcontrols.play()
        lbl_length.Text = Str(AxWindowsMediaPlayer1.currentMedia.duration)
        lbl_media_counter.Text = "started"
        Exit Sub

err1:
        Form1.lbx_display.Items.Add(AxWindowsMediaPlayer1.URL & " cannot be played")
        Form1.lbx_display.TopIndex = Form1.lbx_display.Items.Count - 1


    End Sub

    Private Sub ToolStripButton_pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_pause.Click
        AxWindowsMediaPlayer1.Ctlcontrols.pause()
        lbl_media_counter.Text = "paused"
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Uses a fixed rate of 0.8 whatever TrackBar1 shows.
        AxWindowsMediaPlayer1.settings.rate = 0.8
        AxWindowsMediaPlayer1.Ctlcontrols.play()
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        On Error GoTo err1
        ' Label2 shows the same value/50 rate that is applied. The skip handlers also call this to
        ' reapply the rate after a seek. Errors are swallowed.
        Label2.Text = TrackBar1.Value / 50
        AxWindowsMediaPlayer1.settings.rate = TrackBar1.Value / 50
        Exit Sub

err1:

    End Sub

    Private Sub Form4_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Trace: the counter starts at 1, so the first activation makes it 2 and plays. The next
        ' makes it 3, which wraps to 1 and pauses, and so on.
        ACTIVATEDCOUNTER = ACTIVATEDCOUNTER + 1
        If ACTIVATEDCOUNTER = 3 Then ACTIVATEDCOUNTER = 1
        If ACTIVATEDCOUNTER = 1 Then lbl_media_counter.Text = "paused"
        If ACTIVATEDCOUNTER = 2 Then lbl_media_counter.Text = "playing"
        ' The 100 passed as sender is a placeholder; the called handlers never read sender.
        If ACTIVATEDCOUNTER = 1 Then PauseToolStripMenuItem_Click(100, e) : lbl_media_counter.Text = "paused"
        If ACTIVATEDCOUNTER = 2 Then ToolStripButton_play_Click(100, e) : lbl_media_counter.Text = "playing"

        Form1.lbx_display.Items.Add("Media player activation")
        Form1.lbx_display.TopIndex = Form1.lbx_display.Items.Count - 1
    End Sub

    Private Sub ToolStripButton_stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_stop.Click
        AxWindowsMediaPlayer1.Ctlcontrols.stop()
    End Sub

    Private Sub ToolStripButton_rewind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_rewind.Click
        COUNTER1 = 0

        Timer_rewindduration.Enabled = False

        ' Val reads the number of seconds from Form2; text that does not start with a number gives
        ' 0, so the position does not move.
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = AxWindowsMediaPlayer1.Ctlcontrols.currentPosition - Val(Form2.RichTextBox12.Text)
        TrackBar1_Scroll(100, e)

    End Sub

    Private Sub ToolStripButton_fastforward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_fastforward.Click
        COUNTER1 = 0
        COUNTER1 = 0
        Timer_rewindduration.Enabled = False
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = AxWindowsMediaPlayer1.Ctlcontrols.currentPosition + Val(Form2.RichTextBox11.Text)
        TrackBar1_Scroll(100, e)
    End Sub

    Private Sub cmd_autopause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_autopause.Click

        ' Exit Sub is needed, or the second If would see False and switch the flag straight back
        ' on.
        If AUTOPAUSE = True Then
            AUTOPAUSE = False
            cmd_autopause.Text = "Enable"
            Exit Sub
        End If

        If AUTOPAUSE = False Then
            AUTOPAUSE = True
            cmd_autopause.Text = "Disable"
        End If
    End Sub

    Private Sub Timer_rewindduration_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_rewindduration.Tick

        ' The timer turns itself off once COUNTER1 passes 1, so it runs for two ticks after being
        ' enabled.
        COUNTER1 = COUNTER1 + 1
        MsgBox("w")
        If COUNTER1 > 1 Then
            Timer_rewindduration.Enabled = False

        End If


    End Sub

    Private Sub AxWindowsMediaPlayer1_PositionChange(ByVal sender As System.Object, ByVal e As AxWMPLib._WMPOCXEvents_PositionChangeEvent) Handles AxWindowsMediaPlayer1.PositionChange
        If e.newPosition > 2 And e.newPosition < 2.2 Then


        End If

    End Sub

    Private Sub Form4_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the minimize done in Form4_Load.
        Form1.Show()
        Form1.WindowState = FormWindowState.Normal

    End Sub

    Private Sub Form4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores the position that Form4_Move wrote into these Form2 text boxes.
        Me.Left = Val(Form2.RichTextBox_controller2a.Text)
        Me.Top = Val(Form2.RichTextBox_controller3a.Text)
        ' Playback needs Form1's selection, so it starts before Form1 is minimized.
        ToolStripButton_play_Click(100, e)
        Form1.WindowState = FormWindowState.Minimized

        MediaplayerontopToolStripMenuItem_Click(100, e)

    End Sub

    Private Sub SkipbackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkipbackToolStripMenuItem.Click
        ToolStripButton_rewind_Click(100, e)
    End Sub



    Private Sub SkipforwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkipforwardToolStripMenuItem.Click
        ToolStripButton_fastforward_Click(100, e)
    End Sub

    Private Sub PlaypauseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaypauseToolStripMenuItem.Click

        ' Uses the same counter as Form4_Activated. Trace: from 2 it goes to 3, wraps to 1,
        ' pauses, then steps back by the seconds in Form2.RichTextBox10, so playing again repeats
        ' the last few seconds.
        ACTIVATEDCOUNTER = ACTIVATEDCOUNTER + 1
        If ACTIVATEDCOUNTER = 3 Then ACTIVATEDCOUNTER = 1
        If ACTIVATEDCOUNTER = 1 Then lbl_media_counter.Text = "paused" : PauseToolStripMenuItem_Click(100, e) : COUNTER1 = 0 : Timer_rewindduration.Enabled = False : AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = AxWindowsMediaPlayer1.Ctlcontrols.currentPosition - Val(Form2.RichTextBox10.Text) : TrackBar1_Scroll(100, e)
        If ACTIVATEDCOUNTER = 2 Then ToolStripButton_play_Click(100, e) : lbl_media_counter.Text = "playing"
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        ' Closing raises Form4_FormClosing, which also shows and restores Form1.
        Me.Close()
        Form1.Show()

    End Sub

    Private Sub Form4_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move

        ' The position is written back only while CheckBox1 is ticked and Form2 is in the normal
        ' window state.
        If Form2.WindowState = FormWindowState.Normal And CheckBox1.Checked = True Then

            Form2.RichTextBox_controller2a.Text = Me.Left
            Form2.RichTextBox_controller3a.Text = Me.Top
            Exit Sub

        End If



    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Form2 is shown so that the text boxes Form4_Move writes into are visible.
        If CheckBox1.Checked = True Then Form2.Show() : MsgBox("Move the mini media player to desired position, then save.")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PauseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseToolStripMenuItem.Click
        AxWindowsMediaPlayer1.Ctlcontrols.pause()
        lbl_media_counter.Text = "paused"
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        lbl_position.Text = AxWindowsMediaPlayer1.Ctlcontrols.currentPositionString
        ' A position of exactly 0 also occurs after stop or before playback begins, and each of
        ' these is labelled "end".
        If AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = 0 Then lbl_media_counter.Text = "end"
    End Sub

    Private Sub MediaplayerontopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MediaplayerontopToolStripMenuItem.Click
        ' TopMost is only ever set to True here; nothing shown clears it.
        Me.TopMost = True
    End Sub

    Protected Overrides Sub Finalize()
        MyBase.Finalize()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Form1 is restored before closing. FormClosing restores it again.
        Form1.WindowState = FormWindowState.Normal
        Me.Close()
    End Sub

    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll

        ' The trackbar value is passed directly as the player volume, which Windows Media Player
        ' takes in the range 0 to 100.
        AxWindowsMediaPlayer1.Ctlenabled = True
        label_vol.Text = TrackBar2.Value
        AxWindowsMediaPlayer1.settings.volume = TrackBar2.Value
    End Sub

    Private Sub PlayslowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayslowToolStripMenuItem.Click
        ' Menu items forward to the toolbar handlers, so both paths behave identically.
        ToolStripButton1_Click(100, e)
    End Sub

    Private Sub StopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        ToolStripButton_stop_Click(100, e)
    End Sub
End Class
