''' <summary>
''' Checks that the Album constructor keeps artist, album, track number and title in the matching
''' properties.
''' </summary>
Public Class AlbumTests
    <Fact>
    Public Sub ConstructorStoresEachArgument()
        Dim track As New MusicLibrary.Album("Nina Simone", "Pastel Blues", 4, "Sinnerman")

        Assert.Equal("Nina Simone", track.Artist)
        Assert.Equal("Pastel Blues", track.Album)
        Assert.Equal(4, track.TrackNumber)
        Assert.Equal("Sinnerman", track.TrackTitle)
    End Sub
End Class
