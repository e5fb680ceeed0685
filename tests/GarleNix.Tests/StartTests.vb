''' <summary>
''' Dictation Studio starts through its own entry point and shows its main window.
''' </summary>
<Collection("Program")>
Public Class StartTests

    <Fact>
    Public Sub TheProgramShowsItsMainWindow()
        OnUI(Sub()
                 Assert.Equal("Dictation Studio (unregistered)", Main.Text)
                 For Each name As String In New String() {"MenuStrip1", "ToolStrip1", "DirListBox1", "FileListBox1", "lbx_display", "lbx_display2"}
                     Assert.True(Main.Controls.Find(name, True).Single().Visible, name)
                 Next
                 Assert.Equal("File", Main.MenuStrip1.Items(0).Text.Replace("&", ""))
                 Assert.True(Main.ToolStrip1.Items.Count > 10)
             End Sub)
    End Sub

End Class
