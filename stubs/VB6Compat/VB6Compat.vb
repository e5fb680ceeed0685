' Stand-in for the VB6 compatibility library's DirListBox and FileListBox
' (Microsoft.VisualBasic.Compatibility.VB6), which is not to be had here: a directory list and a
' file list, each a ListBox with the Path the program sets and reads.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' Lists the folders from the root down to Path, then the folders inside Path. A double
    ''' click on one makes it the Path before the MouseDoubleClick handlers run.
    ''' </summary>
    Public Class DirListBox
        Inherits ListBox

        Private ReadOnly folders As New List(Of String)
        Private currentPath As String = ""

        Public Property Path() As String
            Get
                Return currentPath
            End Get
            Set(ByVal value As String)
                currentPath = value.TrimEnd("\"c, "/"c)
                folders.Clear()
                Items.Clear()
                Dim parts() As String = currentPath.Split("\"c, "/"c)
                For i As Integer = 0 To parts.Length - 1
                    folders.Add(String.Join("\", parts, 0, i + 1) & If(i = 0, "\", ""))
                    Items.Add(New String(" "c, 2 * i) & parts(i) & If(i = 0, "\", ""))
                Next
                For Each folder As String In Directory.GetDirectories(folders(folders.Count - 1))
                    Dim name As String = folder.Substring(folder.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
                    folders.Add(currentPath & "\" & name)
                    Items.Add(New String(" "c, 2 * parts.Length) & name)
                Next
            End Set
        End Property

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            If SelectedIndex >= 0 Then Path = folders(SelectedIndex)
            MyBase.OnMouseDoubleClick(e)
        End Sub
    End Class

    ''' <summary>
    ''' Lists the files in Path that fit Pattern, sorted by name; FileName is the selected one.
    ''' </summary>
    Public Class FileListBox
        Inherits ListBox

        Private currentPath As String = ""

        Public Sub New()
            Sorted = True
        End Sub

        Public Property Pattern() As String = "*.*"

        Public Property Path() As String
            Get
                Return currentPath
            End Get
            Set(ByVal value As String)
                currentPath = value.TrimEnd("\"c, "/"c)
                Items.Clear()
                For Each file As String In Directory.GetFiles(currentPath & "\", Pattern)
                    Items.Add(file.Substring(file.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1))
                Next
            End Set
        End Property

        Public ReadOnly Property FileName() As String
            Get
                Return If(SelectedItem Is Nothing, "", SelectedItem.ToString())
            End Get
        End Property
    End Class
End Namespace
