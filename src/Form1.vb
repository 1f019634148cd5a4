''' <summary>
''' For each selected track, gathers a proposed name, artist, genre and comments, then either
''' prompts for them or applies them, and lists by artist and album the tracks that got tagged. The
''' proposals reach the saving step through the shared strName, strArtist, strGenre and strComments.
''' bntagged is cleared here and is set when a track is tagged. The tagged list is never cleared, so
''' counts add up across clicks.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Runs from Load; generateID reads it to give the fingerprint client 20 seconds.
    ''' </summary>
    Public stpWatch As New Stopwatch

    ''' <summary>
    ''' One TaggedArray per artist and album, with the count of its tagged tracks.
    ''' </summary>
    Private tagged As New ArrayList

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        stpWatch.Start()
    End Sub

    Private Sub chkOverwrite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOverwrite.CheckedChanged
        bnOverwrite = chkOverwrite.Checked
    End Sub

    Private Sub btnTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTag.Click
        For Each track As IITTrack In itunes.SelectedTracks
            strArtist = ""
            strName = ""
            strGenre = ""
            strComments = ""
            bntagged = False

            Dim name As String = track.Name
            Dim artist As String = track.Artist
            ' fingerprint runs only when the box is checked and may rewrite name and artist; on a
            ' miss the lookups below use the track's own values, and strName and strArtist stay
            ' empty.
            If chkFingerprint.Checked AndAlso fingerprint(track, name, artist) Then
                strName = name
                strArtist = artist
            End If

            strComments = GetTrackTags(name, artist)
            ' The genre is the first of the artist's tags, so "alternative, rock, electronic,
            ' british, indie" gives "alternative"; with no tags Split yields one empty string.
            strGenre = Split(GetArtistTags(artist), ", ")(0)

            If chkPrompt.Checked Then
                PromptTags(track)
            Else
                AutoTracks(track)
            End If

            If bntagged Then CountTagged(track)
        Next

        tagged.Sort()
        ShowTagged()
    End Sub

    Private Sub CountTagged(ByVal track As IITTrack)
        For Each entry As TaggedArray In tagged
            If entry.Artist = track.Artist And entry.Album = track.Album Then
                ' Counts are kept as text, so each increase parses the string and writes it back.
                entry.Tracks = CStr(CInt(entry.Tracks) + 1)
                Return
            End If
        Next
        tagged.Add(New TaggedArray With {.Artist = track.Artist, .Album = track.Album, .Tracks = "1"})
    End Sub

    Private Sub ShowTagged()
        lvTagged.Items.Clear()
        For Each entry As TaggedArray In tagged
            lvTagged.Items.Add(New ListViewItem(New String() {entry.Artist, entry.Album, entry.Tracks}))
        Next
    End Sub

    ''' <summary>
    ''' The Tracks header sorts with SortByTracks, the Artist header by artist again.
    ''' </summary>
    Private Sub lvTagged_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles lvTagged.ColumnClick
        If e.Column = colTracks.Index Then
            tagged.Sort(New SortByTracks)
        ElseIf e.Column = colArtist.Index Then
            tagged.Sort()
        End If
        ShowTagged()
    End Sub
End Class
