' Stand-in for the video site www.youmaker.com, which cannot be reached from these machines.
'
' A small HTTP proxy on 127.0.0.1 that the music player reaches through Mono's WebClient with
' http_proxy=http://127.0.0.1:<port>/ set, so the program's own URLs stay as they are. It serves
' a search page, song pages and media files made from a catalog folder:
'   <catalog>/*.mp3          public songs; the title is the file name without ".mp3"
'   <catalog>/private/*.mp3  private songs (marked (非公開) in search results)
' Each song gets the id 1001, 1002, ... in ordinal order of its relative path ("private/x.mp3"),
' read once at start.
'
' Usage: mono VideoSite.exe <port> <catalog folder> [--verbose]
'   Prints "listening on 127.0.0.1:<port>" when ready (port 0 picks a free port and prints it).
'   --verbose logs one line per request to stderr.
'
' URLs (absolute "GET http://www.youmaker.com/... HTTP/1.1" as a proxy gets them, or a plain path):
'   /video/search?k=&cid=&sk=<words>&t=&flvflag=1   HTML list of matching songs
'   /video/svb5-<id>.html.<slug>.html                song page with <source src="http://www.youmaker.com/media/<id>.mp3" ...>
'   /media/<id>.mp3                                  the file's bytes, audio/mpeg, with Content-Length
'   anything else (and any other host)               404
Module VideoSite

    Private Class Song
        Public Id As Integer
        Public Title As String
        Public FilePath As String
        Public IsPrivate As Boolean
    End Class

    Private Const SiteHost As String = "www.youmaker.com"
    Private Songs As New List(Of Song)
    Private Verbose As Boolean

    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: mono VideoSite.exe <port> <catalog folder> [--verbose]")
            Return 2
        End If
        Dim port As Integer
        If Not Integer.TryParse(args(0), port) OrElse port < 0 OrElse port > 65535 Then
            Console.Error.WriteLine("bad port: " & args(0))
            Return 2
        End If
        Dim catalog As String = args(1)
        If Not Directory.Exists(catalog) Then
            Console.Error.WriteLine("no such catalog folder: " & catalog)
            Return 2
        End If
        For i = 2 To args.Length - 1
            If args(i) = "--verbose" OrElse args(i) = "-v" Then Verbose = True
        Next

        Songs = LoadCatalog(catalog)

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim actualPort As Integer = DirectCast(listener.LocalEndpoint, IPEndPoint).Port
        Console.WriteLine("listening on 127.0.0.1:" & actualPort)
        Console.Out.Flush()

        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            ' One thread per connection, so a slow download does not hold up a search.
            Dim worker As New Thread(AddressOf Serve)
            worker.IsBackground = True
            worker.Start(client)
        Loop
    End Function

    ' ---- catalog ----

    Private Function LoadCatalog(folder As String) As List(Of Song)
        Dim found As New List(Of KeyValuePair(Of String, String))   ' relative path, full path
        AddMp3Files(found, folder, "")
        Dim privateFolder As String = Path.Combine(folder, "private")
        If Directory.Exists(privateFolder) Then AddMp3Files(found, privateFolder, "private/")
        found.Sort(Function(a, b) String.CompareOrdinal(a.Key, b.Key))

        Dim result As New List(Of Song)
        Dim nextId As Integer = 1001
        For Each entry In found
            Dim name As String = Path.GetFileName(entry.Value)
            result.Add(New Song With {
                .Id = nextId,
                .Title = name.Substring(0, name.Length - 4),
                .FilePath = entry.Value,
                .IsPrivate = entry.Key.StartsWith("private/")})
            nextId += 1
        Next
        Return result
    End Function

    Private Sub AddMp3Files(found As List(Of KeyValuePair(Of String, String)), folder As String, prefix As String)
        For Each f As String In Directory.GetFiles(folder)
            If f.EndsWith(".mp3", StringComparison.OrdinalIgnoreCase) Then
                found.Add(New KeyValuePair(Of String, String)(prefix & Path.GetFileName(f), f))
            End If
        Next
    End Sub

    Private Function FindSong(id As Integer) As Song
        For Each s In Songs
            If s.Id = id Then Return s
        Next
        Return Nothing
    End Function

    ' The title as it stands in a link: "-" written as "-45-", then each space as "-". The program
    ' turns it back with Replace(slug, "-", " ") and then Replace(" 45 ", "-").
    Private Function Slug(title As String) As String
        Return title.Replace("-", "-45-").Replace(" ", "-")
    End Function

    ' ---- one connection ----

    Private Sub Serve(state As Object)
        Dim client As TcpClient = DirectCast(state, TcpClient)
        Dim target As String = ""
        Try
            client.ReceiveTimeout = 15000
            client.SendTimeout = 120000
            Dim stream As NetworkStream = client.GetStream()
            Dim head As String = ReadHead(stream)
            If head Is Nothing Then Return
            Dim requestLine As String = head.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)(0)
            Dim parts As String() = requestLine.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length < 2 Then Return
            Dim method As String = parts(0).ToUpperInvariant()
            target = parts(1)
            Dim status As String = Answer(stream, method, target)
            If Verbose Then Console.Error.WriteLine(method & " " & target & " -> " & status)
            stream.Flush()
            client.Client.Shutdown(SocketShutdown.Send)
        Catch ex As Exception
            If Verbose Then Console.Error.WriteLine(target & " failed: " & ex.Message)
        Finally
            client.Close()
        End Try
    End Sub

    ' Reads the request line and headers, up to the empty line. A GET has no body.
    Private Function ReadHead(stream As NetworkStream) As String
        Dim buffer(4095) As Byte
        Dim received As New MemoryStream()
        Do
            Dim n As Integer = stream.Read(buffer, 0, buffer.Length)
            If n <= 0 Then Exit Do
            received.Write(buffer, 0, n)
            Dim text As String = Encoding.UTF8.GetString(received.ToArray())
            If text.Contains(vbCrLf & vbCrLf) OrElse text.Contains(vbLf & vbLf) Then Return text
            If received.Length > 65536 Then Exit Do
        Loop
        If received.Length = 0 Then Return Nothing
        Return Encoding.UTF8.GetString(received.ToArray())
    End Function

    ' Answers one request and returns its status for the log.
    Private Function Answer(stream As Stream, method As String, target As String) As String
        Dim headOnly As Boolean = (method = "HEAD")
        If method <> "GET" AndAlso Not headOnly Then Return NotFound(stream, headOnly)

        ' A proxy request names the whole URL; only the video site's host is served.
        Dim pathAndQuery As String = target
        Dim schemeEnd As Integer = target.IndexOf("://")
        If schemeEnd > 0 Then
            Dim rest As String = target.Substring(schemeEnd + 3)
            Dim slash As Integer = rest.IndexOf("/"c)
            Dim host As String = If(slash < 0, rest, rest.Substring(0, slash))
            pathAndQuery = If(slash < 0, "/", rest.Substring(slash))
            If host.Contains("@") Then host = host.Substring(host.LastIndexOf("@"c) + 1)
            If host.Contains(":") Then host = host.Substring(0, host.IndexOf(":"c))
            host = host.ToLowerInvariant()
            If host <> SiteHost AndAlso host <> "youmaker.com" Then Return NotFound(stream, headOnly)
        End If
        Dim hash As Integer = pathAndQuery.IndexOf("#"c)
        If hash >= 0 Then pathAndQuery = pathAndQuery.Substring(0, hash)
        Dim query As String = ""
        Dim q As Integer = pathAndQuery.IndexOf("?"c)
        Dim urlPath As String = If(q < 0, pathAndQuery, pathAndQuery.Substring(0, q))
        If q >= 0 Then query = pathAndQuery.Substring(q + 1)
        urlPath = Uri.UnescapeDataString(urlPath)

        If urlPath = "/video/search" Then
            Return SendText(stream, "200 OK", "text/html; charset=utf-8", SearchPage(SearchWords(query)), headOnly)
        End If

        If urlPath.StartsWith("/video/svb5-") Then
            Dim rest As String = urlPath.Substring("/video/svb5-".Length)
            Dim digits As Integer = 0
            While digits < rest.Length AndAlso rest(digits) >= "0"c AndAlso rest(digits) <= "9"c
                digits += 1
            End While
            ' The slug after the id is not checked: the id alone names the song.
            If digits > 0 AndAlso digits < 10 AndAlso rest.Substring(digits).StartsWith(".html") Then
                Dim song As Song = FindSong(Integer.Parse(rest.Substring(0, digits)))
                If song IsNot Nothing Then
                    Return SendText(stream, "200 OK", "text/html; charset=utf-8", SongPage(song), headOnly)
                End If
            End If
            Return NotFound(stream, headOnly)
        End If

        If urlPath.StartsWith("/media/") AndAlso urlPath.EndsWith(".mp3") Then
            Dim idText As String = urlPath.Substring("/media/".Length, urlPath.Length - "/media/".Length - 4)
            Dim id As Integer
            If idText.Length > 0 AndAlso idText.Length < 10 AndAlso idText.All(Function(c) c >= "0"c AndAlso c <= "9"c) _
               AndAlso Integer.TryParse(idText, id) Then
                Dim song As Song = FindSong(id)
                If song IsNot Nothing Then Return SendFile(stream, song.FilePath, headOnly)
            End If
            Return NotFound(stream, headOnly)
        End If

        Return NotFound(stream, headOnly)
    End Function

    ' The value of sk. The program puts the words in as they are for ASCII (so they may hold "&"),
    ' then "&t=&flvflag=1": the value runs up to the next parameter the site knows.
    Private Function SearchWords(query As String) As String
        Dim pieces As String() = query.Split("&"c)
        Dim known As String() = {"k=", "cid=", "sk=", "t=", "flvflag="}
        For i = 0 To pieces.Length - 1
            If pieces(i).StartsWith("sk=") Then
                Dim value As String = pieces(i).Substring(3)
                For j = i + 1 To pieces.Length - 1
                    Dim piece As String = pieces(j)
                    If known.Any(Function(k) piece.StartsWith(k)) Then Exit For
                    value &= "&" & piece
                Next
                Return Uri.UnescapeDataString(value.Replace("+", " "))
            End If
        Next
        Return ""
    End Function

    ' ---- pages ----

    ' Every song whose title holds each of the words (case-insensitive); no words lists every song.
    ' Per song two links with the same unquoted href, the first around a thumbnail and the second
    ' around the title; a private song has the (非公開) marker between them.
    Private Function SearchPage(words As String) As String
        Dim wordList As String() = words.Split(New Char() {" "c, ChrW(9), ChrW(&H3000)}, StringSplitOptions.RemoveEmptyEntries)
        Dim hits As New List(Of Song)
        For Each s In Songs
            Dim title As String = s.Title
            If wordList.All(Function(w) title.IndexOf(w, StringComparison.OrdinalIgnoreCase) >= 0) Then hits.Add(s)
        Next

        Dim page As New StringBuilder()
        page.Append("<!DOCTYPE html>" & vbLf)
        page.Append("<html><head><meta charset=""utf-8""><title>YouMaker - 搜尋 " & Html(words) & "</title></head>" & vbLf)
        page.Append("<body>" & vbLf)
        page.Append("<div class=""top"">YouMaker 影音分享 (stand-in site)</div>" & vbLf)
        page.Append("<div class=""summary"">搜尋「" & Html(words) & "」: " & hits.Count & " 筆結果</div>" & vbLf)
        page.Append("<ul class=""results"">" & vbLf)
        For Each s In hits
            Dim link As String = "<a href=svb5-" & s.Id & ".html." & Slug(s.Title) & ".html>"
            page.Append("<li class=""video"">" & vbLf)
            page.Append(link & "<img src=""http://www.youmaker.com/thumb/" & s.Id & ".jpg"" width=""120"" height=""90"" alt=""""></a>" & vbLf)
            If s.IsPrivate Then page.Append("<span class=""notopen"">(非公開)</span>" & vbLf)
            page.Append(link & Html(s.Title) & "</a>" & vbLf)
            page.Append("</li>" & vbLf)
        Next
        page.Append("</ul>" & vbLf)
        If hits.Count = 0 Then page.Append("<p class=""empty"">找不到符合的影片.</p>" & vbLf)
        page.Append("</body></html>" & vbLf)
        Return page.ToString()
    End Function

    Private Function SongPage(s As Song) As String
        Dim page As New StringBuilder()
        page.Append("<!DOCTYPE html>" & vbLf)
        page.Append("<html><head><meta charset=""utf-8""><title>" & Html(s.Title) & " - YouMaker</title></head>" & vbLf)
        page.Append("<body>" & vbLf)
        page.Append("<h1>" & Html(s.Title) & "</h1>" & vbLf)
        If s.IsPrivate Then page.Append("<span class=""notopen"">(非公開)</span>" & vbLf)
        page.Append("<audio controls>" & vbLf)
        page.Append("<source src=""http://www.youmaker.com/media/" & s.Id & ".mp3"" type=""audio/mpeg"">" & vbLf)
        page.Append("</audio>" & vbLf)
        page.Append("</body></html>" & vbLf)
        Return page.ToString()
    End Function

    ' Escapes only what HTML needs (Mono's WebUtility.HtmlEncode also turns every CJK letter into &#...;).
    Private Function Html(text As String) As String
        Return text.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;")
    End Function

    ' ---- responses: HTTP/1.0 style, one answer per connection ----

    Private Sub SendHead(stream As Stream, status As String, contentType As String, length As Long)
        Dim head As String = "HTTP/1.0 " & status & vbCrLf &
                             "Content-Type: " & contentType & vbCrLf &
                             "Content-Length: " & length & vbCrLf &
                             "Connection: close" & vbCrLf & vbCrLf
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(head)
        stream.Write(bytes, 0, bytes.Length)
    End Sub

    Private Function SendText(stream As Stream, status As String, contentType As String, body As String, headOnly As Boolean) As String
        Dim bytes As Byte() = New UTF8Encoding(False).GetBytes(body)
        SendHead(stream, status, contentType, bytes.Length)
        If Not headOnly Then stream.Write(bytes, 0, bytes.Length)
        Return status
    End Function

    Private Function NotFound(stream As Stream, headOnly As Boolean) As String
        Return SendText(stream, "404 Not Found", "text/html; charset=utf-8",
                        "<html><body><h1>404 Not Found</h1></body></html>" & vbLf, headOnly)
    End Function

    Private Function SendFile(stream As Stream, filePath As String, headOnly As Boolean) As String
        Dim file As FileStream
        Try
            file = New FileStream(filePath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        Catch
            ' The file went away after the start.
            Return NotFound(stream, headOnly)
        End Try
        Using file
            SendHead(stream, "200 OK", "audio/mpeg", file.Length)
            If Not headOnly Then
                Dim buffer(65535) As Byte
                Do
                    Dim n As Integer = file.Read(buffer, 0, buffer.Length)
                    If n <= 0 Then Exit Do
                    stream.Write(buffer, 0, n)
                Loop
            End If
        End Using
        Return "200 OK"
    End Function

End Module
