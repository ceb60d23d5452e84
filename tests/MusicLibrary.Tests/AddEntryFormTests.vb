''' <summary>
''' Runs AddEntryForm modally while DialogAnswers clicks its buttons: the boxes start with defaults,
''' Add returns OK with the typed artist and title, and Cancel leaves the dialog disposed.
''' </summary>
Public Class AddEntryFormTests
    <Fact>
    Public Sub OpensWithConfiguredDefaultsAndAddReturnsWhatWasTyped()
        Using answers As New DialogAnswers("Add"), dialog As New MusicLibrary.AddEntryForm()
            Assert.Equal("Default Artist", dialog.GetArtistStr())
            Assert.Equal("Default Title", dialog.GetTitleStr())
            dialog.Controls("textBox1").Text = "Nina Simone"
            dialog.Controls("textBox2").Text = "Sinnerman"

            Assert.Equal(DialogResult.OK, dialog.ShowDialog())
            Assert.Equal("Nina Simone", dialog.GetArtistStr())
            Assert.Equal("Sinnerman", dialog.GetTitleStr())
        End Using
    End Sub

    <Fact>
    Public Sub CancelDisposesTheDialog()
        Using answers As New DialogAnswers("Cancel"), dialog As New MusicLibrary.AddEntryForm()
            dialog.ShowDialog()

            ' An empty queue shows the Cancel button was found and clicked before ShowDialog
            ' returned.
            Assert.Empty(answers.Unanswered)
            Assert.True(dialog.IsDisposed)
        End Using
    End Sub
End Class
