' STAND-IN for the search engine, which is a server out of reach here. A small HTTP server on 127.0.0.1 at the port
' given on the command line; the program reaches it through http_proxy, so requests arrive with the absolute URL.
' It answers GET /yandsearch?text=...&p=... from documents.txt beside it (URL, title, text, tab-separated): the
' documents holding every word of the query, case-insensitive, ranked by how often those words occur, ties in file
' order, ten a page, in the markup that the program reads. Anything else is 404. With --captcha-after N every
' request after the N-th gets a block page.
Module SearchEngine
    Private Documents As String()()
    Private CaptchaAfter As Integer = -1
    Private Requests As Integer

    Sub Main(args As String())
        Dim port = CInt(args(0))
        If args.Length > 2 AndAlso args(1) = "--captcha-after" Then CaptchaAfter = CInt(args(2))
        Documents = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "documents.txt"), Encoding.UTF8) _
            .Where(Function(line) line.Trim() <> "").Select(Function(line) line.Split(ControlChars.Tab)).ToArray()
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("search stand-in on 127.0.0.1:" & port)
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                Serve(stream)
            End Using
        Loop
    End Sub

    Sub Serve(stream As NetworkStream)
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim requestLine = If(reader.ReadLine(), "")
        Do While If(reader.ReadLine(), "") <> ""
        Loop
        Dim parts = requestLine.Split(" "c)
        Dim status = "404 Not Found"
        Dim body = "<html><body>Not found</body></html>"
        If parts.Length = 3 AndAlso parts(0) = "GET" Then
            Dim target As New Uri(New Uri("http://localhost/"), parts(1))
            If target.AbsolutePath = "/yandsearch" Then
                Requests += 1
                Dim query = Web.HttpUtility.ParseQueryString(target.Query)
                status = "200 OK"
                If CaptchaAfter >= 0 AndAlso Requests > CaptchaAfter Then
                    body = BlockPage()
                Else
                    body = ResultPage(If(query("text"), ""), If(query("p") Is Nothing, 0, CInt(query("p"))))
                End If
            End If
        End If
        Dim content = Encoding.UTF8.GetBytes(body)
        Dim head = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: text/html; charset=utf-8" & vbCrLf &
                                           "Content-Length: " & content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(content, 0, content.Length)
    End Sub

    ''' <summary>Documents holding every word, most occurrences first; OrderByDescending keeps file order on ties.</summary>
    Function Search(text As String) As String()()
        Dim words = text.ToLowerInvariant().Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        If words.Length = 0 Then Return {}
        Return Documents.Select(Function(d) New With {.Document = d, .Counts = words.Select(Function(w) Occurrences(String.Join(" ", d).ToLowerInvariant(), w)).ToArray()}) _
            .Where(Function(x) x.Counts.All(Function(c) c > 0)).OrderByDescending(Function(x) x.Counts.Sum()) _
            .Select(Function(x) x.Document).ToArray()
    End Function

    Function Occurrences(haystack As String, word As String) As Integer
        Dim count = 0
        Dim at = haystack.IndexOf(word, StringComparison.Ordinal)
        Do While at >= 0
            count += 1
            at = haystack.IndexOf(word, at + word.Length, StringComparison.Ordinal)
        Loop
        Return count
    End Function

    Function ResultPage(text As String, page As Integer) As String
        Dim found = Search(text)
        Dim html As New StringBuilder
        html.Append("<!DOCTYPE html><html><head><meta charset=""utf-8""><title>Search results</title></head><body>")
        html.Append("<div class=""b-head"">Search results: " & Web.HttpUtility.HtmlEncode(text) & ", " & found.Length & " documents found, page " & (page + 1) & "</div><ol class=""b-serp-list"">")
        For rank = page * 10 + 1 To Math.Min(page * 10 + 10, found.Length)
            Dim d = found(rank - 1)
            html.Append("<li class=""b-serp-item""><span class=""b-serp-item__number"">" & rank & "</span> <a class=""b-serp-item__link"" href=""" & d(0) & """>" & d(0) & "</a>")
            html.Append("<h2 class=""b-serp-item__title"">" & Web.HttpUtility.HtmlEncode(d(1)) & "</h2><div class=""b-serp-item__text"">" & Web.HttpUtility.HtmlEncode(d(2)) & "</div></li>")
        Next
        html.Append("</ol></body></html>")
        Return html.ToString()
    End Function

    Function BlockPage() As String
        Return "<!DOCTYPE html><html><head><meta charset=""utf-8""><title>Ой!</title></head><body><p>Нам очень жаль, но запросы, поступившие с вашего IP-адреса, похожи на автоматические.</p></body></html>"
    End Function
End Module
