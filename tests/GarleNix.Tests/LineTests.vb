Imports cyraTia

''' <summary>
''' The telephone line jobs of Form1 (its hidden line panel), on the line and phone stand-ins, the
''' far end and the phone's user acted by the tests through the stand-ins.
''' </summary>
<Collection("Program")>
Public Class LineTests

    ''' <summary>
    ''' Each read asks Main.AxetLine2 for its control again and casts it to etLine. The tests act as
    ''' the far end through this object: they set FarEndBusy and FarEndSpeaking and call Offer and
    ''' ReceiveDigits directly, bypassing the form.
    ''' </summary>
    Private Shared ReadOnly Property Line As etLine
        Get
            Return CType(Main.AxetLine2.GetOcx(), etLine)
        End Get
    End Property

    ''' <summary>
    ''' The same cast for Main.AxetPhone2. The tests act as the phone's user through this object by
    ''' lifting the handset, pressing digits and setting the speakerphone volume and gain.
    ''' </summary>
    Private Shared ReadOnly Property Phone As etPhone
        Get
            Return CType(Main.AxetPhone2.GetOcx(), etPhone)
        End Get
    End Property

    ''' <summary>Runs a step on the program's thread; returns the lines it logged once one ends with last.</summary>
    Private Shared Function Logged(stepDone As Action, last As String) As String()
        ' Counting the display's items before the step lets added return only the lines the step
        ' logged. This holds only while the list just grows; a clear during the step would make
        ' Skip(start) hide new lines.
        Dim start As Integer = OnUI(Function() Main.lbx_display.Items.Count)
        ' This is a function rather than an array, so each call takes a fresh snapshot of the
        ' list. The wait below polls it, and the return takes one more snapshot.
        Dim added As Func(Of String()) = Function() Main.lbx_display.Items.Cast(Of Object)().Skip(start).Select(Function(item) item.ToString()).ToArray()
        OnUI(stepDone)
        ' EndsWith lets a matched line carry a prefix, as in "...: call has begun". The lines
        ' returned are those present when the poll first sees last, so callers that index log(0)
        ' or log(2) rely on earlier lines being logged first.
        Assert.True(WaitFor(Function() added().Any(Function(line) line.EndsWith(last))), "Not logged: " & last)
        Return OnUI(added)
    End Function

    ''' <summary>Clicks a button of the line panel, shown as a user has it (and Form1 back from Form5's notice).</summary>
    Private Shared Sub Click(button As Button)
        CloseNotice()
        ' The line panel is hidden, and Button.PerformClick raises Click only when the button can
        ' be selected, which needs it and its parents visible. Showing the parent is what makes
        ' the click take effect.
        button.Parent.Visible = True
        button.PerformClick()
    End Sub

    ''' <summary>
    ''' This waits for ": call has ended", so the assertion fails if no call was up to end. Tests
    ''' call it after each call so the next one starts idle.
    ''' </summary>
    Private Shared Function HangUp() As String()
        Return Logged(Sub() Click(Main.cmd_hangup), ": call has ended")
    End Function

    ''' <summary>Line active, freshly, with the controls of the given edition.</summary>
    Private Shared Sub OpenLine(Optional edition As String = "")
        ' Unchecking first means the Checked state set afterwards is always a change, so the line
        ' reopens with the new AboutLevel on both devices. The empty default edition opens the
        ' line but leaves the phone closed, as the first test checks.
        OnUI(Sub()
                 Main.CheckActive.CheckState = CheckState.Unchecked
                 Line.AboutLevel = edition
                 Phone.AboutLevel = edition
                 Main.CheckActive.CheckState = CheckState.Checked
             End Sub)
    End Sub

    <Fact>
    Public Sub LineActiveOpensTheListedLineAndTheProfessionalPhoneAndClosesThem()
        ' The device combo lists exactly one entry, and it is preselected.
        Assert.Equal(New Object() {"Stand-in line"}, OnUI(Function() Main.ComboDevice.Items.Cast(Of Object)().ToArray()))
        Assert.Equal(0, OnUI(Function() Main.ComboDevice.SelectedIndex))
        OpenLine()
        Assert.True(Line.DeviceActive)
        Assert.False(Phone.DeviceActive)
        ' Toggling with the phone at "Professional" is what opens the phone. The wait ends on the
        ' phone's activation line.
        Dim log As String() = Logged(Sub()
                                         Main.CheckActive.CheckState = CheckState.Unchecked
                                         Phone.AboutLevel = "Professional"
                                         Main.CheckActive.CheckState = CheckState.Checked
                                     End Sub, "etPhone1.DeviceActive = True")
        ' Only the line's own lines are compared: one close, then one reopen, in that order.
        Assert.Equal({"axetline2.DeviceActive = False", "axetline2.DeviceActive = True"}, log.Where(Function(l) l.StartsWith("axetline2")))
        Assert.True(Phone.DeviceActive AndAlso OnUI(Function() Main.CheckPhone.Checked AndAlso Main.CommandDialtone.Enabled AndAlso Main.OptionSPOnHook.Checked))
        ' On deactivation the phone is logged closed first and the line last, so log(0) is the
        ' phone line.
        log = Logged(Sub() Main.CheckActive.CheckState = CheckState.Unchecked, "axetline2.DeviceActive = False")
        Assert.Equal("etPhone1.DeviceActive = False", log(0))
        Assert.False(Line.DeviceActive OrElse Phone.DeviceActive OrElse OnUI(Function() Main.CheckPhone.Checked OrElse Main.CommandDialtone.Enabled))
    End Sub

    <Fact>
    Public Sub TheDialtoneTestDialsNoNumberAndHangupEndsIt()
        OpenLine()
        Dim log As String() = Logged(Sub() Click(Main.CommandDialtone), ": call has begun")
        Assert.Equal("Testing for dialtone", log(0))
        ' The dialtone test sends exactly this string as its number.
        Assert.Equal("W;", Line.CallPhoneNumber)
        ' The call must still be up a second later; only the hangup ends it.
        Wait(1000)
        Assert.True(Line.CallActive)
        log = HangUp()
        ' Hanging up logs, in this order, the disconnect, a normal disconnect mode, and idle.
        Assert.Equal({"axetline2.OnDisconnected", "axetline2.CallDisconnectMode = LINEDISCONNECTMODE_NORMAL", "axetline2.OnIdle"}, log.Where(Function(l) l.StartsWith("axetline2")))
        Assert.DoesNotContain("Failure", log)
        Assert.False(Line.CallActive)
    End Sub

    <Fact>
    Public Sub DiallingConnectsTakesDigitsAndEndCallHangsUpOrTheLineIsBusy()
        OpenLine()
        Dim log As String() = Logged(Sub()
                                         Main.txt_dialnumber1.Text = "01632960000"
                                         Click(Main.cmd_dial)
                                     End Sub, "01632960000")
        Assert.Contains(log, Function(l) l.EndsWith(": call has begun"))
        ' The value logged right after OnConnected differs by direction: "1" for this outgoing
        ' call and "128" for an answered one in EachOfferedCallRingsAndIsAnswered.
        Assert.Equal({"axetline2.OnConnected", "1"}, log.SkipWhile(Function(l) l <> "axetline2.OnConnected").Take(2))
        ' In the default edition no automated-device check runs. The "Standard" edition in the
        ' silence test does run it.
        Assert.DoesNotContain("Check for automated device", log)
        ' Each digit the far end sends is logged as ":" plus the digit. Waiting for "#", the last
        ' one, also covers "5".
        log = Logged(Sub() Line.ReceiveDigits("5#"), ":#")
        Assert.Contains(log, Function(l) l.EndsWith(":5"))
        log = Logged(Sub() Click(Main.Button1), ": call has ended")
        Assert.Contains(log, Function(l) l.EndsWith(": call disconnected"))
        Assert.Contains("axetline2.OnIdle", log)
        ' Tests in the "Program" collection run one at a time on the same Main and line object.
        ' The busy flag must therefore be cleared in Finally, or every later dial would fail.
        Line.FarEndBusy = True
        Try
            Assert.Contains(Logged(Sub() Click(Main.cmd_dial), ": line busy"), Function(l) l.EndsWith(": line busy"))
        Finally
            Line.FarEndBusy = False
            HangUp()
        End Try
    End Sub

    <Fact>
    Public Sub EachOfferedCallRingsAndIsAnswered()
        OpenLine()
        ' A second offer after the first call is hung up shows that answering works more than once
        ' on one open line.
        For Each caller As String In {"01632 960001", "01632 960002"}
            Dim log As String() = Logged(Sub() Line.Offer(caller), ":phone ringing")
            Assert.True(OnUI(Function() Main.CommandAnswer.Enabled), caller)
            ' The number is logged without its space, so the wait matches on the caller with
            ' spaces removed. "Answering" is the third line logged by the click.
            log = Logged(Sub() Click(Main.CommandAnswer), caller.Replace(" ", ""))
            Assert.Equal("Answering", log(2))
            Assert.Equal({"axetline2.OnConnected", "128"}, log.SkipWhile(Function(l) l <> "axetline2.OnConnected").Take(2))
            HangUp()
        Next
    End Sub

    <Fact>
    Public Sub SilenceSoonAfterConnectingIsAHumanLateOrNeverAnAutomatedDevice()
        ' The "Standard" edition is what turns on the automated-device check after connecting.
        OpenLine("Standard")
        Dim log As String() = Logged(Sub() Click(Main.cmd_dial), "Likely a human")
        ' The check starts by enabling silence monitoring on the line.
        Assert.Equal({"Check for automated device", "axetline2.CallMonitorSilenceActive = True"}, log.SkipWhile(Function(l) l <> "Check for automated device").Take(2))
        Assert.Contains("Silence detected in less than 3 seconds", log)
        HangUp()
        ' A speaking far end keeps the call from going silent. The 2 s sleep after the connection
        ' makes the silence that follows late, and the program logs it as longer than 3 seconds.
        Line.FarEndSpeaking = True
        Try
            Logged(Sub() Click(Main.cmd_dial), ": line connected")
            Threading.Thread.Sleep(2000)
            log = Logged(Sub() Line.FarEndSpeaking = False, "Likely an automated device")
            Assert.Contains("Silence detected in greater than 3 seconds", log)
            HangUp()
            Line.FarEndSpeaking = True
            ' Here the far end never stops speaking, so the program gives up after 5000 ms without
            ' any OnSilence. It must then switch off both the monitoring and its timer.
            log = Logged(Sub() Click(Main.cmd_dial), "Likely an automated device")
            Assert.Contains("Silence not detected in  5000 milliseconds; Likely an automated device", log)
            Assert.DoesNotContain("axetline2.OnSilence", log)
            Assert.False(Line.CallMonitorSilenceActive OrElse OnUI(Function() Main.TimerAutomatedAnsweringDevice.Enabled))
        Finally
            Line.FarEndSpeaking = False
            HangUp()
        End Try
    End Sub

    <Fact>
    Public Sub TheGreetingPlaysOnConnectOrItsErrorIsLogged()
        ' The greeting path lives in Form2's box. Its old text is kept so Finally can put it back
        ' for later tests.
        Dim greeting As RichTextBox = OnUI(Function() GarleNix.My.MyProject.Forms.Form2.RichTextBox_greeting)
        Dim before As String = OnUI(Function() greeting.Text)
        OpenLine()
        OnUI(Sub() Main.CheckPlayOnConnect.CheckState = CheckState.Checked)
        Try
            For Each file As String In {"C:\Program Files\EVBENOR Dictate\Sounds\Beep3.wav", "C:\Program Files\EVBENOR Dictate\Sounds\none.wav"}
                OnUI(Sub() greeting.Text = file)
                Dim log As String() = Logged(Sub() Click(Main.cmd_dial), ": line connected")
                Assert.Contains("Playing wave file [" & file & "]", log)
                Assert.Equal(file, OnUI(Function() Main.AxetPlay2.SourceFileName))
                ' Only the file named none.wav is expected to log an "Error = " line. Both files
                ' are still logged as playing and loaded into the player.
                Assert.Equal(file.EndsWith("none.wav"), log.Any(Function(l) l.StartsWith("Error = " & file)))
                HangUp()
            Next
        Finally
            OnUI(Sub()
                     Main.CheckPlayOnConnect.CheckState = CheckState.Unchecked
                     greeting.Text = before
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub ThePhoneShowsItsHookSwitchDigitsAndSpeakerphone()
        ' The "Professional" edition opens the phone as well as the line.
        OpenLine("Professional")
        Dim log As String() = Logged(Sub() Phone.HandsetOnHook = False, "etPhone1.OnPhoneState [200] [8]")
        ' Lifting the handset logs the hook switch event and then three handset properties, in
        ' this order.
        Assert.Equal({"etPhone1.OnHandsetHookSwitch", "etPhone1.HandsetMicrophoneAndSpeaker = True", "etPhone1.HandsetMicrophoneOnly = False", "etPhone1.HandsetOnHook = False"}, log.Take(4))
        Assert.True(OnUI(Function() Main.PictureHandsetOffHook.Visible AndAlso Not Main.PictureHandsetOnHook.Visible))
        Assert.Equal({"etPhone1.OnDigitDown [7]", "etPhone1.OnDigitUp [7]"}, Logged(Sub() Phone.PressDigit("7"c), "OnDigitUp [7]"))
        log = Logged(Sub() Phone.SpeakerphoneMicrophoneAndSpeaker = True, "etPhone1.OnPhoneState [1000] [8]")
        Assert.Equal({"etPhone1.OnSpeakerphoneHookSwitch", "etPhone1.SpeakerphoneMicrophoneAndSpeaker = True"}, log.Take(2))
        Assert.True(OnUI(Function() Main.OptionSPOffHook.Checked AndAlso Not Main.OptionSPOnHook.Checked))
        log = Logged(Sub()
                         Phone.SpeakerphoneVolume = 1000
                         Phone.SpeakerphoneGain = 500
                     End Sub, "etPhone1.OnPhoneState [4000] [1F4]")
        ' The volume change is logged fully before the gain change. 3E8 and 1F4 are 1000 and 500
        ' in hexadecimal, the values set above.
        Assert.Equal({"etPhone1.OnSpeakerphoneVolume", "etPhone1.SpeakerphoneVolume =  1000", "etPhone1.OnPhoneState [2000] [3E8]", "etPhone1.OnSpeakerphoneGain", "etPhone1.SpeakerphoneGain =  500"}, log.Take(5))
        ' The text boxes show each value with a leading space.
        Assert.Equal({" 1000", " 500"}, OnUI(Function() New String() {Main.TextSPVolume.Text, Main.TextSPGain.Text}))
        ' Both hook switches go back on hook so later tests start with the phone down. The wait
        ' ends on the resulting state line.
        Logged(Sub()
                   Phone.HandsetOnHook = True
                   Phone.SpeakerphoneOnHook = True
               End Sub, "etPhone1.OnPhoneState [1000] [1]")
    End Sub

End Class
