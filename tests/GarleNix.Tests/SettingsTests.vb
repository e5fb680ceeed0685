Imports System.IO

''' <summary>
''' Settings (Form2): what is typed and saved is read back by the next Form2, as at the next start,
''' and used by the jobs.
''' </summary>
<Collection("Program")>
Public Class SettingsTests

    ''' <summary>
    ''' This is the folder Form2 saves to. The test snapshots it and restores it afterwards.
    ''' </summary>
    Private Const Folder As String = "C:\Program Files\EVBENOR Dictate\Settings"

    <Fact>
    Public Sub SavedValuesComeBackInTheNextSettingsFormAndAreUsed()
        Ready()
        ' All files are read as bytes first so Finally can restore them exactly.
        Dim before = Directory.GetFiles(Folder).ToDictionary(Function(file) file, Function(file) IO.File.ReadAllBytes(file))
        Try
            OnUI(Sub()
                     Main.ToolStripButton7.PerformClick()
                     Dim typed = GarleNix.My.MyProject.Forms.Form2
                     Assert.True(typed.Visible)
                     typed.RichTextBox1.Text = "first@example.test"
                     typed.RichTextBox12.Text = "3"
                     typed.RichTextBox_controller2.Text = "25"
                     typed.RichTextBox_lastrecorded.Text = "C:\dictations\last.wav"
                     typed.Button_save.PerformClick()
                     typed.Button_close.PerformClick()
                     ' Closing disposes Form2, so the next reference to My.Forms.Form2 makes a new
                     ' instance. That instance must load the saved values as it would at the next
                     ' start.
                     Assert.True(typed.IsDisposed)
                     Main.OptionsToolStripMenuItem.PerformClick()
                     Dim loaded = GarleNix.My.MyProject.Forms.Form2
                     Assert.NotSame(typed, loaded)
                     Assert.Equal(New String() {"first@example.test", "3", "25", "C:\dictations\last.wav"},
                                  New String() {loaded.RichTextBox1.Text, loaded.RichTextBox12.Text, loaded.RichTextBox_controller2.Text, loaded.RichTextBox_lastrecorded.Text})
                     ' The mini window uses the saved 25 as Main's Left. The normal window is
                     ' restored right after.
                     Fire(Main, "MiniwindowToolStripMenuItem_Click", Main, EventArgs.Empty)
                     Assert.Equal(25, Main.Left)
                     Fire(Main, "NormalwindowToolStripMenuItem_Click", Main, EventArgs.Empty)
                     loaded.Close()
                 End Sub)
        Finally
            ' Deleting every file first also removes any that the save created. Rewriting the
            ' snapshot then leaves the folder as it was.
            For Each file As String In Directory.GetFiles(Folder)
                IO.File.Delete(file)
            Next
            For Each saved In before
                IO.File.WriteAllBytes(saved.Key, saved.Value)
            Next
        End Try
    End Sub

End Class
