Imports System.Threading

''' <summary>
''' Starts Dictation Studio through its own entry point (My.MyApplication, which makes Form1 the
''' main form) on a thread of its own, and looks at the main window it shows.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub TheProgramShowsItsMainWindow()
        Dim program As New Thread(Sub() GetType(GarleNix.Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        program.SetApartmentState(ApartmentState.STA)
        program.Start()
        Dim main As Form = Nothing
        For wait As Integer = 1 To 300
            main = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) TypeOf f Is GarleNix.Form1 AndAlso f.Visible)
            If main IsNot Nothing Then Exit For
            Thread.Sleep(100)
        Next
        Assert.NotNull(main)
        main.Invoke(Sub()
                        Assert.Equal("Dictation Studio (unregistered)", main.Text)
                        For Each name As String In New String() {"MenuStrip1", "ToolStrip1", "DirListBox1", "FileListBox1", "lbx_display", "lbx_display2"}
                            Assert.True(main.Controls.Find(name, True).Single().Visible, name)
                        Next
                        Dim menus = CType(main.Controls.Find("MenuStrip1", True).Single(), MenuStrip).Items
                        Assert.Equal("File", menus(0).Text.Replace("&", ""))
                        Assert.True(CType(main.Controls.Find("ToolStrip1", True).Single(), ToolStrip).Items.Count > 10)
                        main.Close()
                    End Sub)
        Assert.True(program.Join(30000))
    End Sub

End Class
