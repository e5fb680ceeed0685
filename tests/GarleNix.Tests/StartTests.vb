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

    <Fact>
    Public Sub AnUnexpectedErrorIsToldAndTheProgramGoesOn()
        Ready()
        TakeSaid()
        ' An error in an event of the program's thread, here a timer's tick.
        OnUI(Sub()
                 Dim failing As New Timer With {.Interval = 10, .Enabled = True}
                 AddHandler failing.Tick, Sub()
                                              failing.Dispose()
                                              Throw New InvalidOperationException("unexpected")
                                          End Sub
             End Sub)
        ' Waited for off the program's thread, which a failing handler would end.
        Dim told As String = ""
        For tries As Integer = 1 To 100
            told &= TakeSaid()
            If told.Contains("Error, please contact support") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Contains("Error, please contact support", told)
        Threading.Thread.Sleep(500)
        Assert.True(Running)
    End Sub

End Class
