' Shared helpers for the form. CountDirectories counts only the immediate subfolders of a path and
' yields to the UI on each one. DisplayError appends a message to the main form's log box and
' returns the whole log.
Namespace MusicLibrary
Module Functions
    Public intCount As Integer
    Public Function CountDirectories(ByVal strPath As String) As Integer
        Dim myDir As New IO.DirectoryInfo(strPath)
        Dim subDir As IO.FileSystemInfo
        Dim dirCount As Integer

        For Each subDir In myDir.GetDirectories

            Application.DoEvents()

            dirCount += 1

        Next

        Return dirCount


    End Function
    Public Function DisplayError(ByVal msg As String) As String
        ' Expects a form named frmMusicLibrary to be open already.
        Dim fMusicLibrary As frmMusicLibrary = CType(Application.OpenForms("frmMusicLibrary"), frmMusicLibrary)

        fMusicLibrary.TextBox1.Text = fMusicLibrary.TextBox1.Text & Environment.NewLine & msg
        Return fMusicLibrary.TextBox1.Text


    End Function
End Module
End Namespace
