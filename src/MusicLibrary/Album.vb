' Holds the details of a single track: artist, album name, track number and title, each as a plain
' get/set property over a private field. The four-argument constructor fills them through the
' properties, while the empty constructor leaves the strings as Nothing and the track number as
' zero.
Namespace MusicLibrary
Public Class Album
    Private strArtist As String
    Private strAlbum As String
    Private intTrack As Integer
    Private strTrack As String
    Public Property Artist() As String
        Get
            Return strArtist
        End Get
        Set(ByVal Value As String)
            strArtist = Value
        End Set
    End Property
    Public Property Album() As String
        Get
            Return strAlbum
        End Get
        Set(ByVal Value As String)
            strAlbum = Value
        End Set
    End Property
    Public Property TrackNumber() As Integer
        Get
            Return intTrack
        End Get
        Set(ByVal Value As Integer)
            intTrack = Value
        End Set
    End Property
    Public Property TrackTitle() As String
        Get
            Return strTrack
        End Get
        Set(ByVal Value As String)
            strTrack = Value
        End Set
    End Property
    Private Function CountArtists(ByVal Artist As String) As Integer
        Dim intArtists As Integer
        intArtists = 0
    End Function
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Assigning through the properties rather than the fields means any logic later added to a
    ''' setter also runs here.
    ''' </summary>
    Public Sub New(ByVal Artist As String, ByVal Album As String, ByVal TrackNum As Integer, ByVal TrackTitle As String)
        Me.Artist = Artist
        Me.Album = Album
        Me.TrackNumber = TrackNum
        Me.TrackTitle = TrackTitle
    End Sub
End Class
End Namespace
