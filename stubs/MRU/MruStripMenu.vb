' Stands in for a recent-files menu component from outside the program, which the original build
' took from elsewhere. Compiled into 003 with the program's own files. It keeps the recent files as
' the drop-down items of the menu item it is handed and stores them under the current user's
' registry hive.
Imports Microsoft.Win32

Namespace MRU
    ''' <summary>
    ''' The most recent file comes first, with at most MAX_ENTRIES files and no name twice (names
    ''' compare without case). The menu item is enabled only while it holds files.
    ''' </summary>
    Public Class MruStripMenu
        ''' <summary>
        ''' Number is the entry's place in the menu counting from 1, as shown in its text; filename is
        ''' the full name.
        ''' </summary>
        Public Delegate Sub ClickedHandler(ByVal number As Integer, ByVal filename As String)

        Private Const MAX_ENTRIES As Integer = 4
        ' Longer names are shown with their middle cut out.
        Private Const MAX_SHOWN As Integer = 50

        Private mnuRecent As ToolStripMenuItem
        Private oClicked As ClickedHandler
        Private lstFiles As New List(Of String)

        Public Sub New(ByVal recentFileMenuItem As ToolStripMenuItem, ByVal clickedHandler As ClickedHandler)
            mnuRecent = recentFileMenuItem
            oClicked = clickedHandler
            ShowFiles()
        End Sub

        Public Sub AddFile(ByVal filename As String)
            Remove(filename)
            lstFiles.Insert(0, filename)
            If lstFiles.Count > MAX_ENTRIES Then lstFiles.RemoveRange(MAX_ENTRIES, lstFiles.Count - MAX_ENTRIES)
            ShowFiles()
        End Sub

        Public Sub RemoveFile(ByVal filename As String)
            Remove(filename)
            ShowFiles()
        End Sub

        ''' <summary>
        ''' Reads the values File1 to File4 of the subkey keyName of the current user's hive. A
        ''' missing key leaves the list as it is.
        ''' </summary>
        Public Sub LoadFromRegistry(ByVal keyName As String)
            Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(keyName)
            If key Is Nothing Then Exit Sub

            lstFiles.Clear()
            For i As Integer = 1 To MAX_ENTRIES
                Dim filename As String = CType(key.GetValue("File" & i, ""), String)
                If filename <> "" And IndexOf(filename) < 0 Then lstFiles.Add(filename)
            Next
            key.Close()
            ShowFiles()
        End Sub

        ''' <summary>
        ''' Writes the files as File1 to File4 and deletes the values of the places left empty.
        ''' </summary>
        Public Sub SaveToRegistry(ByVal keyName As String)
            Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(keyName)
            For i As Integer = 1 To MAX_ENTRIES
                If i <= lstFiles.Count Then
                    key.SetValue("File" & i, lstFiles(i - 1))
                Else
                    key.DeleteValue("File" & i, False)
                End If
            Next
            key.Close()
        End Sub

        Private Function IndexOf(ByVal filename As String) As Integer
            Return lstFiles.FindIndex(Function(s) String.Compare(s, filename, StringComparison.OrdinalIgnoreCase) = 0)
        End Function

        Private Sub Remove(ByVal filename As String)
            Dim i As Integer = IndexOf(filename)
            If i >= 0 Then lstFiles.RemoveAt(i)
        End Sub

        ''' <summary>
        ''' Rebuilds the drop-down items, "&1 name" and so on; an ampersand in a name is doubled so it
        ''' shows as itself.
        ''' </summary>
        Private Sub ShowFiles()
            mnuRecent.DropDownItems.Clear()
            For i As Integer = 0 To lstFiles.Count - 1
                Dim item As New ToolStripMenuItem("&" & (i + 1) & " " & ShortName(lstFiles(i)).Replace("&", "&&"))
                AddHandler item.Click, AddressOf Item_Click
                mnuRecent.DropDownItems.Add(item)
            Next
            mnuRecent.Enabled = (lstFiles.Count > 0)
        End Sub

        ' The start and the end are kept, so the drive and the file name stay readable.
        Private Function ShortName(ByVal filename As String) As String
            If filename.Length <= MAX_SHOWN Then Return filename
            Return filename.Substring(0, 3) & "..." & filename.Substring(filename.Length - (MAX_SHOWN - 6))
        End Function

        Private Sub Item_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim i As Integer = mnuRecent.DropDownItems.IndexOf(CType(sender, ToolStripItem))
            oClicked(i + 1, lstFiles(i))
        End Sub
    End Class
End Namespace
