' Runs under xunit.console with the Last.fm stand-in as the proxy (tests/run starts it). The tests
' share tagger1's state, so they stay in one class, which xunit runs one test at a time.
Public Class TaggerTests

    ''' <summary>
    ''' Each call makes a fresh temp file and repoints ITUNES_LIBRARY at it, so the next
    ''' SelectedTracks read sees only these lines.
    ''' </summary>
    Private Function WriteLibrary(ByVal ParamArray tracks() As String) As String
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(path, tracks)
        Environment.SetEnvironmentVariable("ITUNES_LIBRARY", path)
        Return path
    End Function

    ''' <summary>
    ''' Gives a one-track library whose comment the caller chooses; its setters write the temp file
    ''' back, so the assertions read values that were actually saved.
    ''' </summary>
    Private Function Track(ByVal comment As String) As IITTrack
        WriteLibrary("a.mp3" & vbTab & "Karma Police" & vbTab & "Radiohead" & vbTab & "OK Computer" & vbTab & "Rock" & vbTab & comment)
        Return itunes.SelectedTracks(0)
    End Function

    <Fact>
    Public Sub AutomaticRunSavesFoundTagsAndListsTaggedTracks()
        Dim path As String = WriteLibrary(
            "k.mp3" & vbTab & "Karma Police" & vbTab & "Radiohead" & vbTab & "OK Computer" & vbTab & "Rock" & vbTab,
            "p.mp3" & vbTab & "Paranoid Android" & vbTab & "Radiohead" & vbTab & "OK Computer" & vbTab & vbTab,
            "o.mp3" & vbTab & "One More Time" & vbTab & "Daft Punk" & vbTab & "Discovery" & vbTab & vbTab)
        Using form As New Form1
            form.Show()
            ' The automatic path is chosen so that no dialog waits for a click during
            ' PerformClick.
            form.chkPrompt.Checked = False
            form.btnTag.PerformClick()

            Assert.Equal(New String() {
                "k.mp3" & vbTab & "Karma Police" & vbTab & "Radiohead" & vbTab & "OK Computer" & vbTab & "alternative" & vbTab &
                    "alternative, rock, 90s, british, melancholy, indie, britpop, sad, beautiful, chillout",
                "p.mp3" & vbTab & "Paranoid Android" & vbTab & "Radiohead" & vbTab & "OK Computer" & vbTab & "alternative" & vbTab,
                "o.mp3" & vbTab & "One More Time" & vbTab & "Daft Punk" & vbTab & "Discovery" & vbTab & "electronic" & vbTab &
                    "house, electronic, dance, french house"}, IO.File.ReadAllLines(path))
            ' Paranoid Android got no comments, so it is not counted as tagged.
            Dim rows As New List(Of String)
            For Each item As ListViewItem In form.lvTagged.Items
                rows.Add(item.SubItems(0).Text & "|" & item.SubItems(1).Text & "|" & item.SubItems(2).Text)
            Next
            ' After the run the list is sorted by artist, and each album has one counted track.
            Assert.Equal(New String() {"Daft Punk|Discovery|1", "Radiohead|OK Computer|1"}, rows)
        End Using
    End Sub

    <Fact>
    Public Sub SaveTagsAppendsCommentsOnceOrOverwritesThem()
        ' The default FoundTags instance is used because SaveTags takes the proposed values from
        ' its fields.
        Dim dialog As FoundTags = Global.itunes_tagger_2._0.My.MyProject.Forms.FoundTags
        dialog.prArtist.Text = ""
        dialog.prName.Text = ""
        dialog.prGenre.Text = ""
        dialog.prComments.Text = "rock"

        Dim saved As IITTrack = Track("mine")
        SaveTags(saved)
        Assert.Equal("mine, rock", saved.Comment)
        Assert.True(bntagged)
        ' Saving again appends a second "rock"; in the next case, a comment that is exactly "rock"
        ' stays as it is.
        SaveTags(saved)
        Assert.Equal("mine, rock, rock", saved.Comment)

        saved = Track("rock")
        SaveTags(saved)
        Assert.Equal("rock", saved.Comment)

        ' With overwrite on, the comment is replaced; the Finally resets it because the flag is
        ' shared with the other tests.
        bnOverwrite = True
        Try
            saved = Track("mine")
            SaveTags(saved)
            Assert.Equal("rock", saved.Comment)
        Finally
            bnOverwrite = False
        End Try

        ' Empty proposed fields leave the track as it was.
        bntagged = False
        ' bntagged is cleared first so that the final assert covers only this save.
        dialog.prComments.Text = ""
        saved = Track("mine")
        SaveTags(saved)
        Assert.Equal(New String() {"Karma Police", "Radiohead", "Rock", "mine"}, New String() {saved.Name, saved.Artist, saved.Genre, saved.Comment})
        Assert.False(bntagged)
    End Sub

    <Fact>
    Public Sub PromptSavesOnSaveAndNotOnSkip()
        Dim dialog As FoundTags = Global.itunes_tagger_2._0.My.MyProject.Forms.FoundTags
        Dim press As Button = Nothing
        ' The handler clicks whichever button press holds once the shared dialog becomes visible;
        ' BeginInvoke posts the click so it runs from the dialog's message loop after it has
        ' shown.
        Dim clickWhenShown As EventHandler = Sub(sender, e)
                                                 If dialog.Visible Then dialog.BeginInvoke(New MethodInvoker(AddressOf press.PerformClick))
                                             End Sub
        AddHandler dialog.VisibleChanged, clickWhenShown
        Try
            strArtist = ""
            strName = ""
            ' Only the genre is proposed, so the Cancel run must leave "Rock" and the OK run must
            ' write "jazz".
            strGenre = "jazz"
            strComments = ""
            Dim prompted As IITTrack = Track("mine")

            press = dialog.Cancel_Button
            PromptTags(prompted)
            Assert.Equal("Rock", prompted.Genre)

            press = dialog.OK_Button
            PromptTags(prompted)
            Assert.Equal("jazz", prompted.Genre)
        Finally
            ' The handler is removed because the dialog instance outlives this test.
            RemoveHandler dialog.VisibleChanged, clickWhenShown
        End Try
    End Sub

    <Fact>
    Public Sub TaggedListSortsByArtistOrByTracksAsText()
        ' Tracks are strings, so SortByTracks orders them as text: "10" comes before "2", and "2"
        ' before "9".
        Dim list As New ArrayList
        list.Add(New TaggedArray With {.Artist = "Radiohead", .Tracks = "9"})
        list.Add(New TaggedArray With {.Artist = "Daft Punk", .Tracks = "2"})
        list.Add(New TaggedArray With {.Artist = "Guns N' Roses", .Tracks = "10"})

        list.Sort()
        Assert.Equal("Daft Punk,Guns N' Roses,Radiohead", String.Join(",", Array.ConvertAll(list.ToArray(), Function(t) CType(t, TaggedArray).Artist)))
        list.Sort(New SortByTracks)
        Assert.Equal("10,2,9", String.Join(",", Array.ConvertAll(list.ToArray(), Function(t) CType(t, TaggedArray).Tracks)))
    End Sub

    <Fact>
    Public Sub LastfmTagsAreJoinedAndLimited()
        Assert.Equal("alternative, rock, 90s, british, melancholy, indie, britpop, sad, beautiful, chillout", GetTrackTags("Karma Police", "Radiohead"))
        Assert.Equal("alternative, rock, electronic, british, indie", GetArtistTags("Radiohead"))
        Assert.Equal("hard rock, rock, 80s, classic rock", GetTrackTags("Sweet Child O' Mine", "Guns N' Roses"))
        Assert.Equal("hard rock, classic rock, rock", GetTrackTags("Highway to Hell", "AC/DC"))
        Assert.Equal("", GetTrackTags("Unknown", "Nobody"))
        Assert.Equal("", GetArtistTags("Nobody"))
    End Sub

    <Fact>
    Public Sub GetTrackTagsIsEmptyWhenTheServiceDoesNotAnswer()
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        ' This proxy points at a port where no service is expected to answer, so no response
        ' arrives: GetTrackTags returns "", while GetArtistTags throws.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
        Try
            Assert.Equal("", GetTrackTags("Karma Police", "Radiohead"))
            Assert.ThrowsAny(Of Exception)(Function() GetArtistTags("Radiohead"))
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    <Fact>
    Public Sub FingerprintReadsTheClientsArtistAndTitle()
        Dim tagged As String = IO.Path.GetTempFileName()
        Dim id3 As String = "TAG" & "Rock & Roll".PadRight(30, ControlChars.NullChar) & "Led Zeppelin".PadRight(30, ControlChars.NullChar)
        IO.File.WriteAllBytes(tagged, Text.Encoding.ASCII.GetBytes(id3.PadRight(128, ControlChars.NullChar)))
        Dim untagged As String = IO.Path.GetTempFileName()
        ' This file's last 128 bytes don't start with "TAG", so the client reports no artist,
        ' fingerprint returns False, and name and artist are left untouched.
        IO.File.WriteAllText(untagged, New String("x"c, 200))
        WriteLibrary(tagged & vbTab & "Track 1" & vbTab & "Unknown" & vbTab & vbTab & vbTab, untagged & vbTab & "Track 2" & vbTab & "Unknown" & vbTab & vbTab & vbTab)

        Dim name As String = "Track 1"
        Dim artist As String = "Unknown"
        Assert.True(fingerprint(itunes.SelectedTracks(0), name, artist))
        ' The client writes "&" as "&amp;", so getting "Rock & Roll" back shows that fingerprint
        ' decodes it.
        Assert.Equal("Rock & Roll|Led Zeppelin", name & "|" & artist)

        name = "Track 2"
        artist = "Unknown"
        Assert.False(fingerprint(itunes.SelectedTracks(1), name, artist))
        Assert.Equal("Track 2|Unknown", name & "|" & artist)
    End Sub
End Class
