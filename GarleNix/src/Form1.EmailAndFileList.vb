Option Strict Off
Option Explicit On
Imports ZalviTix.SMTPWizard
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Net.Mail

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Sends one mail to the address in ComboBox1, with the file named in Form2's last-recorded box
    ''' attached, using the server settings typed on Form2. EmailToolStripMenuItem1 runs this same
    ''' handler, so the menu and the toolbar behave the same.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        ' Any error jumps to ErrorHandler, which disconnects, shows the failure box and logs
        ' Err.Description. On that path the progress bar is not reset.
        On Error GoTo ErrorHandler
        Dim objSMTPMessage As New SMTPMessage
        Dim TO_email, fromemail As String

        Dim port As Integer
        Dim server As String

        TO_email = ComboBox1.Text
        fromemail = Form2.RichTextBox6.Text

        Dim username As String = Form2.RichTextBox_username.Text
        Dim password As String = Form2.RichTextBox13.Text
        server = Form2.RichTextBox_server.Text
        ' Val reads only the leading number, so empty or non-numeric text gives 0, and the
        ' settings check below rejects it.
        port = Val(Form2.RichTextBox_port.Text)

        If cbo_priority.Text = "Normal" Then
            objSMTPMessage.Priority = SMTPMessagePriority.Normal
        End If
        If cbo_priority.Text = "Low" Then
            objSMTPMessage.Priority = SMTPMessagePriority.Low
        End If
        If cbo_priority.Text = "High" Then
            objSMTPMessage.Priority = SMTPMessagePriority.High
        End If


        ' The recipient is checked before the server settings, so a missing recipient is reported
        ' first. Both checks return before any connection is opened.
        If TO_email = "" Then

            MsgBox("Recipient not set. Select in Tools > Settings - Email Tab", MsgBoxStyle.Information)

            Exit Sub
        End If

        If username = "" Or password = "" Or server = "" Or port = 0 Then
            MsgBox("Some server settings are missing. Please enter the correct details in Tools > Settings - Email tab")
            Exit Sub

        End If

        ' If parsing either address raises an error, control passes to ErrorHandler and nothing is
        ' sent.
        objSMTPMessage.From = SMTPMessageRecipient.Parse(fromemail)
        objSMTPMessage.TO = SMTPMessageRecipients.Parse(TO_email)
        objSMTPMessage.Subject = txt_emailheader.Text
        objSMTPMessage.PlainTextBody = txt_emailheader.Text
        ' The attachment comes from Form2's last-recorded box, not from the file selected in
        ' lbx_display2.
        objSMTPMessage.Attachments.Add(Form2.RichTextBox_lastrecorded.Text)

        If cbo_priority.Text = "High" Then
            objSMTPMessage.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.High
        End If
        If cbo_priority.Text = "Normal" Then
            objSMTPMessage.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.Normal
        End If
        If cbo_priority.Text = "Low" Then
            objSMTPMessage.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.Low
        End If


        ' When Connect returns False, the sub shows nothing and logs nothing; it only resets the
        ' progress bar below.
        If SmtpWizardUC1.Connect(server, port, username, password) Then

            If SmtpWizardUC1.SendMessage(objSMTPMessage) = True Then

                lbx_display.Items.Add(Form2.RichTextBox_lastrecorded.Text & " sent to " & TO_email)

                lbx_display.TopIndex = lbx_display.Items.Count - 1

                ' Disconnect is called on both the success and the failure branch, so each send
                ' opens and closes its own connection.
                SmtpWizardUC1.Disconnect()
            Else
                SmtpWizardUC1.Disconnect()
                MsgBox("Email not processed.", MsgBoxStyle.Exclamation)
            End If
        End If


        ' SmtpWizardUC1_OnMessageSendProgress advances this bar during the send, and it is cleared
        ' here once the attempt ends.
        ToolStripProgressBar1.Value = 0

        Exit Sub

' Disconnect is called here even when the error happened before Connect.
ErrorHandler:
        SmtpWizardUC1.Disconnect()
        MsgBox("Email not processed.", MsgBoxStyle.Exclamation)
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub
    ''' <summary>
    ''' Calls Form1_Resize, whose body is empty, then swaps the visible list from the log to the
    ''' file list.
    ''' </summary>
    Private Sub DictatedfilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DictatedfilesToolStripMenuItem.Click
        Me.Form1_Resize(100, e)
        lbx_display2.Visible = True
        lbx_display.Visible = False
    End Sub
    ''' <summary>
    ''' Restarts playback of ACTIVEFILENAME with the recorder switched off.
    ''' PlayfileToolStripMenuItem calls this twice in a row after the Beep2 sub.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        AxetPlay2.VolumeDefault = True
        AxetRecord2.DeviceActive = False
        ' The player is set inactive and then active again. The file name is assigned afterwards,
        ' and the device is activated once more at the end of the sub.
        AxetPlay2.DeviceActive = False
        AxetPlay2.DeviceActive = True
        AxetPlay2.SourceFileName = ACTIVEFILENAME

        ' The "Playing this" line is logged only when PLAYCOUNTTAG equals 2.
        If PLAYCOUNTTAG = 2 Then
            lbx_display.Items.Add("Playing this: " & ACTIVEFILENAME)

            lbx_display.TopIndex = lbx_display.Items.Count - 1
        End If

        Timer1.Enabled = True
        ' POSITIONSECOND goes back to 0 at the moment Timer1 is switched on.
        POSITIONSECOND = 0

        AxetPlay2.VolumeDefault = True
        AxetPlay2.DeviceActive = True

    End Sub
    Private Sub lbx_display2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Runs on each tick of timer_register. It compares five pairs of boxes on Form2; depending on
    ''' the result it returns, shows the trial messages, or hides this form and shows Form5.
    ''' </summary>
    Private Sub timer_register_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer_register.Tick
        ' All five pairs are compared. When every pair matches, the sub returns at once and the
        ' timer keeps running.
        If Form2.txt_1.Text = Form2.txt_1a.Text And _
                Form2.txt_2.Text = Form2.txt_2a.Text And _
                Form2.txt_3.Text = Form2.txt_3a.Text And _
                Form2.txt_4.Text = Form2.txt_4a.Text And _
                Form2.txt_5.Text = Form2.txt_5a.Text Then
            Exit Sub
        End If

        ' The trial path runs only when Form2's temporary box holds exactly this word. The timer
        ' is turned off first, so the messages below appear once rather than on every tick.
        If Form2.RichTextBox_temppw1.Text = "dictation1" Then
            timer_register.Enabled = False
            ' The date is stored as text in the current culture's format. The lines below read
            ' fixed character positions from that text.
            Form2.TextBox_nowdate.Text = Date.Now.Date()

            Dim date1 As New Double
            Dim date2 As New Double
            ' Characters 4–5 count as a month of 30 days and characters 1–2 as the day. If they
            ' read 03 and 15, the value is 3*30+15 = 105. An install value of 95 then gives day
            ' 10.
            date1 = (Val(Mid(Form2.TextBox_nowdate.Text, 4, 2)) * 30) + Val(Mid(Form2.TextBox_nowdate.Text, 1, 2))
            date2 = (Val(Mid(Form2.RichTextBox_installdate.Text, 4, 2)) * 30) + Val(Mid(Form2.RichTextBox_installdate.Text, 1, 2))

            MsgBox("You are on day" & Str(date1 - date2) & " of your trial. To avoid these popups, please purchase the full version at www.vendor-site.example" & vbLf & _
                   "If you have already purchased this software, please await an email with your full registration code. (Admin detail: " & Str(date1) & ";" & Str(date2) & "; Now:" & Form2.TextBox_nowdate.Text & "; Install:" & Form2.RichTextBox_installdate.Text & ")")

            ' Both limits are tested in order. From day 11 the forms are minimized and Form5 is
            ' closed. Past day 30 the first warning still appears, and then both forms are closed.
            If date1 - date2 > 10 Then
                MsgBox("Application will not function fully until you have registered. Enter full registration details soon or this software will be disabled.", MsgBoxStyle.OkOnly)
                Form2.WindowState = FormWindowState.Minimized
                Me.WindowState = FormWindowState.Minimized
                Form5.Close()
            End If
            If date1 - date2 > 30 Then
                MsgBox("This trial has finished.", MsgBoxStyle.Information)
                Form2.Close()
                Me.Close()
                Exit Sub
            End If
        Else
            If Form2.txt_1.Text = Form2.txt_1a.Text And _
                Form2.txt_2.Text = Form2.txt_2a.Text And _
                Form2.txt_3.Text = Form2.txt_3a.Text And _
                Form2.txt_4.Text = Form2.txt_4a.Text And _
                Form2.txt_5.Text = Form2.txt_5a.Text Then
                timer_register.Enabled = False
            Else
                ' This form is hidden and Form5 is shown. The timer stays on, so the check repeats
                ' on each tick.
                Me.Hide()
                Form5.Show()
            End If

        End If
    End Sub
    ''' <summary>
    ''' The menu item reuses the toolbar pause handler and passes 100 as the sender.
    ''' </summary>
    Private Sub PauseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseToolStripMenuItem.Click
        Me.ToolStripButton_pause_Click(100, e)
    End Sub
    Private Sub DetectlocalapplicationpathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetectlocalapplicationpathToolStripMenuItem.Click
        MsgBox(Application.ExecutablePath)
    End Sub
    ''' <summary>
    ''' After confirmation, mails every file in lbx_display2 separately, each with its own connect
    ''' and disconnect. All the mails share one subject, sender and priority.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim index As Integer

        On Error GoTo ErrorHandler
        Dim objSMTPMessage As New SMTPMessage
        Dim TO_email, fromemail As String
        Dim port As Integer
        Dim server As String

        ' Choosing Cancel skips the sending and goes straight to the scrolling lines at the end.
        If MessageBox.Show("Are you sure you want to email all these files?", "Confirm email", MessageBoxButtons.OKCancel) = DialogResult.OK Then

            TO_email = ComboBox1.Text
            fromemail = Form2.RichTextBox6.Text
            Dim username As String = Form2.RichTextBox_username.Text
            Dim password As String = Form2.RichTextBox13.Text
            server = Form2.RichTextBox_server.Text
            port = Val(Form2.RichTextBox_port.Text)

            If cbo_priority.Text = "Normal" Then
                objSMTPMessage.Priority = SMTPMessagePriority.Normal
            End If
            If cbo_priority.Text = "Low" Then
                objSMTPMessage.Priority = SMTPMessagePriority.Low
            End If
            If cbo_priority.Text = "High" Then
                objSMTPMessage.Priority = SMTPMessagePriority.High
            End If

            If TO_email = "" Then
                MsgBox("Recipient not set. Select in Tools > Settings - Email Tab", MsgBoxStyle.Information)

                Exit Sub
            End If

            If username = "" Or password = "" Or server = "" Or port = 0 Then
                MsgBox("Some server settings are missing. Please enter the correct details in Tools > Settings - Email tab")
                Exit Sub
            End If


            objSMTPMessage.From = SMTPMessageRecipient.Parse(fromemail)
            objSMTPMessage.TO = SMTPMessageRecipients.Parse(TO_email)
            objSMTPMessage.Subject = "Dictation Studio File Attached"

            If cbo_priority.Text = "High" Then
                objSMTPMessage.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.High
            End If
            If cbo_priority.Text = "Normal" Then
                objSMTPMessage.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.Normal
            End If
            If cbo_priority.Text = "Low" Then
                objSMTPMessage.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.Low
            End If


            ' Attachments are cleared on each pass, so every mail carries exactly one file. With
            ' three files listed there are three connects and three mails.
            For index = 0 To lbx_display2.Items.Count - 1
                objSMTPMessage.Attachments.Clear()
                objSMTPMessage.Attachments.Add(lbx_display2.Items(index))

                If SmtpWizardUC1.Connect(server, port, username, password) Then
                    If SmtpWizardUC1.SendMessage(objSMTPMessage) = True Then
                        lbx_display.Items.Add(lbx_display2.Items(index) + " successfully sent to " + TO_email)

                        lbx_display.TopIndex = lbx_display.Items.Count - 1
                        SmtpWizardUC1.Disconnect()
                    Else
                        SmtpWizardUC1.Disconnect()
                        MsgBox("Email not processed.", MsgBoxStyle.Exclamation)
                    End If
                End If
                ' The bar is reset after each file, so it shows progress per file.
                ToolStripProgressBar1.Value = 0

            Next

        End If

        ' Selecting the last row raises lbx_display2_SelectedIndexChanged_1, which makes that file
        ' ACTIVEFILENAME and puts it in the status label.
        lbx_display2.SelectedIndex = lbx_display2.Items.Count - 1
        lbx_display2.TopIndex = lbx_display2.Items.Count - 1
        lbx_display2.TopIndex = lbx_display2.Items.Count - 1
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        Exit Sub
' Resume Next logs the error and continues with the statement after the failing one. Inside the
' loop, one bad file therefore does not stop the files after it.
ErrorHandler:
        MsgBox("Email not processed.", MsgBoxStyle.Exclamation)
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        Resume Next
    End Sub
    ''' <summary>
    ''' Works only when the selected entry ends in dsf. The file decrypted is the one named in the
    ''' status label, which the selection handler keeps equal to the selected entry.
    ''' </summary>
    Private Sub ToolStripButton_openencrypted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_openencrypted.Click

        'If the file is encrypted, decrypt and import into the display lbx_display2

        On Error GoTo ErrorHandler

        ' With nothing selected, SelectedIndex is -1, so this line raises an error and the handler
        ' logs it.
        If Microsoft.VisualBasic.Right(lbx_display2.Items(lbx_display2.SelectedIndex), 3) = "dsf" Then

            FileCrypto1.Password = "Password1"
            FileCrypto1.InFileName = ToolStripStatusLabel1.Text
            ' The last four characters are dropped from the name, so "memo.wav.dsf" is written out
            ' as "memo.wav".
            FileCrypto1.OutFileName = Mid(ToolStripStatusLabel1.Text, 1, Len(ToolStripStatusLabel1.Text) - 4)
            FileCrypto1.Decrypt()
            ACTIVEFILENAME = FileCrypto1.OutFileName

            AxetPlay2.SourceFileName = FileCrypto1.OutFileName
            lbx_display2.Items.Add(FileCrypto1.OutFileName)
            lbx_display.Items.Add(FileCrypto1.InFileName & " decrypted to:")
            lbx_display.Items.Add("     " & FileCrypto1.OutFileName)
            lbx_display.TopIndex = lbx_display.Items.Count - 1

            ' Selecting the new last row makes the selection handler switch ACTIVEFILENAME and the
            ' status label to the decrypted file.
            lbx_display2.SelectedIndex = lbx_display2.Items.Count - 1
            lbx_display2.TopIndex = lbx_display2.Items.Count - 1
            lbx_display2.TopIndex = lbx_display2.Items.Count - 1
            lbx_display.TopIndex = lbx_display.Items.Count - 1

        End If

        Exit Sub
ErrorHandler:
        ' Str puts a leading space before a positive number, so the error number is logged with a
        ' space in front of it.
        lbx_display.Items.Add(FileCrypto1.InFileName & " decryption problem: " & Err.Description & "; " & Str(Err.Number))
        lbx_display.TopIndex = lbx_display.Items.Count - 1


    End Sub
    ''' <summary>
    ''' Pauses recording: it counts the pause, stops the flashing animation and the record timer,
    ''' plays a beep and pauses the recorder. PauserecordToolStripMenuItem runs this handler.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click


        On Error GoTo ErrorHandler

        PAUSENUMBER = PAUSENUMBER + 1
        timer_recordingimage.Enabled = False
        ToolStripButton_record.ForeColor = Color.Black
        ToolStripButton_record.Text = "paused"
        ' The beep uses the playback device, so it replaces whatever source file the player had.
        AxetPlay2.SourceFileName = "C:\Program Files\EVBENOR Dictate\Sounds\Beep5.wav"
        AxetPlay2.DeviceActive = True

        Me.tmr_record.Enabled = False
        AxetRecord2.DevicePause = True
        RECORDINGFLASH = True

        lbx_display.Items.Add(Date.Now & ": dictation file recording stopped")
        lbx_display.TopIndex = lbx_display.Items.Count - 1

        lbx_display2.SelectedIndex = lbx_display2.Items.Count - 1
        lbx_display2.TopIndex = lbx_display2.Items.Count - 1
        lbx_display2.TopIndex = lbx_display2.Items.Count - 1
        lbx_display.TopIndex = lbx_display.Items.Count - 1

        Exit Sub


ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        Exit Sub
    End Sub
    ''' <summary>
    ''' A selected file that already ends in dsf is left alone; any other file goes to
    ''' Button2_Click_1. EncryptToolStripMenuItem and EditToolStripMenuItem1 route here.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        On Error GoTo ErrorHandler

        If Microsoft.VisualBasic.Right(lbx_display2.Items(lbx_display2.SelectedIndex), 3) = "dsf" Then
            Exit Sub
        End If


        Call Button2_Click_1(100, e)

        Exit Sub

ErrorHandler:
        lbx_display.Items.Add(Err.Description)

    End Sub
    Private Sub lbx_display_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Form1_MaximumSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MaximumSizeChanged

    End Sub
    ''' <summary>
    ''' The window position is copied into Form2's boxes as text, but only in mini mode while Form2
    ''' is in its normal state.
    ''' </summary>
    Private Sub Form1_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Move
        If WINDOWMINI = True And Form2.WindowState = FormWindowState.Normal Then
            Form2.RichTextBox_controller2.Text = Me.Left
            Form2.RichTextBox_controller3.Text = Me.Top
        End If
    End Sub
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize


    End Sub
    ''' <summary>
    ''' Process.Start raises an error when winword.exe cannot be found, and the handler asks the
    ''' user about Word.
    ''' </summary>
    Private Sub LaunchwordprocessorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaunchwordprocessorToolStripMenuItem.Click

        On Error GoTo ErrorHandler

        System.Diagnostics.Process.Start("winword.exe")

        Exit Sub

ErrorHandler:
        MsgBox("Do you have Microsoft Word loaded on this machine?")
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1

    End Sub
    ''' <summary>
    ''' Every dropped path is appended in drop order. Nothing checks for duplicates or extensions.
    ''' </summary>
    Private Sub lbx_display2_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lbx_display2.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim dropped_files As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
            If dropped_files IsNot Nothing Then
                lbx_display2.Items.AddRange(dropped_files)
            End If
            lbx_display2.TopIndex = lbx_display2.Items.Count - 1
        End If
    End Sub
    ''' <summary>
    ''' Any drag is accepted as a copy. Dragged text is added as soon as it enters the list, before
    ''' any drop; dropped files are added in lbx_display2_DragDrop.
    ''' </summary>
    Private Sub lbx_display2_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lbx_display2.DragEnter
        e.Effect = DragDropEffects.Copy


        Dim dropped_file As Object

        dropped_file = e.Data.GetData(GetType(System.String))

        If dropped_file IsNot Nothing Then
            lbx_display2.Items.Add(dropped_file)
        End If
        lbx_display2.TopIndex = lbx_display2.Items.Count - 1
    End Sub
    ''' <summary>
    ''' Chooses an action from the last three characters of the selected entry. A wav opens Form4;
    ''' txt, doc, odt, rtf, ppt and xls open through the shell; a dsf shows a notice. A name like
    ''' "report.docx" ends in "ocx" and does nothing.
    ''' </summary>
    Private Sub lbx_display2_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbx_display2.MouseDoubleClick

        On Error GoTo ErrorHandler

        If Microsoft.VisualBasic.Right(lbx_display2.Items(lbx_display2.SelectedIndex), 3) = "wav" Then
            AxetPlay2.DeviceActive = False
            Form4.Show()
        End If
        If Microsoft.VisualBasic.Right(lbx_display2.Items(lbx_display2.SelectedIndex), 3) = "txt" Then
            System.Diagnostics.Process.Start(lbx_display2.Items(lbx_display2.SelectedIndex))

        End If
        If Microsoft.VisualBasic.Right(lbx_display2.Items(lbx_display2.SelectedIndex), 3) = "doc" Then
            System.Diagnostics.Process.Start(lbx_display2.Items(lbx_display2.SelectedIndex))

        End If
        If Microsoft.VisualBasic.Right(lbx_display2.Items(lbx_display2.SelectedIndex), 3) = "odt" Then
            System.Diagnostics.Process.Start(lbx_display2.Items(lbx_display2.SelectedIndex))

        End If
        If Microsoft.VisualBasic.Right(lbx_display2.Items(lbx_display2.SelectedIndex), 3) = "rtf" Then
            System.Diagnostics.Process.Start(lbx_display2.Items(lbx_display2.SelectedIndex))

        End If
        If Microsoft.VisualBasic.Right(lbx_display2.Items(lbx_display2.SelectedIndex), 3) = "ppt" Then
            System.Diagnostics.Process.Start(lbx_display2.Items(lbx_display2.SelectedIndex))

        End If
        If Microsoft.VisualBasic.Right(lbx_display2.Items(lbx_display2.SelectedIndex), 3) = "xls" Then
            System.Diagnostics.Process.Start(lbx_display2.Items(lbx_display2.SelectedIndex))

        End If
        If Microsoft.VisualBasic.Right(lbx_display2.Items(lbx_display2.SelectedIndex), 3) = "dsf" Then
            MsgBox("This is a protected, encrypted file. You need to decrypt to open.", MsgBoxStyle.Information)
        End If

        Exit Sub
ErrorHandler:

        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        MsgBox("Please note: missing file, or you may be using improper filename tags - these must not include /*. or characters not allowed in filenames. See report log for further details. Error: " & Err.Description, MsgBoxStyle.Exclamation)

        Exit Sub

    End Sub
    Private Sub lbx_display2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbx_display2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
        End If

    End Sub
    ''' <summary>
    ''' Copies the selected entry into ACTIVEFILENAME, the status label and the player source, and
    ''' writes its index as text. Str gives " 2" for index 2, and Val reads this back as 2 in the
    ''' remove and mark handlers.
    ''' </summary>
    Private Sub lbx_display2_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbx_display2.SelectedIndexChanged


        On Error GoTo ER_HAND

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = "c:\program files\Evbenor dictate\dictations"
        OpenFileDialog1.Filter = "wav files (*.wav)|*.wav|All files (*.*)|*.*"
        AxetPlay2.SourceFileName = OpenFileDialog1.FileName
        ' When the selection is cleared, Items(-1) raises an error that jumps to ER_HAND, so the
        ' earlier values are kept.
        ACTIVEFILENAME = lbx_display2.Items(lbx_display2.SelectedIndex)
        ToolStripStatusLabel1.Text = lbx_display2.Items(lbx_display2.SelectedIndex)

        AxetPlay2.SourceFileName = ACTIVEFILENAME
        TextBox_selected.Text = Str((lbx_display2.SelectedIndex))


' Execution also falls through this label normally, so an error simply ends the sub without any
' message or log entry.
ER_HAND:

    End Sub
    Private Sub FileCrypto1_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileCrypto1.Disposed

    End Sub
    ''' <summary>
    ''' The percent label is reset once a file finishes encrypting or decrypting.
    ''' </summary>
    Private Sub FileCrypto1_FileComplete(ByVal sender As System.Object, ByVal e As DrasaRel.CryptographyLib.FileCompleteEventArgs) Handles FileCrypto1.FileComplete
        ToolStripStatusLabel_percent.Text = "0%"
    End Sub
    Private Sub FileCrypto1_FileStatus(ByVal sender As System.Object, ByVal e As DrasaRel.CryptographyLib.FileStatusEventArgs) Handles FileCrypto1.FileStatus
        ' Str adds a leading space, so 45 is shown as " 45%".
        ToolStripStatusLabel_percent.Text = Str(e.percentageCompleted) & "%"

    End Sub
End Class
