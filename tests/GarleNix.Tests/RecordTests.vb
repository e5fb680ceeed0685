Imports System.IO
Imports cyraTia

''' <summary>
''' Recording: the dated folder and the name the record handler builds, the indicator, pausing and
''' recording again into the same file, the WAV that Stop leaves, the unregistered limit; the
''' microphone / playback toggle.
''' </summary>
<Collection("Program")>
Public Class RecordTests

    ''' <summary>
    ''' The same wait as in PlayTests: no test starts while Timer2 or Timer3 from an earlier test
    ''' still runs.
    ''' </summary>
    Public Sub New()
        Assert.True(WaitFor(Function() Not Main.Timer2.Enabled AndAlso Not Main.Timer3.Enabled))
    End Sub

    Private ReadOnly Property Form2 As Form2
        Get
            Return GarleNix.My.MyProject.Forms.Form2
        End Get
    End Property

    Private Function StartRecording(click As ToolStripItem) As String
        ' The times read before and after the click bracket it. The expected name can thus be
        ' built from either, which still matches if the minute turns during the click.
        Dim before As Date = Date.Now
        ' The names do not depend on the culture's date and time format.
        OnUI(Sub()
                 Dim culture = Threading.Thread.CurrentThread.CurrentCulture
                 ' A culture with a different date format is set during the click, so a name that
                 ' depended on culture would fail. The earlier culture is then put back.
                 Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
                 click.PerformClick()
                 Threading.Thread.CurrentThread.CurrentCulture = culture
             End Sub)
        Dim after As Date = Date.Now
        Dim name As String = OnUI(Function() Main.AxetRecord2.SourceFileName)
        ' The name is built from a date folder, then default_, the location text from Form2, date
        ' and time to the minute, and the session number. Str puts a space before a non-negative
        ' number, so session 5 ends the name in "_ 5.wav".
        Dim expected = {before, after}.Select(Function(t) "C:\dictations\default\" & t.ToString("MM_dd_yy") & "\default_" & OnUI(Function() Form2.RichTextBox_locat.Text) & "_" &
                                                   t.ToString("MM_dd_yy_HHmm") & "_" & Str(PVSE_TeleTact_Priv.SESSIONNUMBER) & ".wav")
        Assert.Contains(name, expected)
        ' The slashes are swapped before the folder check, which here runs where "/" separates
        ' path parts.
        Assert.True(Directory.Exists(Path.GetDirectoryName(name.Replace("\", "/"))))
        Assert.True(OnUI(Function() Main.AxetRecord2.DeviceActive))
        Return name
    End Function

    <Fact>
    Public Sub RecordPauseAndRecordAgainMakeOneValidWav()
        Dim started As Date = Date.Now
        Dim name As String = StartRecording(Main.ToolStripButton_record)
        ' Pausing and recording again must keep the same file and session number.
        Dim session As Integer = PVSE_TeleTact_Priv.SESSIONNUMBER
        Assert.True(WaitFor(Function() Main.ToolStripButton_record.Text = "rec" AndAlso Main.PictureBox1.Visible AndAlso Main.tmr_record.Enabled))
        Wait(400)

        ' ToolStripButton4 pauses the take. It stops the blinking image timer and changes the
        ' record button's text.
        OnUI(Sub() Main.ToolStripButton4.PerformClick())
        Dim counted As Double = OnUI(Function() Val(Main.lbl_timerrec.Text))
        Assert.True(counted > 0)
        OnUI(Sub()
                 Assert.True(Main.AxetRecord2.DevicePause)
                 Assert.Equal("paused", Main.ToolStripButton_record.Text)
                 Assert.False(Main.timer_recordingimage.Enabled)
             End Sub)
        Wait(800)

        OnUI(Sub() Main.RecordToolStripMenuItem.PerformClick())
        OnUI(Sub()
                 Assert.False(Main.AxetRecord2.DevicePause)
                 Assert.Equal(name, Main.AxetRecord2.SourceFileName)
                 Assert.Equal(session, PVSE_TeleTact_Priv.SESSIONNUMBER)
                 Assert.True(Main.timer_recordingimage.Enabled)
                 Assert.True(Val(Main.lbl_timerrec.Text) >= counted, "the recording time, and the unregistered limit, count on")
             End Sub)
        Wait(400)

        OnUI(Sub() Main.ToolStripButton_stop.PerformClick())
        Dim elapsed As Double = (Date.Now - started).TotalSeconds
        Assert.False(OnUI(Function() Main.AxetRecord2.DeviceActive))
        ' Stop leaves a mu-law WAV. It holds about 400 + 400 ms of recording but not the 800 ms
        ' pause, so its length lies between 0.7 s and elapsed minus 0.8 s.
        Dim wave As Wave = Wave.Read(name)
        Assert.Equal(Wave.MuLaw, wave.Tag)
        Assert.InRange(wave.Seconds, 0.7, elapsed - 0.8)
        ' Recording again plays Beep4 after a while; it has played before the next test uses the player.
        Assert.True(WaitFor(Function() Not Main.Timer_restart.Enabled AndAlso Not Main.timer_restart2.Enabled AndAlso Not Main.AxetPlay2.DeviceActive))
    End Sub

    <Fact>
    Public Sub AutoEncryptEncryptsTheTakeThatStopEnds()
        ' An earlier, encrypted dictation is the selected row when recording starts.
        Dim earlier As String = PlayTests.SilentWav("crypt", "earlier.wav.dsf", 1)
        OnUI(Sub()
                 Main.lbx_display2.SelectedIndex = Main.lbx_display2.Items.Add(earlier)
                 Main.CheckBox3.Checked = True
             End Sub)
        Try
            Dim name As String = StartRecording(Main.ToolStripButton_record)
            Wait(500)
            OnUI(Sub() Main.ToolStripButton_stop.PerformClick())
            Dim take As Byte() = File.ReadAllBytes(name)
            ' The .dsf written on Stop is padded to the next multiple of 8 above the take's
            ' length, always adding at least one byte. For example, 4003 bytes give 4008, and so
            ' do 4000.
            Assert.True(EncryptTests.Written(name & ".dsf", (take.Length \ 8 + 1) * 8))
            ' The take is deleted so that only decrypting the .dsf can bring it back. Its bytes
            ' must then equal the take's.
            File.Delete(name)
            OnUI(Sub()
                     Main.lbx_display2.SelectedIndex = Main.lbx_display2.Items.IndexOf(name & ".dsf")
                     Main.ToolStripButton_openencrypted.PerformClick()
                 End Sub)
            Assert.True(EncryptTests.Written(name, take.Length))
            Assert.Equal(take, File.ReadAllBytes(name))
        Finally
            ' Auto-encrypt is cleared even when an assertion fails, so later recordings in the
            ' collection stay unencrypted.
            OnUI(Sub() Main.CheckBox3.Checked = False)
        End Try
        Assert.True(WaitFor(Function() Not Main.AxetPlay2.DeviceActive))
    End Sub

    <Fact>
    Public Sub UnregisteredRecordingStopsAtItsLimitAndShowsForm5()
        Dim name As String = StartRecording(Main.RecordToolStripMenuItem)
        ' Unregistered recording stops by itself at its limit. The file then holds between 9.5 and
        ' 30 seconds, and Form5 is shown with the record timer and indicator off.
        Assert.True(WaitFor(Function() Not Main.AxetRecord2.DeviceActive, 40))
        Dim form5 As Form5 = OnUI(Function() GarleNix.My.MyProject.Forms.Form5)
        OnUI(Sub()
                 Assert.True(form5.Visible)
                 Assert.False(Main.tmr_record.Enabled)
                 Assert.False(Main.PictureBox1.Visible)
             End Sub)
        Assert.InRange(Wave.Read(name).Seconds, 9.5, 30)
        ' OK on Form5 hides it and leaves Main visible.
        OnUI(Sub() form5.OK_Button.PerformClick())
        OnUI(Sub()
                 Assert.False(form5.Visible)
                 Assert.True(Main.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheMicrophoneTogglePassesTheKeysBetweenRecordAndPlayback()
        OnUI(Sub()
                 ' Two clicks return the toggle to where it began. Each click flips DISPLAY and
                 ' moves F3 and F7 between the record items and the playback items, based on the
                 ' value before the click.
                 For Each click As Integer In {1, 2}
                     Dim playback As Boolean = PVSE_TeleTact_Priv.DISPLAY
                     Main.ToolStripButton6.PerformClick()
                     Assert.Equal(Not playback, PVSE_TeleTact_Priv.DISPLAY)
                     Assert.Equal(If(playback, Keys.F3, Keys.None), Main.RecordToolStripMenuItem.ShortcutKeys)
                     Assert.Equal(If(playback, Keys.F7, Keys.None), Main.PauserecordToolStripMenuItem.ShortcutKeys)
                     Assert.Equal(If(playback, Keys.None, Keys.F7), Main.PlayToolStripMenuItem.ShortcutKeys)
                     Assert.Equal(If(playback, Keys.None, Keys.F3), Main.SkipforwardToolStripMenuItem.ShortcutKeys)
                 Next
             End Sub)
    End Sub

End Class
