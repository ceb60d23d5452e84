Imports MusicLibrary

Public Class FrmMusicLibraryTests
    Implements IDisposable

    ''' <summary>
    ''' Takes the path as raw bytes, so a name that is not valid UTF-8 reaches the file system
    ''' unchanged, without passing through a .NET string.
    ''' </summary>
    Private Declare Function mkdir Lib "libc" (ByVal path() As Byte, ByVal mode As Integer) As Integer
    Private Declare Function rmdir Lib "libc" (ByVal path() As Byte) As Integer

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own empty folder, which
    ''' Dispose deletes.
    ''' </summary>
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(root) Then Directory.Delete(root, True)
    End Sub

    Private Sub MakeFolders(ByVal ParamArray folders() As String)
        For Each folder As String In folders
            Directory.CreateDirectory(Path.Combine(root, folder))
        Next
    End Sub

    ' The bytes of a folder name that is not UTF-8, which the scan lists but cannot open.
    Private Function UnreadableName(ByVal marker As Byte) As Byte()
        ' Root plus "bad", then the marker byte and a closing zero for the C calls; one marker
        ' always gives the same name to mkdir and rmdir.
        Dim bytes As New List(Of Byte)(Text.Encoding.UTF8.GetBytes(Path.Combine(root, "bad")))
        bytes.Add(marker)
        bytes.Add(0)
        Return bytes.ToArray()
    End Function

    ' Scans a folder as a user would: the folder dialog opens on it and both dialogs get OK.
    Private Function Scan(ByVal folder As String) As frmMusicLibrary
        ' The form stays open after the scan; each caller disposes it with Using.
        Dim form As New frmMusicLibrary()
        Using answers As New DialogAnswers("OK", "OK")
            form.Show()
            form.OpenFolder.SelectedPath = folder

            ' PerformClick runs the whole scan before returning; the DialogAnswers timer clicks OK
            ' inside the modal loops of the dialogs it opens.
            form.btnSearchForMusic.PerformClick()

            ' Both answers used proves both dialogs really opened.
            Assert.Empty(answers.Unanswered)
        End Using
        Return form
    End Function

    ' The tree, progress bar, count and error box are as the window opened.
    Private Sub AssertAsOpened(ByVal form As frmMusicLibrary)
        Assert.Empty(form.TreeView1.Nodes)
        Assert.Equal(0, form.ProgressBar.Value)
        Assert.Equal("", form.Label2.Text)
        Assert.Equal("Error Messages", form.TextBox1.Text)
    End Sub

    Private Function Names(ByVal nodes As TreeNodeCollection) As String()
        Dim result As New List(Of String)
        For Each node As TreeNode In nodes
            result.Add(node.Text)
        Next
        ' Ordinal sort keeps the asserts independent of listing order.
        result.Sort(StringComparer.Ordinal)
        Return result.ToArray()
    End Function

    <Fact>
    Public Sub MainOpensTheWindowWithItsResources()
        Dim shown As frmMusicLibrary = Nothing
        Dim wasVisible As Boolean
        Dim controlNames() As String = Nothing
        Dim imageSizes() As Drawing.Size = Nothing
        Dim iconWidth As Integer
        ' Main blocks in the window's message loop until it closes, so the checks run from this
        ' timer inside that loop.
        Dim ticker As New Timer With {.Interval = 100}
        AddHandler ticker.Tick, Sub()
                                    ' Stopped first so it fires once; Close ends the loop and lets
                                    ' Main return.
                                    ticker.Stop()
                                    shown = CType(Application.OpenForms(0), frmMusicLibrary)
                                    wasVisible = shown.Visible
                                    controlNames = shown.Controls.Cast(Of Control)().Select(Function(c) c.Name).ToArray()
                                    imageSizes = shown.btnSearchForMusic.ImageList.Images.Cast(Of Drawing.Image)().Select(Function(i) i.Size).ToArray()
                                    iconWidth = shown.Icon.Width
                                    shown.Close()
                                End Sub
        ticker.Start()

        frmMusicLibrary.Main()

        ticker.Dispose()
        Assert.True(wasVisible)
        Assert.Equal("Music Library", shown.Text)
        Assert.Subset(New HashSet(Of String)(controlNames), New HashSet(Of String)({"TreeView1", "btnSearchForMusic", "btnRecordToDB", "TextBox1"}))
        Assert.Equal("Error Messages", shown.TextBox1.Text)
        ' The button's image list holds exactly one image, 32 by 32.
        Assert.Equal({New Drawing.Size(32, 32)}, imageSizes)
        Assert.Equal(16, iconWidth)
    End Sub

    <Fact>
    Public Sub ScanListsTwoLevelsAndCountsThem()
        ' Count 6 = 3 top-level folders + Bebop, Swing and Punk; the progress bar counts only the
        ' top level, so its maximum and value are both 3.
        MakeFolders("Jazz/Bebop", "Jazz/Swing", "Rock/Punk", "Soul")
        Using form As frmMusicLibrary = Scan(root)
            Assert.Equal({"Jazz", "Rock", "Soul"}, Names(form.TreeView1.Nodes))
            Dim jazz As TreeNode = form.TreeView1.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Jazz")
            Assert.Equal({"Bebop", "Swing"}, Names(jazz.Nodes))
            Assert.Equal(3, form.ProgressBar.Maximum)
            Assert.Equal(3, form.ProgressBar.Value)
            Assert.Equal("6 total directories found.", form.Label2.Text)
            Assert.Equal("Error Messages", form.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UnreadableFolderIsReportedAndTheScanGoesOn()
        ' Four top-level nodes: Jazz, Soul and two unreadable folders; total 5 = 4 + Bebop, as
        ' each unreadable folder adds no children but one error line.
        MakeFolders("Jazz/Bebop", "Soul")
        mkdir(UnreadableName(&HFE), &H1FF)
        mkdir(UnreadableName(&HFF), &H1FF)
        Try
            Using form As frmMusicLibrary = Scan(root)
                Assert.Equal(4, form.TreeView1.Nodes.Count)
                Assert.Equal(4, form.ProgressBar.Value)
                Assert.Equal("5 total directories found.", form.Label2.Text)
                ' The header plus one line for each unreadable folder, in either order.
                Dim lines() As String = form.TextBox1.Text.Split({Environment.NewLine}, StringSplitOptions.None)
                Assert.Equal(3, lines.Length)
                Assert.Equal("Error Messages", lines(0))
                Assert.Contains(Path.Combine(root, "bad"), lines(1))
                Assert.Contains(Path.Combine(root, "bad"), lines(2))
            End Using
        Finally
            rmdir(UnreadableName(&HFE))
            rmdir(UnreadableName(&HFF))
        End Try
    End Sub

    <Fact>
    Public Sub UnreadableChosenFolderIsReported()
        ' Root holds only the unreadable folder, so Single yields its path as .NET reads it and
        ' the scan starts on a folder it cannot open.
        Directory.CreateDirectory(root)
        mkdir(UnreadableName(&HFE), &H1FF)
        Try
            Using form As frmMusicLibrary = Scan(Directory.GetDirectories(root).Single())
                ' Nothing is listed and the count is 0, yet the error names the folder.
                Assert.Empty(form.TreeView1.Nodes)
                Assert.Equal("0 total directories found.", form.Label2.Text)
                Assert.Contains(Path.Combine(root, "bad"), form.TextBox1.Text)
            End Using
        Finally
            rmdir(UnreadableName(&HFE))
        End Try
    End Sub

    ' A click on Scan Directory while a scan runs starts no second scan.
    <Fact>
    Public Sub ScanIgnoresClicksUntilItEnds()
        MakeFolders(Enumerable.Range(1, 20).Select(Function(i) "Folder" & i).ToArray())
        Using form As New frmMusicLibrary(), answers As New DialogAnswers("OK", "OK", "OK", "OK"), clicker As New Timer With {.Interval = 1}
            AddHandler clicker.Tick, Sub()
                                         ' Clicks once, mid-scan: nodes exist, the count label is
                                         ' still empty and no dialog is open.
                                         If form.TreeView1.Nodes.Count = 0 OrElse form.Label2.Text <> "" OrElse Application.OpenForms.Count > 1 Then Exit Sub
                                         clicker.Stop()
                                         form.btnSearchForMusic.PerformClick()
                                     End Sub
            form.Show()
            form.OpenFolder.SelectedPath = root
            clicker.Start()

            form.btnSearchForMusic.PerformClick()

            ' Two answers left and 20 nodes, not 40, mean the second click opened no dialog and
            ' added nothing.
            Assert.Equal(2, answers.Unanswered.Count)
            Assert.Equal(20, form.TreeView1.Nodes.Count)
            Assert.Equal("20 total directories found.", form.Label2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DisplayErrorAddsTheMessageToTheOpenWindow()
        Using form As New frmMusicLibrary()
            form.Show()

            ' Called with no form reference, it still appends to the shown window's box on a new
            ' line after the header.
            DisplayError("Disk not ready")

            Assert.Equal("Error Messages" & Environment.NewLine & "Disk not ready", form.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingNoFolderChangesNothing()
        Using form As New frmMusicLibrary(), answers As New DialogAnswers("Cancel", "OK")
            form.Show()

            form.btnSearchForMusic.PerformClick()

            ' The spare OK still queued shows no dialog followed the cancelled folder choice.
            Assert.Equal({"OK"}, answers.Unanswered.ToArray())
            AssertAsOpened(form)
        End Using
    End Sub

    <Fact>
    Public Sub RecordToDatabaseOnlyBeeps()
        Using form As New frmMusicLibrary(), answers As New DialogAnswers("OK")
            form.Show()

            ' The queued OK stays unanswered: the click opens no dialog and leaves the tree,
            ' progress, count and error box as opened.
            form.btnRecordToDB.PerformClick()

            Assert.Single(answers.Unanswered)
            AssertAsOpened(form)
        End Using
    End Sub
End Class
