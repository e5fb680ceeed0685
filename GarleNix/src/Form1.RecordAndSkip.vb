' Handles the record, fast-forward and rewind toolbar buttons of the main form. Recording either
' resumes a paused take or builds a dated file name from the user name, location, tag, time and a
' session counter. It then makes a per-user, per-day folder, starts the recorder on that file and
' saves the name to a settings file. Fast-forward and rewind move the player by step sizes read
' from Form2 text boxes and nudge the TextBox2 value by half a unit. SESSIONNUMBER and
' ACTIVEFILENAME carry state between calls.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports cyraTia
Imports DrasaRel.CryptographyLib

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer-created controls; WithEvents lets handler methods bind to their events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents HideallToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaketransparentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents chk_receipt As System.Windows.Forms.CheckBox
    Friend WithEvents LastrecordedfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DirListBox1 As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents FileListBox1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents EncryptallfilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents txt_emailheader As System.Windows.Forms.TextBox
    Friend WithEvents txt_emailtxt As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Template1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Template2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Template3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlankworddocumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Encrypt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Decrypt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Starts a new take or resumes a paused one. Both paths first set the format, show the
    ''' recording indicator and enable tmr_record.
    ''' </summary>
    Private Sub ToolStripButton_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_record.Click
        ' Any runtime error jumps to falsestart. Steps already done, such as enabled timers or an
        ' advanced SESSIONNUMBER, stay in effect.
        On Error GoTo falsestart
        lbx_display2.Visible = True
        ' When CheckBox1 is checked, the second test below replaces this setting, so the ITU
        ' 16-bit mono format is what takes effect. Otherwise 8-bit mono is used.
        If CheckBox1.Checked Then
            AxetRecord2.SourceFormatID = TxWAVFORMATS.wf8kHz16bitMono
        Else
            AxetRecord2.SourceFormatID = TxWAVFORMATS.wf8kHz8bitMono
        End If
        If CheckBox1.Checked Then
            AxetRecord2.SourceFormatID = TxWAVFORMATS.wf8kHz16bitMonoITU
        End If

        timer_recordingimage.Enabled = True
        PictureBox1.Visible = True
        ' Button5_Click_2 runs only when the recorder is not paused, before the pause test below.
        If AxetRecord2.DevicePause = False Then
            Button5_Click_2(100, e)
        End If

        tmr_record.Enabled = True


        ' Resuming a paused take exits before a new name is built, so recording continues into the
        ' same file, its recording time (and the unregistered limit) counts on, and SESSIONNUMBER
        ' does not advance.
        If AxetRecord2.DevicePause = True Then

            ' A beep plays on the player before the paused recorder is released.
            AxetPlay2.SourceFileName = "C:\Program Files\EVBENOR Dictate\Sounds\Beep2.wav"
            AxetPlay2.DeviceActive = True
            AxetRecord2.DevicePause = False
            AxetRecord2.DeviceDelay = 3000
            Timer_restart.Enabled = True
            Exit Sub
        End If
        lbl_timerrec.Text = ""

        Dim day As String
        Dim Month As String
        Dim Year As String
        Dim hour As String
        Dim minutes As String
        Dim seconds As String
        ' The slices read Now as zero-padded month/day/four-digit year with time, whatever the
        ' culture, e.g. "03/07/2024 09:15:42" gives "03", "07", "24", "09", "15", "42".
        Dim stamp As String = Now.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        month = Mid$(stamp, 1, 2)
        day = Mid$(stamp, 4, 2)
        year = Mid$(stamp, 9, 2)
        hour = Mid$(stamp, 12, 2)
        minutes = Mid$(stamp, 15, 2)
        seconds = Mid$(stamp, 18, 2)

        Dim currentfiletitle As String
        ' With the sample stamp from the comment above, the title part is "03_07_24_0915". Seconds
        ' are read but not used in any name.
        currentfiletitle = month & "_" & day & "_" & year & "_" & hour & minutes

        Dim currentfoldername As String
        ' Files from one day share a folder, e.g. "03_07_24".
        currentfoldername = month & "_" & day & "_" & year

        Dim savetitle As String

        ' The counter advances only for new takes, so two takes in the same minute still get
        ' distinct names.
        SESSIONNUMBER = SESSIONNUMBER + 1


        ' Val gives 0 for empty or non-numeric text, so the invoice fields are appended only for a
        ' non-zero leading number.
        If Val(txt_invoicenumber.Text) = 0 Then
            ' Str puts a leading space before non-negative numbers, so session 3 yields "..._0915_
            ' 3.wav".
            savetitle = cbo_username.Text & "_" & Form2.RichTextBox_locat.Text & "_" & TextBox_filetag.Text & currentfiletitle & "_" & Str(SESSIONNUMBER) & ".wav"
        Else
            savetitle = cbo_username.Text & "_" & Form2.RichTextBox_locat.Text & "_" & TextBox_filetag.Text & currentfiletitle & "_" & Str(SESSIONNUMBER) & "_" & txt_invoicenumber.Text & "_" & txt_invoiceamount.Text & ".wav"
        End If

        ' CreateDirectory also builds any missing parent folders, such as the per-user level.
        If System.IO.Directory.Exists("C:\dictations\" & cbo_username.Text & "\" & currentfoldername) Then
        Else
            System.IO.Directory.CreateDirectory("C:\dictations\" & cbo_username.Text & "\" & currentfoldername)

        End If

        ' Setting the file name before DeviceActive makes the recorder write to the new path.
        AxetRecord2.SourceFileName = "C:\dictations\" & cbo_username.Text & "\" & currentfoldername & "\" & savetitle
        AxetRecord2.DeviceActive = True

        ACTIVEFILENAME = AxetRecord2.SourceFileName
        Form2.RichTextBox_lastrecorded.Text = ACTIVEFILENAME
        ' SaveFile with only a path writes RTF, so the saved name must be read back as rich text,
        ' not plain text.
        Form2.RichTextBox_lastrecorded.SaveFile("C:\Program Files\EVBENOR Dictate\Settings\dictationemail1212.txt")
        lbx_display.Items.Add("Last recorded dictation filename saved")
        ToolStripStatusLabel1.Text = ACTIVEFILENAME
        lbx_display2.Items.Add(ACTIVEFILENAME)
        Exit Sub
falsestart:
        lbx_display.Items.Add(Err.Description)
        ' Setting TopIndex to the last item scrolls the error message into view.
        lbx_display.TopIndex = lbx_display.Items.Count - 1  'force scroll
    End Sub

    Private Sub ToolStripButton_fastforward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_fastforward.Click
        ' The step is Val of Form2.RichTextBox11, so non-numeric text moves the position by 0.
        AxetPlay2.PositionSecond = AxetPlay2.PositionSecond + Val(Form2.RichTextBox11.Text)
        If Val(TextBox2.Text) > 0 Then
            ' TextBox2 rises only from a positive value, e.g. "2" becomes " 2.5". Val reads the
            ' leading space that Str adds.
            TextBox2.Text = Str(Val(TextBox2.Text) + 0.5)
        End If
    End Sub

    Private Sub ToolStripButton_rewind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_rewind.Click
        ' The rewind step comes from Form2.RichTextBox12 and is read the same way as the
        ' fast-forward step.
        AxetPlay2.PositionSecond = AxetPlay2.PositionSecond - Val(Form2.RichTextBox12.Text)
        ' The value drops only while above 1.1, e.g. 1.5 goes to 1.0 and then stops.
        If Val(TextBox2.Text) > 1.1 Then
            TextBox2.Text = Str(Val(TextBox2.Text) - 0.5)
        End If
    End Sub


End Class
