Imports System.IO

''' <summary>
''' The Help menu, the template split button, Launch word processor and About. The program hands
''' addresses, documents and winword.exe to Process.Start; stubs/opener, first on PATH, records what
''' it is asked to open.
''' </summary>
<Collection("Program")>
Public Class MenuTests

    Private ReadOnly opened As String = Path.Combine(Environment.GetEnvironmentVariable("WINPATHS_ROOT"), "opened.txt")

    Public Sub New()
        Ready()
        Dim opener As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "opener"))
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(opener) Then
            Environment.SetEnvironmentVariable("PATH", opener & ":" & Environment.GetEnvironmentVariable("PATH"))
        End If
        Environment.SetEnvironmentVariable("DICTATION_OPENED", opened)
        File.Delete(opened)
        OnUI(Sub() Main.lbx_display.Items.Clear())
        TakeSaid()
    End Sub

    <Fact>
    Public Sub LaunchWordProcessorAndBlankDocumentStartWinword()
        OnUI(Sub() Main.LaunchwordprocessorToolStripMenuItem.PerformClick())
        Assert.True(WaitFor(Function() File.Exists(opened)))
        OnUI(Sub() Main.BlankworddocumentToolStripMenuItem.PerformClick())
        Dim player = OnUI(Function() GarleNix.My.MyProject.Forms.Form4)
        Try
            Assert.True(WaitFor(Function() player.Visible AndAlso File.ReadAllLines(opened).Length = 2))
        Finally
            OnUI(Sub() player.ToolStripButton2.PerformClick())
        End Try
        Assert.Equal(New String() {"winword.exe ", "winword.exe "}, File.ReadAllLines(opened))
        Assert.Equal("", TakeSaid())
    End Sub

    <Fact>
    Public Sub AddressesAndTemplatesReachNoProgramOnThisMono()
        ' Mono 6.8 finds xdg-open on PATH but never runs it: Process.Start of an address or a
        ' document throws (Win32Exception, "Cannot find the specified file"). Each help and web
        ' item logs that; each template logs it and asks whether Word is loaded.
        OnUI(Sub()
                 For Each item As ToolStripMenuItem In New ToolStripMenuItem() {Main.DictationStudioWebToolStripMenuItem, Main.FAQToolStripMenuItem,
                         Main.RegistrationhelpToolStripMenuItem, Main.MedicalDictationwebToolStripMenuItem, Main.HelpfileToolStripMenuItem,
                         Main.CheckforupdatesToolStripMenuItem, Main.ProvidefeedbackbugreportToolStripMenuItem, Main.AskforupdatenotificationToolStripMenuItem}
                     item.PerformClick()
                 Next
                 Assert.Equal(Enumerable.Repeat("Cannot find the specified file", 8), Main.lbx_display.Items.Cast(Of String)())
                 For Each template As ToolStripItem In Main.ToolStripSplitButton1.DropDownItems.Cast(Of ToolStripItem)().Take(3)
                     template.PerformClick()
                 Next
                 Assert.Equal(11, Main.lbx_display.Items.Count)
             End Sub)
        Assert.Equal(3, TakeSaid().Split(New String() {"Do you have Microsoft Word loaded"}, StringSplitOptions.None).Length - 1)
        Assert.False(File.Exists(opened))
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        OnUI(Sub() Main.AboutToolStripMenuItem.PerformClick())
        Assert.Contains("Dictation Studio, version 1.2 build 103", TakeSaid())
    End Sub

End Class
