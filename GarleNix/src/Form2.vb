Imports System.IO

''' <summary>
''' The settings form (Tools > Settings). Each value is kept in its own file in the Settings
''' folder, written with RichTextBox.SaveFile as the record and encrypt handlers already do for
''' the last recorded file, and read back whenever the form is made.
''' </summary>
Public Class Form2

    Const SETTINGSFOLDER As String = "C:\Program Files\EVBENOR Dictate\Settings\"

    Public Sub New()
        InitializeComponent()
        ' The expected registration code comes with a registered copy; this copy has none, so
        ' nothing typed matches it.
        For Each expected As TextBox In New TextBox() {txt_1a, txt_2a, txt_3a, txt_4a, txt_5a}
            expected.Text = Guid.NewGuid.ToString
        Next
        For Each setting In SettingFiles()
            If File.Exists(setting.Value) Then
                If TypeOf setting.Key Is RichTextBox Then
                    ' SaveFile(path) writes rich text, but Mono writes plain text for a .txt name,
                    ' whose backslashes LoadFile(path) would read as rich text control words.
                    CType(setting.Key, RichTextBox).LoadFile(setting.Value, If(File.ReadAllText(setting.Value).StartsWith("{\rtf"), RichTextBoxStreamType.RichText, RichTextBoxStreamType.PlainText))
                Else
                    setting.Key.Text = File.ReadAllText(setting.Value)
                End If
            End If
        Next
        ' The trial days count from the first start.
        If RichTextBox_installdate.Text = "" Then
            RichTextBox_installdate.Text = Date.Now.Date
            Directory.CreateDirectory(SETTINGSFOLDER)
            RichTextBox_installdate.SaveFile(SettingFiles()(RichTextBox_installdate))
        End If
    End Sub

    ''' <summary>
    ''' Each saved box and its file: the last recorded file and the pause signal keep the files
    ''' the handlers write; the others are named after their box.
    ''' </summary>
    Private Function SettingFiles() As Dictionary(Of Control, String)
        Dim files As New Dictionary(Of Control, String) From {{RichTextBox_lastrecorded, "1212"}, {RichTextBox_pause, "888"}}
        For Each box As Control In New Control() {RichTextBox1, RichTextBox2, RichTextBox3, RichTextBox4, RichTextBox5, RichTextBox6, _
                RichTextBox_server, RichTextBox_port, RichTextBox_username, RichTextBox13, RichTextBox16, RichTextBox10, RichTextBox11, _
                RichTextBox12, RichTextBox_greeting, RichTextBox_locat, RichTextBox_controller2, RichTextBox_controller3, _
                RichTextBox_controller2a, RichTextBox_controller3a, RichTextBox_temppw1, RichTextBox_installdate, txt_1, txt_2, txt_3, txt_4, txt_5}
            files.Add(box, box.Name.Replace("RichTextBox", ""))
        Next
        For Each box As Control In New List(Of Control)(files.Keys)
            files(box) = SETTINGSFOLDER & "dictationemail" & files(box) & ".txt"
        Next
        Return files
    End Function

    Private Sub AddSetting(ByVal table As TableLayoutPanel, ByVal caption As String, ByVal box As Control)
        table.Controls.Add(New Label With {.Text = caption, .AutoSize = True}, 0, table.RowCount)
        table.Controls.Add(box, 1, table.RowCount)
        table.RowCount += 1
    End Sub

    Private Sub Button_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_save.Click
        Directory.CreateDirectory(SETTINGSFOLDER)
        For Each setting In SettingFiles()
            If TypeOf setting.Key Is RichTextBox Then
                CType(setting.Key, RichTextBox).SaveFile(setting.Value)
            Else
                File.WriteAllText(setting.Value, setting.Key.Text)
            End If
        Next
    End Sub

    Private Sub Button_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_close.Click
        Me.Close()
    End Sub

End Class
