Imports System.IO
Imports cyraTia

''' <summary>
''' Opening a file and playing it: play, pause and restart, stop, rewind and fast forward by the steps
''' in Settings, the labels and progress bar, the end of playback, loop, the volume trackbar; Intray
''' and Outtray.
''' </summary>
<Collection("Program")>
Public Class PlayTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test here first waits until Timer2 and
    ''' Timer3 have stopped. This keeps an earlier test's timers from acting during this one.
    ''' </summary>
    Public Sub New()
        Assert.True(WaitFor(Function() Not Main.Timer2.Enabled AndAlso Not Main.Timer3.Enabled))
    End Sub

    ''' <summary>Writes a WAV file of silence (8 kHz, 8 bit, mono) under "C:\dictations\folder".</summary>
    Friend Shared Function SilentWav(folder As String, name As String, seconds As Double) As String
        Dim target As String = Path.Combine(DriveC, "dictations", folder, name)
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        ' At 8000 samples per second and 1 byte per sample, a second is 8000 data bytes. For
        ' example, 20 s gives 160000 bytes and 0.5 s gives 4000.
        Dim bytes As Integer = CInt(seconds * 8000)
        Using file As New FileStream(target, FileMode.Create)
            ' For PCM, AvgBytesPerSec is SamplesPerSec times BlockAlign, here 8000 × 1.
            Dim wave As New Wave With {.Tag = Wave.Pcm, .Channels = 1, .SamplesPerSec = 8000, .AvgBytesPerSec = 8000, .BlockAlign = 1, .BitsPerSample = 8}
            wave.WriteHeader(file, bytes)
            ' Unsigned 8-bit PCM centres on &H80, so every sample is silence. The header is given
            ' the data length before the data is written.
            file.Write(Enumerable.Repeat(CByte(&H80), bytes).ToArray(), 0, bytes)
        End Using
        Return target
    End Function

    ''' <summary>
    ''' This reads the number typed in Form2's RichTextBox10, 11 or 12. Val gives 0 for text that
    ''' does not start with a number, and Single throws unless exactly one control has that name.
    ''' </summary>
    Private Shared Function Step10to12(box As Integer) As Double
        Return OnUI(Function() Val(GarleNix.My.MyProject.Forms.Form2.Controls.Find("RichTextBox" & box, True).Single().Text))
    End Function

    Private Shared Function OpenFile(button As ToolStripItem, typed As String) As String
        ' FileToOpen is set before the click so the open that follows uses the typed name. The
        ' player's source name is read back afterwards.
        FileToOpen = typed
        OnUI(Sub() button.PerformClick())
        Return OnUI(Function() Main.AxetPlay2.SourceFileName)
    End Function

    <Fact>
    Public Sub OpenPlayPauseRestartStepAndStop()
        SilentWav("play", "twenty.wav", 20)
        Dim name As String = OpenFile(Main.OpenToolStripMenuItem, "play\twenty.wav")
        ' The opened name keeps this exact mix of "\" and "/" and a lower-case drive. The status
        ' label and the last list entry must match it exactly.
        Assert.Equal("c:\dictations/play\twenty.wav", name)
        OnUI(Sub()
                 Assert.Equal(name, Main.ToolStripStatusLabel1.Text)
                 Assert.Equal(name, Main.lbx_display2.Items(Main.lbx_display2.Items.Count - 1))
                 Assert.Equal("N/A", Main.lbl_time.Text)
             End Sub)

        OnUI(Sub() Main.ToolStripButton_play.PerformClick())
        ' Waiting for the timer label to pass 0.5 s ensures playback is under way. With a 20 s
        ' file, the progress bar then stands between 1 and 10.
        Assert.True(WaitFor(Function() Main.AxetPlay2.SourceFileName = name AndAlso Val(Main.lbl_timer.Text) >= 0.5))
        OnUI(Sub()
                 Assert.EndsWith(" kB", Main.lbl_time.Text)
                 Assert.InRange(Main.ToolStripProgressBar1.Value, 1, 10)
             End Sub)

        ' In Settings, 11 holds the skip-forward step, 12 the rewind step and 10 the step back on
        ' restart, all in seconds.
        Dim forward As Double = Step10to12(11), back As Double = Step10to12(12), restart As Double = Step10to12(10)
        Dim position As Double = OnUI(Function() Main.AxetPlay2.PositionSecond)
        OnUI(Sub() Main.ToolStripButton_fastforward.PerformClick())
        OnUI(Sub() Main.SkipforwardToolStripMenuItem.PerformClick())
        ' The button and the menu item each skip forward once. The 0.3 s slack covers the time
        ' playback runs meanwhile; with forward 5 and position 1, the range is 11 to 11.3.
        Assert.InRange(OnUI(Function() Main.AxetPlay2.PositionSecond), position + 2 * forward, position + 2 * forward + 0.3)
        OnUI(Sub() Main.ToolStripButton_rewind.PerformClick())
        Dim expected As Double = position + 2 * forward - back
        position = OnUI(Function() Main.AxetPlay2.PositionSecond)
        Assert.InRange(position, expected, expected + 0.3)
        ' The bar shows percent of 20 s, so position 8 must reach 40. The -1 allows for rounding.
        Assert.True(WaitFor(Function() Main.ToolStripProgressBar1.Value >= CInt(100 * position / 20) - 1))

        ' Play while playing pauses, and TextBox2 holds the paused position. The Play menu then
        ' resumes restart seconds earlier and clears TextBox2; paused 8 with restart 2 resumes
        ' between 6 and 6.3.
        OnUI(Sub() Main.ToolStripButton_play.PerformClick())
        Dim paused As Double = OnUI(Function() Val(Main.TextBox2.Text))
        Assert.False(OnUI(Function() Main.AxetPlay2.DeviceActive))
        OnUI(Sub() Main.PlayToolStripMenuItem.PerformClick())
        Assert.InRange(OnUI(Function() Main.AxetPlay2.PositionSecond), paused - restart, paused - restart + 0.3)
        Assert.Equal("", OnUI(Function() Main.TextBox2.Text))

        Wait(400)
        OnUI(Sub()
                 Main.ToolStripButton_pause.PerformClick()
                 Assert.False(Main.AxetPlay2.DeviceActive)
                 paused = Val(Main.TextBox2.Text)
                 ' Restarted before the position timer ticks again.
                 Main.PauseToolStripMenuItem.PerformClick()
             End Sub)
        Assert.True(OnUI(Function() Main.AxetPlay2.DeviceActive))
        Assert.InRange(OnUI(Function() Main.AxetPlay2.PositionSecond), paused - restart, paused - restart + 0.3)
        OnUI(Sub() Main.ToolStripButton_play.PerformClick())
        ' After a pause-and-restart, the play button still acts as pause.
        Assert.False(OnUI(Function() Main.AxetPlay2.DeviceActive), "Play after a restart pauses")

        OnUI(Sub() Main.ToolStripButton_stop.PerformClick())
        Assert.False(OnUI(Function() Main.AxetPlay2.DeviceActive))
        Assert.Equal("", OnUI(Function() Main.TextBox2.Text))

        ' Stop ends the pause too: the next play's progress is not held at the pause's by tmr_ontop.
        OnUI(Sub() Main.ToolStripButton_play.PerformClick())
        Assert.True(WaitFor(Function() Main.AxetPlay2.PositionSecond >= 0.5))
        ' The two timer handlers are fired directly so the check does not wait for their
        ' intervals. Progress near the start shows the stopped pause no longer holds it.
        OnUI(Sub()
                 Fire(Main, "Timer1_Tick", Main, EventArgs.Empty)
                 Fire(Main, "tmr_ontop_Tick", Main, EventArgs.Empty)
                 Assert.InRange(Main.ToolStripProgressBar1.Value, 1, 10)
                 Main.ToolStripButton_stop.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub TheEndOfPlaybackResetsTheProgressUnlessItLoops()
        ' A 1 s file with loop on must still be playing 1.5 s later. Turning loop off lets it end,
        ' and then the timer stops and the bar returns to 0.
        OpenFile(Main.OpenToolStripMenuItem, "play\" & Path.GetFileName(SilentWav("play", "one.wav", 1)))
        OnUI(Sub() Main.CheckLoop.CheckState = CheckState.Checked)
        OnUI(Sub() Main.ToolStripButton_play.PerformClick())
        Assert.True(WaitFor(Function() Main.ToolStripProgressBar1.Value > 30), "playing")
        Wait(1500)
        Assert.True(OnUI(Function() Main.AxetPlay2.DeviceActive AndAlso Main.Timer1.Enabled), "looped")

        OnUI(Sub() Main.CheckLoop.CheckState = CheckState.Unchecked)
        Assert.True(WaitFor(Function() Not Main.Timer1.Enabled), "ended")
        OnUI(Sub()
                 Assert.False(Main.AxetPlay2.DeviceActive)
                 Assert.Equal(0, Main.ToolStripProgressBar1.Value)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheVolumeTrackbarSetsThePlayVolume()
        OnUI(Sub()
                 Main.TrackBar1.Value = 40
                 ' Setting Value raises no Scroll event, so OnScroll is called by reflection to
                 ' run the handler a user's drag would run.
                 Fire(Main.TrackBar1, "OnScroll", EventArgs.Empty)
                 Assert.Equal(40, Main.AxetPlay2.VolumePosition)
                 Assert.Equal(" 40%", Main.lbl_volume.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ACancelledOpenDialogOpensNothing()
        ' The snapshot joins the list count, status text and player source. Any change from a
        ' cancelled dialog shows up as a different string.
        Dim state As Func(Of String) = Function() String.Join("|", Main.lbx_display2.Items.Count, Main.ToolStripStatusLabel1.Text, Main.AxetPlay2.SourceFileName)
        ' Answer is shared by every test in the collection, so Finally restores OK for those that
        ' expect the dialog to accept.
        Answer = DialogResult.Cancel
        Try
            For Each button As ToolStripItem In {Main.OpenToolStripMenuItem, Main.ToolStripButton9, Main.ToolStripButton10}
                Dim before As String = OnUI(state)
                OnUI(Sub() button.PerformClick())
                Assert.Equal(before, OnUI(state))
            Next
        Finally
            Answer = DialogResult.OK
        End Try
    End Sub

    <Fact>
    Public Sub IntrayAndOuttrayOpenAFileOfTheirFolder()
        ' ToolStripButton9 opens from the intray folder and ToolStripButton10 from the outtray.
        ' Each must yield "c:\dictations\" plus the folder, "/" and the name.
        For Each tray In {Tuple.Create("intray", Main.ToolStripButton9), Tuple.Create("outtray", Main.ToolStripButton10)}
            SilentWav(tray.Item1, "letter.wav", 0.5)
            Dim name As String = OpenFile(tray.Item2, "letter.wav")
            Assert.Equal("c:\dictations\" & tray.Item1 & "/letter.wav", name)
            OnUI(Sub()
                     Assert.Equal(name, Main.ToolStripStatusLabel1.Text)
                     Assert.Equal(name, Main.lbx_display2.Items(Main.lbx_display2.Items.Count - 1))
                 End Sub)
        Next
    End Sub

End Class
