' Stand-in for the Last.fm web service (ws.audioscrobbler.com), which can't be reached here. It
' answers GET /1.0/track/ARTIST/NAME/toptags.xml and /1.0/artist/ARTIST/toptags.xml from tags.tsv
' beside it: one line an artist and track (empty for the artist's own tags), then the tags in order,
' separated by tabs. The program reaches it as its proxy: start this with a port (8089 if none) and
' the program with http_proxy=http://127.0.0.1:PORT.
Module LastfmService
    Sub Main(ByVal args() As String)
        Dim data() As String = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tags.tsv"))
        Dim listener As New Net.HttpListener
        ' Requests come in proxy form, with the absolute address, which only a wildcard prefix takes.
        listener.Prefixes.Add("http://+:" & If(args.Length > 0, args(0), "8089") & "/")
        listener.Start()
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim parts() As String = context.Request.Url.AbsolutePath.Split("/"c)
            Dim body As String = ""
            If parts.Length = 6 AndAlso parts(2) = "track" Then
                body = TopTags(data, parts(3), parts(4))
            ElseIf parts.Length = 5 AndAlso parts(2) = "artist" Then
                body = TopTags(data, parts(3), "")
            Else
                context.Response.StatusCode = 404
            End If
            Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(body)
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    Function TopTags(ByVal data() As String, ByVal artist As String, ByVal track As String) As String
        Dim xml As New Text.StringBuilder("<toptags>")
        For Each line As String In data
            Dim fields() As String = line.Split(ControlChars.Tab)
            If fields.Length > 2 AndAlso SameName(fields(0), artist) AndAlso SameName(fields(1), track) Then
                For tag As Integer = 2 To fields.Length - 1
                    xml.Append("<tag><name>" & fields(tag) & "</name></tag>")
                Next
            End If
        Next
        Return xml.Append("</toptags>").ToString()
    End Function

    ''' <summary>
    ''' Compares a name of the data with one from an address, after URL decoding ('+' and %XX),
    ''' ignoring case.
    ''' </summary>
    Function SameName(ByVal name As String, ByVal fromAddress As String) As Boolean
        Return String.Compare(name, Uri.UnescapeDataString(fromAddress.Replace("+", " ")), True) = 0
    End Function
End Module
