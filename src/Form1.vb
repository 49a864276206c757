' Scans a folder tree for files whose extension, or the name Thumbs.db, is on a fixed list, and
' lists their full paths in the checked list box lb so the user can delete the checked ones, save
' the whole list to a text file, or clear it. The scan handler fills lb and enables the save,
' clear and delete buttons. Clearing the list or toggling the archive option empties lb and
' disables those buttons again. Form load disables save and clear until a scan finds something.
' Entries are plain path strings, and both the delete and save handlers read them as such.
Imports System.IO

Public Class Form1

    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Prefers the fixed downloads folder under My Documents and otherwise asks the user to
        ' pick one; if the picker is cancelled, TextBox1 keeps its earlier text and that path is
        ' scanned if it still exists.
        Me.Cursor = Cursors.WaitCursor
        ' Emptying the list first stops a rescan from appending a second copy of every path.
        With lb
            .Items.Clear()
        End With
        If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\EA Games\The Sims 2\Downloads") Then
            TextBox1.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\EA Games\The Sims 2\Downloads"
        Else
            MsgBox("Could not locate the downloads folder, please select the folder yourself.")
            Dim folderDlg As New FolderBrowserDialog
            If (folderDlg.ShowDialog() = DialogResult.OK) Then
                TextBox1.Text = folderDlg.SelectedPath
            End If
        End If
        If My.Computer.FileSystem.DirectoryExists(TextBox1.Text) Then
            ' SearchAllSubDirectories walks every nested folder. Matching ignores case, so
            ' "C:\x\Pic.JPG" hits the ".jpg" test. The tests are independent, but a file has only
            ' one extension, so each file is added at most once; Thumbs.db is matched by name and
            ' its ".db" extension matches none of the others.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(TextBox1.Text, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories)
                If (System.IO.Path.GetExtension(foundFile).Equals(".txt", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetExtension(foundFile).Equals(".rtf", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetExtension(foundFile).Equals(".jpg", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetExtension(foundFile).Equals(".png", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetExtension(foundFile).Equals(".bak", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetExtension(foundFile).Equals(".bmp", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetExtension(foundFile).Equals(".ico", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetExtension(foundFile).Equals(".icns", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetExtension(foundFile).Equals(".tmp", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetFileName(foundFile).Equals("Thumbs.db", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetExtension(foundFile).Equals(".doc", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetExtension(foundFile).Equals(".docx", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetExtension(foundFile).Equals(".gif", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetExtension(foundFile).Equals(".Sims2Pack", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If
                If (System.IO.Path.GetExtension(foundFile).Equals(".Sims3Pack", StringComparison.OrdinalIgnoreCase)) Then
                    lb.Items.Add(foundFile)
                End If

                ' With the archives box checked, .zip and .rar files are left out; with it
                ' unchecked they count as junk too.
                If (archives.Checked = False) Then
                    If (System.IO.Path.GetExtension(foundFile).Equals(".zip", StringComparison.OrdinalIgnoreCase)) Then
                        lb.Items.Add(foundFile)
                    End If
                    If (System.IO.Path.GetExtension(foundFile).Equals(".rar", StringComparison.OrdinalIgnoreCase)) Then
                        lb.Items.Add(foundFile)
                    End If
                End If

            Next
        End If
        ' Only a non-empty result enables save, clear and delete, since those actions need entries
        ' to work on.
        If Not lb.Items.Count = 0 Then
            save.Enabled = True
            clear.Enabled = True
            MsgBox("Complete! A total of " & lb.Items.Count & " junk files were found.")
            Button1.Enabled = True
        Else
            MsgBox("No junk files were found.", MsgBoxStyle.Information)
        End If
        Me.Cursor = Cursors.Default

    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        save.Enabled = False
        clear.Enabled = False

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Checks or unchecks every listed entry; on an empty list the loop runs from 0 to -1 and
        ' does nothing.
        If CheckBox1.Checked = True Then
            Dim Counter As Integer
            For Counter = 0 To lb.Items.Count - 1
                lb.SetItemChecked(Counter, True)
            Next Counter
        Else
            Dim Counter As Integer
            For Counter = 0 To lb.Items.Count - 1
                lb.SetItemChecked(Counter, False)
            Next Counter
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' First pass deletes the file behind each checked entry. Scanned entries are strings, so
        ' each is wrapped in a FileInfo; the FileInfo branch covers items that are already of that
        ' type.
        For Each item As Object In lb.CheckedItems
            If item.GetType() Is GetType(System.IO.FileInfo) Then
                DirectCast(item, System.IO.FileInfo).Delete()
            ElseIf item.GetType() Is GetType(String) Then
                Dim filez As New System.IO.FileInfo(item.ToString)
                ' From here to the end of the procedure errors are ignored, so a file that cannot
                ' be deleted is skipped here and its entry stays listed below.
                On Error Resume Next
                filez.Delete()
            End If
        Next

        ' Reconciles the list with the disk, always working on the first checked entry: a file
        ' that still exists is unchecked, which drops it from CheckedItems, and a missing file has
        ' its entry removed. Either way the checked count falls by one, so the loop ends. With
        ' three checked entries and one locked file, two entries go and the locked one stays
        ' listed, unchecked.
        While lb.CheckedItems.Count > 0
            If File.Exists(lb.CheckedItems(0).ToString) Then
                lb.SetItemChecked(lb.Items.IndexOf(lb.CheckedItems(0)), False)
            Else
                lb.Items.Remove(lb.CheckedItems(0))
            End If
        End While
        ' Resets the select-all box, because no entry is left checked.
        CheckBox1.Checked = False
        ' The success message appears only when every listed entry was removed, not merely the
        ' checked ones.
        If lb.Items.Count = 0 Then
            MsgBox("All files were deleted successfully!")
        End If

    End Sub


    Private Sub clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear.Click
        ' Drops all results and disables the buttons that need them, returning the form to its
        ' pre-scan state.
        With lb
            .Items.Clear()
        End With
        save.Enabled = False
        clear.Enabled = False
        Button1.Enabled = False
    End Sub


    Private Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save.Click

        ' Writes every listed path, checked or not, one per line in list order.
        Dim savefile As New SaveFileDialog
        savefile.Filter = "txt files (*.txt)|*.txt"
        savefile.FileName = "FolderDecrudLog"
        savefile.FilterIndex = 2
        savefile.RestoreDirectory = True
        If savefile.ShowDialog() = DialogResult.OK Then
            Dim myStream As Stream
            ' OpenFile creates the chosen file, or overwrites it if it exists.
            myStream = savefile.OpenFile()
            If Not (myStream Is Nothing) Then

                Dim Streamwriter As New StreamWriter(myStream)
                Dim Counter As Integer
                For Counter = 0 To (lb.Items.Count - 1)
                    Streamwriter.WriteLine(lb.Items.Item(Counter))
                Next Counter
                ' Closing the writer flushes its buffer and also closes the underlying stream.
                Streamwriter.Close()
            End If
        End If

    End Sub

    Private Sub WebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebsiteToolStripMenuItem.Click
        Process.Start("http://toolsite.example")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        about.Show()
    End Sub

    Private Sub archives_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles archives.CheckedChanged
        ' The current list was built under the other archive setting, so any toggle discards it
        ' and disables the buttons until the next scan.
        lb.Items.Clear()
        clear.Enabled = False
        save.Enabled = False
        Button1.Enabled = False
    End Sub
End Class
