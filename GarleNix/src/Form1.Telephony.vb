' Drives a telephony line device, an attached phone device and wave play and record devices for a
' dictation form, writing almost every step and event to lbx_display. CheckActive opens the line,
' falling back to a reduced mode when a modem refuses voice media, and CheckPhone opens the phone.
' Both handlers undo their checkbox when activation fails, which runs the handler again, and
' UpdatePhoneDisplay then copies phone and speakerphone state into the controls. OnConnected
' stores the connect time in gdtConnected, starts the silence monitoring that OnSilence uses to
' guess human versus automated answer, and may play a greeting. OnDisconnected stops monitoring,
' closes the wave devices and hangs up, while timers limit recording length and poll Form2 for a
' pause request.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tick counter raised by one on each tmr_filenumber tick, whatever that timer's interval is.
    ''' </summary>
    Dim TIMEINMILLISECONDS As Double
    ''' <summary>
    ''' When True, each tmr_ontop tick counts a pause tick and refreshes the progress bar.
    ''' </summary>
    Dim PAUSESTATUS As Boolean
    ''' <summary>
    ''' Set to "Dialtone test" by CommandDialtone_Click so that OnDisconnected can report a failed
    ''' dialtone check.
    ''' </summary>
    Dim State As String
    ''' <summary>
    ''' Moment the call connected, stored in OnConnected and compared against the current time in
    ''' OnSilence.
    ''' </summary>
    Dim gdtConnected As Date

    ''' <summary>
    ''' Public value copied into ToolStripProgressBar1 while paused, so it must stay within the
    ''' bar's Minimum..Maximum range or the assignment throws.
    ''' </summary>
    Public PAUSEPROGRESS As Integer
    Public PAUSECOUNT As Integer

    ''' <summary>
    ''' Compared with the line's ErrorNumber right after activation so a dedicated message box can
    ''' be shown.
    ''' </summary>
    Public Const INVALID_SERIAL_NUMBER As Integer = -988
    ''' <summary>
    ''' Activation error that, together with a provider name containing "Modem", triggers the
    ''' reduced compatibility mode.
    ''' </summary>
    Public Const LINEERR_INVALMEDIAMODE As Integer = -2147483601

    Private Sub CheckActive_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckActive.CheckStateChanged

        ' Turn line device active or inactive
        If CheckActive.CheckState = CheckState.Unchecked Then
            ' Only acts when the line is open, and closes the phone device before the line.
            If AxetLine2.DeviceActive = True Then
                ' Turn off phone device (if it is enabled)
                If AxetPhone2.DeviceActive = True Then
                    lbx_display.Items.Add("etPhone1.DeviceActive = False")
                    AxetPhone2.DeviceActive = False
                    ' Success is judged by reading DeviceActive back and logging ErrorText when it
                    ' did not change, the pattern used for every device in this form.
                    If AxetPhone2.DeviceActive = True Then
                        lbx_display.Items.Add("Error = " & AxetPhone2.ErrorText)
                    End If
                End If
                ' Turn off line device
                lbx_display.Items.Add("axetline2.DeviceActive = False")
                AxetLine2.DeviceActive = False
                If AxetLine2.DeviceActive = False Then
                    CommandDialtone.Enabled = False
                Else
                    lbx_display.Items.Add("Error = " & AxetLine2.ErrorText)
                    ' Re-checking the box runs this handler again in its checked branch. Because
                    ' the line is still active there, nothing is reopened and only the shared tail
                    ' below runs.
                    CheckActive.CheckState = CheckState.Checked
                End If
            End If
        Else
            If AxetLine2.DeviceActive = False Then
                ' Enable options
                CommandAnswer.Enabled = True
                ' Voice and speakerphone options are enabled before activation. The compatibility
                ' path below disables them again, and the wave-play check at the end resets the
                ' two playback boxes.
                CommandDialtone.Enabled = True
                CheckPlayOnConnect.Enabled = True
                CheckLoop.Enabled = True
                CheckPhone.Enabled = True
                OptionSPOffHook.Enabled = True
                OptionSPOnHook.Enabled = True
                LabelSPVolume.Enabled = True
                LabelSPGain.Enabled = True
                TextSPVolume.Enabled = True
                TextSPGain.Enabled = True
                CommandSPVolumeApply.Enabled = True
                CommandSPGainApply.Enabled = True
                ' Turn line device on
                lbx_display.Items.Add("axetline2.DeviceActive = True")
                AxetLine2.DeviceActive = True
                ' Activation can fail for a serial-number reason, and this gets its own message
                ' box. The flow still continues to the checks below.
                If AxetLine2.ErrorNumber = INVALID_SERIAL_NUMBER Then
                    MsgBox("Error opening line device: " & AxetLine2.ErrorText & vbCrLf & vbCrLf & _
                        "See the help topic:" & vbCrLf & vbCrLf & vbTab & "Why Serial Numbers Are Important")
                End If
                ' This code assumes all data modems must support TAPI.  If your application
                '   utilizes serial numbers this will be true.  Otherwise, you have to
                '   assume that some modems may have both voice and data capabilities, but
                '   will open TAPI on a data only line device.
                If AxetLine2.DeviceActive = False And AxetLine2.ErrorNumber = LINEERR_INVALMEDIAMODE _
                        And InStr(1, AxetLine2.TAPITSP, "Modem", CompareMethod.Text) > 0 Then
                    ' Disable options
                    CommandAnswer.Enabled = False
                    ' Reached only when activation failed with the invalid media mode error and
                    ' the provider name holds "Modem" in any letter case (CompareMethod.Text).
                    ' Answering, looped playback, phone and speakerphone options are switched off,
                    ' while the dialtone button stays enabled.
                    CheckPlayOnConnect.Enabled = False
                    CheckLoop.Enabled = False
                    CheckPhone.Enabled = False
                    OptionSPOffHook.Enabled = False
                    OptionSPOnHook.Enabled = False
                    LabelSPVolume.Enabled = False
                    LabelSPGain.Enabled = False
                    TextSPVolume.Enabled = False
                    TextSPGain.Enabled = False
                    CommandSPVolumeApply.Enabled = False
                    CommandSPGainApply.Enabled = False
                    ' Force device active in compatibility mode
                    AxetLine2.PrivilegeNone = True
                    ' Second attempt, made after PrivilegeNone is set. If it also fails, the
                    ' DeviceActive check below logs ErrorText and unchecks the box.
                    AxetLine2.DeviceActive = True
                    MsgBox("We have detected that your device is a (" & AxetLine2.DeviceName & ") DATA modem and therefore has no voice capabilities." & vbCrLf & vbCrLf & _
                        "NORVATEC Dictate will now force a compatibility mode in order to allow you to  continue while greying out options your modem may not support." & vbCrLf & vbCrLf & _
                        "This device will be able to:" & vbCrLf & vbCrLf & _
                        vbTab & "DIAL" & vbCrLf & vbCrLf & _
                        "If you think you have a voice modem, expected more functionality, or other programs provide more functionality with this modem, " & _
                            "see the topic 'Working with Modems' in the Appendix of the TeleTools help file.")
                End If
                ' This covers both a normal activation and a successful compatibility-mode
                ' activation.
                If (AxetLine2.DeviceActive = True) Then
                    ' Line device has been activated
                    If CheckPhone.CheckState = CheckState.Checked Then
                        ' Turn on phone device
                        AxetPhone2.DeviceActive = True

                        ' A phone failure is only logged here. The line stays open and the phone
                        ' checkbox is left as it is.
                        If AxetPhone2.DeviceActive = False Then
                            lbx_display.Items.Add("Error = " & AxetPhone2.ErrorText)
                        End If
                    End If
                    ' Some modems do not support volume control using the win32 
                    '  interface. Therefore, override the default setting for these
                    '  computers
                    If InStr(1, AxetLine2.TAPITSP, "Universal Modem Driver", CompareMethod.Text) > 0 Then
                        ' InStr is case-insensitive here, so any provider name containing that
                        ' phrase turns volume control off for playback.
                        AxetPlay2.VolumeEnabled = False
                    Else
                        ' Enable volume macros (if supported by system)
                        AxetPlay2.VolumeEnabled = True
                    End If
                Else
                    lbx_display.Items.Add("Error = " & AxetLine2.ErrorText)
                    ' Unchecking re-enters this handler, but the line is inactive, so only the
                    ' playback check and UpdatePhoneDisplay run again.
                    CheckActive.CheckState = CheckState.Unchecked
                End If
            End If
        End If
        ' Runs on every path, so the line's wave-play capability has the final say over the two
        ' playback checkboxes.
        If AxetLine2.WavePlayAvailable = True Then
            CheckPlayOnConnect.Enabled = True
            CheckLoop.Enabled = True
        Else
            CheckPlayOnConnect.Enabled = False
            CheckLoop.Enabled = False
        End If
        ' Refreshes phone controls before CheckPhone is set below, and possibly again through
        ' CheckPhone's own handler.
        UpdatePhoneDisplay()
        ' Activate phone if available
        If AxetPhone2.AboutLevel = "Professional" Or AxetPhone2.AboutLevel = "Enterprise" Then
            ' Only attempt the phone device for TeleTools Pro or higher
            If AxetLine2.PhoneAvailable = True Then
                ' Changing CheckPhone fires CheckPhone_CheckStateChanged, which opens or closes
                ' the phone device. Setting it to its current state fires nothing.
                CheckPhone.CheckState = CheckState.Checked
            Else
                CheckPhone.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    Private Sub axetline2_OnDisconnected(ByVal sender As Object, ByVal e As AxetTT37.IetLineEvents_OnDisconnectedEvent) Handles AxetLine2.OnDisconnected
        ' Only a call started by CommandDialtone_Click sets this State. For it, either of two
        ' disconnect modes is logged as a failed dialtone test.
        If State = "Dialtone test" Then
            If AxetLine2.CallDisconnectMode = 4096 Or AxetLine2.CallDisconnectMode = 16384 Then
                lbx_display.Items.Add("Failure")
            End If
        End If
        lbx_display.Items.Add("axetline2.OnDisconnected")
        lbx_display.Items.Add("axetline2.CallDisconnectMode = " & AxetLine2.StringLINEDISCONNECTMODE(AxetLine2.CallDisconnectMode))
        ' Stops the answering-device timer so it cannot act on a call that has ended.
        TimerAutomatedAnsweringDevice.Enabled = False
        If AxetLine2.CallMonitorSilenceActive = True Then
            ' If call is disconnected, disable any OnSilence event that may have been queued
            AxetLine2.CallMonitorSilenceActive = False
        End If
        ' Wave playback and recording are closed before CallHangup, each checked by reading
        ' DeviceActive back.
        If AxetPlay2.DeviceActive = True Then
            ' If call is disconnected, close wave file
            AxetPlay2.DeviceActive = False
            If AxetPlay2.DeviceActive = True Then
                lbx_display.Items.Add("Error = " & AxetPlay2.ErrorText)
            End If
        End If
        If AxetRecord2.DeviceActive = True Then
            ' If call is disconnected, close wave file
            AxetRecord2.DeviceActive = False
            If AxetRecord2.DeviceActive = True Then
                lbx_display.Items.Add("Error = " & AxetRecord2.ErrorText)
            End If
        End If
        ' Hangs up on every disconnect, whoever ended the call.
        AxetLine2.CallHangup()
    End Sub



    Private Sub axetline2_OnSilence(ByVal sender As Object, ByVal e As AxetTT37.IetLineEvents_OnSilenceEvent) Handles AxetLine2.OnSilence
        lbx_display.Items.Add("axetline2.OnSilence")

        ' Only calls with CallOrigin 1 are examined. This matches the condition under which
        ' OnConnected enabled silence monitoring.
        If AxetLine2.CallOrigin = 1 Then

            ' Turning monitoring and the timer off makes the guess below run once per call.
            TimerAutomatedAnsweringDevice.Enabled = False
            AxetLine2.CallMonitorSilenceActive = False

            ' The subtraction yields elapsed days, and 3.4722E-05 days is about 3.0 seconds
            ' (3.4722E-05 × 86400). For example, silence 2 seconds after connecting gives about
            ' 2.31E-05, which is less, so the call is logged as likely human.
            If Date.FromOADate(Now.ToOADate - gdtConnected.ToOADate) < Date.FromOADate(3.4722E-05) Then
                lbx_display.Items.Add("Silence detected in less than 3 seconds")
                lbx_display.Items.Add("Likely a human")
            Else
                lbx_display.Items.Add("Silence detected in greater than 3 seconds")
                lbx_display.Items.Add("Likely an automated device")
            End If

        End If
    End Sub


    ' Update all phone options on screen
    Private Sub UpdatePhoneDisplay()

        ' Any runtime error jumps to ErrorHandler, which logs the phone's ErrorText and skips the
        ' rest of the control updates.
        On Error GoTo ErrorHandler

        ' Without a phone on the line, every phone and speakerphone control is disabled and both
        ' handset pictures are hidden.
        If AxetLine2.PhoneAvailable Then
            CheckPhone.Enabled = True
            If AxetPhone2.HandsetOnHook Then
                PictureHandsetOnHook.Visible = True
                PictureHandsetOffHook.Visible = False
            Else
                PictureHandsetOnHook.Visible = False
                PictureHandsetOffHook.Visible = True
            End If
            ' Both IDs are logged before the phone's DeviceID is overwritten with the line's
            ' PhoneID, so a mismatch shows in the log.
            lbx_display.Items.Add("Phone.DeviceID=" & Str(AxetPhone2.DeviceID))
            lbx_display.Items.Add("Line.phoneID=" & Str(AxetLine2.PhoneID))
            ' Correct phone device id
            AxetPhone2.DeviceID = AxetLine2.PhoneID
            ' We probably will not work properly with all phone devices that are closed. In particular,
            '   see help topic on Pimphony and other 'filter' phone drivers
            If CheckPhone.CheckState = CheckState.Checked And AxetPhone2.DeviceActive = False Then
                ' The device ID is corrected first, so reopening here uses the phone that belongs
                ' to the current line.
                AxetPhone2.DeviceActive = True
            End If
            ' Next, update speakerphone state or disable controls
            If AxetPhone2.SpeakerphoneAvailable = False Then
                OptionSPOnHook.Enabled = False
                OptionSPOffHook.Enabled = False
                LabelSPVolume.Enabled = False
                TextSPVolume.Enabled = False
                CommandSPVolumeApply.Enabled = False
                LabelSPGain.Enabled = False
                TextSPGain.Enabled = False
                CommandSPGainApply.Enabled = False
            Else
                OptionSPOnHook.Enabled = True
                OptionSPOffHook.Enabled = True
                ' Radio buttons mirror the device. Volume and gain fields are filled and enabled
                ' only when the phone reports those features.
                OptionSPOnHook.Checked = AxetPhone2.SpeakerphoneOnHook
                OptionSPOffHook.Checked = AxetPhone2.SpeakerphoneMicrophoneAndSpeaker
                If AxetPhone2.SpeakerphoneVolumeAvailable Then
                    TextSPVolume.Text = Str(AxetPhone2.SpeakerphoneVolume)
                    LabelSPVolume.Enabled = True
                    TextSPVolume.Enabled = True
                    CommandSPVolumeApply.Enabled = True
                Else
                    LabelSPVolume.Enabled = False
                    TextSPVolume.Enabled = False
                    CommandSPVolumeApply.Enabled = False
                End If
                If AxetPhone2.SpeakerphoneGainAvailable Then
                    TextSPGain.Text = Str(AxetPhone2.SpeakerphoneGain)
                    LabelSPGain.Enabled = True
                    TextSPGain.Enabled = True
                    CommandSPGainApply.Enabled = True
                Else
                    LabelSPGain.Enabled = False
                    TextSPGain.Enabled = False
                    CommandSPGainApply.Enabled = False
                End If
            End If
        Else
            ' Also reached when the line is closed, which leaves the phone controls greyed out.
            CheckPhone.Enabled = False
            PictureHandsetOnHook.Visible = False
            PictureHandsetOffHook.Visible = False
            OptionSPOnHook.Enabled = False
            OptionSPOffHook.Enabled = False
            LabelSPVolume.Enabled = False
            TextSPVolume.Enabled = False
            CommandSPVolumeApply.Enabled = False
            LabelSPGain.Enabled = False
            TextSPGain.Enabled = False
            CommandSPGainApply.Enabled = False
        End If
        ' Keeps the normal path from falling into ErrorHandler.
        Exit Sub

ErrorHandler:
        lbx_display.Items.Add(AxetPhone2.ErrorText)
        Exit Sub

    End Sub

    Private Sub CheckPhone_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckPhone.CheckStateChanged
        ' Turn phone device active or inactive
        If CheckPhone.CheckState = CheckState.Unchecked Then
            ' Mirrors CheckActive: on failure the checkbox is set back, which re-enters this
            ' handler with the device state unchanged.
            If AxetPhone2.DeviceActive = True Then
                ' Turn off phone device (if it is enabled)
                lbx_display.Items.Add("etPhone1.DeviceActive = False")
                AxetPhone2.DeviceActive = False
                If AxetPhone2.DeviceActive = True Then
                    lbx_display.Items.Add("Error = " & AxetPhone2.ErrorText)
                    CheckPhone.CheckState = CheckState.Checked
                End If
            End If
        Else
            ' The phone is opened only while the line is active. Checking the box with the line
            ' closed just refreshes the display.
            If AxetLine2.DeviceActive And AxetPhone2.DeviceActive = False Then
                ' Turn phone device on (if line is enabled)
                lbx_display.Items.Add("etPhone1.DeviceActive = True")
                AxetPhone2.DeviceActive = True
                If AxetPhone2.DeviceActive = False Then
                    lbx_display.Items.Add("Error = " & AxetPhone2.ErrorText)
                    CheckPhone.CheckState = CheckState.Unchecked
                End If
            End If
        End If
        ' Runs on every path. When the box is checked, it may also open the phone, because the
        ' device ID has been corrected first.
        UpdatePhoneDisplay()
    End Sub

    Private Sub axetphone2_OnDigitDown(ByVal Sender As Object, ByVal e As AxetTT37.IetPhoneEvents_OnDigitDownEvent) Handles AxetPhone2.OnDigitDown
        ' Chr turns the character code carried by the event into a printable character for the
        ' log.
        lbx_display.Items.Add("etPhone1.OnDigitDown [" & Chr(e.digit) & "]")
    End Sub

    Private Sub axetphone2_OnDigitUp(ByVal Sender As Object, ByVal e As AxetTT37.IetPhoneEvents_OnDigitUpEvent) Handles AxetPhone2.OnDigitUp
        lbx_display.Items.Add("etPhone1.OnDigitUp [" & Chr(e.digit) & "]")
    End Sub

    Private Sub axetphone2_OnError(ByVal Sender As Object, ByVal e As System.EventArgs) Handles AxetPhone2.OnError
        lbx_display.Items.Add("etPhone1.OnError")
        lbx_display.Items.Add("etPhone1.ErrorText = " & AxetPhone2.ErrorText)
    End Sub

    Private Sub axetphone2_OnHandsetHookSwitch(ByVal Sender As Object, ByVal e As System.EventArgs) Handles AxetPhone2.OnHandsetHookSwitch
        lbx_display.Items.Add("etPhone1.OnHandsetHookSwitch")
        If AxetPhone2.HandsetMicrophoneAndSpeaker Then
            lbx_display.Items.Add("etPhone1.HandsetMicrophoneAndSpeaker = True")
        Else
            lbx_display.Items.Add("etPhone1.HandsetMicrophoneAndSpeaker = False")
        End If
        If AxetPhone2.HandsetMicrophoneOnly Then
            lbx_display.Items.Add("etPhone1.HandsetMicrophoneOnly = True")
        Else
            lbx_display.Items.Add("etPhone1.HandsetMicrophoneOnly = False")
        End If
        If AxetPhone2.HandsetOnHook Then
            lbx_display.Items.Add("etPhone1.HandsetOnHook = True")
        Else
            lbx_display.Items.Add("etPhone1.HandsetOnHook = False")
        End If
        If AxetPhone2.HandsetSpeakerOnly Then
            lbx_display.Items.Add("etPhone1.HandsetSpeakerOnly = True")
        Else
            lbx_display.Items.Add("etPhone1.HandsetSpeakerOnly = False")
        End If
        UpdatePhoneDisplay()
    End Sub

    Private Sub axetphone2_OnPhoneState(ByVal Sender As Object, ByVal e As System.EventArgs) Handles AxetPhone2.OnPhoneState
        ' Device state and state details are logged in hexadecimal.
        lbx_display.Items.Add("etPhone1.OnPhoneState [" & Hex(AxetPhone2.DeviceState) & "] [" & Hex(AxetPhone2.DeviceStateDetails) & "]")
    End Sub

    Private Sub axetphone2_OnSpeakerphoneGain(ByVal Sender As Object, ByVal e As System.EventArgs) Handles AxetPhone2.OnSpeakerphoneGain
        lbx_display.Items.Add("etPhone1.OnSpeakerphoneGain")
        lbx_display.Items.Add("etPhone1.SpeakerphoneGain = " & Str(AxetPhone2.SpeakerphoneGain))
        ' Keeps the gain box in step with changes made on the device itself.
        TextSPGain.Text = Str(AxetPhone2.SpeakerphoneGain)
    End Sub

    Private Sub axetphone2_OnSpeakerphoneHookSwitch(ByVal Sender As Object, ByVal e As System.EventArgs) Handles AxetPhone2.OnSpeakerphoneHookSwitch
        lbx_display.Items.Add("etPhone1.OnSpeakerphoneHookSwitch")
        If AxetPhone2.SpeakerphoneMicrophoneAndSpeaker Then
            lbx_display.Items.Add("etPhone1.SpeakerphoneMicrophoneAndSpeaker = True")
            ' The checks run in sequence, so if several hook states report True, the last matching
            ' one decides which radio button ends up checked.
            OptionSPOffHook.Checked = True
        Else
            lbx_display.Items.Add("etPhone1.SpeakerphoneMicrophoneAndSpeaker = False")
        End If
        If AxetPhone2.SpeakerphoneMicrophoneOnly Then
            lbx_display.Items.Add("etPhone1.SpeakerphoneMicrophoneOnly = True")
            OptionSPOffHook.Checked = True
        Else
            lbx_display.Items.Add("etPhone1.SpeakerphoneMicrophoneOnly = False")
        End If
        If AxetPhone2.SpeakerphoneOnHook Then
            lbx_display.Items.Add("etPhone1.SpeakerphoneOnHook = True")
            OptionSPOnHook.Checked = True
        Else
            lbx_display.Items.Add("etPhone1.SpeakerphoneOnHook = False")
        End If
        If AxetPhone2.SpeakerphoneSpeakerOnly Then
            lbx_display.Items.Add("etPhone1.SpeakerphoneSpeakerOnly = True")
            OptionSPOffHook.Checked = True
        Else
            lbx_display.Items.Add("etPhone1.SpeakerphoneSpeakerOnly = False")
        End If
    End Sub

    Private Sub axetphone2_OnSpeakerphoneVolume(ByVal Sender As Object, ByVal e As System.EventArgs) Handles AxetPhone2.OnSpeakerphoneVolume
        lbx_display.Items.Add("etPhone1.OnSpeakerphoneVolume")
        lbx_display.Items.Add("etPhone1.SpeakerphoneVolume = " & Str(AxetPhone2.SpeakerphoneVolume))
        ' Keeps the volume box in step with changes made on the device itself.
        TextSPVolume.Text = Str(AxetPhone2.SpeakerphoneVolume)
    End Sub

    Private Sub axetplay2_OnDone(ByVal sender As Object, ByVal e As System.EventArgs)
        lbx_display.Items.Add(Date.Now & ": dictation file playback stopped")
        ' Scrolls the list so the newest entry is visible, a step repeated after most log writes.
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub

    Private Sub axetplay2_OnError(ByVal sender As Object, ByVal e As System.EventArgs)
        lbx_display.Items.Add(Date.Now & ":" & AxetPlay2.ErrorText)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AxetLine2.DeviceActive = True
        AxetLine2.CallHandle = 0
        AxetLine2.CallPhoneNumber = "01632960000"
        AxetLine2.CallDial()
    End Sub
    Private Sub axetline2_OnBusy(ByVal sender As Object, ByVal e As AxetTT37.IetLineEvents_OnBusyEvent) Handles AxetLine2.OnBusy
        lbx_display.Items.Add(Date.Now & ": line busy")
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    Private Sub axetline2_OnCallBegin(ByVal sender As Object, ByVal e As AxetTT37.IetLineEvents_OnCallBeginEvent) Handles AxetLine2.OnCallBegin
        ' Reactivates the line and resets CallHandle to 0 when a call begins, then logs the time.
        AxetLine2.DeviceActive = True
        AxetLine2.CallHandle = 0
        lbx_display.Items.Add(Date.Now & ": call has begun")
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    Private Sub axetline2_OnConnected(ByVal sender As Object, ByVal e As AxetTT37.IetLineEvents_OnConnectedEvent) Handles AxetLine2.OnConnected
        lbx_display.Items.Add("Call handle = " & Str(AxetLine2.CallHandle))
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        lbx_display.Items.Add("axetline2.OnConnected")
        ' For automated answering devices, enable the TimerAutomatedAnsweringDevice code if not been done so
        If (AxetLine2.AboutLevel = "Standard" Or AxetLine2.AboutLevel = "Professional" Or AxetLine2.AboutLevel = "Enterprise") AndAlso (AxetLine2.CallOrigin = 1 And Not (AxetLine2.AddressCapabilitiesCallFeatures And 16384) = 0) Then
            lbx_display.Items.Add("Check for automated device")
            lbx_display.Items.Add("axetline2.CallMonitorSilenceActive = True")

            TimerAutomatedAnsweringDevice.Enabled = True
            ' gdtConnected is set before monitoring starts, so OnSilence always measures from this
            ' connect.
            gdtConnected = Now
            AxetLine2.CallMonitorSilenceDuration = 1500
            ' Reading the property back shows whether monitoring actually started.
            AxetLine2.CallMonitorSilenceActive = True
            If AxetLine2.CallMonitorSilenceActive = False Then
                lbx_display.Items.Add("Error = " & AxetLine2.ErrorText)
            End If
        End If
        ' Answering makes no sense once connected. OnOffering enables the button again for the
        ' next call.
        CommandAnswer.Enabled = False
        If CheckPlayOnConnect.CheckState = CheckState.Checked Then
            If Not AxetLine2.WavePlayAvailable Then
                lbx_display.Items.Add("axetline2.WavePlayAvailable = False")
            Else
                ' The greeting file name is taken from Form2's rich text box as typed, without any
                ' check here.
                lbx_display.Items.Add("Playing wave file [" & Form2.RichTextBox_greeting.Text & "]")
                AxetPlay2.DeviceID = AxetLine2.WavePlayID
                AxetPlay2.SourceFileName = Form2.RichTextBox_greeting.Text
                ' This step is required as CheckLoop.CheckStateChanged does not automatically occur for hidden controls
                CheckLoop_CheckStateChanged(CheckLoop, New System.EventArgs())
                ' DeviceID and SourceFileName must be set before DeviceActive, because activating
                ' starts playback.
                AxetPlay2.DeviceActive = True
                If AxetPlay2.DeviceActive = False Then
                    lbx_display.Items.Add("Error = " & AxetPlay2.ErrorText)
                End If
            End If
        End If
        ' Digit monitoring, which produces OnDigitReceived, starts only when bit 4096 of the call
        ' features is set.
        If Not (AxetLine2.AddressCapabilitiesCallFeatures And 4096) = 0 Then
            AxetLine2.CallMonitorDigitsActive = True
        End If
        If AxetLine2.WaveRecordAvailable Then
        End If
        lbx_display.Items.Add(AxetLine2.CallOrigin)
        lbx_display.Items.Add(Date.Now & ": line connected")
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        lbx_display.Items.Add(AxetLine2.CallConnectedIDName)
        lbx_display.Items.Add(AxetLine2.CallConnectedIDNumber)
    End Sub
    Private Sub axetline2_OnDigitReceived(ByVal sender As Object, ByVal e As AxetTT37.IetLineEvents_OnDigitReceivedEvent) Handles AxetLine2.OnDigitReceived
        lbx_display.Items.Add("Call handle = " & Str(AxetLine2.CallHandle))
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        ' Logs the received digit as a character with a time stamp.
        lbx_display.Items.Add(Date.Now & ":" & Chr(e.digit))
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    Private Sub axetline2_OnOffering(ByVal sender As Object, ByVal e As AxetTT37.IetLineEvents_OnOfferingEvent) Handles AxetLine2.OnOffering
        ' An offered call enables Answer. OnConnected disables it again.
        CommandAnswer.Enabled = True
        lbx_display.Items.Add("Phone.DeviceID=" & Str(AxetPhone2.DeviceID))
        lbx_display.Items.Add("Line.phoneID=" & Str(AxetLine2.PhoneID))
        lbx_display.Items.Add(Date.Now & ":" & Str(AxetLine2.CallHandle))
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    Private Sub axetline2_OnRing(ByVal sender As Object, ByVal e As AxetTT37.IetLineEvents_OnRingEvent) Handles AxetLine2.OnRing
        lbx_display.Items.Add("Call handle = " & Str(AxetLine2.CallHandle))
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        lbx_display.Items.Add(Date.Now & ":phone ringing")
    End Sub
    Private Sub axetrecord2_OnDone(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxetRecord2.OnDone
        AxetPlay2.SourceFileName = "C:\Program Files\EVBENOR Dictate\Sounds\Beep3.wav"
        ' After a recording finishes, a short sound file is played through the play device.
        AxetPlay2.DeviceActive = True
    End Sub
    Private Sub axetrecord2_OnError(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxetRecord2.OnError
        lbx_display.Items.Add(Date.Now & ": message:" & AxetRecord2.ErrorText)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub

    Private Sub CommandAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandAnswer.Click
        lbx_display.Items.Add("Phone.DeviceID=" & Str(AxetPhone2.DeviceID))
        lbx_display.Items.Add("Line.phoneID=" & Str(AxetLine2.PhoneID))
        lbx_display.Items.Add("Answering")

        ' CallAnswer returns False on failure, and the reason is then read from ErrorText.
        If AxetLine2.CallAnswer = False Then
            lbx_display.Items.Add("Error = " & AxetLine2.ErrorText)
        End If
    End Sub

    Private Sub CommandDialtone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandDialtone.Click
        ' Marks the call so that OnDisconnected treats certain disconnect modes as a failed
        ' dialtone test.
        State = "Dialtone test"
        AxetLine2.CallPhoneNumber = "W;"    'only works for the UMD
        lbx_display.Items.Add("Testing for dialtone")
        ' In compatibility mode (PrivilegeNone) with media mode 16 active, dialing is skipped.
        ' Otherwise CallDial runs and its False result is logged.
        If AxetLine2.PrivilegeNone And AxetLine2.DeviceMediaModesActive = 16 Then
            lbx_display.Items.Add("This will not work because this device is not be 100% TAPI compliant")
        ElseIf AxetLine2.CallDial = False Then
            lbx_display.Items.Add("Error = " & AxetLine2.ErrorText)
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("Dictation Studio, version 1.2 build 103", MsgBoxStyle.Information)
    End Sub

    Private Sub HelpfileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpfileToolStripMenuItem.Click
        ' If Process.Start throws, the error description is logged instead of shown.
        On Error GoTo ErrorHandler
        System.Diagnostics.Process.Start("http://help.example/pages/12/index.htm")
        Return
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        Exit Sub
    End Sub


    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' The slider value goes straight to VolumePosition, and the label shows it with a percent
        ' sign (Str adds a leading space).
        AxetPlay2.VolumePosition = Me.TrackBar1.Value
        lbl_volume.Text = Str(Me.TrackBar1.Value) & "%"
    End Sub

    Private Sub tmr_record_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_record.Tick
        ' Elapsed time is kept only as label text, parsed with Val and raised by 0.18 each tick.
        lbl_timerrec.Text = Str(Val(lbl_timerrec.Text) + 0.18)

        If Val(lbl_timerrec.Text) = Int(Val(lbl_timerrec.Text)) Then
            lbl_timerrec.Text = Str(Val(lbl_timerrec.Text) + ".0")
        End If
        If Form2.lbl_registration.Text = "Registered OK" Then
            ' The limit is 1800 units, which takes 10000 ticks (1800 / 0.18). Recording is closed
            ' and the counter cleared.
            If Val(lbl_timerrec.Text) > 1800 Then 'approx 30 minutes
                MsgBox("Timeout. you may want to remove this large file created ? inadvertently.")
                AxetRecord2.DeviceActive = False
                lbl_timerrec.Text = ""
                tmr_record.Enabled = False
                PictureBox1.Visible = False
            End If
        Else
            ' When Form2 is unregistered, the limit depends on the temporary text field. A
            ' matching value allows 30 units, which is about 167 ticks, after which Form5 is shown
            ' and recording stops.
            If Form2.RichTextBox_temppw1.Text = "dictation1" Then
                If Val(lbl_timerrec.Text) > 30 Then 'approx 30 seconds
                    Form5.Show()
                    AxetRecord2.DeviceActive = False
                    lbl_timerrec.Text = ""
                    tmr_record.Enabled = False
                    PictureBox1.Visible = False
                End If
            Else
                ' Otherwise the limit is 10 units, about 56 ticks (10 / 0.18 ≈ 55.6).
                If Val(lbl_timerrec.Text) > 10 Then 'approx 10 seconds
                    Form5.Show()
                    AxetRecord2.DeviceActive = False
                    lbl_timerrec.Text = ""
                    tmr_record.Enabled = False
                    PictureBox1.Visible = False
                End If

            End If
        End If

    End Sub

    Private Sub tmr_filenumber_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_filenumber.Tick
        TIMEINMILLISECONDS = TIMEINMILLISECONDS + 1
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        On Error GoTo ErrorHandler
        ' Both handlers receive 100 as sender. An error in the first jumps to ErrorHandler, so the
        ' second does not run.
        Button2_Click_1(100, e)
        Recipient1ToolStripMenuItem_Click(100, e)
        Return
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        Exit Sub
    End Sub

    Private Sub ShowcontrollerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowcontrollerToolStripMenuItem.Click
        ' Hides this form and shows Form3 in its place.
        Me.Hide()
        Form3.Show()
    End Sub


    Private Sub tmr_ontop_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_ontop.Tick
        ' PAUSECOUNT grows by one per tick while paused, and the bar shows whatever PAUSEPROGRESS
        ' holds at that moment.
        If PAUSESTATUS = True Then
            PAUSECOUNT = PAUSECOUNT + 1
            ToolStripProgressBar1.Value = PAUSEPROGRESS
        End If

        ' Form2's text box acts as a flag. Changing it to "returned" and saving it means one
        ' "paused" value triggers the pause handler and the word-processor launch only once.
        If Form2.RichTextBox_pause.Text = "paused" Then
            ToolStripButton_pause_Click(100, e)
            Form2.RichTextBox_pause.Text = "returned"
            Form2.RichTextBox_pause.SaveFile("C:\Program Files\EVBENOR Dictate\Settings\dictationemail888.txt")

            LaunchwordprocessorToolStripMenuItem_Click(100, e)

        End If
    End Sub

End Class
