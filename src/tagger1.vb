' Looks up tags for iTunes tracks and writes them back. fingerprint runs an external client on a
' track's file and pulls the artist and title out of its output. GetTrackTags and GetArtistTags
' query the audioscrobbler web service and join the top tag names with commas. PromptTags and
' AutoTracks load proposed values into the FoundTags form, and SaveTags copies them onto the
' track. Callers must set strArtist, strName, strGenre and strComments before either tagging
' routine runs, because those shared fields are the proposed values.
Option Explicit On

Imports iTunesLib

Module tagger1
    Public itunes As iTunesApp = New iTunesAppClass

    ''' <summary>
    ''' Shared by both tag lookups: each one replaces it and sets it to Nothing on exit, so the two
    ''' must not run at the same time.
    ''' </summary>
    Private msxmlHTTP As MSXML2.XMLHTTP

    Public strArtist As String
    Public strName As String
    Public strGenre As String
    Public strComments As String

    Public humanresponse As Boolean
    ''' <summary>
    ''' When True, SaveTags replaces an existing comment; when False, it appends the new comment.
    ''' </summary>
    Public bnOverwrite As Boolean
    ''' <summary>
    ''' SaveTags sets this to True whenever it writes a comment box value; nothing in this module
    ''' resets it.
    ''' </summary>
    Public bntagged As Boolean

    ''' <summary>
    ''' Holds artist, album and track text; its default sort order is by artist, while SortByTracks
    ''' gives an order by track text.
    ''' </summary>
    Public Class TaggedArray : Implements IComparable
        Private m_artist As String
        Private m_album As String
        Private m_tracks As String

        Property Album As String
            Get
                Return m_album
            End Get
            Set(ByVal value As String)
                m_album = value
            End Set
        End Property

        Property Artist As String
            Get
                Return m_artist
            End Get
            Set(ByVal value As String)
                m_artist = value
            End Set
        End Property

        Property Tracks As String
            Get
                Return m_tracks
            End Get
            Set(ByVal value As String)
                m_tracks = value
            End Set
        End Property


        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Dim other As TaggedArray = CType(obj, TaggedArray)
            ' Uses a culture-sensitive string comparison, and the cast fails with
            ' InvalidCastException when obj is not a TaggedArray.
            Return m_artist.CompareTo(other.m_artist)
        End Function
    End Class


    ''' <summary>
    ''' Compares track text as strings, not numbers, so "10" sorts before "9".
    ''' </summary>
    Public Class SortByTracks : Implements IComparer
        Function Compare(ByVal tag1 As Object, ByVal tag2 As Object) As Integer Implements IComparer.Compare
            Dim Track1 As TaggedArray = CType(tag1, TaggedArray)
            Dim Track2 As TaggedArray = CType(tag2, TaggedArray)

            Return String.Compare(Track1.Tracks, Track2.Tracks)
        End Function
    End Class

    ''' <summary>
    ''' Artist and title are returned through the ByRef arguments. For client output
    ''' "&lt;artist&gt;A &amp;amp; B&lt;/artist&gt;&lt;title&gt;X&lt;/title&gt;", artist becomes "A
    ''' &amp; B" and name becomes "X".
    ''' </summary>
    Function fingerprint(ByVal track As IITTrack, ByRef name As String, ByRef artist As String) As Boolean
        Dim clientOutput As String
        Dim tfinger() As String
        Dim afinger() As String

        ' Assigning to Object makes the Location call late bound, so it is resolved at run time on
        ' the actual track object.
        Dim fileTrack As Object = track

        clientOutput = generateID(fileTrack.location)

        ' Takes the first artist and title elements from the client output and decodes only &amp;.
        ' With no artist element the function returns False and leaves name and artist unchanged.
        If InStr(clientOutput, "<artist>") > 0 Then
            tfinger = Split(clientOutput, "<artist>")
            afinger = Split(tfinger(1), "</artist>")

            artist = afinger(0)

            tfinger = Split(clientOutput, "<title>")
            afinger = Split(tfinger(1), "</title>")

            name = afinger(0)

            fingerprint = True

            name = Replace(name, "&amp;", "&")
            artist = Replace(artist, "&amp;", "&")
        Else
            fingerprint = False
        End If
    End Function


    ''' <summary>
    ''' Runs the client found beside the application with the file path as its argument and collects
    ''' its standard output line by line. The 20-second limit is measured on Form1.stpWatch, so that
    ''' stopwatch must be running for the limit to take effect.
    ''' </summary>
    Private Function generateID(ByRef filename As String) As String
        Dim stopFP As Boolean
        Dim clientOutput As String = ""
        Dim Path As String = My.Application.Info.DirectoryPath & "\lastfmfpclient\lastfmfpclient.exe"
        ' The quotes keep a path that contains spaces together as a single argument.
        Dim FPArgument As String = """" & filename & """"
        'Create a new process
        Dim FPProcess As New Process()
        FPProcess.StartInfo.UseShellExecute = False
        'Redirect all the output (if it should come to pass...)
        FPProcess.StartInfo.RedirectStandardOutput = True
        FPProcess.StartInfo.RedirectStandardError = True
        'The program to run
        FPProcess.StartInfo.FileName = Path
        FPProcess.StartInfo.Arguments = FPArgument
        'Tell our program to not open an MS-DOS window
        FPProcess.StartInfo.CreateNoWindow = True
        'Start our process
        FPProcess.Start()

        Dim streamReader As IO.StreamReader

        Dim startTime As Single
        Dim currentTime As Single
        startTime = Form1.stpWatch.Elapsed.TotalSeconds

        'Check our progress
        While stopFP = False
            streamReader = FPProcess.StandardOutput
            ' ReadLine waits for a whole line and returns Nothing at end of stream; Nothing
            ' concatenates as empty text, so every pass adds a line break even when no text
            ' arrived.
            Dim output As String = streamReader.ReadLine
            If String.IsNullOrEmpty(output) Then
                ' waiting for more output
            End If
            clientOutput = clientOutput & output & vbCrLf
            currentTime = Form1.stpWatch.Elapsed.TotalSeconds
            ' Lines the client wrote before it exited are still read.
            If (FPProcess.HasExited = True AndAlso streamReader.EndOfStream) Or currentTime - startTime > 20 Then stopFP = True
            ' Lets the form keep handling events while the loop waits on the client.
            Application.DoEvents()
        End While
        ' A client still running after 20 seconds is stopped.
        If FPProcess.HasExited = False Then FPProcess.Kill()
        FPProcess.Dispose()

        ' The marker is appended in every case, including after a timeout.
        clientOutput = clientOutput & "Completed"
        Return clientOutput
    End Function
    ''' <summary>
    ''' Returns at most the first ten tag names, joined with ", ". The request is synchronous
    ''' because the third argument of open is False. When send fails, the response becomes "Failed",
    ''' which has no &lt;name&gt;, so the function returns "".
    ''' </summary>
    Public Function GetTrackTags(ByVal Name As String, ByVal Artist As String) As String
        msxmlHTTP = New MSXML2.XMLHTTPClass

        Dim maxTags As Integer
        Dim Response As String
        Dim Arr() As String
        Dim SubArr() As String
        Dim post As String
        Dim Temp As Integer

        post = "http://ws.audioscrobbler.com/1.0/track/" & URLEncode(Artist) & "/" & URLEncode(Name) & "/toptags.xml"

        msxmlHTTP.open("GET", post, False)

        Try
            msxmlHTTP.send()
            Response = msxmlHTTP.responseText
        Catch ex As Exception
            Response = "Failed"
        End Try

        If InStr(1, Response, "<name>") < 1 Then Return ""
        ' Arr(0) is the text before the first <name>, and each later element starts with one tag
        ' name. For example, 15 name elements give UBound 15, which is capped to 10 tags; 3
        ' elements give 3 tags.
        Arr = Split(Response, "<name>")
        Response = Arr(1)

        SubArr = Split(Response, "</name>")

        If UBound(Arr) > 9 Then
            maxTags = 10
        ElseIf UBound(Arr) >= 1 Then
            maxTags = UBound(Arr)
        Else
            Return ""
        End If

        For Temp = 1 To maxTags
            If InStr(1, Arr(Temp), "</name>") > 0 Then
                SubArr = Split(Arr(Temp), "</name>")
                ' The first tag starts the result and each later one is appended, giving text such
                ' as "rock, indie". If no element contains </name>, the function returns Nothing.
                If Temp = 1 Then
                    GetTrackTags = SubArr(0)
                Else
                    GetTrackTags = GetTrackTags & ", " & SubArr(0)
                End If
            End If
        Next

        msxmlHTTP = Nothing
    End Function

    ''' <summary>
    ''' Works like GetTrackTags but is capped at five tags. send is not wrapped in Try, so a network
    ''' exception reaches the caller.
    ''' </summary>
    Public Function GetArtistTags(ByVal Artist As String) As String
        msxmlHTTP = New MSXML2.XMLHTTPClass

        Dim maxTags As Integer
        Dim Response As String
        Dim Arr() As String
        Dim SubArr() As String
        Dim post As String
        Dim Temp As Integer


        post = "http://ws.audioscrobbler.com/1.0/artist/" & URLEncode(Artist) & "/toptags.xml"

        msxmlHTTP.open("GET", post, False)

        msxmlHTTP.send()

        Response = msxmlHTTP.responseText

        If InStr(1, Response, "<name>") < 1 Then Return ""
        Arr = Split(Response, "<name>")
        Response = Arr(1)

        SubArr = Split(Response, "</name>")

        If UBound(Arr) > 4 Then
            maxTags = 5
        ElseIf UBound(Arr) >= 1 Then
            maxTags = UBound(Arr)
        Else
            Return ""
        End If

        For Temp = 1 To maxTags
            If InStr(1, Arr(Temp), "</name>") > 0 Then
                SubArr = Split(Arr(Temp), "</name>")
                If Temp = 1 Then
                    GetArtistTags = SubArr(0)
                Else
                    GetArtistTags = GetArtistTags & ", " & SubArr(0)
                End If
            End If
        Next
        msxmlHTTP = Nothing
    End Function

    ''' <summary>
    ''' Letters and digits pass through unchanged. Each "&amp;" first becomes "and", so "Tom &amp;
    ''' Jerry" becomes "Tom+and+Jerry". Every other character becomes "%" followed by its hex code.
    ''' </summary>
    Private Function URLEncode(ByVal Text As String) As String
        Dim IntChar As Short
        Dim lLoop As Short
        Dim EncodeIt As String
        EncodeIt = Text

        ' Walks backwards so text inserted at one position doesn't shift the positions still to
        ' visit. "Guns N' Roses" becomes "Guns+N%27+Roses".
        For lLoop = Len(EncodeIt) To 1 Step -1
            If Mid(EncodeIt, lLoop, 1) = "&" Then EncodeIt = Left(EncodeIt, lLoop - 1) & "and" & Mid(EncodeIt, lLoop + 1)
            IntChar = Asc(Mid(EncodeIt, lLoop, 1))
            Select Case IntChar
                Case 48 To 57, 65 To 90, 97 To 122 ' Valid Characters
                Case 32 ' Convert space to '+'
                    Mid(EncodeIt, lLoop, 1) = "+"
                Case 47 ' A slash is encoded below
                Case Else ' Convert everything else
                    EncodeIt = Left(EncodeIt, lLoop - 1) & "%" & Hex(IntChar) & Mid(EncodeIt, lLoop + 1)
            End Select

            'avoid messing with directory listings 
            If Mid(EncodeIt, lLoop, 1) = "/" Then EncodeIt = Left(EncodeIt, lLoop - 1) & "%252F" & Mid(EncodeIt, lLoop + 1)
        Next

        Return EncodeIt
    End Function

    ''' <summary>
    ''' Copies each non-empty proposed box onto the track and leaves a field unchanged when its box
    ''' is empty. With bnOverwrite False, an existing comment "rock" and a proposed "indie" give
    ''' "rock, indie"; a proposal equal to the existing comment is not appended again.
    ''' </summary>
    Sub SaveTags(ByRef track As IITTrack)
        If FoundTags.prArtist.Text <> "" Then
            track.Artist = FoundTags.prArtist.Text
        End If
        If FoundTags.prName.Text <> "" Then
            track.Name = FoundTags.prName.Text
        End If
        If FoundTags.prGenre.Text <> "" Then
            track.Genre = FoundTags.prGenre.Text
        End If
        If FoundTags.prComments.Text <> "" Then

            If bnOverwrite = True Or track.Comment = "" Then
                'overwrite existing
                track.Comment = FoundTags.prComments.Text
            Else
                'add to existing
                If track.Comment <> FoundTags.prComments.Text Then
                    track.Comment = track.Comment & ", " & FoundTags.prComments.Text
                End If
            End If
            bntagged = True
        End If
    End Sub

    ''' <summary>
    ''' The ex boxes show the track's current values and the pr boxes hold editable proposals. Each
    ''' proposal falls back to the current value when its module field is empty. Tags are saved only
    ''' if the dialog closes with OK.
    ''' </summary>
    Public Sub PromptTags(ByRef track As IITTrack)
        FoundTags.exArtist.Text = track.Artist
        FoundTags.exName.Text = track.Name
        FoundTags.exGenre.Text = track.Genre
        FoundTags.exComments.Text = track.Comment

        If strArtist <> "" Then
            FoundTags.prArtist.Text = strArtist
        Else
            FoundTags.prArtist.Text = track.Artist
        End If

        If strName <> "" Then
            FoundTags.prName.Text = strName
        Else
            FoundTags.prName.Text = track.Name
        End If

        If strGenre <> "" Then
            FoundTags.prGenre.Text = strGenre
        Else
            FoundTags.prGenre.Text = track.Genre
        End If

        If strComments <> "" Then
            FoundTags.prComments.Text = strComments
        Else
            FoundTags.prComments.Text = track.Comment
        End If

        ' Location is read late bound through CObj, in the same way as in fingerprint.
        FoundTags.Label1.Text = "File Path: " & CObj(track).Location

        If FoundTags.ShowDialog = DialogResult.OK Then
            Call SaveTags(track)
        End If

    End Sub
    ''' <summary>
    ''' Fills the form exactly as PromptTags does but saves without showing it. When strComments is
    ''' empty, the proposed comment equals the current one, so SaveTags leaves the text unchanged
    ''' but still sets bntagged.
    ''' </summary>
    Public Sub AutoTracks(ByRef track As IITTrack)
        FoundTags.exArtist.Text = track.Artist
        FoundTags.exName.Text = track.Name
        FoundTags.exGenre.Text = track.Genre
        FoundTags.exComments.Text = track.Comment

        If strArtist <> "" Then
            FoundTags.prArtist.Text = strArtist
        Else
            FoundTags.prArtist.Text = track.Artist
        End If

        If strName <> "" Then
            FoundTags.prName.Text = strName
        Else
            FoundTags.prName.Text = track.Name
        End If

        If strGenre <> "" Then
            FoundTags.prGenre.Text = strGenre
        Else
            FoundTags.prGenre.Text = track.Genre
        End If

        If strComments <> "" Then
            FoundTags.prComments.Text = strComments
        Else
            FoundTags.prComments.Text = track.Comment
        End If

        FoundTags.Label1.Text = "File Path: " & CObj(track).Location

        Call SaveTags(track)
    End Sub
End Module
