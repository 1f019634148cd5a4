' Stand-in for iTunes, whose COM library iTunesLib is not here: only the members that the tagger
' calls. The library is a tab-separated text file named by the environment variable ITUNES_LIBRARY,
' one track a line: Location, Name, Artist, Album, Genre, Comment. All its tracks count as selected,
' and each property that is set writes the file back.

Public Interface iTunesApp
    ReadOnly Property SelectedTracks As List(Of IITTrack)
End Interface

Public Interface IITTrack
    Property Name As String
    Property Artist As String
    Property Album As String
    Property Genre As String
    Property Comment As String
End Interface

Public Class iTunesAppClass : Implements iTunesApp
    ''' <summary>
    ''' Reads the library file anew at each call.
    ''' </summary>
    Public ReadOnly Property SelectedTracks As List(Of IITTrack) Implements iTunesApp.SelectedTracks
        Get
            Dim path As String = Environment.GetEnvironmentVariable("ITUNES_LIBRARY")
            Dim tracks As New List(Of IITTrack)
            For Each line As String In IO.File.ReadAllLines(path)
                If line <> "" Then tracks.Add(New LibraryTrack(path, tracks, line.Split(ControlChars.Tab)))
            Next
            Return tracks
        End Get
    End Property
End Class

''' <summary>
''' A track of the library file. Location, the file's path, is not part of IITTrack.
''' </summary>
Public Class LibraryTrack : Implements IITTrack
    Private ReadOnly m_path As String
    Private ReadOnly m_library As List(Of IITTrack)
    Private ReadOnly m_fields() As String

    Friend Sub New(ByVal path As String, ByVal library As List(Of IITTrack), ByVal fields() As String)
        m_path = path
        m_library = library
        m_fields = fields
    End Sub

    Public ReadOnly Property Location As String
        Get
            Return m_fields(0)
        End Get
    End Property

    Public Property Name As String Implements IITTrack.Name
        Get
            Return m_fields(1)
        End Get
        Set(ByVal value As String)
            Save(1, value)
        End Set
    End Property

    Public Property Artist As String Implements IITTrack.Artist
        Get
            Return m_fields(2)
        End Get
        Set(ByVal value As String)
            Save(2, value)
        End Set
    End Property

    Public Property Album As String Implements IITTrack.Album
        Get
            Return m_fields(3)
        End Get
        Set(ByVal value As String)
            Save(3, value)
        End Set
    End Property

    Public Property Genre As String Implements IITTrack.Genre
        Get
            Return m_fields(4)
        End Get
        Set(ByVal value As String)
            Save(4, value)
        End Set
    End Property

    Public Property Comment As String Implements IITTrack.Comment
        Get
            Return m_fields(5)
        End Get
        Set(ByVal value As String)
            Save(5, value)
        End Set
    End Property

    ''' <summary>
    ''' Sets one field and writes every track of the library back to its file.
    ''' </summary>
    Private Sub Save(ByVal field As Integer, ByVal value As String)
        m_fields(field) = value
        Dim lines As New List(Of String)
        For Each track As LibraryTrack In m_library
            lines.Add(String.Join(ControlChars.Tab, track.m_fields))
        Next
        IO.File.WriteAllLines(m_path, lines)
    End Sub
End Class
