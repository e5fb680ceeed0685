Imports System.IO

''' <summary>
''' The program's windows: the controller (the mini dictation recorder, Form3), the mini and normal
''' window, hide all and transparent, and the mini transcription player (Form4).
''' </summary>
<Collection("Program")>
Public Class WindowsTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test here starts only once start-up has
    ''' ended and any registration notice is closed.
    ''' </summary>
    Public Sub New()
        Ready()
    End Sub

    <Fact>
    Public Sub ShowControllerSwapsTheMainWindowForTheMiniRecorderAndBack()
        Dim controller = OnUI(Function() GarleNix.My.MyProject.Forms.Form3)
        ' Closing the main window would end the program that the other tests share.
        Dim keepOpen As FormClosingEventHandler = Sub(form, closing) closing.Cancel = True
        ' The handler is added before the controller is shown and removed in Finally, so a failed
        ' assertion still leaves the main window closable when the run ends.
        AddHandler Main.FormClosing, keepOpen
        Try
            ' Show controller is hidden in the designer (its shortcut F5 does not reach it here); its handler:
            OnUI(Sub() Fire(Main, "ShowcontrollerToolStripMenuItem_Click", Main, EventArgs.Empty))
            ' The handler swaps the windows, hiding Main and showing Form3.
            Assert.True(WaitFor(Function() controller.Visible And Not Main.Visible))
            OnUI(Sub() controller.ShowmainwindowToolStripMenuItem.PerformClick())
            Assert.True(WaitFor(Function() Main.Visible And Not controller.Visible))
        Finally
            RemoveHandler Main.FormClosing, keepOpen
        End Try
    End Sub

    ''' <summary>
    ''' Form2's skip fields are set to 5 and 2 seconds. The controller's items then record, play,
    ''' skip, pause and stop through Main's AxetRecord2 and AxetPlay2.
    ''' </summary>
    <Fact>
    Public Sub TheControllersItemsRecordPlaySkipPauseAndStopTheMainWindowsDictation()
        Dim controller = OnUI(Function() GarleNix.My.MyProject.Forms.Form3)
        Dim settings = OnUI(Function() GarleNix.My.MyProject.Forms.Form2)
        ' The old skip values are kept because Form2 is shared with the other tests, and Finally
        ' puts them back.
        Dim steps As String() = OnUI(Function() {settings.RichTextBox11.Text, settings.RichTextBox12.Text})
        OnUI(Sub()
                 settings.RichTextBox11.Text = "5"
                 settings.RichTextBox12.Text = "2"
                 Fire(Main, "ShowcontrollerToolStripMenuItem_Click", Main, EventArgs.Empty)
                 controller.ToolStripButton_record.PerformClick()
             End Sub)
        Try
            ' The recorder's target is read right after record is pressed, and it must lie under
            ' C:\dictations\.
            Dim take As String = OnUI(Function() Main.AxetRecord2.SourceFileName)
            Assert.StartsWith("C:\dictations\", take)
            Wait(600)
            OnUI(Sub() controller.ToolStripButton_stop.PerformClick())
            ' About 600 ms of recording should give a take between 0.3 and 5 seconds. The range is
            ' wide to absorb timing on the test host.
            Assert.InRange(cyraTia.Wave.Read(take).Seconds, 0.3, 5)
            ' The recording's end beep (Beep3, on its OnDone) has played, and its own OnDone come, before the dictation is loaded.
            Assert.True(WaitFor(Function() Main.AxetPlay2.SourceFileName.EndsWith("Beep3.wav") And Not Main.AxetPlay2.DeviceActive))
            Wait(200)

            ' The silent file is added and selected, so it is the item that play acts on.
            Dim dictation As String = PlayTests.SilentWav("play", "controller.wav", 20)
            OnUI(Sub()
                     Main.lbx_display2.SelectedIndex = Main.lbx_display2.Items.Add(dictation)
                     controller.ToolStripButton_play.PerformClick()
                 End Sub)
            ' Playback must be past 0.3 s and running before skipping, so the skips land inside
            ' the file.
            Assert.True(WaitFor(Function() Main.AxetPlay2.DeviceActive AndAlso Main.AxetPlay2.PositionSecond > 0.3))
            OnUI(Sub()
                     Dim position As Double = Main.AxetPlay2.PositionSecond
                     controller.ToolStripButton_fastforward.PerformClick()
                     controller.SkipbackToolStripMenuItem.PerformClick()
                     ' Fast forward adds RichTextBox11's 5 s and skip back takes off
                     ' RichTextBox12's 2 s. From position p the player should then be at p+3, and
                     ' the 0.3 s margin covers playback during the clicks.
                     Assert.InRange(Main.AxetPlay2.PositionSecond, position + 3, position + 3.3)
                     controller.PauseToolStripMenuItem.PerformClick()
                     Assert.False(Main.AxetPlay2.DeviceActive)
                 End Sub)
            OnUI(Sub()
                     ' The toolbar's pause button resumes what the menu's pause stopped.
                     controller.ToolStripButton_pause.PerformClick()
                     Assert.True(Main.AxetPlay2.DeviceActive)
                     controller.StopToolStripMenuItem.PerformClick()
                     Assert.False(Main.AxetPlay2.DeviceActive)
                 End Sub)
            OnUI(Sub() controller.AboutToolStripMenuItem.PerformClick())
            ' AnswerDialogs answers the About box and records its text in Said.
            Assert.Contains("Dictation Studio, version 1.2 build 103", TakeSaid())

            OnUI(Sub() controller.ShowmainwindowToolStripMenuItem.PerformClick())
            Assert.True(WaitFor(Function() Main.Visible And Not controller.Visible))
            ' The take recorded earlier must be listed in lbx_display2 once the main window is
            ' back.
            Assert.Contains(take, OnUI(Function() Main.lbx_display2.Items.Cast(Of String)().ToArray()))
        Finally
            ' The skip fields and the windows are restored even after a failed assertion, so later
            ' tests see Main shown and Form3 hidden.
            OnUI(Sub()
                     settings.RichTextBox11.Text = steps(0)
                     settings.RichTextBox12.Text = steps(1)
                     Main.Show()
                     controller.Hide()
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub MiniNormalTransparentAndHideAllWindows()
        ' The Window menu's items are disabled in the designer; these are their handlers.
        OnUI(Sub()
                 Dim settings = GarleNix.My.MyProject.Forms.Form2
                 ' These two fields set the mini window's position: 40 and 30 give Bounds at x 40,
                 ' y 30 with its fixed 680 by 140 size.
                 settings.RichTextBox_controller2.Text = "40"
                 settings.RichTextBox_controller3.Text = "30"
                 Fire(Main, "MiniwindowToolStripMenuItem_Click", Main, EventArgs.Empty)
                 Assert.Equal(New Drawing.Rectangle(40, 30, 680, 140), Main.Bounds)
                 Assert.False(Main.MenuStrip1.Visible Or Main.lbx_display2.Visible)
                 Assert.Contains("[ to return to main window press <ctrl>+<F1> ]", Main.lbx_display.Items.Cast(Of String)())
                 Fire(Main, "MaketransparentToolStripMenuItem_Click", Main, EventArgs.Empty)
                 ' Transparency is 0.8 opacity, compared to two decimals.
                 Assert.Equal(0.8, Main.Opacity, 2)
                 Fire(Main, "NormalwindowToolStripMenuItem_Click", Main, EventArgs.Empty)
                 ' The normal window brings back 732 by 456, the menu, the second list and full
                 ' opacity.
                 Assert.Equal(New Drawing.Size(732, 456), Main.Size)
                 Assert.True(Main.MenuStrip1.Visible And Main.lbx_display2.Visible And Main.Opacity = 1)
                 ' Hide all minimizes, which Xvfb, having no window manager, does not do.
                 Fire(Main, "HideallToolStripMenuItem_Click", Main, EventArgs.Empty)
                 ' The state and the position fields are reset so that the next tests find a
                 ' normal main window.
                 Main.WindowState = FormWindowState.Normal
                 settings.RichTextBox_controller2.Text = ""
                 settings.RichTextBox_controller3.Text = ""
             End Sub)
    End Sub

    <Fact>
    Public Sub TheMiniPlayerPlaysPausesSkipsStopsAndChangesRate()
        ' 20 s of silence, 8 kHz 8-bit mono, with a path shorter than 30 characters.
        Const Dictation As String = "C:\dictations\intray\mp.wav"
        ' The header declares 160000 data bytes, which is 8000 bytes per second times 20 s. The
        ' player's length label should show that as " 20".
        Using wave As FileStream = File.Create(Dictation)
            Dim format As New cyraTia.Wave With {.Tag = cyraTia.Wave.Pcm, .Channels = 1, .SamplesPerSec = 8000, .AvgBytesPerSec = 8000, .BlockAlign = 1, .BitsPerSample = 8}
            format.WriteHeader(wave, 160000)
            wave.Write(New Byte(159999) {}, 0, 160000)
        End Using
        OnUI(Sub()
                 GarleNix.My.MyProject.Forms.Form2.RichTextBox11.Text = "5"
                 GarleNix.My.MyProject.Forms.Form2.RichTextBox12.Text = "2"
                 ' Emptying both lists means the check below sees only lines written while this
                 ' file opens, and it makes the file the single, selected item.
                 Main.lbx_display.Items.Clear()
                 Main.lbx_display2.Items.Clear()
                 Main.lbx_display2.SelectedIndex = Main.lbx_display2.Items.Add(Dictation)
                 ' ToolStripButton11 opens the selected dictation in Form4.
                 Main.ToolStripButton11.PerformClick()
             End Sub)
        Dim player = OnUI(Function() GarleNix.My.MyProject.Forms.Form4)
        Try
            Assert.True(WaitFor(Function() player.Visible))
            ' The player opens playing, through the activation that follows its Load (which Xvfb, having no window manager, does not give).
            OnUI(Sub() Fire(player, "OnActivated", EventArgs.Empty))
            Assert.Equal("playing", OnUI(Function() player.lbl_media_counter.Text))
            OnUI(Sub()
                     ' A line saying "cannot be played" would mean the player rejected the file or
                     ' its path.
                     Assert.Empty(Main.lbx_display.Items.Cast(Of String)().Where(Function(line) line.Contains("cannot be played")))
                     Dim controls = player.AxWindowsMediaPlayer1.Ctlcontrols
                     player.ToolStripButton_play.PerformClick()
                     Assert.Equal("started", player.lbl_media_counter.Text)
                     Assert.Equal(" 20", player.lbl_length.Text)
                     player.ToolStripButton_pause.PerformClick()
                     Dim at As Double = controls.currentPosition
                     player.ToolStripButton_fastforward.PerformClick()
                     ' While paused, fast forward adds 5 s to at and rewind takes off 2 s, so the
                     ' position ends at at+3, compared to three decimals.
                     Assert.Equal(at + 5, controls.currentPosition, 3)
                     player.ToolStripButton_rewind.PerformClick()
                     Assert.Equal(at + 3, controls.currentPosition, 3)
                     player.TrackBar1.Value = 60
                     ' Setting Value alone raises no Scroll event, so OnScroll is fired. A value
                     ' of 60 should give a rate of 1.2.
                     Fire(player.TrackBar1, "OnScroll", EventArgs.Empty)
                     Assert.Equal(1.2, player.AxWindowsMediaPlayer1.settings.rate, 3)
                     player.ToolStripButton_stop.PerformClick()
                     Assert.Equal(0, controls.currentPosition)
                 End Sub)
        Finally
            OnUI(Sub()
                     ' ToolStripButton2 closes the player, and the skip fields are cleared for the
                     ' later tests.
                     player.ToolStripButton2.PerformClick()
                     GarleNix.My.MyProject.Forms.Form2.RichTextBox11.Text = ""
                     GarleNix.My.MyProject.Forms.Form2.RichTextBox12.Text = ""
                 End Sub)
        End Try
        ' Once the player is gone, the main window must be back in its normal state.
        Assert.True(WaitFor(Function() Not player.Visible And Main.WindowState = FormWindowState.Normal))
    End Sub

    <Fact>
    Public Sub DialogTwoOpensFromTheShowButtonAndOKOrCancelClosesIt()
        ' The test presses the buttons itself; a button that does not close the dialog leaves it to the next tick, which ends it with Abort.
        Answer = DialogResult.None
        Try
            For Each ok As Boolean In {True, False}
                Dim result = OnUI(Function()
                                      Dim dialog = GarleNix.My.MyProject.Forms.Dialog2
                                      ' The button is pressed from the dialog's modal loop.
                                      Dim press As New Timer With {.Interval = 50}
                                      Dim pressed As Boolean = False
                                      AddHandler press.Tick, Sub()
                                                                 ' A second tick means the first press did not close
                                                                 ' the dialog. Abort then ends the dialog, so the
                                                                 ' assertion fails instead of hanging.
                                                                 If pressed Then
                                                                     press.Stop()
                                                                     dialog.DialogResult = DialogResult.Abort
                                                                 Else
                                                                     pressed = True
                                                                     Call If(ok, dialog.OK_Button, dialog.Cancel_Button).PerformClick()
                                                                 End If
                                                             End Sub
                                      press.Start()
                                      ' cmd_showword is hidden in the designer, so its handler; it returns when the dialog closes.
                                      Fire(Main, "cmd_showword_Click", Main, EventArgs.Empty)
                                      ' The dialog has closed by now, so the timer is no longer
                                      ' needed.
                                      press.Dispose()
                                      Return dialog.DialogResult
                                  End Function)
                Assert.Equal(If(ok, DialogResult.OK, DialogResult.Cancel), result)
            Next
        Finally
            ' OK is restored for the other tests, whose message boxes rely on it.
            Answer = DialogResult.OK
        End Try
    End Sub

End Class
