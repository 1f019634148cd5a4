' Stand-in for the Last.fm fingerprint client lastfmfpclient.exe and the service behind it, which
' are not here. It identifies the file named by its argument from the file's own ID3v1 tag (the
' last 128 bytes: "TAG", then title and artist, 30 bytes each, padded) and writes a track element
' with <artist> and <title> on lines of their own, & written as &amp;. A file without that tag gets
' a line with no <artist>.
Module lastfmfpclient
    Sub Main(ByVal args() As String)
        Dim data() As Byte = IO.File.ReadAllBytes(args(0))
        Dim tag As String = Text.Encoding.GetEncoding(28591).GetString(data, Math.Max(0, data.Length - 128), Math.Min(128, data.Length))
        If tag.Length = 128 AndAlso tag.StartsWith("TAG") Then
            Console.WriteLine("<track>")
            Console.WriteLine("<artist>" & TagField(tag, 33) & "</artist>")
            Console.WriteLine("<title>" & TagField(tag, 3) & "</title>")
            Console.WriteLine("</track>")
        Else
            Console.WriteLine("<error>no ID3v1 tag</error>")
        End If
    End Sub

    Function TagField(ByVal tag As String, ByVal start As Integer) As String
        Return tag.Substring(start, 30).TrimEnd(ControlChars.NullChar, " "c).Replace("&", "&amp;")
    End Function
End Module
