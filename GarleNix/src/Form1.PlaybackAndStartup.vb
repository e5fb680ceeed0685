' Runs the main window's dictation work: playing, pausing and stopping a wave file through the
' AxetPlay2 player and the AxetRecord2 recorder, dialing and hanging up calls through AxetLine2,
' emailing and encrypting the current file, and startup. The play and pause buttons share pause
' state through PAUSESTATUS and TextBox2, which holds the paused position in seconds. Timer1 keeps
' POSITIONSECOND current, and the log lines and the pause check read it. The path of the opened or
' encrypted file passes through ACTIVEFILENAME and ToolStripStatusLabel1, which the encrypt and
' email handlers read. Startup runs in Form1_Load, then in Timer2's tick, which turns itself off,
' then in Timer3 closing Form2.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.IO.File
Imports System.Text.Encoding
Imports DrasaRel.CryptographyLib
Imports System.Security.Cryptography
Imports ZalviTix
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Play"

    ''' <summary>
    ''' One button with three roles, tried in order: resume if a paused position is stored in
    ''' TextBox2, pause if the player is running, otherwise start playback from scratch.
    ''' </summary>
    Private Sub ToolStripButton_play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_play.Click


        ' Val yields 0 for an empty or non-numeric box, so only a stored positive position counts
        ' as paused; the pause branch below and the pause button both store one.
        If Val(TextBox2.Text) > 0 Then

            PAUSESTATUS = False

            PAUSECOUNT = 0
            ToolStripButton_pause.ToolTipText = ""
            ' POSITIONSECOND is the value Timer1 last copied, so the logged time can lag the
            ' player by one tick. Str puts a leading space on positives and Left keeps 6
            ' characters, so 12.3456 is logged as " 12.34".
            lbx_display.Items.Add(DateTime.Now + ": dictation playback restarted at " + Strings.Left(Str(POSITIONSECOND), 6) + " s")


            AxetPlay2.DeviceActive = True


            ' Seeks forward by the stored position minus the number in Form2.RichTextBox10, added
            ' to where the device now stands. For example, a stored 12.5 and a box holding 2 move
            ' the position 10.5 seconds on.
            AxetPlay2.PositionSecond = AxetPlay2.PositionSecond + (Val(TextBox2.Text) - Val(Form2.RichTextBox10.Text))


            Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1


            PLAYTHENPAUSE = False

            ' Clearing the stored position makes the next click take the pause branch while the
            ' device is active.
            TextBox2.Text = ""
            Exit Sub
        End If


        If AxetPlay2.DeviceActive = True Then

            PAUSESTATUS = True
            ToolStripButton_pause.ToolTipText = ""
            lbx_display.Items.Add(DateTime.Now + ": dictation playback paused at " + Strings.Left(Str(POSITIONSECOND), 6) + " s")


            ' The position is stored as text; the resume branches here and in the pause button
            ' read it back with Val.
            TextBox2.Text = AxetPlay2.PositionSecond

            ' PAUSEPROGRESS keeps the percent reached, so the progress bar shows the paused point
            ' while Timer1 is not writing it.
            PAUSEPROGRESS = AxetPlay2.PositionPercent

            AxetPlay2.DeviceActive = False

            Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1


            PLAYTHENPAUSE = True

            ToolStripProgressBar1.Value = PAUSEPROGRESS
            Exit Sub
        End If

        ' Fresh start: the progress is reset, then Button5_Click_2 runs, then Button4_Click_1 runs
        ' twice, with PLAYCOUNTTAG set to 1 and then to 2 so each call can tell which pass it is.
        PAUSEPROGRESS = 0

        Button5_Click_2(100, e)

        PLAYCOUNTTAG = 1

        Button4_Click_1(100, e)

        PLAYCOUNTTAG = 2

        Button4_Click_1(100, e)

    End Sub

    ''' <summary>
    ''' Stops recording if the recorder is active, and otherwise stops playback; both paths run
    ''' ToolStripButton5_Click when CheckBox3 is ticked.
    ''' </summary>
    Private Sub ToolStripButton_stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_stop.Click

        Timer_recordingimage.Enabled = False
        ToolStripButton_record.ForeColor = Color.Black
        ToolStripButton_record.Text = "off"

        ' Clearing the saved pause position and the pause makes the next play click start fresh
        ' instead of resuming, with tmr_ontop no longer holding the progress bar.
        TextBox2.Text = ""
        PAUSEPROGRESS = 0
        PAUSESTATUS = False
        PAUSENUMBER = 0

        ' The recording indicator is hidden both before and after tmr_record is disabled, so a
        ' tick that is already queued cannot leave it showing.
        Me.PictureBox1.Visible = False

        tmr_record.Enabled = False
        Me.PictureBox1.Visible = False

        RECORDINGFLASH = False


        ' With no recording running, this is a playback stop, and it exits early without the
        ' recording-stopped log line.
        If AxetRecord2.DeviceActive = False Then


            lbx_display.Items.Add(DateTime.Now + ": stop command executed")
            lbx_display2.TopIndex = lbx_display2.Items.Count - 1
            AxetPlay2.DeviceActive = False

            If CheckBox3.Checked = True Then
                ToolStripButton5_Click(100, e)
            End If

            Exit Sub


        End If
        ' The recorder is switched off before the optional ToolStripButton5_Click, so that handler
        ' finds the take closed.
        AxetRecord2.DeviceActive = False

        If CheckBox3.Checked = True Then
            ' The take's row is selected, as the pause handler does, so that the take is encrypted.
            lbx_display2.SelectedIndex = lbx_display2.Items.Count - 1
            ToolStripButton5_Click(100, e)
        End If

        lbx_display.Items.Add(DateTime.Now + ": dictation file recording stopped")
        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1
        lbx_display2.TopIndex = lbx_display2.Items.Count - 1


    End Sub

    ''' <summary>
    ''' Toggles pause. A stored pause resumes using TextBox2, and a running playback with a positive
    ''' POSITIONSECOND pauses. Any run-time error is written to the log instead of being raised.
    ''' </summary>
    Private Sub ToolStripButton_pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_pause.Click

        On Error GoTo ErrorHandler


        If PAUSESTATUS = True Then
            ' Form2.RichTextBox_controller1 receives "nopause" and then "Pause", and it holds
            ' "Pause" when this branch ends.
            Form2.RichTextBox_controller1.Text = "nopause"


            PAUSESTATUS = False
            ' The logged restart time is lbl_pause minus the Form2.RichTextBox10 value. This can
            ' differ from the seek below, which uses TextBox2.
            lbx_display.Items.Add(DateTime.Now + ": dictation playback restarted at " + Strings.Left(Str(Val(lbl_pause.Text) - Val(Form2.RichTextBox10.Text)), 6) + " s")

            Form2.RichTextBox_controller1.Text = "Pause"

            AxetPlay2.DeviceActive = True


            ' Same seek as the play button's resume: stored seconds minus the RichTextBox10 value,
            ' added to the current position.
            AxetPlay2.PositionSecond = AxetPlay2.PositionSecond + (Val(TextBox2.Text) - Val(Form2.RichTextBox10.Text))
            ' As in the play handler, the used position is cleared so the next play click pauses.
            TextBox2.Text = ""

            Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1
            ' As in the play handler, a restart ends here, so the pause below does not follow it.
            Exit Sub
        End If


        ' Pausing needs Timer1 to have seen playback past 0 seconds; before that first tick, a
        ' click does nothing.
        If POSITIONSECOND > 0 And PAUSESTATUS = False Then

            Form2.RichTextBox_controller1.Text = "Pause"

            PAUSESTATUS = True
            ToolStripButton_pause.ToolTipText = "Pause/Restart"

            lbx_display.Items.Add(DateTime.Now + ": dictation playback paused at " + Strings.Left(Str(POSITIONSECOND), 6) + " s")

            ' The position stored here is the same value the play button tests, so a play click
            ' after this pause resumes instead of starting over.
            TextBox2.Text = AxetPlay2.PositionSecond


            ' Unlike the play button's pause, this one leaves PAUSEPROGRESS and the progress bar
            ' as they are.
            AxetPlay2.DeviceActive = False
            Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1


        End If

        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)


    End Sub
    ''' <summary>
    ''' Activates the line device, clears CallHandle so a new call is placed, then dials the number
    ''' typed in txt_dialnumber1.
    ''' </summary>
    Private Sub cmd_dialnumber1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_dial.Click

        AxetLine2.DeviceActive = True


        AxetLine2.CallHandle = 0

        'Make the voice call.  This sets the outbound phone number.
        AxetLine2.CallPhoneNumber = txt_dialnumber1.Text

        AxetLine2.CallDial()


    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click

        On Error GoTo ErrorHandler


        ' A cancelled dialog opens nothing.
        OpenFileDialog1.FileName = ""
        ' Multiple files can come back from the dialog; the first becomes the active file and all
        ' of them are listed in lbx_display2.
        OpenFileDialog1.InitialDirectory = "c:\dictations"

        OpenFileDialog1.Filter = "wav files (*.wav)|*.wav|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        'set play device with specified file

        AxetPlay2.SourceFileName = OpenFileDialog1.FileName

        ' The status label holds the file path that the email handler attaches, so opening a file
        ' also chooses what gets sent.
        ToolStripStatusLabel1.Text = OpenFileDialog1.FileName

        lbx_display.Items.Add(DateTime.Now + ": dictation file opened: " + OpenFileDialog1.FileName)
        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1

        ' lbl_time shows "N/A" until Timer1 sees a non-zero byte position for the new file.
        lbl_time.Text = "N/A"

        lbl_recordingformat.Text = "Recording: " + AxetRecord2.SourceFormatName

        Dim n As Integer
        lbx_display2.Items.Add(OpenFileDialog1.FileName)

        ' FileNames(0) is the same file added just above, so the loop starts at 1. With a single
        ' selection it runs zero times.
        For n = 1 To OpenFileDialog1.FileNames.Length - 1
            lbx_display2.Items.Add(OpenFileDialog1.FileNames(n))
        Next


        ' ACTIVEFILENAME is the input path that Button2 encrypts.
        ACTIVEFILENAME = OpenFileDialog1.FileName

        Exit Sub

ErrorHandler:

        ' On failure, the label and the timing text are still reset, so the window matches the
        ' dialog's choice even if the player refused the file.
        lbx_display.Items.Add(Err.Description)
        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1
        ToolStripStatusLabel1.Text = OpenFileDialog1.FileName
        lbl_time.Text = "N/A"
        Exit Sub

    End Sub
    ''' <summary>
    ''' Copies the player's progress into the window and caches the position in POSITIONSECOND for
    ''' the play and pause handlers.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        On Error GoTo ErrorHandler

        ToolStripProgressBar1.Value = AxetPlay2.PositionPercent

        ' Keeps 5 characters of Str, leading space included, so 7.25 is shown as " 7.25".
        lbl_timer.Text = Strings.Left(Str(AxetPlay2.PositionSecond), 5)

        If AxetPlay2.PositionByte <> 0 Then
            ' Whole kilobytes at 1000 bytes each: 1234567 bytes becomes Int(1234.567) = 1234 and
            ' is shown as " 1234 kB". At byte 0 the label keeps its earlier text.
            lbl_time.Text = Str(Int(AxetPlay2.PositionByte / 1000)) + " kB"
        End If

        POSITIONSECOND = AxetPlay2.PositionSecond


        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)
        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1


    End Sub
#End Region

#Region "File Transfer"


    ''' <summary>
    ''' Emails the file named in ToolStripStatusLabel1 to the recipients in Form2.RichTextBox1,
    ''' using sender, account and server settings read from Form2's boxes.
    ''' </summary>
    Private Sub Recipient1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recipient1ToolStripMenuItem.Click

        On Error GoTo ErrorHandler

        'Declare objects and variables.
        Dim oMsg As New SMTPWizard.SMTPMessage
        Dim mailto As String
        Dim mailfrom As String

        mailto = Form2.RichTextBox1.Text

        ' An empty recipient stops here, before the server settings are checked.
        If mailto = "" Then
            MsgBox("Recipient not set. Select in Tools > Settings - Email Tab", MsgBoxStyle.Information)
            Exit Sub
        End If

        mailfrom = Form2.RichTextBox6.Text

        Dim Server As String
        Dim Port As Integer
        Dim Password As String
        Dim Username As String

        Username = Form2.RichTextBox_username.Text
        Password = Form2.RichTextBox13.Text


        Server = Form2.RichTextBox_server.Text
        ' Val takes the leading number, so "587x" gives 587, while a blank or non-numeric port
        ' gives 0 and is rejected below.
        Port = Val(Form2.RichTextBox_port.Text)


        ' If cbo_priority holds none of the three words, the message keeps the priority it was
        ' created with.
        If cbo_priority.Text = "Normal" Then

            oMsg.Priority = SMTPWizard.SMTPMessagePriority.Normal
        End If

        If cbo_priority.Text = "Low" Then

            oMsg.Priority = SMTPWizard.SMTPMessagePriority.Low
        End If


        If cbo_priority.Text = "High" Then

            oMsg.Priority = SMTPWizard.SMTPMessagePriority.High
        End If


        ' All four settings must be present; any one missing stops the send before a connection is
        ' tried.
        If Username = "" Or Password = "" Or Server = "" Or Port = 0 Then

            MsgBox("Some server settings are missing. Please enter the correct details in Tools > Settings - Email tab")

            Exit Sub
        End If

        'Set the properties of the message.

        'Add a recipient.
        oMsg.From = SMTPWizard.SMTPMessageRecipient.Parse(mailfrom)
        ' Parse failures raise an error, which sends control to ErrorHandler.
        oMsg.TO = SMTPWizard.SMTPMessageRecipients.Parse(mailto)
        'Specify a subject.
        oMsg.Subject = "Dictation Studio File Attached"

        'Specify a file attachment.
        oMsg.Attachments.Add(ToolStripStatusLabel1.Text)


        ' Return receipts are requested only when chk_receipt is ticked.
        If chk_receipt.Checked = True Then
            oMsg.ReturnReceiptRequested = True
        Else
            oMsg.ReturnReceiptRequested = False

        End If

        ' Priority is set again from the same combo text, so the result equals that of the first
        ' block.
        If cbo_priority.Text = "High" Then

            oMsg.Priority = SMTPWizard.SMTPMessagePriority.High
        End If

        If cbo_priority.Text = "Normal" Then

            oMsg.Priority = SMTPWizard.SMTPMessagePriority.Normal
        End If

        If cbo_priority.Text = "Low" Then

            oMsg.Priority = SMTPWizard.SMTPMessagePriority.Low
        End If


        'Connect to the mail server.
        If Not SmtpWizardUC1.Connect(Server, Port, Username, Password) Then

            'If you get here, you weren't able to connect to the mail server.

        Else

            Dim n As Integer
            For n = 1 To 10000

            Next n
            ' Repaints the window before SendMessage, which runs on the UI thread until it
            ' returns.
            Me.Update()
            ' On success and on a failed send the connection is closed; a failed Connect logs
            ' nothing and goes straight to the progress reset.
            If SmtpWizardUC1.SendMessage(oMsg) Then

                'If you get here, the message was successfully sent.

                'Disconnect from the mail server.
                SmtpWizardUC1.Disconnect()

                lbx_display.Items.Add("Dictation file successfully sent to " + mailto)
                Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1

                MessageBox.Show("Dictation file successfully sent to " + mailto)

            Else

                'If you get here, you weren't able to send the message.
                SmtpWizardUC1.Disconnect()
                MsgBox("Message not sent.", MsgBoxStyle.Information)
            End If

        End If
        ToolStripProgressBar1.Value = 0


        Exit Sub
' Any failure, including an address that fails to parse, lands here; only the description is
' logged, and a connection that is open is closed.
ErrorHandler:
        SmtpWizardUC1.Disconnect()
        MsgBox("Message not sent.", MsgBoxStyle.Information)
        lbx_display.Items.Add(Err.Description)
        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1
    End Sub


    ''' <summary>
    ''' Asks first, then clears the event log and hands on to RemovefromlistToolStripMenuItem_Click
    ''' for the list entry itself.
    ''' </summary>
    Private Sub CleardisplayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleardisplayToolStripMenuItem.Click


        If MessageBox.Show("Are you sure you want to remove this file from this list? (n.b. this does not delete the file)", "Confirm remove", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then

            lbx_display.Items.Clear()


            RemovefromlistToolStripMenuItem_Click(100, e)

        End If


    End Sub
#End Region

#Region "Display"
    ''' <summary>
    ''' Shows the event log in place of the file list; the layout runs before and after the swap, so
    ''' it is computed for both visibility states.
    ''' </summary>
    Private Sub DisplayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayToolStripMenuItem.Click

        Form1_Resize(100, e)
        lbx_display2.Visible = False
        lbx_display.Visible = True
        Form1_Resize(100, e)


    End Sub
#End Region

#Region "End and end all calls"
    ''' <summary>
    ''' Ends the active call on AxetLine2; CallHandle is reset to 0 before CallActive is read.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error GoTo ErrorHandler
        AxetLine2.CallHandle = 0

        If AxetLine2.CallActive = True Then

            AxetLine2.CallActive = False

            lbx_display.Items.Add(DateTime.Now + ": call disconnected")
            Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1


        End If
        Exit Sub
ErrorHandler:
        ' The log line joins the line device's own error text with the run-time error description.
        lbx_display.Items.Add(DateTime.Now + ":" + AxetLine2.ErrorText + ":" + Err.Description)
        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1


    End Sub
#End Region

#Region "Encryption Decryption"
    ''' <summary>
    ''' Encrypts ACTIVEFILENAME into a copy with ".dsf" appended, then makes that copy the active
    ''' file, the status-label path and the stored last-recorded entry.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrorHandler


        FileCrypto1.Password = "Password1"


        FileCrypto1.InFileName = ACTIVEFILENAME
        ' The suffix is added to the full name, so c:\dictations\a.wav becomes
        ' c:\dictations\a.wav.dsf.
        FileCrypto1.OutFileName = ACTIVEFILENAME & ".dsf"
        FileCrypto1.Encrypt()


        lbx_display2.Items.Add(FileCrypto1.OutFileName)

        Me.lbx_display2.TopIndex = Me.lbx_display2.Items.Count - 1


        lbx_display.Items.Add(FileCrypto1.InFileName + " encrypted as: ")

        lbx_display.Items.Add("    " + FileCrypto1.OutFileName)


        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1
        Form2.RichTextBox_lastrecorded.Text = FileCrypto1.OutFileName
        ' RichTextBox.SaveFile with only a path writes rich-text format into that settings file.
        Form2.RichTextBox_lastrecorded.SaveFile("C:\Program Files\EVBENOR Dictate\Settings\dictationemail115.txt")

        ' From here on, email sends the encrypted copy, and a second click would encrypt it again
        ' as a.wav.dsf.dsf.
        ACTIVEFILENAME = FileCrypto1.OutFileName
        ToolStripStatusLabel1.Text = FileCrypto1.OutFileName

        Exit Sub


ErrorHandler:
        lbx_display.Items.Add(FileCrypto1.InFileName + " encryption problem: " + Err.Description + "; " + Str(Err.Number))
        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1


    End Sub
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo ErrorHandler


        ' Decrypt works from whatever InFileName, OutFileName and password FileCrypto2 already
        ' holds; none of them is set in this handler.
        FileCrypto2.Decrypt()

        lbx_display.Items.Add(FileCrypto2.InFileName + " decrypted to " + FileCrypto2.OutFileName)
        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1

        Exit Sub


ErrorHandler:
        lbx_display.Items.Add(FileCrypto2.InFileName + " decrypt problem: " + Err.Description + "; " + Str(Err.Number))
        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1
    End Sub
#End Region


    ''' <summary>
    ''' When playback finishes, Timer1 stops and the progress bar returns to 0, so the last position
    ''' stays in lbl_timer and POSITIONSECOND.
    ''' </summary>
    Private Sub axetplay2_OnDone1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxetPlay2.OnDone

        Timer1.Enabled = False
        ToolStripProgressBar1.Value = 0


    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click

        Form2.Show()

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The menu entry reuses the rewind button's handler.
    ''' </summary>
    Private Sub SkipbackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkipbackToolStripMenuItem.Click

        ToolStripButton_rewind_Click(100, e)
    End Sub

    ''' <summary>
    ''' The menu entry reuses the fast-forward button's handler.
    ''' </summary>
    Private Sub SkipforwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkipforwardToolStripMenuItem.Click

        ToolStripButton_fastforward_Click(100, e)
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Setup that runs once: Timer2 disables itself partway through. On an error before that point
    ''' the timer stays enabled, and the whole sequence runs again on the next tick.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        On Error GoTo ErrorHandler

        ' Keeps the window position current as of this startup tick in REMEMBERTOP and
        ' REMEMBERLEFT.
        REMEMBERTOP = Me.Top
        REMEMBERLEFT = Me.Left

        If Directory.Exists("c:\Program Files\EVBENOR Dictate\Settings") Then
        Else
            System.IO.Directory.CreateDirectory("c:\Program Files\EVBENOR Dictate\Settings")
        End If

        If Directory.Exists("c:\Program Files\EVBENOR Dictate\Sounds") Then
        Else
            System.IO.Directory.CreateDirectory("c:\Program Files\EVBENOR Dictate\Sounds")
        End If


        ' CreateDirectory also builds any missing parents, so c:\dictations exists after this and
        ' the list boxes below can point at it.
        If Directory.Exists("c:\dictations\todo") Then
        Else
            System.IO.Directory.CreateDirectory("c:\dictations\todo")
        End If


        If Directory.Exists("c:\dictations\intray") Then
        Else
            System.IO.Directory.CreateDirectory("c:\dictations\intray")
        End If

        If Directory.Exists("c:\dictations\outtray") Then
        Else
            System.IO.Directory.CreateDirectory("c:\dictations\outtray")
        End If

        DirListBox1.Path = "c:\Dictations"

        FileListBox1.Path = DirListBox1.Path


        ' ToolStripButton6_Click is called twice back to back, and startup keeps whatever state
        ' the two calls leave.
        ToolStripButton6_Click(100, e)
        ToolStripButton6_Click(100, e)

        ToolStripButton2.ToolTipText = "Email last selected item to: " + Recipient1ToolStripMenuItem.Text
        ToolStripButton3.ToolTipText = "Email multiple items to: " + Recipient1ToolStripMenuItem.Text
        ToolStripButton4.ToolTipText = "Pause recording. Wait for second beep before restarting to dictate."

        lbx_display.Items.Clear()
        Timer2.Enabled = False

        ' Form2 is shown minimized so its settings boxes are loaded for the combo entries below,
        ' and Timer3 closes it on its next tick.
        Form2.WindowState = FormWindowState.Minimized
        Form2.Show()
        Timer3.Enabled = True


        ' The volume slider and its percent label start from the player's current volume.
        TrackBar1.Value = AxetPlay2.VolumePosition
        lbl_volume.Text = Str(TrackBar1.Value) & "%"
        lbx_display2.AllowDrop = True

        ' Five recipient entries from Form2 fill the combo box, and the first is preselected.
        ComboBox1.Items.Add(Form2.RichTextBox1.Text)
        ComboBox1.Items.Add(Form2.RichTextBox2.Text)
        ComboBox1.Items.Add(Form2.RichTextBox3.Text)
        ComboBox1.Items.Add(Form2.RichTextBox4.Text)

        ComboBox1.Items.Add(Form2.RichTextBox5.Text)
        ComboBox1.Text = Form2.RichTextBox1.Text

        Exit Sub
ErrorHandler:
        lbx_display.Items.Add(Err.Description)

        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1

    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim pressed As String = "keys"
        pressed = pressed + Chr(e.KeyChar.ToString)
        lbx_display.Items.Add(pressed)
    End Sub

    ''' <summary>
    ''' Runs once: it disables itself, then closes the Form2 shown during Timer2's startup tick.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick

        Timer3.Enabled = False
        Form2.Close()

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        ' FormClosing also closes Form2, Form5 and Form3; Form4 is closed only from this menu
        ' item. The main window closes last, so the others are closed while it still stands.
        Form2.Close()

        Form3.Close()
        Form4.Close()

        Form5.Close()
        Me.Close()


    End Sub

    ''' <summary>
    ''' Stops playback, recording, the answering timer and silence monitoring, then hangs up; each
    ''' device step rereads DeviceActive to log a switch-off that did not take.
    ''' </summary>
    Private Sub cmd_hangup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_hangup.Click

        On Error GoTo ErrorHandler


        'If playback is active, turn it off
        If AxetPlay2.DeviceActive = True Then
            AxetPlay2.DeviceActive = False
            If AxetPlay2.DeviceActive = True Then
                lbx_display.Items.Add("Error = " + AxetPlay2.ErrorText)
            End If

        End If

        'If recording is active, turn it off
        If AxetRecord2.DeviceActive = True Then
            AxetRecord2.DeviceActive = False
            If AxetRecord2.DeviceActive = True Then
                lbx_display.Items.Add("Error = " + AxetRecord2.ErrorText)
            End If

        End If

        'Shut off call answering device if active.
        TimerAutomatedAnsweringDevice.Enabled = False


        'If call silence detection is active, turn it off.
        If AxetLine2.CallMonitorSilenceActive = True Then
            AxetLine2.CallMonitorSilenceActive = False
        End If

        'If a call is active, hang it up.
        If AxetLine2.CallHangup() = False Then
            lbx_display.Items.Add("Error = " + AxetLine2.ErrorText)
        End If


        Exit Sub

ErrorHandler:
        lbx_display.Items.Add(DateTime.Now + ":" + AxetLine2.ErrorText + ":" + Err.Description)
        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1


    End Sub

    ''' <summary>
    ''' ACTIVATEDCOUNTER cycles 1, 2, 3, 1 on each activation (from 0 the first value is 1), and it
    ''' is written to Form2 as Str text such as " 2".
    ''' </summary>
    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ACTIVATEDCOUNTER = ACTIVATEDCOUNTER + 1

        If ACTIVATEDCOUNTER = 4 Then
            ACTIVATEDCOUNTER = 1
        End If
        Form2.RichTextBox_controller1.Text = Str(ACTIVATEDCOUNTER)

    End Sub
    ''' <summary>
    ''' Closing the main window by any route also closes Form2, Form5 and Form3.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Form2.Close()
        Form5.Close()
        Form3.Close()


    End Sub



    ''' <summary>
    ''' Sets up the SMTP component, enables the telephony and audio devices, fills ComboDevice, then
    ''' sets the layout.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim x As Integer


        SmtpWizardUC1.SerialNumber = "YOUR-SMTPWIZARD-SERIAL-NUMBER"
        lbx_display2.AllowDrop = True

        ' gbInitialized lets CheckLoop_CheckStateChanged act from here on.
        gbInitialized = True

        'Enable all the Interop.linear components. They are all enabled by
        'default so you could skip this step, but we wanted you to see the
        'code so that you would know that it is available.
        AxetLine2.Enabled = True
        AxetPhone2.Enabled = True
        AxetPlay2.Enabled = True
        AxetRecord2.Enabled = True


        'Populate the device combo box with the device names
        'supported by the Interop.linear layer.


        ComboDevice.Items.Clear()


        ' DeviceID 0 is selected before DeviceCount and DeviceList are read for the device names.
        AxetLine2.DeviceID = 0


        ' One combo entry per device index, 0 to DeviceCount - 1; with no devices the loop and the
        ' preselection below are both skipped.
        For x = 0 To (AxetLine2.DeviceCount - 1)
            ComboDevice.Items.Add(AxetLine2.DeviceList.ControlDefault(x))
        Next x


        'By default, make the first device in our list currently active.
        If (ComboDevice.Items.Count > 0) Then

            ComboDevice.SelectedIndex = 0

        End If

        Form1_Resize(100, e)

    End Sub


    ''' <summary>
    ''' The timer firing means no silence arrived within its interval; for example, an Interval of
    ''' 5000 logs " 5000 milliseconds".
    ''' </summary>
    Private Sub TimerAutomatedAnsweringDevice_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAutomatedAnsweringDevice.Tick

        'Turn off this timer.  It gets turned on again whenever silence is detected on the line.
        TimerAutomatedAnsweringDevice.Enabled = False

        AxetLine2.CallMonitorSilenceActive = False

        lbx_display.Items.Add("Silence not detected in " + Str(TimerAutomatedAnsweringDevice.Interval) + " milliseconds; Likely an automated device")


        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1


    End Sub

    ''' <summary>
    ''' Logs the current call handle, the phone device ID and the line's phone ID on each call-state
    ''' change.
    ''' </summary>
    Private Sub axetline2_OnCallState(ByVal sender As System.Object, ByVal e As AxetTT37.IetLineEvents_OnCallStateEvent) Handles AxetLine2.OnCallState

        'REM - For testing, display the current call handles to the user.
        lbx_display.Items.Add("Call handle = " + Str(AxetLine2.CallHandle))
        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1


        lbx_display.Items.Add("Phone.DeviceID=" + Str(AxetPhone2.DeviceID))

        lbx_display.Items.Add("Line.phoneID=" + Str(AxetLine2.PhoneID))

        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1

    End Sub

    ''' <summary>
    ''' When the line goes idle, state is reset: answering is disabled, dial tone enabled, digit and
    ''' silence monitoring switched off, and playback and recording stopped.
    ''' </summary>
    Private Sub axetline2_OnIdle(ByVal sender As System.Object, ByVal e As AxetTT37.IetLineEvents_OnIdleEvent) Handles AxetLine2.OnIdle

        State = ""
        lbx_display.Items.Add("axetline2.OnIdle")

        CommandAnswer.Enabled = False
        CommandDialtone.Enabled = True


        'Shut off call answering device if active.
        TimerAutomatedAnsweringDevice.Enabled = False

        AxetLine2.CallMonitorDigitsActive = False

        'REM - If call silence detection is active, turn it off.

        AxetLine2.CallMonitorSilenceActive = False

        'If we are recording or playing, shut off those devices too.
        If AxetPlay2.DeviceActive = True Then

            ' DeviceActive is read again after it is set to False, so a device that stays on gets
            ' its error text logged.
            AxetPlay2.DeviceActive = False
            If AxetPlay2.DeviceActive = True Then
                lbx_display.Items.Add("Error = " + AxetPlay2.ErrorText)

            End If

        End If

        If AxetRecord2.DeviceActive = True Then
            AxetRecord2.DeviceActive = False
            If AxetRecord2.DeviceActive = True Then
                lbx_display.Items.Add("Error = " + AxetRecord2.ErrorText)

            End If

        End If


    End Sub

    Private Sub axetline2_OnCallEnd(ByVal sender As System.Object, ByVal e As AxetTT37.IetLineEvents_OnCallEndEvent) Handles AxetLine2.OnCallEnd
        lbx_display.Items.Add(DateTime.Now + ": call has ended")
        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1

    End Sub

    Private Sub axetline2_OnError(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxetLine2.OnError

        lbx_display.Items.Add(DateTime.Now + ": error" + AxetLine2.ErrorText)
        Me.lbx_display.TopIndex = Me.lbx_display.Items.Count - 1
    End Sub

    Private Sub CheckLoop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckLoop.CheckedChanged

    End Sub

    ''' <summary>
    ''' Mirrors the loop check box into the player's DeviceLoop. Changes made before Form1_Load sets
    ''' gbInitialized, such as a state set at design time, never reach the player.
    ''' </summary>
    Private Sub CheckLoop_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckLoop.CheckStateChanged

        If gbInitialized <> True Then
            Exit Sub

        End If


        If CheckLoop.CheckState = Windows.Forms.CheckState.Checked Then
            AxetPlay2.DeviceLoop = True
        Else
            AxetPlay2.DeviceLoop = False

        End If
    End Sub


End Class
