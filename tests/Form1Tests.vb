' Each test drives a shown Form1 through its own controls. The README's test command points HOME
' at a temporary folder, so the Downloads folder that Form1 looks for is the test's own. A timer
' answers the modal boxes: a message box is read and closed, any other dialog goes to Answer.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' The constructor refuses to run unless this folder lies under the temp path, because it
    ''' deletes the EA Games tree below it.
    ''' </summary>
    Private ReadOnly home As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
    ''' <summary>
    ''' Each test starts with this folder present and empty, and it holds only the files that test
    ''' makes.
    ''' </summary>
    Private ReadOnly downloads As String = IO.Path.Combine(home, "EA Games", "The Sims 2", "Downloads")
    Private ReadOnly messages As New List(Of String)
    Private ReadOnly answerer As New Timer With {.Interval = 100}
    ''' <summary>
    ''' By default, any dialog that is not a message box is cancelled. Tests that need another
    ''' answer replace this before they click.
    ''' </summary>
    Private Answer As Action(Of Form) = Sub(dialog) dialog.DialogResult = DialogResult.Cancel
    Private ReadOnly f As New Form1

    Public Sub New()
        If Not home.StartsWith(IO.Path.GetTempPath()) Then
            Throw New InvalidOperationException("HOME must be a temporary folder: run the README's test command.")
        End If
        ' xUnit builds a new instance for every test, so this wipes files left by an earlier test
        ' before the folder is recreated empty.
        If IO.Directory.Exists(IO.Path.Combine(home, "EA Games")) Then IO.Directory.Delete(IO.Path.Combine(home, "EA Games"), True)
        IO.Directory.CreateDirectory(downloads)
        AddHandler answerer.Tick, AddressOf AnswerDialog
        answerer.Start()
        f.Show()
        ' Lets queued window messages be processed before the test starts clicking the form's
        ' controls.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        answerer.Stop()
        ' Takes a snapshot first, because closing a form removes it from OpenForms while the loop
        ' runs.
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            open.Close()
        Next
    End Sub

    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        ' The tick runs on the UI thread inside the modal loop of whatever box is open. It acts
        ' only on the first modal form it finds and waits for the next tick otherwise.
        Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(open) open.Modal)
        If dialog Is Nothing Then Return
        ' A message box is a form of the type named MessageBoxForm. Its text is read through
        ' reflection from the private field msgbox_text, and setting DialogResult closes it.
        If dialog.GetType().Name = "MessageBoxForm" Then
            messages.Add(CStr(dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)))
            dialog.DialogResult = DialogResult.OK
        Else
            Answer(dialog)
        End If
    End Sub

    ''' <summary>
    ''' Names may hold subfolders, as in "sub/shot.jpg", so parent folders are created first. The
    ''' files are empty and the full paths come back in the order given.
    ''' </summary>
    Private Function Make(folder As String, ParamArray names() As String) As String()
        Dim paths = names.Select(Function(name) IO.Path.Combine(folder, name)).ToArray()
        For Each path In paths
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
            IO.File.WriteAllText(path, "")
        Next
        Return paths
    End Function

    Private Function Listed() As String()
        ' Sorted, so tests can compare with their own paths sorted the same way, whatever order
        ' the scan added them in.
        Return f.lb.Items.Cast(Of String).OrderBy(Function(path) path).ToArray()
    End Function

    Private Function Scan() As String()
        ' The click runs the scan to completion before returning. Any boxes it raises are answered
        ' by the timer meanwhile.
        f.ToolStripButton1.PerformClick()
        Return Listed()
    End Function

    Private Sub PressInDialog(dialog As Form, button As String)
        dialog.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
    End Sub

    <Fact>
    Public Sub StartOpensForm1WithSaveClearAndDeleteDisabled()
        ' Closes the fixture's form so the one started below is the only Form1 open.
        f.Close()
        Dim enabled As Boolean() = Nothing
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    closer.Stop()
                                    Dim started = Application.OpenForms.OfType(Of Form1).Single()
                                    enabled = {started.Visible, started.save.Enabled, started.clear.Enabled, started.Button1.Enabled}
                                    started.Close()
                                End Sub
        closer.Start()

        ' Run blocks until the started form closes. The closer timer fires inside its message
        ' loop, records Visible and the three buttons' Enabled state, then closes the form.
        Sims_2_Folder_Decrudulator.My.MyProject.Application.Run({})
        Assert.Equal({True, False, False, False}, enabled)
    End Sub

    <Fact>
    Public Sub ScanListsJunkInDownloadsAndSubfolders()
        Dim junk = Make(downloads, "readme.txt", "sub/shot.jpg")
        ' A .package file is not junk, so the count message says 2.
        Make(downloads, "object.package")

        Assert.Equal(junk.OrderBy(Function(path) path), Scan())
        Assert.Equal({"Complete! A total of 2 junk files were found."}, messages)
        Assert.True(f.save.Enabled And f.clear.Enabled And f.Button1.Enabled)
    End Sub

    <Fact>
    Public Sub ScanOfMissingFolderScansTheChosenOne()
        ' A plain delete is enough here, since the folder is still empty.
        IO.Directory.Delete(downloads)
        Dim other = IO.Path.Combine(home, "Chosen")
        Dim junk = Make(other, "note.txt")
        Answer = Sub(dialog)
                     ' Late binding sets SelectedPath on the dialog's tree control, a member
                     ' TreeView itself does not declare.
                     CObj(dialog.Controls.OfType(Of TreeView).First()).SelectedPath = other
                     PressInDialog(dialog, "OK")
                 End Sub

        Assert.Equal(junk, Scan())
        ' First, because the folder prompt comes before the scan's result message.
        Assert.Equal("Could not locate the downloads folder, please select the folder yourself.", messages.First())
        Assert.Equal(other, f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub ScanWithCancelledFolderDialogFindsNothing()
        IO.Directory.Delete(downloads)

        ' The default Answer cancels the folder dialog, so nothing is scanned.
        Assert.Empty(Scan())
        Assert.Equal("No junk files were found.", messages.Last())
        Assert.False(f.Button1.Enabled)
    End Sub

    <Fact>
    Public Sub ExcludeArchivesLeavesZipAndRarOutUntilUnchecked()
        Dim archives = Make(downloads, "set.zip", "set.rar")
        Dim text = Make(downloads, "a.txt")

        ' Archives are excluded while that box is checked, so only a.txt is listed.
        Assert.Equal(text, Scan())
        f.archives.Checked = False
        ' Unchecking clears the list and disables save and clear, leaving the next scan to fill it
        ' again.
        Assert.Empty(Listed())
        Assert.False(f.save.Enabled Or f.clear.Enabled)
        Assert.Equal(archives.Concat(text).OrderBy(Function(path) path), Scan())
    End Sub

    <Fact>
    Public Sub CheckAllChecksAndUnchecksEveryItem()
        Make(downloads, "a.txt", "b.png")
        Scan()

        f.CheckBox1.Checked = True
        Assert.Equal(2, f.lb.CheckedItems.Count)
        f.CheckBox1.Checked = False
        Assert.Equal(0, f.lb.CheckedItems.Count)
    End Sub

    <Fact>
    Public Sub DeleteSelectedRemovesOnlyCheckedFiles()
        Dim files = Make(downloads, "a.txt", "b.txt", "c.txt")
        Scan()
        For Each path In files.Take(2)
            f.lb.SetItemChecked(f.lb.Items.IndexOf(path), True)
        Next

        f.Button1.PerformClick()
        Assert.Equal({files(2)}, Listed())
        Assert.Equal({False, False, True}, files.Select(AddressOf IO.File.Exists))
        ' A partial delete leaves c.txt listed and shows no success box.
        Assert.DoesNotContain("All files were deleted successfully!", messages)

        ' Index 0 is c.txt, the only item left.
        f.lb.SetItemChecked(0, True)
        f.Button1.PerformClick()
        Assert.Empty(Listed())
        Assert.False(IO.File.Exists(files(2)))
        Assert.Equal("All files were deleted successfully!", messages.Last())
    End Sub

    <Fact>
    Public Sub ClearLogEmptiesTheList()
        Make(downloads, "a.txt")
        Scan()

        f.clear.PerformClick()
        Assert.Empty(Listed())
        Assert.False(f.save.Enabled Or f.clear.Enabled)
    End Sub

    <Fact>
    Public Sub SaveLogfileWritesEachPathInListOrder()
        Make(downloads, "a.txt", "b.bak", "c/d.tmp")
        Scan()
        Dim log = IO.Path.Combine(home, "log.txt")
        IO.File.Delete(log)
        Answer = Sub(dialog)
                     ' The save dialog's file-name box starts with the text FolderDecrudLog. It is
                     ' replaced with a full path before Save is pressed.
                     dialog.Controls.OfType(Of ComboBox).First(Function(box) box.Text = "FolderDecrudLog").Text = log
                     PressInDialog(dialog, "Save")
                 End Sub

        f.save.PerformClick()
        ' Compared against the list's own order, not sorted.
        Assert.Equal(f.lb.Items.Cast(Of String), IO.File.ReadAllLines(log))
    End Sub

    <Fact>
    Public Sub AboutOpensTheAboutWindow()
        f.AboutToolStripMenuItem.PerformClick()

        Dim window = Application.OpenForms.OfType(Of about).Single()
        ' Checks the product name and a major version of 1.
        Assert.StartsWith("Sims 2 Folder Decrudulator 1.", window.Label1.Text)
    End Sub

    <Fact>
    Public Sub WebsiteHandsTheAddressToTheBrowser()
        Dim log = IO.Path.Combine(home, "browser.log")
        IO.File.Delete(log)
        Environment.SetEnvironmentVariable("BROWSER_STUB_LOG", log)

        f.WebsiteToolStripMenuItem.PerformClick()
        Dim waited = Stopwatch.StartNew()
        Dim lines As String() = {}
        ' Polls every 100 ms for up to ten seconds, since the file may appear only after the click
        ' has returned.
        While lines.Length = 0 And waited.ElapsedMilliseconds < 10000
            Threading.Thread.Sleep(100)
            If IO.File.Exists(log) Then lines = IO.File.ReadAllLines(log)
        End While
        Assert.Equal({"http://toolsite.example"}, lines)
    End Sub

    <Fact>
    Public Sub ScanMatchesEveryJunkExtensionAndThumbsDbByWholeName()
        ' Extensions match regardless of case, as b.TXT, b.Jpg and b.sims2pack show. Thumbs.db
        ' matches only by whole name, so THUMBS.DB in a subfolder is found while Other.db,
        ' .package and .zip files are not.
        Dim junk = Make(downloads, "a.txt", "a.rtf", "a.jpg", "a.png", "a.bak", "a.bmp", "a.ico", "a.icns", "a.tmp",
                        "Thumbs.db", "a.doc", "a.docx", "a.gif", "a.Sims2Pack", "a.Sims3Pack", "b.TXT", "b.Jpg", "b.sims2pack")
        Dim thumbs = Make(IO.Path.Combine(downloads, "sub"), "THUMBS.DB")
        Make(downloads, "Other.db", "a.package", "a.zip")

        Assert.Equal(junk.Concat(thumbs).OrderBy(Function(path) path), Scan())
    End Sub
End Class
