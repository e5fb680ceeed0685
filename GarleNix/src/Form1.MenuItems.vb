' Handles the main form's menu, toolbar and timer events; many handlers just forward a click to
' another handler on the form, open a help page in the default browser, or play a prompt sound
' through the AxetPlay2 player. The email handlers read account, server, port and sender details
' from text boxes on the default Form2 instance, build a message whose attachment is the path
' shown in ToolStripStatusLabel1, and send it through SmtpWizardUC1 by connecting, sending and
' then disconnecting. The file list lbx_display2 and the shared field ACTIVEFILENAME track opened
' dictations: opening a file sets both, and the mark-as handlers copy the file under a suffixed
' name and swap the list entry. Most handlers use On Error GoTo so that a failure adds
' Err.Description to the lbx_display log instead of stopping the program. The shared fields
' DISPLAY and RECORDINGCOUNT hold the play/record mode and the step of the blinking recording
' indicator.
Imports System.IO
Imports System.Text.Encoding
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports DrasaRel.CryptographyLib
Imports ZalviTix.SMTPWizard
Imports GarleNix.PVSE_TeleTact_Priv
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " email menu events "
    ''' <summary>
    ''' Opens the help page by handing the address to the shell, which uses the default browser; if
    ''' the start fails, the error text goes to the log list instead.
    ''' </summary>
    Private Sub VPedalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo ErrorHandler
        Process.Start("http://www.vpedal.com")
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
    End Sub
    ''' <summary>
    ''' Same pattern as the handler above, with a different page.
    ''' </summary>
    Private Sub DictationStudioWebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DictationStudioWebToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        Process.Start("http://www.dictation-help.example/pages/1/index.htm")
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
    End Sub
    Private Sub cmd_showword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_showword.Click
        ' ShowDialog blocks this form until Dialog2 is closed.
        Dialog2.ShowDialog()
    End Sub
    ''' <summary>
    ''' Reuses the toolbar's ToolStripButton2 click handler, passing 100 as the sender and the
    ''' original event args.
    ''' </summary>
    Private Sub EmailToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailToolStripMenuItem1.Click
        ToolStripButton2_Click(100, e)
    End Sub
#End Region
#Region " OLD CODE "
#Region " button for testing stuff "
    Private Sub EditToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem1.Click
        ToolStripButton5_Click(100, e)
    End Sub
    ''' <summary>
    ''' This entry forwards to the handler for opening encrypted files, not to any delete routine.
    ''' </summary>
    Private Sub DeletefileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeletefileToolStripMenuItem.Click
        ToolStripButton_openencrypted_Click(100, e)
    End Sub
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub MakeCDictationsdirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeCDictationsdirectoryToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        Dim strPath As String
        strPath = "C:\dictations"
        ' CreateDirectory does nothing if the folder already exists. An error is logged.
        Directory.CreateDirectory(strPath)
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
    End Sub

    ''' <summary>
    ''' Loads Beep2 from the fixed install path and then sets DeviceActive, the same two-step order
    ''' every beep in this file uses: source first, then activate.
    ''' </summary>
    Private Sub Button5_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo ErrorHandler
        AxetPlay2.SourceFileName = "C:\Program Files\EVBENOR Dictate\Sounds\Beep2.wav"
        AxetPlay2.DeviceActive = True
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        ' Scrolls the log so that its newest line, at index Count - 1, is at the top of the view.
        lbx_display.TopIndex = lbx_display.Items.Count - 1

    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        On Error GoTo ErrorHandler
        ' Selects the newest file; with an empty list the index is -1, which clears the selection
        ' rather than raising an error.
        lbx_display2.SelectedIndex = lbx_display2.Items.Count - 1
        AxetPlay2.SourceFileName = "C:\Program Files\EVBENOR Dictate\Sounds\Beep3.wav"
        AxetPlay2.DeviceActive = True

        ' Because the timer disables itself, it fires once each time something enables it.
        Timer4.Enabled = False
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    ''' <summary>
    ''' Mails the whole log list using the account settings stored in Form2's text boxes.
    ''' </summary>
    Private Sub EmaillogfiletoDictationStudioToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmaillogfiletoDictationStudioToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        Dim objMessage As New ZalviTix.SMTPWizard.SMTPMessage
        Dim PassWord As String
        Dim Server As String
        Dim Port As Integer

        Dim UserName As String

        UserName = Form2.RichTextBox_username.Text
        PassWord = Form2.RichTextBox13.Text
        Server = Form2.RichTextBox_server.Text
        ' Val reads the leading number, so "587" gives 587 and an empty box gives 0; this handler
        ' does not check for 0 before connecting.
        Port = Val(Form2.RichTextBox_port.Text)
        objMessage.Priority = SMTPMessagePriority.High
        ' Sender and recipient are the same fixed address.
        objMessage.From = ZalviTix.SMTPWizard.SMTPMessageRecipient.Parse("logfiles@mailhost.example")
        objMessage.TO = ZalviTix.SMTPWizard.SMTPMessageRecipients.Parse("logfiles@mailhost.example")
        objMessage.Subject = "Dictation Studio LogFile"
        ' Log lines are joined into the HTML body with nothing between them, so entries "a" and
        ' "b" become "ab".
        For i As Integer = 0 To lbx_display.Items.Count - 1
            objMessage.HTMLBody += lbx_display.Items(i)
        Next
        ' If Connect returns False, nothing is sent and no message is shown. If SendMessage
        ' returns False, the handler only disconnects.
        If SmtpWizardUC1.Connect(Server, Port, UserName, PassWord) Then
            If SmtpWizardUC1.SendMessage(objMessage) Then
                MessageBox.Show("Logfile successfully sent.")
                SmtpWizardUC1.Disconnect()
            Else
                SmtpWizardUC1.Disconnect()
            End If
        End If
        ' Resets the bar that the progress event advanced, whether or not the send succeeded.
        ToolStripProgressBar1.Value = 0
        Exit Sub
ErrorHandler:
        ' Closes any connection left open by a failure partway through.
        SmtpWizardUC1.Disconnect()
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    ''' <summary>
    ''' Advances the bar by a fixed 2 per event. Starting from 0, the 50th event brings it to 100,
    ''' which is over 99, so it wraps back to 0 and keeps cycling for long sends.
    ''' </summary>
    Private Sub SmtpWizardUC1_OnMessageSendProgress(ByVal DataSent As Integer, ByVal DataLength As Integer) Handles SmtpWizardUC1.OnMessageSendProgress
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2
        If ToolStripProgressBar1.Value > 99 Then
            ToolStripProgressBar1.Value = 0
        End If

    End Sub
    Private Sub RemovefromlistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemovefromlistToolStripMenuItem.Click
        ' These two lines run before the error handler is set, so a failure here is not logged by
        ' this handler.
        AxetPlay2.DeviceActive = False
        AxetRecord2.DeviceActive = False
        On Error GoTo ErrorHandler
        ' The index comes from TextBox_selected, not from the list's own selection. Empty text
        ' gives 0 and removes the first entry; an out-of-range index goes to the handler.
        lbx_display2.Items.RemoveAt(Val(TextBox_selected.Text))
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    Private Sub LoginToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoginToolStripMenuItem.Click

    End Sub
    Private Sub PauserecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauserecordToolStripMenuItem.Click
        ToolStripButton4_Click(100, e)
    End Sub

    ''' <summary>
    ''' Steps RECORDINGCOUNT through 1 to 4 and back to 0. Starting at 0, the ticks show recording2
    ''' (red), recording3 (black), recording4 (red) and then recording6 (black) with a reset to 0,
    ''' so the "rec" label blinks red and black.
    ''' </summary>
    Private Sub timer_recordingimage_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer_recordingimage.Tick
        RECORDINGCOUNT = RECORDINGCOUNT + 1
        ' Set on every tick, so after the first tick the blink runs at 600 ms per step, or 2.4 s
        ' per full cycle, whatever interval the timer started with.
        timer_recordingimage.Interval = 600
        If RECORDINGCOUNT = 1 Then
            PictureBox1.Image = My.Resources.recording2
            ToolStripButton_record.Text = "rec"
            ToolStripButton_record.ForeColor = Color.Red
        End If
        If RECORDINGCOUNT = 2 Then
            PictureBox1.Image = My.Resources.recording3
            ToolStripButton_record.ForeColor = Color.Black
        End If
        If RECORDINGCOUNT = 3 Then
            PictureBox1.Image = My.Resources.recording4
            ToolStripButton_record.ForeColor = Color.Red
            ToolStripButton_record.Text = "rec"
        End If
        If RECORDINGCOUNT = 4 Then
            RECORDINGCOUNT = 0
            PictureBox1.Image = My.Resources.recording6
            ToolStripButton_record.Text = "rec"
            ToolStripButton_record.ForeColor = Color.Black

        End If


    End Sub
    Private Sub ToolStripSplitButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub FAQToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FAQToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        ' Opens another help page the same way; failures are logged and the log is scrolled to its
        ' end.
        Process.Start("http://www.dictation-help.example/pages/11/index.htm")
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Opens the same page as the update-notification entry below.
    ''' </summary>
    Private Sub CheckforupdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckforupdatesToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        Process.Start("http://www.dictation-help.example/pages/6/index.htm")
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Sends the current dictation file to the address stored as recipient 2, with the priority and
    ''' receipt options chosen on this form.
    ''' </summary>
    Private Sub Recipient2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recipient2ToolStripMenuItem.Click
        On Error GoTo ErrorHandler

        Dim objMessage As New ZalviTix.SMTPWizard.SMTPMessage
        Dim FromAddress As String
        Dim ToAddress As String

        ToAddress = Form2.RichTextBox2.Text
        ' An empty recipient stops the handler before the server settings are read, so no
        ' connection is attempted.
        If ToAddress = "" Then
            MsgBox("Recipient 2 not set. Select in Tools > Settings - Email Tab", MsgBoxStyle.Information)
            Exit Sub
        End If
        FromAddress = Form2.RichTextBox6.Text

        Dim PassWord As String
        Dim Server As String
        Dim Port As Integer
        Dim UserName As String
        UserName = Form2.RichTextBox_username.Text
        PassWord = Form2.RichTextBox13.Text
        Server = Form2.RichTextBox_server.Text
        Port = Val(Form2.RichTextBox_port.Text)


        ' Only the exact texts Normal, Low and High change the priority; any other text leaves the
        ' message's own default.
        If cbo_priority.Text = "Normal" Then
            objMessage.Priority = SMTPMessagePriority.Normal
        End If
        If cbo_priority.Text = "Low" Then
            objMessage.Priority = SMTPMessagePriority.Low
        End If
        If cbo_priority.Text = "High" Then
            objMessage.Priority = SMTPMessagePriority.High
        End If
        ' Or evaluates all four tests. Any empty field, or a port of 0 from empty or non-numeric
        ' text, aborts before connecting.
        If UserName = "" Or PassWord = "" Or Server = "" Or Port = 0 Then
            MsgBox("Some server settings are missing. Please enter the correct details in Tools > Settings - Email tab")
            Exit Sub
        End If
        If chk_receipt.Checked() = True Then
            objMessage.ReturnReceiptRequested = True
        Else
            objMessage.ReturnReceiptRequested = False
        End If
        ' Parse takes the stored sender address as typed; a value it rejects raises an error,
        ' which lands in the handler below.
        objMessage.From = ZalviTix.SMTPWizard.SMTPMessageRecipient.Parse(FromAddress)
        objMessage.TO = ZalviTix.SMTPWizard.SMTPMessageRecipients.Parse(ToAddress)

        objMessage.Subject = "Dictation Studio File Attached"
        ' The attachment is the path shown in the status label, which opening a file sets to the
        ' chosen file name.
        objMessage.Attachments.Add(ToolStripStatusLabel1.Text)
        If cbo_priority.Text = "High" Then
            objMessage.Priority = SMTPMessagePriority.High
        End If
        If cbo_priority.Text = "Normal" Then
            objMessage.Priority = SMTPMessagePriority.Normal
        End If
        If cbo_priority.Text = "Low" Then
            objMessage.Priority = SMTPMessagePriority.Low
        End If

        If SmtpWizardUC1.Connect(Server, Port, UserName, PassWord) Then
            For x As Integer = 1 To 10000
            Next
            ' Repaints the form before SendMessage runs on this thread.
            Me.Update()
            If SmtpWizardUC1.SendMessage(objMessage) Then
                MessageBox.Show("Dictation file successfully sent!")
                SmtpWizardUC1.Disconnect()
                ' A successful send is also logged, with the recipient address.
                lbx_display.Items.Add("Dictation file successfully sent to " & ToAddress)
                lbx_display.TopIndex = lbx_display.Items.Count - 1
            Else
                SmtpWizardUC1.Disconnect()
                MsgBox("Message not sent.", MsgBoxStyle.Information)
            End If
        End If
        ' Reached after either outcome of Connect, so the bar always ends at 0 on the normal path.
        ToolStripProgressBar1.Value = 0
        Exit Sub
ErrorHandler:
        ' Any error in this sub closes an open connection, shows the "not sent" box and logs the
        ' error text, even after a partial send.
        SmtpWizardUC1.Disconnect()
        MsgBox("Message not sent.", MsgBoxStyle.Information)
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    Private Sub ResetemailsettingspasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetemailsettingspasswordToolStripMenuItem.Click

        Form2.RichTextBox13.Text = "default"
        Form2.RichTextBox16.Text = "default"
        MsgBox("Password reset to: default")
    End Sub
    Private Sub ProvidefeedbackbugreportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProvidefeedbackbugreportToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        Process.Start("http://www.dictation-help.example/pages/12/index.htm")
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub

    Private Sub AskforupdatenotificationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AskforupdatenotificationToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        Process.Start("http://www.dictation-help.example/pages/6/index.htm")
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub

    Private Sub RegistrationhelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrationhelpToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        Process.Start("http://www.dictation-help.example/pages/14/index.htm")
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    Private Sub StopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        ToolStripButton_stop_Click(100, e)
    End Sub

    ''' <summary>
    ''' Same flow as the recipient 2 handler; only the recipient box and the "not set" text differ.
    ''' </summary>
    Private Sub Recipient3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recipient3ToolStripMenuItem.Click
        On Error GoTo ErrorHandler

        Dim objMessage As New ZalviTix.SMTPWizard.SMTPMessage
        Dim FromAddress As String
        Dim ToAddress As String

        ' Recipient 3's address; empty text ends the handler with a notice.
        ToAddress = Form2.RichTextBox3.Text
        If ToAddress = "" Then
            MsgBox("Recipient 3 not set. Select in Tools > Settings - Email Tab", MsgBoxStyle.Information)
            Exit Sub
        End If
        FromAddress = Form2.RichTextBox6.Text

        Dim PassWord As String
        Dim Server As String
        Dim Port As Integer
        Dim UserName As String
        UserName = Form2.RichTextBox_username.Text
        PassWord = Form2.RichTextBox13.Text
        Server = Form2.RichTextBox_server.Text
        Port = Val(Form2.RichTextBox_port.Text)
        If cbo_priority.Text = "Normal" Then
            objMessage.Priority = SMTPMessagePriority.Normal
        End If
        If cbo_priority.Text = "Low" Then
            objMessage.Priority = SMTPMessagePriority.Low
        End If
        If cbo_priority.Text = "High" Then
            objMessage.Priority = SMTPMessagePriority.High
        End If
        If UserName = "" Or PassWord = "" Or Server = "" Or Port = 0 Then
            MsgBox("Some server settings are missing. Please enter the correct details in Tools > Settings - Email tab")
            Exit Sub
        End If
        If chk_receipt.Checked() = True Then
            objMessage.ReturnReceiptRequested = True
        Else
            objMessage.ReturnReceiptRequested = False
        End If
        objMessage.From = ZalviTix.SMTPWizard.SMTPMessageRecipient.Parse(FromAddress)
        objMessage.TO = ZalviTix.SMTPWizard.SMTPMessageRecipients.Parse(ToAddress)

        objMessage.Subject = "Dictation Studio File Attached"
        objMessage.Attachments.Add(ToolStripStatusLabel1.Text)
        If cbo_priority.Text = "High" Then
            objMessage.Priority = SMTPMessagePriority.High
        End If
        If cbo_priority.Text = "Normal" Then
            objMessage.Priority = SMTPMessagePriority.Normal
        End If
        If cbo_priority.Text = "Low" Then
            objMessage.Priority = SMTPMessagePriority.Low
        End If

        If SmtpWizardUC1.Connect(Server, Port, UserName, PassWord) Then
            For x As Integer = 1 To 10000
            Next
            Me.Update()
            If SmtpWizardUC1.SendMessage(objMessage) Then
                MessageBox.Show("Dictation file successfully sent!")
                SmtpWizardUC1.Disconnect()
                lbx_display.Items.Add("Dictation file successfully sent to " & ToAddress)
                lbx_display.TopIndex = lbx_display.Items.Count - 1
            Else
                SmtpWizardUC1.Disconnect()
                MsgBox("Message not sent.", MsgBoxStyle.Information)
            End If
        End If
        ToolStripProgressBar1.Value = 0
        Exit Sub
ErrorHandler:
        SmtpWizardUC1.Disconnect()
        MsgBox("Message not sent.", MsgBoxStyle.Information)
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    Private Sub RecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecordToolStripMenuItem.Click
        ToolStripButton_record_Click(100, e)
    End Sub
    Private Sub PlayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayToolStripMenuItem.Click
        ToolStripButton_play_Click(100, e)
    End Sub
    ''' <summary>
    ''' Wired to Button5; plays Beep2 exactly as Button5_Click_2 does.
    ''' </summary>
    Private Sub Button5_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo ErrorHandler
        AxetPlay2.SourceFileName = "C:\Program Files\EVBENOR Dictate\Sounds\Beep2.wav"
        AxetPlay2.DeviceActive = True
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1

    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Writes the executable path, the per-user data path and a beep path under it to the log,
        ' then scrolls to the end.
        lbx_display.Items.Add("Exe path: " & Application.ExecutablePath)
        lbx_display.Items.Add("Local user path: " & Application.LocalUserAppDataPath)
        lbx_display.Items.Add(Application.LocalUserAppDataPath & "\Resources\Beep2.wav")
        lbx_display.TopIndex = lbx_display.Items.Count - 1

    End Sub
    ''' <summary>
    ''' Clears TextBox2, plays Beep2, then calls Button4_Click_1 twice in a row, in that order.
    ''' </summary>
    Private Sub PlayfileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayfileToolStripMenuItem.Click
        TextBox2.Text = ""
        Button5_Click_2(100, e)
        Button4_Click_1(100, e)
        Button4_Click_1(100, e)
    End Sub
    ''' <summary>
    ''' Toggles between playback mode (headphone image) and record mode (microphone image), moving
    ''' the function-key shortcuts to match.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Dim switched As Integer

        switched = 0
        ' The flag switched stops the second block from undoing the first on the same click. For
        ' example, if DISPLAY is False, the first block sets DISPLAY to True and switched to 1, so
        ' the second block is skipped. Each click therefore flips the mode exactly once.
        If DISPLAY = False Then
            ' Playback mode: F2 skips back, F7 plays and F3 skips forward, while recording has no
            ' keys.
            ToolStripButton6.Image = My.Resources.headphone1
            DISPLAY = True
            switched = 1
            ' The record keys are cleared before F3 and F7 are reassigned, so neither key is ever
            ' bound to two items at once.
            RecordToolStripMenuItem.ShortcutKeys = Keys.None
            PauserecordToolStripMenuItem.ShortcutKeys = Keys.None
            SkipbackToolStripMenuItem.ShortcutKeys = Keys.F2
            PlayToolStripMenuItem.ShortcutKeys = Keys.F7
            SkipforwardToolStripMenuItem.ShortcutKeys = Keys.F3
        End If

        ' Record mode: F3 records and F7 pauses recording, while the playback items lose their
        ' keys.
        If DISPLAY = True And switched = 0 Then
            ToolStripButton6.Image = My.Resources.MIC1
            switched = 0

            DISPLAY = False
            ' The playback keys are cleared first for the same reason as above, since F3 and F7
            ' are reused.
            SkipbackToolStripMenuItem.ShortcutKeys = Keys.None
            PlayToolStripMenuItem.ShortcutKeys = Keys.None
            SkipforwardToolStripMenuItem.ShortcutKeys = Keys.None
            RecordToolStripMenuItem.ShortcutKeys = Keys.F3
            PauserecordToolStripMenuItem.ShortcutKeys = Keys.F7
        End If
    End Sub
    Private Sub MarkasdoneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkasdoneToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        Dim ACTIVEFILENEW As String
        Dim SELECTED As String
        ' Drops the last four characters, taken to be the extension, and appends the suffix:
        ' "C:\dictations\a.wav" becomes "C:\dictations\a" plus "_done.wav". A name shorter than
        ' four characters gives a negative length, which raises an error.
        ACTIVEFILENEW = Mid(ACTIVEFILENAME, 1, Len(ACTIVEFILENAME) - 4) & "_done.wav"
        SELECTED = lbx_display2.Items(lbx_display2.SelectedIndex)
        ' The source is the selected list entry, and the new name comes from ACTIVEFILENAME.
        ' File.Copy leaves the original on disk and fails if the target already exists, which
        ' jumps to the handler before the list changes.
        File.Copy(SELECTED, ACTIVEFILENEW)
        ACTIVEFILENAME = ACTIVEFILENEW
        ' Removes the entry at the index typed in TextBox_selected, then appends the new name at
        ' the end of the list.
        lbx_display2.Items.RemoveAt(Val(TextBox_selected.Text))
        lbx_display2.Items.Add(ACTIVEFILENAME)
        lbx_display2.TopIndex = lbx_display2.Items.Count - 1
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    ''' <summary>
    ''' Same steps as marking a file done, with the "_pending.wav" suffix.
    ''' </summary>
    Private Sub MarkaspendingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkaspendingToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        Dim ACTIVEFILENEW As String
        Dim SELECTED As String
        ACTIVEFILENEW = Mid(ACTIVEFILENAME, 1, Len(ACTIVEFILENAME) - 4) & "_pending.wav"
        SELECTED = lbx_display2.Items(lbx_display2.SelectedIndex)
        File.Copy(SELECTED, ACTIVEFILENEW)
        ACTIVEFILENAME = ACTIVEFILENEW
        lbx_display2.Items.RemoveAt(Val(TextBox_selected.Text))
        lbx_display2.Items.Add(ACTIVEFILENAME)
        lbx_display2.TopIndex = lbx_display2.Items.Count - 1
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click

        ' Show is not modal, so the settings window and this form stay usable together.
        Form2.Show()

    End Sub
    ''' <summary>
    ''' Lets the user pick a wav file, makes it the active dictation and adds it to the file list.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim x As Integer

        On Error GoTo ErrorHandler
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = "c:\dictations\todo"
        OpenFileDialog1.Filter = "wav files (*.wav)|*.wav|All files (*.*)|*.*"

        ' Cancelling returns before any field, label or list changes.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        AxetPlay2.SourceFileName = OpenFileDialog1.FileName
        ToolStripStatusLabel1.Text = OpenFileDialog1.FileName
        lbx_display.Items.Add(Date.Now & ": dictation file opened: " & OpenFileDialog1.FileName)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        lbl_time.Text = "N/A"
        lbl_recordingformat.Text = "Recording: " & AxetRecord2.SourceFormatName
        lbx_display2.Items.Add(OpenFileDialog1.FileName)

        ' Starts at 1 because FileNames(0) is FileName, which is already added. With a single
        ' selection the array has length 1, so the loop does not run.
        For x = 1 To OpenFileDialog1.FileNames.Length - 1
            lbx_display2.Items.Add(OpenFileDialog1.FileNames(x))
        Next
        ' Set last; the mark-as handlers build their new names from it.
        ACTIVEFILENAME = OpenFileDialog1.FileName
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        ' Even on failure, the status label shows the chosen name, which the email handlers then
        ' attach.
        ToolStripStatusLabel1.Text = OpenFileDialog1.FileName
        lbl_time.Text = "N/A"
    End Sub
    Private Sub ClearwholelistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearwholelistToolStripMenuItem.Click
        ' Clears the file list and the tag box together.
        lbx_display2.Items.Clear()
        TextBox_filetag.Text = ""
    End Sub

    ''' <summary>
    ''' Two timers in a chain: this tick hands over to timer_restart2, so Beep4 sounds one
    ''' timer_restart2 interval after this tick.
    ''' </summary>
    Private Sub Timer_restart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_restart.Tick
        On Error GoTo ErrorHandler
        Timer_restart.Enabled = False
        timer_restart2.Enabled = True
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    Private Sub timer_restart2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer_restart2.Tick
        On Error GoTo ErrorHandler
        ' Deactivating first loads the new source into an idle player, and DeviceLoop is cleared
        ' before the beep starts.
        AxetPlay2.DeviceActive = False
        AxetPlay2.DeviceLoop = False
        AxetPlay2.SourceFileName = "C:\Program Files\EVBENOR Dictate\Sounds\Beep4.wav"
        AxetPlay2.DeviceActive = True
        ' Disables itself, so the chain runs once for each time Timer_restart is enabled.
        timer_restart2.Enabled = False
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub
    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        ' For a CheckBox, Checked already holds the new state when Click fires, so the note
        ' appears only when the box is ticked.
        If CheckBox1.Checked = True Then
            MsgBox("A higher quality recording will use 1/2 Mb of disc space for 30 seconds; lower quality files half as much.")
        End If
    End Sub
    Private Sub SavelogfileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavelogfileToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        Dim lbx_text As String
        lbx_text = ""
        For i As Integer = 0 To lbx_display.Items.Count - 1
            ' The log lines are joined with nothing between them, the same way as in the log
            ' email.
            lbx_text += lbx_display.Items(i)
        Next
        Form2.RichTextBox_logfile.Text = lbx_text
        ' The .txt file is written as plain text.
        Form2.RichTextBox_logfile.SaveFile("C:\dictationstudiologfile.txt", RichTextBoxStreamType.PlainText)
        Form2.RichTextBox_logfile.Text = lbx_text
        Form2.RichTextBox_logfile.SaveFile("C:\dictationstudiologfile.txt", RichTextBoxStreamType.PlainText)
        MsgBox("Log file saved to C:\dictationstudiologfile.txt")
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        ' Any failure, such as a write error on the fixed path, is logged and also reported to the
        ' user.
        MsgBox("Problem saving C:\dictationstudiologfile.txt. Please contact customer support")
    End Sub
    Private Sub MiniWindowsMediaPlayerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniWindowsMediaPlayerToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        ' Val of an empty or non-numeric box gives 0, which places the mini player at the screen's
        ' top-left edge.
        Form4.Left = Val(Form2.RichTextBox_controller2a.Text)
        Form4.Top = Val(Form2.RichTextBox_controller3a.Text)
        Form4.Show()
        ' Minimizes the main window so that only the mini player stays in view.
        Me.WindowState = FormWindowState.Minimized
        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1

    End Sub

    Private Sub SwitchapplicationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwitchapplicationToolStripMenuItem.Click
    End Sub
    Private Sub ShowMiniMediaPlayerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowMiniMediaPlayerToolStripMenuItem.Click
        Form4.Show()
    End Sub

#End Region
    Private Sub EncryptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Forwards to the ToolStripButton5 handler, as the Edit menu entry does.
        ToolStripButton5_Click(100, e)
    End Sub
    Private Sub DecryptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Forwards to the handler for opening encrypted files, as the Deletefile entry does.
        ToolStripButton_openencrypted_Click(100, e)
    End Sub
#End Region
#Region " email menu events "
    Private Sub EmailToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Forwards to the recipient 1 send handler with 100 as the sender.
        Recipient1ToolStripMenuItem_Click(100, e)
    End Sub
    'delete all item in the list

    Private Sub ClearwholelistToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same effect as the other clear-list entries: empties the file list and the tag box.
        lbx_display2.Items.Clear()
        TextBox_filetag.Text = ""

    End Sub

    Private Sub ClearwholelistToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearwholelistToolStripMenuItem2.Click
        ' A third entry that clears the file list and the tag box in the same way.
        lbx_display2.Items.Clear()
        TextBox_filetag.Text = ""

    End Sub



#End Region
End Class
