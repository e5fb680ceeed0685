Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents EmailToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeCDictationsdirectoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbo_username As System.Windows.Forms.ComboBox
    Friend WithEvents LoginToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemovefromlistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents EmaillogfiletoDictationStudioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SmtpWizardUC1 As ZalviTix.SMTPWizard.SMTPWizardUC
    Friend WithEvents MedicalDictationwebToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckforupdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbo_priority As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox_selected As System.Windows.Forms.TextBox
    Friend WithEvents PauserecordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timer_recordingimage As System.Windows.Forms.Timer
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_percent As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents FAQToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetemailsettingspasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProvidefeedbackbugreportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AskforupdatenotificationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrationhelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents RecordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AxetLine2 As AxetTT37.AxetLine
    Friend WithEvents AxetPhone2 As AxetTT37.AxetPhone

End Class
