Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.FileCrypto1 = New DrasaRel.CryptographyLib.FileCrypto
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.AxetLine2 = New AxetTT37.AxetLine
        Me.AxetPhone2 = New AxetTT37.AxetPhone
        Me.AxetPlay2 = New AxetTT37.AxetPlay
        Me.AxetRecord2 = New AxetTT37.AxetRecord
        Me.cmd_dial = New System.Windows.Forms.Button
        Me.lbl_percent = New System.Windows.Forms.Label
        Me.lbl_pause = New System.Windows.Forms.Label
        Me.txt_dialnumber1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton_play = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_pause = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_rewind = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_fastforward = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_stop = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_record = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.Template1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Template2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Template3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.BlankworddocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_openencrypted = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Recipient1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Recipient2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Recipient3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Recipient4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Recipient5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SavelogfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SkipbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SkipforwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PlayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PauserecordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RecordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DictatedfilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LastrecordedfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CleardisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearwholelistToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.LaunchwordprocessorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EncryptallfilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowcontrollerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DetectapplicationpathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DetectlocalapplicationpathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MakeCDictationsdirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetemailsettingspasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.EmaillogfiletoDictationStudioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MiniWindowsMediaPlayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SwitchapplicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MiniwindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NormalwindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HideallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MaketransparentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DictationStudioWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FAQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegistrationhelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MedicalDictationwebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckforupdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProvidefeedbackbugreportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AskforupdatenotificationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FileCrypto2 = New DrasaRel.CryptographyLib.FileCrypto
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.AxetPlay3 = New AxetTT37.AxetPlay
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox_selected = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.cmd_showword = New System.Windows.Forms.Button
        Me.lbl_recordingformat = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbl_timerrec = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl_timer = New System.Windows.Forms.Label
        Me.lbl_time = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox_filetag = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.PictureHandsetOffHook = New System.Windows.Forms.PictureBox
        Me.PictureHandsetOnHook = New System.Windows.Forms.PictureBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.Label4 = New System.Windows.Forms.Label
        Me.lbl_volume = New System.Windows.Forms.Label
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.chk_receipt = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbo_priority = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cbo_username = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txt_invoiceamount = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_invoicenumber = New System.Windows.Forms.TextBox
        Me.lbx_display = New System.Windows.Forms.ListBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.FileCrypto3 = New DrasaRel.CryptographyLib.FileCrypto
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.CommandAnswer = New System.Windows.Forms.Button
        Me.cmd_hangup = New System.Windows.Forms.Button
        Me.ComboDevice = New System.Windows.Forms.ComboBox
        Me.TimerAutomatedAnsweringDevice = New System.Windows.Forms.Timer(Me.components)
        Me.CommandDialtone = New System.Windows.Forms.Button
        Me.CheckPhone = New System.Windows.Forms.CheckBox
        Me.CheckPlayOnConnect = New System.Windows.Forms.CheckBox
        Me.CheckActive = New System.Windows.Forms.CheckBox
        Me.CheckLoop = New System.Windows.Forms.CheckBox
        Me.CommandSPGainApply = New System.Windows.Forms.Button
        Me.CommandSPVolumeApply = New System.Windows.Forms.Button
        Me.TextSPGain = New System.Windows.Forms.TextBox
        Me.TextSPVolume = New System.Windows.Forms.TextBox
        Me.OptionSPOffHook = New System.Windows.Forms.RadioButton
        Me.OptionSPOnHook = New System.Windows.Forms.RadioButton
        Me.LabelSPGain = New System.Windows.Forms.Label
        Me.LabelSPVolume = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tmr_record = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_filenumber = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_ontop = New System.Windows.Forms.Timer(Me.components)
        Me.timer_register = New System.Windows.Forms.Timer(Me.components)
        Me.lbx_display2 = New System.Windows.Forms.ListBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Open = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.Encrypt = New System.Windows.Forms.ToolStripMenuItem
        Me.Decrypt = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DeletefileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PlayfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmailToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.MarkaspendingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MarkasdoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.RemovefromlistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearwholelistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.SmtpWizardUC1 = New ZalviTix.SMTPWizard.SMTPWizardUC
        Me.timer_recordingimage = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel_percent = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Timer_restart = New System.Windows.Forms.Timer(Me.components)
        Me.timer_restart2 = New System.Windows.Forms.Timer(Me.components)
        Me.ShowMiniMediaPlayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DirListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox
        Me.FileListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.txt_emailheader = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txt_emailtxt = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.AxetLine2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxetPhone2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxetPlay2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxetRecord2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.AxetPlay3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureHandsetOffHook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureHandsetOnHook, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.SuspendLayout()
        '
        'FileCrypto1
        '
        Me.FileCrypto1.Algorithm = DrasaRel.CryptographyLib.EncryptionAlgorithm.DES
        Me.FileCrypto1.InFileName = ""
        Me.FileCrypto1.OutFileName = ""
        Me.FileCrypto1.Password = "password"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.AxetLine2)
        Me.GroupBox1.Controls.Add(Me.AxetPhone2)
        Me.GroupBox1.Controls.Add(Me.AxetPlay2)
        Me.GroupBox1.Controls.Add(Me.AxetRecord2)
        Me.GroupBox1.Controls.Add(Me.cmd_dial)
        Me.GroupBox1.Controls.Add(Me.lbl_percent)
        Me.GroupBox1.Controls.Add(Me.lbl_pause)
        Me.GroupBox1.Controls.Add(Me.txt_dialnumber1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(1008, 303)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(149, 148)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        Me.GroupBox1.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(6, 43)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(54, 20)
        Me.Button6.TabIndex = 30
        Me.Button6.Text = "Beep1"
        Me.Button6.Visible = False
        '
        'AxetLine2
        '
        Me.AxetLine2.Location = New System.Drawing.Point(115, 24)
        Me.AxetLine2.Name = "AxetLine2"
        Me.AxetLine2.OcxState = CType(resources.GetObject("AxetLine2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxetLine2.Size = New System.Drawing.Size(24, 24)
        Me.AxetLine2.Text = "AxetLine2"
        '
        'AxetPhone2
        '
        Me.AxetPhone2.Location = New System.Drawing.Point(83, 25)
        Me.AxetPhone2.Name = "AxetPhone2"
        Me.AxetPhone2.OcxState = CType(resources.GetObject("AxetPhone2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxetPhone2.Size = New System.Drawing.Size(24, 24)
        Me.AxetPhone2.Text = "AxetPhone2"
        '
        'AxetPlay2
        '
        Me.AxetPlay2.Location = New System.Drawing.Point(45, 21)
        Me.AxetPlay2.Name = "AxetPlay2"
        Me.AxetPlay2.OcxState = CType(resources.GetObject("AxetPlay2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxetPlay2.Size = New System.Drawing.Size(24, 24)
        Me.AxetPlay2.Text = "AxetPlay2"
        '
        'AxetRecord2
        '
        Me.AxetRecord2.Location = New System.Drawing.Point(9, 23)
        Me.AxetRecord2.Name = "AxetRecord2"
        Me.AxetRecord2.OcxState = CType(resources.GetObject("AxetRecord2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxetRecord2.Size = New System.Drawing.Size(24, 24)
        Me.AxetRecord2.Text = "AxetRecord2"
        '
        'cmd_dial
        '
        Me.cmd_dial.Location = New System.Drawing.Point(10, 60)
        Me.cmd_dial.Name = "cmd_dial"
        Me.cmd_dial.Size = New System.Drawing.Size(29, 27)
        Me.cmd_dial.TabIndex = 33
        Me.cmd_dial.Text = "Dial"
        '
        'lbl_percent
        '
        Me.lbl_percent.AutoSize = True
        Me.lbl_percent.Location = New System.Drawing.Point(88, 116)
        Me.lbl_percent.Name = "lbl_percent"
        Me.lbl_percent.Size = New System.Drawing.Size(12, 13)
        Me.lbl_percent.TabIndex = 28
        Me.lbl_percent.Text = "..."
        '
        'lbl_pause
        '
        Me.lbl_pause.AutoSize = True
        Me.lbl_pause.Location = New System.Drawing.Point(23, 116)
        Me.lbl_pause.Name = "lbl_pause"
        Me.lbl_pause.Size = New System.Drawing.Size(57, 13)
        Me.lbl_pause.TabIndex = 27
        Me.lbl_pause.Text = "pause label"
        Me.lbl_pause.Visible = False
        '
        'txt_dialnumber1
        '
        Me.txt_dialnumber1.AutoSize = True
        Me.txt_dialnumber1.Location = New System.Drawing.Point(23, 94)
        Me.txt_dialnumber1.Name = "txt_dialnumber1"
        Me.txt_dialnumber1.Size = New System.Drawing.Size(77, 13)
        Me.txt_dialnumber1.TabIndex = 22
        Me.txt_dialnumber1.Text = "txt_dialnumber1"
        Me.txt_dialnumber1.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(49, 60)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(51, 28)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "hangup"
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'ToolStrip1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ToolStrip1, 3)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_play, Me.ToolStripButton_pause, Me.ToolStripButton_rewind, Me.ToolStripButton_fastforward, Me.ToolStripButton_stop, Me.ToolStripSeparator7, Me.ToolStripButton4, Me.ToolStripButton_record, Me.ToolStripSeparator5, Me.ToolStripSplitButton1, Me.ToolStripButton11, Me.ToolStripSeparator6, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton_openencrypted, Me.ToolStripButton5, Me.ToolStripLabel1, Me.ToolStripButton6, Me.ToolStripSeparator13, Me.ToolStripButton9, Me.ToolStripButton10, Me.ToolStripSeparator15, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripButton1, Me.ToolStripLabel4, Me.ToolStripLabel2, Me.ToolStripLabel3})
        Me.ToolStrip1.Location = New System.Drawing.Point(2, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1032, 39)
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton_play
        '
        Me.ToolStripButton_play.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_play.Image = CType(resources.GetObject("ToolStripButton_play.Image"), System.Drawing.Image)
        Me.ToolStripButton_play.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_play.Name = "ToolStripButton_play"
        Me.ToolStripButton_play.Text = "ToolStripButton_play"
        Me.ToolStripButton_play.ToolTipText = "Play"
        '
        'ToolStripButton_pause
        '
        Me.ToolStripButton_pause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_pause.Image = CType(resources.GetObject("ToolStripButton_pause.Image"), System.Drawing.Image)
        Me.ToolStripButton_pause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_pause.Name = "ToolStripButton_pause"
        Me.ToolStripButton_pause.Text = "ToolStripButton1"
        Me.ToolStripButton_pause.ToolTipText = "Pause / Restart playback"
        '
        'ToolStripButton_rewind
        '
        Me.ToolStripButton_rewind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_rewind.Image = CType(resources.GetObject("ToolStripButton_rewind.Image"), System.Drawing.Image)
        Me.ToolStripButton_rewind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_rewind.Name = "ToolStripButton_rewind"
        Me.ToolStripButton_rewind.Text = "skip back 2 sec"
        Me.ToolStripButton_rewind.ToolTipText = "Skip back 2 sec"
        '
        'ToolStripButton_fastforward
        '
        Me.ToolStripButton_fastforward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_fastforward.Image = CType(resources.GetObject("ToolStripButton_fastforward.Image"), System.Drawing.Image)
        Me.ToolStripButton_fastforward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_fastforward.Name = "ToolStripButton_fastforward"
        Me.ToolStripButton_fastforward.Text = "skip forward 2 sec"
        Me.ToolStripButton_fastforward.ToolTipText = "Skip forward 2 sec"
        '
        'ToolStripButton_stop
        '
        Me.ToolStripButton_stop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_stop.Image = CType(resources.GetObject("ToolStripButton_stop.Image"), System.Drawing.Image)
        Me.ToolStripButton_stop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_stop.Name = "ToolStripButton_stop"
        Me.ToolStripButton_stop.Text = "stop"
        Me.ToolStripButton_stop.ToolTipText = "Stop"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "ToolStripButton4"
        Me.ToolStripButton4.ToolTipText = "Pause recording"
        '
        'ToolStripButton_record
        '
        Me.ToolStripButton_record.Image = CType(resources.GetObject("ToolStripButton_record.Image"), System.Drawing.Image)
        Me.ToolStripButton_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_record.Name = "ToolStripButton_record"
        Me.ToolStripButton_record.Text = "off "
        Me.ToolStripButton_record.ToolTipText = "Record / restart recording"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Template1ToolStripMenuItem, Me.Template2ToolStripMenuItem, Me.Template3ToolStripMenuItem, Me.ToolStripSeparator12, Me.BlankworddocumentToolStripMenuItem})
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Text = "opy "
        Me.ToolStripSplitButton1.ToolTipText = "Launch template word document and media player."
        '
        'Template1ToolStripMenuItem
        '
        Me.Template1ToolStripMenuItem.Name = "Template1ToolStripMenuItem"
        Me.Template1ToolStripMenuItem.Text = "Template 1"
        Me.Template1ToolStripMenuItem.ToolTipText = "Launch template word document and media player."
        '
        'Template2ToolStripMenuItem
        '
        Me.Template2ToolStripMenuItem.Name = "Template2ToolStripMenuItem"
        Me.Template2ToolStripMenuItem.Text = "Template 2"
        Me.Template2ToolStripMenuItem.ToolTipText = "Launch template word document and media player."
        '
        'Template3ToolStripMenuItem
        '
        Me.Template3ToolStripMenuItem.Name = "Template3ToolStripMenuItem"
        Me.Template3ToolStripMenuItem.Text = "Template 3"
        Me.Template3ToolStripMenuItem.ToolTipText = "Launch template word document and media player."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'BlankworddocumentToolStripMenuItem
        '
        Me.BlankworddocumentToolStripMenuItem.Name = "BlankworddocumentToolStripMenuItem"
        Me.BlankworddocumentToolStripMenuItem.Text = "Blank word document"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Text = "ToolStripButton11"
        Me.ToolStripButton11.ToolTipText = "Mini transcription player"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Send last recordeded item as unencrypted email"
        Me.ToolStripButton2.ToolTipText = "Send selected item as email"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Send multiple emails"
        '
        'ToolStripButton_openencrypted
        '
        Me.ToolStripButton_openencrypted.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_openencrypted.Image = CType(resources.GetObject("ToolStripButton_openencrypted.Image"), System.Drawing.Image)
        Me.ToolStripButton_openencrypted.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_openencrypted.Name = "ToolStripButton_openencrypted"
        Me.ToolStripButton_openencrypted.Text = "ToolStripButton4"
        Me.ToolStripButton_openencrypted.ToolTipText = "Decrypt encrypted audio file"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "ToolStripButton5"
        Me.ToolStripButton5.ToolTipText = "Encrypt audio file"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = My.Resources.Resources.MIC1
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "ToolStripButton6"
        Me.ToolStripButton6.ToolTipText = "Toggle microphone / playback mode"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "ToolStripButton9"
        Me.ToolStripButton9.ToolTipText = "Intray"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Text = "ToolStripButton10"
        Me.ToolStripButton10.ToolTipText = "Outtray"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "ToolStripButton7"
        Me.ToolStripButton7.ToolTipText = "Settings"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "ToolStripButton8"
        Me.ToolStripButton8.ToolTipText = "Mini dictation recorder"
        Me.ToolStripButton8.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Send encrypted email"
        Me.ToolStripButton1.ToolTipText = "Encrypt file and send by email"
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Enabled = False
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Text = "                                                   "
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Enabled = False
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Text = "        Dictation Studio at www.product-home.example            "
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Enabled = False
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Text = "----"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.WindowToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(1028, 23)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.EmailToolStripMenuItem, Me.ToolStripSeparator3, Me.SavelogfileToolStripMenuItem, Me.ToolStripSeparator16, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'EmailToolStripMenuItem
        '
        Me.EmailToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Recipient1ToolStripMenuItem, Me.Recipient2ToolStripMenuItem, Me.Recipient3ToolStripMenuItem, Me.Recipient4ToolStripMenuItem, Me.Recipient5ToolStripMenuItem})
        Me.EmailToolStripMenuItem.Name = "EmailToolStripMenuItem"
        Me.EmailToolStripMenuItem.Text = "Email"
        '
        'Recipient1ToolStripMenuItem
        '
        Me.Recipient1ToolStripMenuItem.Name = "Recipient1ToolStripMenuItem"
        Me.Recipient1ToolStripMenuItem.Text = "recipient1"
        '
        'Recipient2ToolStripMenuItem
        '
        Me.Recipient2ToolStripMenuItem.Name = "Recipient2ToolStripMenuItem"
        Me.Recipient2ToolStripMenuItem.Text = "recipient2"
        '
        'Recipient3ToolStripMenuItem
        '
        Me.Recipient3ToolStripMenuItem.Name = "Recipient3ToolStripMenuItem"
        Me.Recipient3ToolStripMenuItem.Text = "recipient3"
        '
        'Recipient4ToolStripMenuItem
        '
        Me.Recipient4ToolStripMenuItem.Name = "Recipient4ToolStripMenuItem"
        Me.Recipient4ToolStripMenuItem.Text = "recipient4"
        '
        'Recipient5ToolStripMenuItem
        '
        Me.Recipient5ToolStripMenuItem.Name = "Recipient5ToolStripMenuItem"
        Me.Recipient5ToolStripMenuItem.Text = "recipient5"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'SavelogfileToolStripMenuItem
        '
        Me.SavelogfileToolStripMenuItem.Name = "SavelogfileToolStripMenuItem"
        Me.SavelogfileToolStripMenuItem.Text = "Save log file"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SkipbackToolStripMenuItem, Me.SkipforwardToolStripMenuItem, Me.PauseToolStripMenuItem, Me.PlayToolStripMenuItem, Me.PauserecordToolStripMenuItem, Me.StopToolStripMenuItem, Me.RecordToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.None
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'SkipbackToolStripMenuItem
        '
        Me.SkipbackToolStripMenuItem.Name = "SkipbackToolStripMenuItem"
        Me.SkipbackToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.SkipbackToolStripMenuItem.Text = "Skip back"
        '
        'SkipforwardToolStripMenuItem
        '
        Me.SkipforwardToolStripMenuItem.Name = "SkipforwardToolStripMenuItem"
        Me.SkipforwardToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.SkipforwardToolStripMenuItem.Text = "Skip forward"
        '
        'PauseToolStripMenuItem
        '
        Me.PauseToolStripMenuItem.Name = "PauseToolStripMenuItem"
        Me.PauseToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.PauseToolStripMenuItem.Text = "Pause playback"
        '
        'PlayToolStripMenuItem
        '
        Me.PlayToolStripMenuItem.Name = "PlayToolStripMenuItem"
        Me.PlayToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.PlayToolStripMenuItem.Text = "Play"
        '
        'PauserecordToolStripMenuItem
        '
        Me.PauserecordToolStripMenuItem.Name = "PauserecordToolStripMenuItem"
        Me.PauserecordToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.PauserecordToolStripMenuItem.Text = "Pause record"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.StopToolStripMenuItem.Text = "Stop"
        '
        'RecordToolStripMenuItem
        '
        Me.RecordToolStripMenuItem.Name = "RecordToolStripMenuItem"
        Me.RecordToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.RecordToolStripMenuItem.Text = "Record"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisplayToolStripMenuItem, Me.DictatedfilesToolStripMenuItem, Me.LastrecordedfileToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'DisplayToolStripMenuItem
        '
        Me.DisplayToolStripMenuItem.Enabled = False
        Me.DisplayToolStripMenuItem.Name = "DisplayToolStripMenuItem"
        Me.DisplayToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.DisplayToolStripMenuItem.Text = "Report log"
        '
        'DictatedfilesToolStripMenuItem
        '
        Me.DictatedfilesToolStripMenuItem.Enabled = False
        Me.DictatedfilesToolStripMenuItem.Name = "DictatedfilesToolStripMenuItem"
        Me.DictatedfilesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.DictatedfilesToolStripMenuItem.Text = "Dictation list"
        '
        'LastrecordedfileToolStripMenuItem
        '
        Me.LastrecordedfileToolStripMenuItem.Enabled = False
        Me.LastrecordedfileToolStripMenuItem.Name = "LastrecordedfileToolStripMenuItem"
        Me.LastrecordedfileToolStripMenuItem.Text = "Last recorded file"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoginToolStripMenuItem, Me.ToolStripSeparator1, Me.CleardisplayToolStripMenuItem, Me.ClearwholelistToolStripMenuItem2, Me.ToolStripSeparator4, Me.LaunchwordprocessorToolStripMenuItem, Me.EncryptallfilesToolStripMenuItem, Me.ShowcontrollerToolStripMenuItem, Me.ToolStripSeparator9, Me.OptionsToolStripMenuItem, Me.DetectapplicationpathToolStripMenuItem, Me.ToolStripSeparator11, Me.EmaillogfiletoDictationStudioToolStripMenuItem, Me.MiniWindowsMediaPlayerToolStripMenuItem, Me.SwitchapplicationToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'LoginToolStripMenuItem
        '
        Me.LoginToolStripMenuItem.Enabled = False
        Me.LoginToolStripMenuItem.Name = "LoginToolStripMenuItem"
        Me.LoginToolStripMenuItem.Text = "Login"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'CleardisplayToolStripMenuItem
        '
        Me.CleardisplayToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.CleardisplayToolStripMenuItem.Name = "CleardisplayToolStripMenuItem"
        Me.CleardisplayToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.CleardisplayToolStripMenuItem.Text = "Remove item from list"
        '
        'ClearwholelistToolStripMenuItem2
        '
        Me.ClearwholelistToolStripMenuItem2.Name = "ClearwholelistToolStripMenuItem2"
        Me.ClearwholelistToolStripMenuItem2.Text = "Clear whole list"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'LaunchwordprocessorToolStripMenuItem
        '
        Me.LaunchwordprocessorToolStripMenuItem.Name = "LaunchwordprocessorToolStripMenuItem"
        Me.LaunchwordprocessorToolStripMenuItem.Text = "Launch wordprocessor"
        '
        'EncryptallfilesToolStripMenuItem
        '
        Me.EncryptallfilesToolStripMenuItem.Name = "EncryptallfilesToolStripMenuItem"
        Me.EncryptallfilesToolStripMenuItem.Text = "Encrypt all files ready to email"
        '
        'ShowcontrollerToolStripMenuItem
        '
        Me.ShowcontrollerToolStripMenuItem.Name = "ShowcontrollerToolStripMenuItem"
        Me.ShowcontrollerToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ShowcontrollerToolStripMenuItem.Text = "Show controller"
        Me.ShowcontrollerToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Text = "Settings"
        '
        'DetectapplicationpathToolStripMenuItem
        '
        Me.DetectapplicationpathToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetectlocalapplicationpathToolStripMenuItem, Me.MakeCDictationsdirectoryToolStripMenuItem, Me.ResetemailsettingspasswordToolStripMenuItem})
        Me.DetectapplicationpathToolStripMenuItem.Name = "DetectapplicationpathToolStripMenuItem"
        Me.DetectapplicationpathToolStripMenuItem.Text = "Admin"
        '
        'DetectlocalapplicationpathToolStripMenuItem
        '
        Me.DetectlocalapplicationpathToolStripMenuItem.Name = "DetectlocalapplicationpathToolStripMenuItem"
        Me.DetectlocalapplicationpathToolStripMenuItem.Text = "Detect local application path"
        '
        'MakeCDictationsdirectoryToolStripMenuItem
        '
        Me.MakeCDictationsdirectoryToolStripMenuItem.Name = "MakeCDictationsdirectoryToolStripMenuItem"
        Me.MakeCDictationsdirectoryToolStripMenuItem.Text = "Make C:\Dictations directory"
        '
        'ResetemailsettingspasswordToolStripMenuItem
        '
        Me.ResetemailsettingspasswordToolStripMenuItem.Name = "ResetemailsettingspasswordToolStripMenuItem"
        Me.ResetemailsettingspasswordToolStripMenuItem.Text = "Reset email settings password"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'EmaillogfiletoDictationStudioToolStripMenuItem
        '
        Me.EmaillogfiletoDictationStudioToolStripMenuItem.Name = "EmaillogfiletoDictationStudioToolStripMenuItem"
        Me.EmaillogfiletoDictationStudioToolStripMenuItem.Text = "Email log file to DictationStudio"
        '
        'MiniWindowsMediaPlayerToolStripMenuItem
        '
        Me.MiniWindowsMediaPlayerToolStripMenuItem.Name = "MiniWindowsMediaPlayerToolStripMenuItem"
        Me.MiniWindowsMediaPlayerToolStripMenuItem.Text = "Mini Windows Media Player"
        '
        'SwitchapplicationToolStripMenuItem
        '
        Me.SwitchapplicationToolStripMenuItem.Name = "SwitchapplicationToolStripMenuItem"
        Me.SwitchapplicationToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Tab), System.Windows.Forms.Keys)
        Me.SwitchapplicationToolStripMenuItem.Text = "Switch application"
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MiniwindowToolStripMenuItem, Me.NormalwindowToolStripMenuItem, Me.HideallToolStripMenuItem, Me.MaketransparentToolStripMenuItem})
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.WindowToolStripMenuItem.Text = "Window"
        '
        'MiniwindowToolStripMenuItem
        '
        Me.MiniwindowToolStripMenuItem.Enabled = False
        Me.MiniwindowToolStripMenuItem.Name = "MiniwindowToolStripMenuItem"
        Me.MiniwindowToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MiniwindowToolStripMenuItem.Text = "Mini-window"
        '
        'NormalwindowToolStripMenuItem
        '
        Me.NormalwindowToolStripMenuItem.Enabled = False
        Me.NormalwindowToolStripMenuItem.Name = "NormalwindowToolStripMenuItem"
        Me.NormalwindowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.NormalwindowToolStripMenuItem.Text = "Normal window"
        '
        'HideallToolStripMenuItem
        '
        Me.HideallToolStripMenuItem.Enabled = False
        Me.HideallToolStripMenuItem.Name = "HideallToolStripMenuItem"
        Me.HideallToolStripMenuItem.Text = "Hide all"
        '
        'MaketransparentToolStripMenuItem
        '
        Me.MaketransparentToolStripMenuItem.Enabled = False
        Me.MaketransparentToolStripMenuItem.Name = "MaketransparentToolStripMenuItem"
        Me.MaketransparentToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.MaketransparentToolStripMenuItem.Text = "Make transparent"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DictationStudioWebToolStripMenuItem, Me.FAQToolStripMenuItem, Me.RegistrationhelpToolStripMenuItem, Me.MedicalDictationwebToolStripMenuItem, Me.ToolStripSeparator8, Me.HelpfileToolStripMenuItem, Me.CheckforupdatesToolStripMenuItem, Me.ProvidefeedbackbugreportToolStripMenuItem, Me.AskforupdatenotificationToolStripMenuItem, Me.ToolStripSeparator2, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'DictationStudioWebToolStripMenuItem
        '
        Me.DictationStudioWebToolStripMenuItem.Name = "DictationStudioWebToolStripMenuItem"
        Me.DictationStudioWebToolStripMenuItem.Text = "Dictation Studio Web"
        '
        'FAQToolStripMenuItem
        '
        Me.FAQToolStripMenuItem.Name = "FAQToolStripMenuItem"
        Me.FAQToolStripMenuItem.Text = "FAQ online"
        '
        'RegistrationhelpToolStripMenuItem
        '
        Me.RegistrationhelpToolStripMenuItem.Name = "RegistrationhelpToolStripMenuItem"
        Me.RegistrationhelpToolStripMenuItem.Text = "Registration help"
        '
        'MedicalDictationwebToolStripMenuItem
        '
        Me.MedicalDictationwebToolStripMenuItem.ForeColor = System.Drawing.Color.DarkGreen
        Me.MedicalDictationwebToolStripMenuItem.Name = "MedicalDictationwebToolStripMenuItem"
        Me.MedicalDictationwebToolStripMenuItem.Text = "Medical Dictation Services"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'HelpfileToolStripMenuItem
        '
        Me.HelpfileToolStripMenuItem.Name = "HelpfileToolStripMenuItem"
        Me.HelpfileToolStripMenuItem.Text = "Contact support"
        '
        'CheckforupdatesToolStripMenuItem
        '
        Me.CheckforupdatesToolStripMenuItem.Name = "CheckforupdatesToolStripMenuItem"
        Me.CheckforupdatesToolStripMenuItem.Text = "Check for updates"
        '
        'ProvidefeedbackbugreportToolStripMenuItem
        '
        Me.ProvidefeedbackbugreportToolStripMenuItem.Name = "ProvidefeedbackbugreportToolStripMenuItem"
        Me.ProvidefeedbackbugreportToolStripMenuItem.Text = "Provide feedback / bug report"
        '
        'AskforupdatenotificationToolStripMenuItem
        '
        Me.AskforupdatenotificationToolStripMenuItem.Name = "AskforupdatenotificationToolStripMenuItem"
        Me.AskforupdatenotificationToolStripMenuItem.Text = "Ask for update notification "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Multiselect = True
        '
        'FileCrypto2
        '
        Me.FileCrypto2.Algorithm = DrasaRel.CryptographyLib.EncryptionAlgorithm.DES
        Me.FileCrypto2.InFileName = "C:\record2.wav"
        Me.FileCrypto2.OutFileName = "C:\record3.wav"
        Me.FileCrypto2.Password = "password"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.AxetPlay3)
        Me.GroupBox2.Controls.Add(Me.TextBox3)
        Me.GroupBox2.Controls.Add(Me.TextBox_selected)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.cmd_showword)
        Me.GroupBox2.Controls.Add(Me.lbl_recordingformat)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(1016, 56)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(226, 125)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "File details"
        Me.GroupBox2.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(25, 75)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(52, 21)
        Me.Button5.TabIndex = 35
        Me.Button5.Text = "Beep"
        '
        'AxetPlay3
        '
        Me.AxetPlay3.Location = New System.Drawing.Point(183, 41)
        Me.AxetPlay3.Name = "AxetPlay3"
        Me.AxetPlay3.OcxState = CType(resources.GetObject("AxetPlay3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxetPlay3.Size = New System.Drawing.Size(24, 24)
        Me.AxetPlay3.Text = "AxetPlay3"
        Me.AxetPlay3.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(136, 88)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(34, 20)
        Me.TextBox3.TabIndex = 34
        Me.TextBox3.Visible = False
        '
        'TextBox_selected
        '
        Me.TextBox_selected.Location = New System.Drawing.Point(180, 95)
        Me.TextBox_selected.Name = "TextBox_selected"
        Me.TextBox_selected.Size = New System.Drawing.Size(27, 20)
        Me.TextBox_selected.TabIndex = 34
        Me.TextBox_selected.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(61, 96)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(40, 23)
        Me.Button4.TabIndex = 22
        Me.Button4.Text = "Button4"
        Me.Button4.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 24)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(105, 20)
        Me.TextBox1.TabIndex = 24
        Me.TextBox1.Visible = False
        '
        'cmd_showword
        '
        Me.cmd_showword.Location = New System.Drawing.Point(150, 19)
        Me.cmd_showword.Name = "cmd_showword"
        Me.cmd_showword.Size = New System.Drawing.Size(54, 18)
        Me.cmd_showword.TabIndex = 32
        Me.cmd_showword.Text = "Show"
        Me.cmd_showword.Visible = False
        '
        'lbl_recordingformat
        '
        Me.lbl_recordingformat.AutoSize = True
        Me.lbl_recordingformat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_recordingformat.ForeColor = System.Drawing.Color.Black
        Me.lbl_recordingformat.Location = New System.Drawing.Point(24, 62)
        Me.lbl_recordingformat.Name = "lbl_recordingformat"
        Me.lbl_recordingformat.Size = New System.Drawing.Size(75, 13)
        Me.lbl_recordingformat.TabIndex = 27
        Me.lbl_recordingformat.Text = "Recording: n/a"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(196, 18)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(34, 20)
        Me.TextBox2.TabIndex = 33
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Playback time (s):"
        '
        'lbl_timerrec
        '
        Me.lbl_timerrec.AutoSize = True
        Me.lbl_timerrec.Location = New System.Drawing.Point(82, 72)
        Me.lbl_timerrec.Name = "lbl_timerrec"
        Me.lbl_timerrec.Size = New System.Drawing.Size(12, 13)
        Me.lbl_timerrec.TabIndex = 30
        Me.lbl_timerrec.Text = "..."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Size:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Rec. time (s):"
        '
        'lbl_timer
        '
        Me.lbl_timer.AutoSize = True
        Me.lbl_timer.Location = New System.Drawing.Point(102, 45)
        Me.lbl_timer.Name = "lbl_timer"
        Me.lbl_timer.Size = New System.Drawing.Size(12, 13)
        Me.lbl_timer.TabIndex = 15
        Me.lbl_timer.Text = "..."
        '
        'lbl_time
        '
        Me.lbl_time.AutoSize = True
        Me.lbl_time.Location = New System.Drawing.Point(44, 20)
        Me.lbl_time.Name = "lbl_time"
        Me.lbl_time.Size = New System.Drawing.Size(12, 13)
        Me.lbl_time.TabIndex = 17
        Me.lbl_time.Text = "..."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "File tag:"
        '
        'TextBox_filetag
        '
        Me.TextBox_filetag.Location = New System.Drawing.Point(61, 18)
        Me.TextBox_filetag.Name = "TextBox_filetag"
        Me.TextBox_filetag.Size = New System.Drawing.Size(170, 20)
        Me.TextBox_filetag.TabIndex = 50
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PictureHandsetOffHook)
        Me.GroupBox3.Controls.Add(Me.PictureHandsetOnHook)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 349)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(881, 173)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        '
        'PictureHandsetOffHook
        '
        Me.PictureHandsetOffHook.BackColor = System.Drawing.SystemColors.Control
        Me.PictureHandsetOffHook.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureHandsetOffHook.Enabled = False
        Me.PictureHandsetOffHook.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureHandsetOffHook.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureHandsetOffHook.Image = CType(resources.GetObject("PictureHandsetOffHook.Image"), System.Drawing.Image)
        Me.PictureHandsetOffHook.Location = New System.Drawing.Point(55, 118)
        Me.PictureHandsetOffHook.Name = "PictureHandsetOffHook"
        Me.PictureHandsetOffHook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureHandsetOffHook.Size = New System.Drawing.Size(33, 33)
        Me.PictureHandsetOffHook.TabIndex = 25
        Me.PictureHandsetOffHook.TabStop = False
        Me.PictureHandsetOffHook.Visible = False
        '
        'PictureHandsetOnHook
        '
        Me.PictureHandsetOnHook.BackColor = System.Drawing.SystemColors.Control
        Me.PictureHandsetOnHook.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureHandsetOnHook.Enabled = False
        Me.PictureHandsetOnHook.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureHandsetOnHook.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureHandsetOnHook.Image = CType(resources.GetObject("PictureHandsetOnHook.Image"), System.Drawing.Image)
        Me.PictureHandsetOnHook.Location = New System.Drawing.Point(16, 118)
        Me.PictureHandsetOnHook.Name = "PictureHandsetOnHook"
        Me.PictureHandsetOnHook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureHandsetOnHook.Size = New System.Drawing.Size(33, 33)
        Me.PictureHandsetOnHook.TabIndex = 24
        Me.PictureHandsetOnHook.TabStop = False
        Me.PictureHandsetOnHook.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button3.Location = New System.Drawing.Point(482, 121)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(95, 30)
        Me.Button3.TabIndex = 20
        Me.Button3.Text = "Decrypt from file"
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.CheckBox1)
        Me.GroupBox8.Controls.Add(Me.Label11)
        Me.GroupBox8.Controls.Add(Me.PictureBox1)
        Me.GroupBox8.Controls.Add(Me.TrackBar1)
        Me.GroupBox8.Controls.Add(Me.Label4)
        Me.GroupBox8.Controls.Add(Me.Label2)
        Me.GroupBox8.Controls.Add(Me.TextBox2)
        Me.GroupBox8.Controls.Add(Me.lbl_volume)
        Me.GroupBox8.Controls.Add(Me.lbl_timerrec)
        Me.GroupBox8.Controls.Add(Me.Label5)
        Me.GroupBox8.Controls.Add(Me.lbl_time)
        Me.GroupBox8.Controls.Add(Me.Label1)
        Me.GroupBox8.Controls.Add(Me.lbl_timer)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(5, 533)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(234, 1929)
        Me.GroupBox8.TabIndex = 28
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Audio control / details"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(144, 46)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(77, 17)
        Me.CheckBox1.TabIndex = 36
        Me.CheckBox1.Text = "High-quality"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(138, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Paused at:"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.recording2
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Image = My.Resources.Resources.recording6
        Me.PictureBox1.InitialImage = My.Resources.Resources.recording2
        Me.PictureBox1.Location = New System.Drawing.Point(115, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 27
        Me.PictureBox1.TabStop = False
        '
        'TrackBar1
        '
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.Location = New System.Drawing.Point(140, 69)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(62, 19)
        Me.TrackBar1.SmallChange = 10
        Me.TrackBar1.TabIndex = 21
        Me.TrackBar1.TickFrequency = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(120, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Vol."
        '
        'lbl_volume
        '
        Me.lbl_volume.AutoSize = True
        Me.lbl_volume.Location = New System.Drawing.Point(203, 74)
        Me.lbl_volume.Name = "lbl_volume"
        Me.lbl_volume.Size = New System.Drawing.Size(12, 13)
        Me.lbl_volume.TabIndex = 15
        Me.lbl_volume.Text = "..."
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(16, 95)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox2.TabIndex = 37
        Me.CheckBox2.Text = "Ultra-high quality"
        Me.CheckBox2.Visible = False
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(11, 23)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(174, 17)
        Me.CheckBox3.TabIndex = 38
        Me.CheckBox3.Text = "Auto-encrypt files after recording"
        '
        'GroupBox7
        '
        Me.GroupBox7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox7.Controls.Add(Me.ComboBox1)
        Me.GroupBox7.Controls.Add(Me.chk_receipt)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.cbo_priority)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.CheckBox2)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.cbo_username)
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.TextBox_filetag)
        Me.GroupBox7.Controls.Add(Me.txt_invoiceamount)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.txt_invoicenumber)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(247, 533)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(569, 1929)
        Me.GroupBox7.TabIndex = 28
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "File / email"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(296, 19)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(267, 21)
        Me.ComboBox1.TabIndex = 57
        '
        'chk_receipt
        '
        Me.chk_receipt.AutoSize = True
        Me.chk_receipt.Location = New System.Drawing.Point(411, 49)
        Me.chk_receipt.Name = "chk_receipt"
        Me.chk_receipt.Size = New System.Drawing.Size(97, 17)
        Me.chk_receipt.TabIndex = 55
        Me.chk_receipt.Text = "Request receipt"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(246, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 56
        Me.Label8.Text = "Email to:"
        '
        'cbo_priority
        '
        Me.cbo_priority.FormattingEnabled = True
        Me.cbo_priority.Items.AddRange(New Object() {"High", "Normal", "Low"})
        Me.cbo_priority.Location = New System.Drawing.Point(307, 47)
        Me.cbo_priority.Name = "cbo_priority"
        Me.cbo_priority.Size = New System.Drawing.Size(85, 21)
        Me.cbo_priority.TabIndex = 54
        Me.cbo_priority.Text = "Normal"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(246, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Set priority:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(137, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 13)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Amount:"
        '
        'cbo_username
        '
        Me.cbo_username.FormattingEnabled = True
        Me.cbo_username.Items.AddRange(New Object() {"default"})
        Me.cbo_username.Location = New System.Drawing.Point(77, 68)
        Me.cbo_username.Name = "cbo_username"
        Me.cbo_username.Size = New System.Drawing.Size(103, 21)
        Me.cbo_username.TabIndex = 53
        Me.cbo_username.Text = "default"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 13)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Username:"
        '
        'txt_invoiceamount
        '
        Me.txt_invoiceamount.Location = New System.Drawing.Point(181, 43)
        Me.txt_invoiceamount.Name = "txt_invoiceamount"
        Me.txt_invoiceamount.Size = New System.Drawing.Size(50, 20)
        Me.txt_invoiceamount.TabIndex = 52
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Invoice no."
        '
        'txt_invoicenumber
        '
        Me.txt_invoicenumber.Location = New System.Drawing.Point(77, 43)
        Me.txt_invoicenumber.Name = "txt_invoicenumber"
        Me.txt_invoicenumber.Size = New System.Drawing.Size(53, 20)
        Me.txt_invoicenumber.TabIndex = 51
        '
        'lbx_display
        '
        Me.lbx_display.BackColor = System.Drawing.Color.White
        Me.lbx_display.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbx_display.ForeColor = System.Drawing.Color.Black
        Me.lbx_display.FormattingEnabled = True
        Me.lbx_display.Location = New System.Drawing.Point(247, 416)
        Me.lbx_display.Name = "lbx_display"
        Me.lbx_display.ScrollAlwaysVisible = True
        Me.lbx_display.Size = New System.Drawing.Size(569, 108)
        Me.lbx_display.TabIndex = 35
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button2.Location = New System.Drawing.Point(6, 69)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(95, 32)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "1-click encrypt and email"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(824, 115)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(239, 137)
        Me.GroupBox9.TabIndex = 32
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Other"
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'FileCrypto3
        '
        Me.FileCrypto3.Algorithm = DrasaRel.CryptographyLib.EncryptionAlgorithm.DES
        Me.FileCrypto3.InFileName = "C:\record1.wav"
        Me.FileCrypto3.OutFileName = "C:\record2.wav"
        Me.FileCrypto3.Password = "password"
        '
        'Timer3
        '
        Me.Timer3.Interval = 1500
        '
        'CommandAnswer
        '
        Me.CommandAnswer.Location = New System.Drawing.Point(20, 88)
        Me.CommandAnswer.Name = "CommandAnswer"
        Me.CommandAnswer.Size = New System.Drawing.Size(49, 19)
        Me.CommandAnswer.TabIndex = 21
        Me.CommandAnswer.Text = "Answer"
        '
        'cmd_hangup
        '
        Me.cmd_hangup.Location = New System.Drawing.Point(69, 88)
        Me.cmd_hangup.Name = "cmd_hangup"
        Me.cmd_hangup.Size = New System.Drawing.Size(47, 20)
        Me.cmd_hangup.TabIndex = 22
        Me.cmd_hangup.Text = "Hangup"
        '
        'ComboDevice
        '
        Me.ComboDevice.FormattingEnabled = True
        Me.ComboDevice.Location = New System.Drawing.Point(51, 19)
        Me.ComboDevice.Name = "ComboDevice"
        Me.ComboDevice.Size = New System.Drawing.Size(127, 21)
        Me.ComboDevice.TabIndex = 23
        '
        'TimerAutomatedAnsweringDevice
        '
        Me.TimerAutomatedAnsweringDevice.Interval = 5000
        '
        'CommandDialtone
        '
        Me.CommandDialtone.Location = New System.Drawing.Point(21, 133)
        Me.CommandDialtone.Name = "CommandDialtone"
        Me.CommandDialtone.Size = New System.Drawing.Size(80, 19)
        Me.CommandDialtone.TabIndex = 25
        Me.CommandDialtone.Text = "Test dialtone"
        '
        'CheckPhone
        '
        Me.CheckPhone.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPhone.Enabled = False
        Me.CheckPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPhone.Location = New System.Drawing.Point(20, 62)
        Me.CheckPhone.Name = "CheckPhone"
        Me.CheckPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPhone.Size = New System.Drawing.Size(96, 17)
        Me.CheckPhone.TabIndex = 28
        Me.CheckPhone.Text = "Phone Device"
        Me.CheckPhone.UseVisualStyleBackColor = False
        '
        'CheckPlayOnConnect
        '
        Me.CheckPlayOnConnect.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPlayOnConnect.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPlayOnConnect.Enabled = False
        Me.CheckPlayOnConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckPlayOnConnect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPlayOnConnect.Location = New System.Drawing.Point(20, 39)
        Me.CheckPlayOnConnect.Name = "CheckPlayOnConnect"
        Me.CheckPlayOnConnect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPlayOnConnect.Size = New System.Drawing.Size(113, 17)
        Me.CheckPlayOnConnect.TabIndex = 27
        Me.CheckPlayOnConnect.Text = "Play message"
        Me.CheckPlayOnConnect.UseVisualStyleBackColor = False
        '
        'CheckActive
        '
        Me.CheckActive.BackColor = System.Drawing.SystemColors.Control
        Me.CheckActive.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckActive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckActive.Location = New System.Drawing.Point(20, 19)
        Me.CheckActive.Name = "CheckActive"
        Me.CheckActive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckActive.Size = New System.Drawing.Size(113, 14)
        Me.CheckActive.TabIndex = 26
        Me.CheckActive.Text = "Answerphone on"
        Me.CheckActive.UseVisualStyleBackColor = False
        '
        'CheckLoop
        '
        Me.CheckLoop.BackColor = System.Drawing.SystemColors.Control
        Me.CheckLoop.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLoop.Enabled = False
        Me.CheckLoop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckLoop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLoop.Location = New System.Drawing.Point(36, 113)
        Me.CheckLoop.Name = "CheckLoop"
        Me.CheckLoop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckLoop.Size = New System.Drawing.Size(65, 17)
        Me.CheckLoop.TabIndex = 30
        Me.CheckLoop.Text = "Loop"
        Me.CheckLoop.UseVisualStyleBackColor = False
        Me.CheckLoop.Visible = False
        '
        'CommandSPGainApply
        '
        Me.CommandSPGainApply.BackColor = System.Drawing.SystemColors.Control
        Me.CommandSPGainApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandSPGainApply.Enabled = False
        Me.CommandSPGainApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandSPGainApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandSPGainApply.Location = New System.Drawing.Point(99, 72)
        Me.CommandSPGainApply.Name = "CommandSPGainApply"
        Me.CommandSPGainApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandSPGainApply.Size = New System.Drawing.Size(41, 17)
        Me.CommandSPGainApply.TabIndex = 19
        Me.CommandSPGainApply.Text = "Apply"
        Me.CommandSPGainApply.UseVisualStyleBackColor = False
        '
        'CommandSPVolumeApply
        '
        Me.CommandSPVolumeApply.BackColor = System.Drawing.SystemColors.Control
        Me.CommandSPVolumeApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandSPVolumeApply.Enabled = False
        Me.CommandSPVolumeApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandSPVolumeApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandSPVolumeApply.Location = New System.Drawing.Point(99, 43)
        Me.CommandSPVolumeApply.Name = "CommandSPVolumeApply"
        Me.CommandSPVolumeApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandSPVolumeApply.Size = New System.Drawing.Size(41, 17)
        Me.CommandSPVolumeApply.TabIndex = 18
        Me.CommandSPVolumeApply.Text = "Apply"
        Me.CommandSPVolumeApply.UseVisualStyleBackColor = False
        '
        'TextSPGain
        '
        Me.TextSPGain.AcceptsReturn = True
        Me.TextSPGain.AutoSize = False
        Me.TextSPGain.BackColor = System.Drawing.SystemColors.Window
        Me.TextSPGain.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSPGain.Enabled = False
        Me.TextSPGain.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextSPGain.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSPGain.Location = New System.Drawing.Point(61, 70)
        Me.TextSPGain.MaxLength = 0
        Me.TextSPGain.Name = "TextSPGain"
        Me.TextSPGain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSPGain.Size = New System.Drawing.Size(32, 19)
        Me.TextSPGain.TabIndex = 17
        Me.TextSPGain.Text = "0"
        '
        'TextSPVolume
        '
        Me.TextSPVolume.AcceptsReturn = True
        Me.TextSPVolume.AutoSize = False
        Me.TextSPVolume.BackColor = System.Drawing.SystemColors.Window
        Me.TextSPVolume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSPVolume.Enabled = False
        Me.TextSPVolume.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextSPVolume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSPVolume.Location = New System.Drawing.Point(61, 43)
        Me.TextSPVolume.MaxLength = 0
        Me.TextSPVolume.Name = "TextSPVolume"
        Me.TextSPVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSPVolume.Size = New System.Drawing.Size(32, 19)
        Me.TextSPVolume.TabIndex = 15
        Me.TextSPVolume.Text = "0"
        '
        'OptionSPOffHook
        '
        Me.OptionSPOffHook.BackColor = System.Drawing.SystemColors.Control
        Me.OptionSPOffHook.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionSPOffHook.Enabled = False
        Me.OptionSPOffHook.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionSPOffHook.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionSPOffHook.Location = New System.Drawing.Point(77, 19)
        Me.OptionSPOffHook.Name = "OptionSPOffHook"
        Me.OptionSPOffHook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionSPOffHook.Size = New System.Drawing.Size(73, 17)
        Me.OptionSPOffHook.TabIndex = 13
        Me.OptionSPOffHook.Text = "Off Hook"
        Me.OptionSPOffHook.UseVisualStyleBackColor = False
        '
        'OptionSPOnHook
        '
        Me.OptionSPOnHook.BackColor = System.Drawing.SystemColors.Control
        Me.OptionSPOnHook.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionSPOnHook.Enabled = False
        Me.OptionSPOnHook.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionSPOnHook.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionSPOnHook.Location = New System.Drawing.Point(10, 19)
        Me.OptionSPOnHook.Name = "OptionSPOnHook"
        Me.OptionSPOnHook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionSPOnHook.Size = New System.Drawing.Size(79, 17)
        Me.OptionSPOnHook.TabIndex = 12
        Me.OptionSPOnHook.Text = "On Hook"
        Me.OptionSPOnHook.UseVisualStyleBackColor = False
        '
        'LabelSPGain
        '
        Me.LabelSPGain.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSPGain.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSPGain.Enabled = False
        Me.LabelSPGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSPGain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSPGain.Location = New System.Drawing.Point(19, 73)
        Me.LabelSPGain.Name = "LabelSPGain"
        Me.LabelSPGain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSPGain.Size = New System.Drawing.Size(49, 17)
        Me.LabelSPGain.TabIndex = 16
        Me.LabelSPGain.Text = "Gain"
        '
        'LabelSPVolume
        '
        Me.LabelSPVolume.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSPVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSPVolume.Enabled = False
        Me.LabelSPVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSPVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSPVolume.Location = New System.Drawing.Point(19, 45)
        Me.LabelSPVolume.Name = "LabelSPVolume"
        Me.LabelSPVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSPVolume.Size = New System.Drawing.Size(42, 17)
        Me.LabelSPVolume.TabIndex = 14
        Me.LabelSPVolume.Text = "Volume"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckPlayOnConnect)
        Me.GroupBox4.Controls.Add(Me.CommandAnswer)
        Me.GroupBox4.Controls.Add(Me.CommandDialtone)
        Me.GroupBox4.Controls.Add(Me.cmd_hangup)
        Me.GroupBox4.Controls.Add(Me.CheckPhone)
        Me.GroupBox4.Controls.Add(Me.CheckLoop)
        Me.GroupBox4.Controls.Add(Me.CheckActive)
        Me.GroupBox4.Location = New System.Drawing.Point(962, 118)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(139, 158)
        Me.GroupBox4.TabIndex = 32
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Answerphone"
        Me.GroupBox4.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.ComboDevice)
        Me.GroupBox5.Location = New System.Drawing.Point(810, 27)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(185, 158)
        Me.GroupBox5.TabIndex = 33
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Voice modem"
        Me.GroupBox5.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.OptionSPOffHook)
        Me.GroupBox6.Controls.Add(Me.CommandSPGainApply)
        Me.GroupBox6.Controls.Add(Me.OptionSPOnHook)
        Me.GroupBox6.Controls.Add(Me.CommandSPVolumeApply)
        Me.GroupBox6.Controls.Add(Me.LabelSPVolume)
        Me.GroupBox6.Controls.Add(Me.TextSPGain)
        Me.GroupBox6.Controls.Add(Me.LabelSPGain)
        Me.GroupBox6.Controls.Add(Me.TextSPVolume)
        Me.GroupBox6.Location = New System.Drawing.Point(15, 46)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(152, 106)
        Me.GroupBox6.TabIndex = 34
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Speakerphone"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Name"
        '
        'tmr_record
        '
        Me.tmr_record.Interval = 180
        '
        'tmr_filenumber
        '
        Me.tmr_filenumber.Enabled = True
        Me.tmr_filenumber.Interval = 1
        '
        'tmr_ontop
        '
        Me.tmr_ontop.Enabled = True
        Me.tmr_ontop.Interval = 300
        '
        'timer_register
        '
        Me.timer_register.Enabled = True
        Me.timer_register.Interval = 60000
        '
        'lbx_display2
        '
        Me.lbx_display2.AllowDrop = True
        Me.lbx_display2.BackColor = System.Drawing.Color.White
        Me.lbx_display2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lbx_display2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbx_display2.ForeColor = System.Drawing.Color.Black
        Me.lbx_display2.FormattingEnabled = True
        Me.lbx_display2.Location = New System.Drawing.Point(247, 229)
        Me.lbx_display2.Name = "lbx_display2"
        Me.lbx_display2.ScrollAlwaysVisible = True
        Me.lbx_display2.Size = New System.Drawing.Size(569, 173)
        Me.lbx_display2.TabIndex = 36
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Enabled = True
        Me.ContextMenuStrip1.GripMargin = New System.Windows.Forms.Padding(2)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Open, Me.ToolStripSeparator18, Me.Encrypt, Me.Decrypt, Me.ToolStripSeparator17, Me.Delete})
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayfileToolStripMenuItem, Me.EmailToolStripMenuItem1, Me.ToolStripSeparator10, Me.MarkaspendingToolStripMenuItem, Me.MarkasdoneToolStripMenuItem, Me.ToolStripSeparator14, Me.RemovefromlistToolStripMenuItem, Me.ClearwholelistToolStripMenuItem})
        Me.ContextMenuStrip1.Location = New System.Drawing.Point(25, 89)
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(183, 104)
        '
        'Open
        '
        Me.Open.Image = CType(resources.GetObject("Open.Image"), System.Drawing.Image)
        Me.Open.Name = "Open"
        Me.Open.Text = "Open"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'Encrypt
        '
        Me.Encrypt.Image = CType(resources.GetObject("Encrypt.Image"), System.Drawing.Image)
        Me.Encrypt.Name = "Encrypt"
        Me.Encrypt.Text = "Encrypt"
        '
        'Decrypt
        '
        Me.Decrypt.Image = CType(resources.GetObject("Decrypt.Image"), System.Drawing.Image)
        Me.Decrypt.Name = "Decrypt"
        Me.Decrypt.Text = "Decrypt"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'Delete
        '
        Me.Delete.Name = "Delete"
        Me.Delete.Text = "Delete (remove from list)"
        '
        'EditToolStripMenuItem1
        '
        Me.EditToolStripMenuItem1.Name = "EditToolStripMenuItem1"
        Me.EditToolStripMenuItem1.Text = "Encrypt"
        '
        'DeletefileToolStripMenuItem
        '
        Me.DeletefileToolStripMenuItem.Name = "DeletefileToolStripMenuItem"
        Me.DeletefileToolStripMenuItem.Text = "Decrypt"
        '
        'PlayfileToolStripMenuItem
        '
        Me.PlayfileToolStripMenuItem.Name = "PlayfileToolStripMenuItem"
        Me.PlayfileToolStripMenuItem.Text = "Play file"
        '
        'EmailToolStripMenuItem1
        '
        Me.EmailToolStripMenuItem1.Name = "EmailToolStripMenuItem1"
        Me.EmailToolStripMenuItem1.Text = "Email file"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'MarkaspendingToolStripMenuItem
        '
        Me.MarkaspendingToolStripMenuItem.Name = "MarkaspendingToolStripMenuItem"
        Me.MarkaspendingToolStripMenuItem.Text = "Mark as 'pending'"
        '
        'MarkasdoneToolStripMenuItem
        '
        Me.MarkasdoneToolStripMenuItem.Name = "MarkasdoneToolStripMenuItem"
        Me.MarkasdoneToolStripMenuItem.Text = "Mark as 'done'"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'RemovefromlistToolStripMenuItem
        '
        Me.RemovefromlistToolStripMenuItem.Name = "RemovefromlistToolStripMenuItem"
        Me.RemovefromlistToolStripMenuItem.Text = "Remove from list"
        '
        'ClearwholelistToolStripMenuItem
        '
        Me.ClearwholelistToolStripMenuItem.Name = "ClearwholelistToolStripMenuItem"
        Me.ClearwholelistToolStripMenuItem.Text = "Clear all dictations"
        '
        'SmtpWizardUC1
        '
        Me.SmtpWizardUC1.Port = 25
        Me.SmtpWizardUC1.SerialNumber = ""
        Me.SmtpWizardUC1.Server = ""
        Me.SmtpWizardUC1.UseESMTP = True
        Me.SmtpWizardUC1.UserName = ""
        Me.SmtpWizardUC1.UserPassword = ""
        '
        'timer_recordingimage
        '
        Me.timer_recordingimage.Interval = 300
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Text = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.ToolTipText = "Audio playback progress bar"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = "No file loaded"
        Me.ToolStripStatusLabel1.ToolTipText = "Active filename"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Spring = True
        Me.ToolStripStatusLabel2.Text = "Encryption:"
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripStatusLabel2.ToolTipText = "Shows the encryption process percent complete"
        '
        'ToolStripStatusLabel_percent
        '
        Me.ToolStripStatusLabel_percent.Name = "ToolStripStatusLabel_percent"
        Me.ToolStripStatusLabel_percent.Text = "0%"
        Me.ToolStripStatusLabel_percent.ToolTipText = "Percent complete"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel_percent})
        Me.StatusStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Table
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 684)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1028, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Timer_restart
        '
        Me.Timer_restart.Interval = 3000
        '
        'ShowMiniMediaPlayerToolStripMenuItem
        '
        Me.ShowMiniMediaPlayerToolStripMenuItem.Name = "ShowMiniMediaPlayerToolStripMenuItem"
        Me.ShowMiniMediaPlayerToolStripMenuItem.Text = "Show Mini Media Player"
        '
        'DirListBox1
        '
        Me.DirListBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.DirListBox1.FormattingEnabled = True
        Me.DirListBox1.IntegralHeight = False
        Me.DirListBox1.Location = New System.Drawing.Point(5, 75)
        Me.DirListBox1.Name = "DirListBox1"
        Me.TableLayoutPanel1.SetRowSpan(Me.DirListBox1, 5)
        Me.DirListBox1.Size = New System.Drawing.Size(234, 450)
        Me.DirListBox1.TabIndex = 37
        '
        'FileListBox1
        '
        Me.FileListBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.FileListBox1.FormattingEnabled = True
        Me.FileListBox1.Location = New System.Drawing.Point(247, 75)
        Me.FileListBox1.Name = "FileListBox1"
        Me.FileListBox1.Pattern = "*.*"
        Me.TableLayoutPanel1.SetRowSpan(Me.FileListBox1, 2)
        Me.FileListBox1.Size = New System.Drawing.Size(569, 121)
        Me.FileListBox1.TabIndex = 38
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(434, 53)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(194, 13)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Source file (click on file to add to playlist)"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(397, 206)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(269, 13)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "Playlist (double click to transcribe, use file menu to email)"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Inset
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 240.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 575.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 213.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txt_emailheader, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox5, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbx_display2, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox8, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox7, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.FileListBox1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox10, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lbx_display, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label15, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DirListBox1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label17, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_emailtxt, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox4, 2, 5)
        Me.TableLayoutPanel1.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 21)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 185.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 115.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1935.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1036, 2489)
        Me.TableLayoutPanel1.TabIndex = 41
        '
        'txt_emailheader
        '
        Me.txt_emailheader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_emailheader.Location = New System.Drawing.Point(824, 75)
        Me.txt_emailheader.Multiline = True
        Me.txt_emailheader.Name = "txt_emailheader"
        Me.txt_emailheader.Size = New System.Drawing.Size(207, 18)
        Me.txt_emailheader.TabIndex = 54
        Me.txt_emailheader.Text = "Dictation Studio, www.product-home.example"
        '
        'TextBox5
        '
        Me.TextBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox5.Location = New System.Drawing.Point(824, 416)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(207, 109)
        Me.TextBox5.TabIndex = 52
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.CheckBox4)
        Me.GroupBox10.Controls.Add(Me.Button2)
        Me.GroupBox10.Controls.Add(Me.CheckBox3)
        Me.GroupBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox10.Location = New System.Drawing.Point(824, 533)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(207, 1929)
        Me.GroupBox10.TabIndex = 43
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Other"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(167, 104)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox4.TabIndex = 37
        Me.CheckBox4.Text = "Ultra-high quality"
        Me.CheckBox4.Visible = False
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(896, 206)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 13)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "Other details"
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(90, 53)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 13)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "File manager"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(881, 53)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(92, 13)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "Email header / text"
        '
        'txt_emailtxt
        '
        Me.txt_emailtxt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_emailtxt.Location = New System.Drawing.Point(824, 101)
        Me.txt_emailtxt.Multiline = True
        Me.txt_emailtxt.Name = "txt_emailtxt"
        Me.txt_emailtxt.Size = New System.Drawing.Size(207, 96)
        Me.txt_emailtxt.TabIndex = 55
        Me.txt_emailtxt.Text = "Message from Dictation Studio"
        '
        'TextBox4
        '
        Me.TextBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox4.Location = New System.Drawing.Point(824, 229)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(207, 179)
        Me.TextBox4.TabIndex = 56
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 706)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dictation Studio (unregistered)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.AxetLine2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxetPhone2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxetPlay2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxetRecord2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.AxetPlay3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureHandsetOffHook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureHandsetOnHook, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
