' Stand-in for the video site www.youmaker.com, which cannot be reached from these machines.
'
' A small HTTP proxy on 127.0.0.1 that the music player reaches through Mono's WebClient with
' http_proxy=http://127.0.0.1:<port>/ set, so the program's own URLs stay as they are. It serves
' the songs of a catalog folder: <catalog>/*.mp3 are public songs, <catalog>/private/*.mp3 private
' ones; the title is the file name without ".mp3", and the ids 1001, 1002, ... follow the
' ordinal order of the relative paths, read once at start.
'
' Usage: mono VideoSite.exe <port> <catalog folder>; prints "listening on 127.0.0.1:<port>".
'   /video/search?k=&cid=&sk=<words>&t=&flvflag=1   the songs whose titles hold the words
'   /video/svb5-<id>.html.<slug>.html                the song's page, naming its media file
'   /media/<id>.mp3                                  the song file, with its Content-Length
'   anything else                                    404
Module VideoSite

    Private Class Song
        Public Id As Integer
        Public Title As String
        Public FilePath As String
        Public IsPrivate As Boolean
    End Class

    Private ReadOnly Songs As New List(Of Song)

    Sub Main(args As String())
        Dim files = Directory.GetFiles(args(1), "*.mp3").Select(Function(f) Path.GetFileName(f)).ToList()
        If Directory.Exists(Path.Combine(args(1), "private")) Then
            files.AddRange(Directory.GetFiles(Path.Combine(args(1), "private"), "*.mp3").Select(Function(f) "private/" & Path.GetFileName(f)))
        End If
        files.Sort(StringComparer.Ordinal)
        For Each f In files
            Songs.Add(New Song With {.Id = 1001 + Songs.Count, .Title = Path.GetFileNameWithoutExtension(f),
                                     .FilePath = Path.Combine(args(1), f), .IsPrivate = f.StartsWith("private/")})
        Next

        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & args(0))
        Do
            ' One thread a connection, so a slow download does not hold up a search.
            Dim worker As New Thread(AddressOf Serve) With {.IsBackground = True}
            worker.Start(listener.AcceptTcpClient())
        Loop
    End Sub

    Private Sub Serve(client As Object)
        Using c As TcpClient = client, stream As NetworkStream = c.GetStream()
            Try
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                ' "GET http://www.youmaker.com/path?query HTTP/1.1" from a proxy client, or a plain path.
                Dim target As String = reader.ReadLine().Split(" "c)(1)
                Do While reader.ReadLine() <> ""
                Loop
                If target.Contains("://") Then target = target.Substring(target.IndexOf("/"c, target.IndexOf("://") + 3))
                Answer(stream, Split(target, "#")(0))
            Catch ex As IOException
                ' The client went away.
            End Try
        End Using
    End Sub

    Private Sub Answer(stream As Stream, target As String)
        Dim urlPath As String = Uri.UnescapeDataString(Split(target, "?")(0))
        Dim query As String = If(target.Contains("?"), target.Substring(target.IndexOf("?"c) + 1), "")
        If urlPath = "/video/search" Then
            Send(stream, "200 OK", "text/html; charset=utf-8", Encoding.UTF8.GetBytes(SearchPage(SearchWords(query))))
            Exit Sub
        End If
        Dim song As Song = Nothing
        If urlPath.StartsWith("/video/svb5-") Then
            song = FindSong(Split(urlPath.Substring("/video/svb5-".Length), ".")(0))
            If song IsNot Nothing Then
                Dim page = "<html><head><meta charset=""utf-8""><title>" & Html(song.Title) & "</title></head><body>" & vbLf &
                           "<audio controls><source src=""http://www.youmaker.com/media/" & song.Id & ".mp3"" type=""audio/mpeg""></audio>" & vbLf &
                           "</body></html>"
                Send(stream, "200 OK", "text/html; charset=utf-8", Encoding.UTF8.GetBytes(page))
                Exit Sub
            End If
        ElseIf urlPath.StartsWith("/media/") AndAlso urlPath.EndsWith(".mp3") Then
            song = FindSong(urlPath.Substring(7, urlPath.Length - 11))
            If song IsNot Nothing AndAlso File.Exists(song.FilePath) Then
                Send(stream, "200 OK", "audio/mpeg", File.ReadAllBytes(song.FilePath))
                Exit Sub
            End If
        End If
        Send(stream, "404 Not Found", "text/html", Encoding.ASCII.GetBytes("<html><body>404 Not Found</body></html>"))
    End Sub

    Private Function FindSong(id As String) As Song
        Return Songs.FirstOrDefault(Function(s) s.Id.ToString() = id)
    End Function

    ' The value of sk, UTF-8 percent-encoded: it runs up to "&t=", the parameter that follows it.
    Private Function SearchWords(query As String) As String
        Dim start As Integer = query.IndexOf("sk=")
        If start < 0 Then Return ""
        Dim value As String = query.Substring(start + 3)
        If value.Contains("&t=") Then value = value.Substring(0, value.LastIndexOf("&t="))
        Return Uri.UnescapeDataString(value.Replace("+", " "))
    End Function

    ' Every song whose title holds each of the words, ignoring case. Per song two links with the
    ' same unquoted href, around a thumbnail and around the title; a private song has the
    ' (非公開) marker between them. The slug is the title with "-" written as "-45-" and each space
    ' as "-", which the program turns back.
    Private Function SearchPage(words As String) As String
        Dim wordList As String() = words.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim page As New StringBuilder("<html><head><meta charset=""utf-8""><title>搜尋 " & Html(words) & "</title></head><body>" & vbLf)
        For Each s In Songs.Where(Function(x) wordList.All(Function(w) x.Title.IndexOf(w, StringComparison.OrdinalIgnoreCase) >= 0))
            Dim link As String = "<a href=svb5-" & s.Id & ".html." & s.Title.Replace("-", "-45-").Replace(" ", "-") & ".html>"
            page.Append("<li>" & link & "<img src=""http://www.youmaker.com/thumb/" & s.Id & ".jpg""></a>" & vbLf)
            If s.IsPrivate Then page.Append("<span class=""notopen"">(非公開)</span>" & vbLf)
            page.Append(link & Html(s.Title) & "</a></li>" & vbLf)
        Next
        Return page.Append("</body></html>" & vbLf).ToString()
    End Function

    ' Only what HTML needs: Mono's WebUtility.HtmlEncode also writes every CJK letter as &#...;.
    Private Function Html(text As String) As String
        Return text.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;")
    End Function

    Private Sub Send(stream As Stream, status As String, contentType As String, body As Byte())
        Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.0 " & status & vbCrLf & "Content-Type: " & contentType & vbCrLf &
                                                     "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub

End Module
