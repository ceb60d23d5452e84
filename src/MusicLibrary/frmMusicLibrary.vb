' Main window: the user picks a folder, and its subfolders are listed two levels deep in a tree
' while a progress bar and a text log show progress. The shared Main starts the application with
' this form. The search handler walks the chosen folder twice: first to size the progress bar,
' then to build the tree. Exceptions are written to TextBox1 rather than stopping the scan.
Imports System.IO


Namespace MusicLibrary
Public Class frmMusicLibrary

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Shared Sub Main()
        Application.Run(New frmMusicLibrary)
    End Sub



    ''' <summary>
    ''' Holds the last chosen folder between clicks.
    ''' </summary>
    Dim path As String

    Private Sub btnSearchForMusic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchForMusic.Click
        Dim subDir As IO.FileSystemInfo
        Dim sub2 As IO.FileSystemInfo
        Dim dirCount, subCount As Integer

        ' Cancelling the dialog leaves the existing tree and totals untouched.
        If OpenFolder.ShowDialog() <> DialogResult.OK Then Exit Sub
        path = OpenFolder.SelectedPath
        If path = "" Then Exit Sub
        ' DoEvents inside the loops lets clicks through, so disabling the button stops a second
        ' scan from starting mid-run.
        btnSearchForMusic.Enabled = False
        TreeView1.Nodes.Clear()

        Dim myDir As New IO.DirectoryInfo(path)
        Try
            ' For example, 3 subfolders give a Maximum of 3, and each PerformStep of 1 fills the
            ' bar exactly.
            For Each subDir In myDir.GetDirectories
                subCount += 1
            Next
            With ProgressBar
                .Step = 1
                .Minimum = 0
                .Value = 0
                .Maximum = subCount
            End With

            For Each subDir In myDir.GetDirectories
                ' Counts both levels: 2 top folders holding 3 and 1 subfolders give a total of 6.
                dirCount += 1
                Application.DoEvents()

                ProgressBar.PerformStep()

                Dim trDir As New System.Windows.Forms.TreeNode(subDir.Name)
                TreeView1.Nodes.Add(trDir)
                TreeView1.Update()
                Dim myDir2 As New IO.DirectoryInfo(subDir.FullName)
                ' An unreadable subfolder logs its message, and the loop moves on to the next
                ' top-level folder.
                Try

                    For Each sub2 In myDir2.GetDirectories

                        dirCount += 1
                        Application.DoEvents()
                        myDir2 = New System.IO.DirectoryInfo(sub2.Name)
                        trDir.Nodes.Add(sub2.Name)

                    Next
                Catch ex As Exception
                    TextBox1.Text = TextBox1.Text & Environment.NewLine & ex.Message
                End Try

            Next
        Catch ex As Exception
            TextBox1.Text = TextBox1.Text & Environment.NewLine & ex.Message
        End Try

        ' Reached even after a caught error, so the button is always re-enabled.
        MessageBox.Show("Done")
        Label2.Text = dirCount & " total directories found."
        btnSearchForMusic.Enabled = True

    End Sub

    Private Sub btnRecordToDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecordToDB.Click
        Beep()
    End Sub
End Class
End Namespace
