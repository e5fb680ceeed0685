' Handles the main window's tray browsing, compact and full layouts, transparency, emailing of the
' current file, and the file-list context menu. The two open-dialog handlers load the chosen file
' into AxetPlay2, log it in lbx_display, put its path in ToolStripStatusLabel1 and lbx_display2,
' and store it in ACTIVEFILENAME. The directory and file list boxes also add paths to
' lbx_display2. The email handlers later attach whatever path ToolStripStatusLabel1 holds, with
' recipient, sender and server settings read from Form2's text boxes. The context menu acts on the
' selected lbx_display2 entry, and its Opening handler picks Encrypt or Decrypt from
' ACTIVEFILENAME.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the path of the file most recently chosen in either open dialog.
    ''' ContextMenuStrip1_Opening reads it, not the selected list entry, to decide which of Encrypt
    ''' and Decrypt to show.
    ''' </summary>
    Dim ACTIVEFILENAME As String
    ''' <summary>
    ''' REMEMBERTOP and REMEMBERLEFT are Integer fields. Until something assigns them, they are 0,
    ''' so the normal layout puts the window at the screen's top-left corner.
    ''' </summary>
    Dim REMEMBERTOP As Integer
    Dim REMEMBERLEFT As Integer
    ''' <summary>
    ''' Set to True when the compact layout is applied and to False when the full layout is
    ''' restored.
    ''' </summary>
    Dim WINDOWMINI As Boolean

    Private Sub MedicalDictationwebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MedicalDictationwebToolStripMenuItem.Click
        On Error GoTo ERR_Handler
        ' Opens the address with the shell's default handler. If no handler can be started, the
        ' error text goes to the log instead.
        System.Diagnostics.Process.Start("http://www.vendor-website.example")
        Exit Sub
ERR_Handler:
        lbx_display.Items.Add(Err.Description)
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        On Error GoTo ERR_Handler
        ' A cancelled dialog opens nothing.
        OpenFileDialog1.FileName = ""
        ' Always starts in the fixed in-tray folder, whatever folder was browsed last.
        OpenFileDialog1.InitialDirectory = "c:\dictations\intray"
        OpenFileDialog1.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        'files may be in any format that Windows Media Player can handle

        AxetPlay2.SourceFileName = OpenFileDialog1.FileName
        ' The status label text is more than a display. Both email handlers attach the file at
        ' this path, so it must stay a full file path.
        ToolStripStatusLabel1.Text = OpenFileDialog1.FileName
        lbx_display.Items.Add(System.DateTime.Now & ": dictation file opened: " & OpenFileDialog1.FileName)

        ' Setting TopIndex to the last index scrolls the log so the newest line is visible. The
        ' same step follows every log write in this file.
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        lbl_time.Text = "N/A"
        ' Shows the recorder control's SourceFormatName next to the file just loaded into the
        ' player.
        lbl_recordingformat.Text = "Recording: " & AxetRecord2.SourceFormatName

        ' FileName is the first selected file, so the loop starts at index 1 to add only the
        ' others. With a single selection, FileNames.Length is 1 and the loop body never runs.
        lbx_display2.Items.Add(OpenFileDialog1.FileName)
        For count = 1 To OpenFileDialog1.FileNames.Length - 1
            lbx_display2.Items.Add(OpenFileDialog1.FileNames(count))
        Next count
        ACTIVEFILENAME = OpenFileDialog1.FileName
        Exit Sub

' Reached when loading into the player or logging fails. The status label still takes the dialog's
' FileName, so a later email would attach that path.
ERR_Handler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        ToolStripStatusLabel1.Text = OpenFileDialog1.FileName
        lbl_time.Text = "N/A"
    End Sub

    ''' <summary>
    ''' Works the same way as the in-tray handler, but starts in the out-tray folder and offers doc
    ''' and wav filters before All files.
    ''' </summary>
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        On Error GoTo ERR_Handler
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = "c:\dictations\outtray"
        OpenFileDialog1.Filter = "doc files (*.doc)|*.doc|wav files (*.wav)|*.wav|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        'files may be in various formats
        AxetPlay2.SourceFileName = OpenFileDialog1.FileName
        ToolStripStatusLabel1.Text = OpenFileDialog1.FileName
        lbx_display.Items.Add(System.DateTime.Now & ": file opened: " & OpenFileDialog1.FileName)

        lbx_display.TopIndex = lbx_display.Items.Count - 1
        lbl_time.Text = "N/A"
        lbl_recordingformat.Text = "Recording: " & AxetRecord2.SourceFormatName

        lbx_display2.Items.Add(OpenFileDialog1.FileName)
        For count = 1 To OpenFileDialog1.FileNames.Length - 1
            lbx_display2.Items.Add(OpenFileDialog1.FileNames(count))
        Next count
        ACTIVEFILENAME = OpenFileDialog1.FileName
        Exit Sub

ERR_Handler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        ToolStripStatusLabel1.Text = OpenFileDialog1.FileName
        lbl_time.Text = "N/A"

    End Sub

    ''' <summary>
    ''' Switches to a compact 680 by 140 layout: menu and status bars hidden, toolbar at the top,
    ''' and both lists 80 high at y=40. Only the log stays visible until lbx_display_Click shows
    ''' lbx_display2 again.
    ''' </summary>
    Private Sub MiniwindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniwindowToolStripMenuItem.Click
        'shrink window to a smaller size. hides outtray
        Me.Left = Val(Form2.RichTextBox_controller2.Text)
        Me.Top = Val(Form2.RichTextBox_controller3.Text)
        lbx_display2.Visible = False
        lbx_display.Visible = True
        WINDOWMINI = True
        MenuStrip1.Visible = False 'hides menu bar
        Me.Width = 680 'set window position and size
        Me.Height = 140
        lbx_display2.Height = 80
        StatusStrip1.Visible = False
        ToolStrip1.Top = 0
        lbx_display2.Top = 40
        lbx_display.Top = 40
        lbx_display2.Height = 80
        lbx_display.Height = 80
        lbx_display2.Left = 2
        lbx_display.Left = 2
        ' Two help lines and two blanks are added, so the log has at least four items and Count -
        ' 1 is a valid index for the selection below.
        lbx_display.Items.Add("[ to return to main window press <ctrl>+<F1> ]")
        lbx_display.Items.Add("[ to play audio click in this window, then double click file ]")
        lbx_display.Items.Add(" ")
        lbx_display.Items.Add(" ")
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        lbx_display.SelectedIndex = lbx_display.Items.Count - 1
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        ' With an empty lbx_display2, Count - 1 is -1, which clears its selection.
        lbx_display2.SelectedIndex = lbx_display2.Items.Count - 1
        lbx_display2.TopIndex = lbx_display2.Items.Count - 1


        lbx_display2.TopIndex = lbx_display2.Items.Count - 1

        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Restores the full 732 by 456 layout with both lists 186 high at y=66, the menu and status
    ''' bars shown, and the toolbar moved below the menu at y=24.
    ''' </summary>
    Private Sub NormalwindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormalwindowToolStripMenuItem.Click
        WINDOWMINI = False
        ToolStrip1.Top = 24
        StatusStrip1.Visible = True

        MenuStrip1.Visible = True 'restores menu bar
        lbx_display2.Top = 66 'set window position and size
        lbx_display.Top = 66
        lbx_display2.Height = 186
        lbx_display.Height = 186
        lbx_display2.Left = 2
        lbx_display.Left = 2
        Me.Width = 732
        Me.Height = 456
        Me.Top = REMEMBERTOP
        Me.Left = REMEMBERLEFT
        lbx_display2.Top = 66 'set window position and size
        lbx_display.Top = 66
        lbx_display2.Height = 186
        lbx_display.Height = 186
        lbx_display2.Left = 2
        lbx_display.Left = 2
        Me.Width = 732
        Me.Height = 456
        Me.Top = REMEMBERTOP
        Me.Left = REMEMBERLEFT
        lbx_display2.Visible = True
        lbx_display.Visible = True
        ' Resets any transparency left by MaketransparentToolStripMenuItem_Click.
        Me.Opacity = 1

    End Sub

    Private Sub HideallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideallToolStripMenuItem.Click
        'minimise both windows
        Form2.WindowState = FormWindowState.Minimized
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub MaketranslucentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Form.Opacity keeps values between 0 and 1, so from 1 one call gives 0.5 and a second
        ' gives 0.
        Me.Opacity = (Me.Opacity) - 0.5

    End Sub

    Private Sub Opacity100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Opacity = 1
    End Sub

    Private Sub lbx_display_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbx_display.Click
        ' In the compact layout, lbx_display2 is hidden, so clicking the log brings the file list
        ' back.
        lbx_display2.Visible = True
    End Sub

    Private Sub MaketransparentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaketransparentToolStripMenuItem.Click
        ' Each click lowers opacity by 0.2 and wraps around below 0.1. For example, 1 becomes 0.8,
        ' 0.6, 0.4, 0.2, then about 0, which is under 0.1 and resets to 1, so five clicks bring it
        ' back.
        Me.Opacity = (Me.Opacity) - 0.2
        If Me.Opacity < 0.1 Then
            Me.Opacity = 1
        End If
    End Sub

    Private Sub ToolStripButton8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ' MiniwindowToolStripMenuItem_Click never reads sender, so the placeholder 100 passed here
        ' has no effect.
        MiniwindowToolStripMenuItem_Click(100, e)
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        MiniWindowsMediaPlayerToolStripMenuItem_Click(100, e)
    End Sub

    ''' <summary>
    ''' Emails the file named in the status bar to the fourth stored recipient. Validation exits
    ''' before any connection: first if the recipient is empty, then if the user name, password or
    ''' server is empty or the port is 0.
    ''' </summary>
    Private Sub Recipient4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recipient4ToolStripMenuItem.Click
        On Error GoTo ERR_handler
        '===========================================
        'set mail object
        '===========================================

        Dim msg As New ZalviTix.SMTPWizard.SMTPMessage
        Dim EmailAddress As String
        EmailAddress = Form2.RichTextBox4.Text
        ' Nothing else is read or built before this check, so an empty recipient leaves the form
        ' untouched.
        If EmailAddress = "" Then
            MsgBox("Recipient 4 not set. Select in Tools > Settings - Email Tab", MsgBoxStyle.Information)

            Exit Sub
        End If
        Dim FROMADDRESS As String
        FROMADDRESS = Form2.RichTextBox6.Text

        Dim SMTP_USERNAME As String
        Dim PASSWORD As String
        Dim SERVER As String
        Dim PORT As Integer
        SMTP_USERNAME = Form2.RichTextBox_username.Text
        PASSWORD = Form2.RichTextBox13.Text
        SERVER = Form2.RichTextBox_server.Text
        ' Val gives 0 for empty or non-numeric port text, and the check below treats 0 as a
        ' missing setting.
        PORT = Val(Form2.RichTextBox_port.Text)

        ' The combo text must match exactly, with the same letter case. Any other text leaves the
        ' message's default priority.
        If cbo_priority.Text = "Normal" Then msg.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.Normal
        If cbo_priority.Text = "Low" Then msg.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.Low
        If cbo_priority.Text = "High" Then msg.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.High

        If (SMTP_USERNAME = "") Or (PASSWORD = "") Or (SERVER = "") Or (PORT = 0) Then
            MsgBox("Some server settings are missing. Please enter the correct details in Tools > Settings - Email tab")
            Exit Sub
        End If
        ' Return receipt follows the checkbox exactly: checked requests it, unchecked turns it
        ' off.
        If chk_receipt.Checked = True Then msg.ReturnReceiptRequested = True
        If chk_receipt.Checked = False Then msg.ReturnReceiptRequested = False
        'set sender and recipent of email
        msg.From = ZalviTix.SMTPWizard.SMTPMessageRecipient.Parse(FROMADDRESS)
        msg.TO = ZalviTix.SMTPWizard.SMTPMessageRecipients.Parse(EmailAddress)
        msg.Subject = "Dictation Studio File Attached"

        'attach file
        msg.Attachments.Add(ToolStripStatusLabel1.Text)

        If cbo_priority.Text = "High" Then msg.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.High
        If cbo_priority.Text = "Normal" Then msg.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.Normal
        If cbo_priority.Text = "Low" Then msg.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.Low
        '===========================================
        'send the mail
        '===========================================
        Dim counter1 As Integer
        ' If Connect returns False, no message box or log line follows. Control falls through to
        ' the progress bar reset.
        If SmtpWizardUC1.Connect(SERVER, PORT, SMTP_USERNAME, PASSWORD) Then
            For counter1 = 1 To 10000
            Next counter1
            ' Repaints the form before the blocking send, so the UI is not left half-drawn while
            ' SendMessage runs.
            Me.Update()
            ' If SendMessage returns False, the connection is closed and the user told.
            If SmtpWizardUC1.SendMessage(msg) Then

                MessageBox.Show("Dictation file successfully sent!")
                SmtpWizardUC1.Disconnect()
                lbx_display.Items.Add("Dictation file successfully sent to " & EmailAddress)
                lbx_display.TopIndex = lbx_display.Items.Count - 1
            Else
                SmtpWizardUC1.Disconnect()
                MsgBox("Message not sent.", MsgBoxStyle.Information)
            End If
        End If
        ' Returns the progress bar to empty on every path that reaches here, whether the send
        ' succeeded, failed or never connected.
        ToolStripProgressBar1.Value = 0

        Exit Sub
ERR_handler:
        ' Any error after the mail object is created ends here. Disconnect runs even when no
        ' connection was made, then the error text is logged.
        SmtpWizardUC1.Disconnect()
        MsgBox("Message not sent.", MsgBoxStyle.Information)
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        Exit Sub

    End Sub

    ''' <summary>
    ''' Follows the same steps as the recipient 4 handler, but sends to the address in
    ''' Form2.RichTextBox5. The return receipt is set after the attachment instead of before.
    ''' </summary>
    Private Sub Recipient5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recipient5ToolStripMenuItem.Click
        On Error GoTo ERR_handler
        '===========================================
        'set mail object
        '===========================================

        Dim msg As New ZalviTix.SMTPWizard.SMTPMessage
        Dim EmailAddress As String
        EmailAddress = Form2.RichTextBox5.Text
        If EmailAddress = "" Then
            MsgBox("Recipient 5 not set. Select in Tools > Settings - Email Tab", MsgBoxStyle.Information)

            Exit Sub
        End If
        Dim FROMADDRESS As String
        FROMADDRESS = Form2.RichTextBox6.Text

        Dim SMTP_USERNAME As String
        Dim PASSWORD As String
        Dim SERVER As String
        Dim PORT As Integer
        SMTP_USERNAME = Form2.RichTextBox_username.Text
        PASSWORD = Form2.RichTextBox13.Text
        SERVER = Form2.RichTextBox_server.Text
        PORT = Val(Form2.RichTextBox_port.Text)

        If cbo_priority.Text = "Normal" Then msg.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.Normal
        If cbo_priority.Text = "Low" Then msg.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.Low
        If cbo_priority.Text = "High" Then msg.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.High

        If (SMTP_USERNAME = "") Or (PASSWORD = "") Or (SERVER = "") Or (PORT = 0) Then
            MsgBox("Some server settings are missing. Please enter the correct details in Tools > Settings - Email tab")
            Exit Sub
        End If

        'set sender and recipent of email
        msg.From = ZalviTix.SMTPWizard.SMTPMessageRecipient.Parse(FROMADDRESS)
        ' The recipient text goes through SMTPMessageRecipients.Parse, the plural form, while the
        ' sender uses the single-recipient parser.
        msg.TO = ZalviTix.SMTPWizard.SMTPMessageRecipients.Parse(EmailAddress)
        msg.Subject = "Dictation Studio File Attached"

        'attach file
        msg.Attachments.Add(ToolStripStatusLabel1.Text)
        If cbo_priority.Text = "High" Then msg.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.High
        If cbo_priority.Text = "Normal" Then msg.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.Normal
        If cbo_priority.Text = "Low" Then msg.Priority = ZalviTix.SMTPWizard.SMTPMessagePriority.Low

        If chk_receipt.Checked = True Then msg.ReturnReceiptRequested = True
        If chk_receipt.Checked = False Then msg.ReturnReceiptRequested = False
        '===========================================
        'send the mail
        '===========================================
        Dim counter1 As Integer
        ' As in the recipient 4 handler, a failed Connect shows nothing and goes straight to the
        ' progress bar reset.
        If SmtpWizardUC1.Connect(SERVER, PORT, SMTP_USERNAME, PASSWORD) Then
            For counter1 = 1 To 10000
            Next counter1
            Me.Update()
            If SmtpWizardUC1.SendMessage(msg) Then

                MessageBox.Show("Dictation file successfully sent!")
                SmtpWizardUC1.Disconnect()
                lbx_display.Items.Add("Dictation file successfully sent to " & EmailAddress)
                lbx_display.TopIndex = lbx_display.Items.Count - 1
            Else
                SmtpWizardUC1.Disconnect()
                MsgBox("Message not sent.", MsgBoxStyle.Information)
            End If
        End If
        ToolStripProgressBar1.Value = 0

        Exit Sub
ERR_handler:
        ' Disconnect is called even if the failure happened before Connect.
        SmtpWizardUC1.Disconnect()
        MsgBox("Message not sent.", MsgBoxStyle.Information)
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        Exit Sub

    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Runs the word-processor launch first, then the ToolStripButton11 handler, in that order.
        LaunchwordprocessorToolStripMenuItem_Click(100, e)
        ToolStripButton11_Click(100, e)
    End Sub

    Private Sub DirListBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DirListBox1.MouseClick
        ' Keeps the file list on the clicked folder. The double-click handler called next assigns
        ' the same path again.
        FileListBox1.Path = DirListBox1.Path
        DirListBox1_MouseDoubleClick(100, e)
    End Sub

    Private Sub DirListBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DirListBox1.MouseDoubleClick
        FileListBox1.Path = DirListBox1.Path
    End Sub

    ''' <summary>
    ''' Mouse down, mouse up and selection change all sync the path, so the file list follows the
    ''' folder list however the selection changes.
    ''' </summary>
    Private Sub DirListBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DirListBox1.MouseDown
        FileListBox1.Path = DirListBox1.Path
    End Sub

    Private Sub DirListBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DirListBox1.MouseUp
        FileListBox1.Path = DirListBox1.Path
    End Sub

    Private Sub DirListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirListBox1.SelectedIndexChanged
        FileListBox1.Path = DirListBox1.Path
    End Sub

    Private Sub FileListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListBox1.SelectedIndexChanged
        ' Builds a full path from folder and file. For example, "c:\dictations\intray" and "a.wav"
        ' give "c:\dictations\intray\a.wav". Selecting the same file again adds a duplicate entry.
        lbx_display2.Items.Add(FileListBox1.Path & "\" & FileListBox1.FileName)
        lbx_display2.TopIndex = lbx_display2.Items.Count - 1
    End Sub

    Private Sub EncryptallfilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncryptallfilesToolStripMenuItem.Click
        On Error GoTo ERR_Handler
        lbx_display2.Refresh()
        ' Choosing Cancel returns before any entry is touched.
        If MessageBox.Show("Click OK to confirm that no files are already encrypted. Remove encrypted files (ending .dsf) from this list using 'Delete'.", "Confirm files unencrypted", MessageBoxButtons.OKCancel) <> Windows.Forms.DialogResult.OK Then Exit Sub
        For Count = 0 To lbx_display2.Items.Count - 1
            ' Each entry is selected before Button2_Click_1 runs. The log line then appends the
            ' text directly to the path, so "c:\x\a.wav" is logged as "c:\x\a.wavFile encrypted".
            lbx_display2.SelectedIndex = Count
            Button2_Click_1(100, e)
            lbx_display.Items.Add(lbx_display2.Items.Item(Count) + "File encrypted")
            lbx_display.TopIndex = lbx_display.Items.Count - 1
        Next
        Exit Sub
ERR_Handler:
        ' An error stops the loop at the failing entry. Entries before it have already been
        ' processed and logged.
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub

    Private Sub ComboBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.MouseLeave
        ' The tooltip is refreshed only when the pointer leaves the combo, so it shows the combo
        ' text as it was at that moment.
        ToolStripButton2.ToolTipText = "Email selected item to: " + ComboBox1.Text
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
    End Sub

    Private Sub Template1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Template1ToolStripMenuItem.Click
        On Error GoTo ERR_Handler
        ' Opens the template with whatever program Windows associates with .doc. The
        ' ToolStripButton11 handler runs only if that start succeeds.
        System.Diagnostics.Process.Start("C:\Program Files\EVBENOR Dictate\Templates\template1.doc")
        ToolStripButton11_Click(100, e)
        Exit Sub
ERR_Handler:
        ' A missing template file or a missing file association both end here, with the same
        ' prompt and the error text logged.
        MsgBox("Program or file not found. Do you have Microsoft Word loaded on this machine? You may need to define the template Word files.")
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub

    Private Sub ToolStripSplitButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.Click

    End Sub

    Private Sub BlankworddocumentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlankworddocumentToolStripMenuItem.Click
        On Error GoTo ERR_Handler
        ' Errors that the called handlers do not handle themselves come back to this handler and
        ' show the same prompt.
        LaunchwordprocessorToolStripMenuItem_Click(100, e)
        ToolStripButton11_Click(100, e)
        Exit Sub
ERR_Handler:
        MsgBox("Program or file not found. Do you have Microsoft Word loaded on this machine? You may need to define the template Word files.")
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub

    Private Sub Template2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Template2ToolStripMenuItem.Click
        On Error GoTo ERR_Handler
        ' Works the same way as the first template handler, but opens the second template file.
        System.Diagnostics.Process.Start("C:\Program Files\EVBENOR Dictate\Templates\template2.doc")
        ToolStripButton11_Click(100, e)
        Exit Sub
ERR_Handler:
        MsgBox("Program or file not found. Do you have Microsoft Word loaded on this machine? You may need to define the template Word files.")
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub

    Private Sub Template3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Template3ToolStripMenuItem.Click
        On Error GoTo ERR_Handler
        ' Works the same way as the first template handler, but opens the third template file.
        System.Diagnostics.Process.Start("C:\Program Files\EVBENOR Dictate\Templates\template3.doc")
        ToolStripButton11_Click(100, e)
        Exit Sub
ERR_Handler:
        MsgBox("Program or file not found. Do you have Microsoft Word loaded on this machine? You may need to define the template Word files.")
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
    End Sub

    Private Sub TableLayoutPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanel1.Paint

    End Sub

    Private Sub TableLayoutPanel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableLayoutPanel1.Resize

    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        ' The extension is the last three characters, in any case. "x.docx" yields "ocx", so it
        ' does not match.
        If e.ClickedItem.Text = "Open" Then
            On Error GoTo ERR_Handler
            ' With no entry selected, SelectedIndex is -1 and indexing fails, which sends control
            ' to the error handler.
            Dim extension As String = LCase(Strings.Right(lbx_display2.Items(lbx_display2.SelectedIndex), 3))
            ' For a wav entry, the player control is deactivated before Form4 is shown.
            If extension = "wav" Then AxetPlay2.DeviceActive = False : Form4.Show()
            ' Text, word-processor, spreadsheet and presentation extensions are opened with their
            ' associated programs.
            If extension = "txt" Then System.Diagnostics.Process.Start(lbx_display2.Items(lbx_display2.SelectedIndex))
            If extension = "doc" Then System.Diagnostics.Process.Start(lbx_display2.Items(lbx_display2.SelectedIndex))
            If extension = "odt" Then System.Diagnostics.Process.Start(lbx_display2.Items(lbx_display2.SelectedIndex))
            If extension = "rtf" Then System.Diagnostics.Process.Start(lbx_display2.Items(lbx_display2.SelectedIndex))
            If extension = "ppt" Then System.Diagnostics.Process.Start(lbx_display2.Items(lbx_display2.SelectedIndex))
            If extension = "xls" Then System.Diagnostics.Process.Start(lbx_display2.Items(lbx_display2.SelectedIndex))
            ' Encrypted dsf entries are never opened directly. The user is only told to decrypt
            ' first.
            If extension = "dsf" Then MsgBox("This is a protected, encrypted file. You need to decrypt to open.", MsgBoxStyle.Information)
        End If
        If e.ClickedItem.Text = "Delete (remove from list)" Then
            ' The other three menu items pass on to their own handlers, with the same placeholder
            ' sender of 100.
            RemovefromlistToolStripMenuItem_Click(100, e)
        End If
        If e.ClickedItem.Text = "Encrypt" Then
            ToolStripButton5_Click(100, e)
        End If
        If e.ClickedItem.Text = "Decrypt" Then
            ToolStripButton_openencrypted_Click(100, e)
        End If
        Exit Sub
ERR_Handler:
        lbx_display.Items.Add(Err.Description)
        lbx_display.TopIndex = lbx_display.Items.Count - 1
        ' The error is written to the log and also shown in a warning box that repeats the error
        ' description.
        MsgBox("Please note: missing file, or you may be using improper filename tags - these must not include /*. or characters not allowed in filenames. See report log for further details. Error: " & Err.Description, MsgBoxStyle.Exclamation)
        Exit Sub
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        ' The suffix check is case-sensitive, so ".WAV" matches neither branch, and the items keep
        ' whatever visibility they had last.
        If Strings.Right(ACTIVEFILENAME, 4) = ".wav" Then
            Decrypt.Visible = False
            Encrypt.Visible = True
        End If
        If Strings.Right(ACTIVEFILENAME, 4) = ".dsf" Then
            Decrypt.Visible = True
            Encrypt.Visible = False
        End If
    End Sub


End Class
