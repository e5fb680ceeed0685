<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_play = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_pause = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_rewind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_fastforward = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_stop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_record = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkipforwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkipbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowmainwindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_play, Me.ToolStripButton_pause, Me.ToolStripButton_rewind, Me.ToolStripButton_fastforward, Me.ToolStripButton_stop, Me.ToolStripButton_record, Me.ToolStripSeparator5, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(262, 29)
        Me.ToolStrip1.TabIndex = 9
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton_play
        '
        Me.ToolStripButton_play.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_play.Image = CType(resources.GetObject("ToolStripButton_play.Image"), System.Drawing.Image)
        Me.ToolStripButton_play.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_play.Name = "ToolStripButton_play"
        Me.ToolStripButton_play.Text = "play"
        Me.ToolStripButton_play.ToolTipText = "play"
        '
        'ToolStripButton_pause
        '
        Me.ToolStripButton_pause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_pause.Image = CType(resources.GetObject("ToolStripButton_pause.Image"), System.Drawing.Image)
        Me.ToolStripButton_pause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_pause.Name = "ToolStripButton_pause"
        Me.ToolStripButton_pause.Text = "pause"
        Me.ToolStripButton_pause.ToolTipText = "Pause"
        '
        'ToolStripButton_rewind
        '
        Me.ToolStripButton_rewind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_rewind.Image = CType(resources.GetObject("ToolStripButton_rewind.Image"), System.Drawing.Image)
        Me.ToolStripButton_rewind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_rewind.Name = "ToolStripButton_rewind"
        Me.ToolStripButton_rewind.Text = "skip back 2 sec"
        '
        'ToolStripButton_fastforward
        '
        Me.ToolStripButton_fastforward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_fastforward.Image = CType(resources.GetObject("ToolStripButton_fastforward.Image"), System.Drawing.Image)
        Me.ToolStripButton_fastforward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_fastforward.Name = "ToolStripButton_fastforward"
        Me.ToolStripButton_fastforward.Text = "skip forward 2 sec"
        '
        'ToolStripButton_stop
        '
        Me.ToolStripButton_stop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_stop.Image = CType(resources.GetObject("ToolStripButton_stop.Image"), System.Drawing.Image)
        Me.ToolStripButton_stop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_stop.Name = "ToolStripButton_stop"
        Me.ToolStripButton_stop.Text = "Stop"
        '
        'ToolStripButton_record
        '
        Me.ToolStripButton_record.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_record.Image = CType(resources.GetObject("ToolStripButton_record.Image"), System.Drawing.Image)
        Me.ToolStripButton_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_record.Name = "ToolStripButton_record"
        Me.ToolStripButton_record.Text = "Record"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Send encrypted email"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.HelpToolStripMenuItem, Me.ToolsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(262, 24)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmailToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "File"
        '
        'EmailToolStripMenuItem
        '
        Me.EmailToolStripMenuItem.Name = "EmailToolStripMenuItem"
        Me.EmailToolStripMenuItem.Text = "Email"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PauseToolStripMenuItem, Me.SkipforwardToolStripMenuItem, Me.SkipbackToolStripMenuItem, Me.StopToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'PauseToolStripMenuItem
        '
        Me.PauseToolStripMenuItem.Name = "PauseToolStripMenuItem"
        Me.PauseToolStripMenuItem.Text = "Pause"
        '
        'SkipforwardToolStripMenuItem
        '
        Me.SkipforwardToolStripMenuItem.Name = "SkipforwardToolStripMenuItem"
        Me.SkipforwardToolStripMenuItem.Text = "Skip forward"
        '
        'SkipbackToolStripMenuItem
        '
        Me.SkipbackToolStripMenuItem.Name = "SkipbackToolStripMenuItem"
        Me.SkipbackToolStripMenuItem.Text = "Skip back"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.Text = "Stop"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowmainwindowToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ShowmainwindowToolStripMenuItem
        '
        Me.ShowmainwindowToolStripMenuItem.Name = "ShowmainwindowToolStripMenuItem"
        Me.ShowmainwindowToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ShowmainwindowToolStripMenuItem.Text = "Show main window"
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(262, 54)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form3"
        Me.Opacity = 0.85R
        Me.Text = "EVBENOR Controller"
        Me.TopMost = True
        Me.ToolStrip1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkipforwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkipbackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton_play As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_pause As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_rewind As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_fastforward As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_stop As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowmainwindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
