' STAND-IN: the search engines can't be reached here. This is a small HTTP server on 127.0.0.1
' that the program reaches as its proxy; it is no search engine. Command line: the port, then
' the data file (a page a line: its address, a tab, its text). For
'   GET http://www.google.<tld>/search?q=...&num=N   and   GET http://www.bing.com/search?q=...&count=N
' it ranks the pages by how many words of q their text holds (ties in file order), leaves out
' the pages that hold none, and answers at most N of them in the shape that Module_Regex reads.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

Module SearchEngine

    Sub Main(args As String())
        Dim pages = File.ReadAllLines(args(1)).Where(Function(line) line.Contains(vbTab)).
            Select(Function(line) line.Split({vbTab}, 2, StringSplitOptions.None)).ToList()
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & args(0))

        Do
            ' A client that hangs up early costs only its own answer.
            Try
                Using client = listener.AcceptTcpClient(), stream = client.GetStream(),
                      reader As New StreamReader(stream), writer As New StreamWriter(stream)
                    Dim request = If(reader.ReadLine(), "").Split(" "c)
                    Do While reader.ReadLine() <> ""
                    Loop

                    Dim url As Uri = Nothing
                    Dim body As String = Nothing
                    If request.Length > 1 AndAlso Uri.TryCreate(request(1), UriKind.Absolute, url) AndAlso url.AbsolutePath = "/search" Then
                        If url.Host.StartsWith("www.google.") Then
                            body = Answer(pages, url, "num", "<h3 class=""r""><a href=""http://{0}"">{1}</a></h3><cite class=""url"">{0}</cite> ")
                        ElseIf url.Host = "www.bing.com" Then
                            body = Answer(pages, url, "count", "<h2><a href=""http://{0}"" h=""ID=SERP,{2}"">{1}</a></h2>")
                        End If
                    End If

                    writer.Write("HTTP/1.1 " & If(body Is Nothing, "404 Not Found", "200 OK") & vbCrLf &
                                 "Content-Type: text/html; charset=utf-8" & vbCrLf &
                                 "Content-Length: " & Text.Encoding.UTF8.GetByteCount(If(body, "")) & vbCrLf &
                                 "Connection: close" & vbCrLf & vbCrLf & body)
                End Using
            Catch ex As IOException
            End Try
        Loop
    End Sub

    ''' <summary>The result page: the pages that hold words of q, most first, at most as many as the limit parameter.</summary>
    Function Answer(pages As List(Of String()), url As Uri, limitName As String, result As String) As String
        Dim query = url.Query.TrimStart("?"c).Split("&"c).Select(Function(pair) pair.Split({"="c}, 2)).
            ToDictionary(Function(pair) pair(0), Function(pair) Uri.UnescapeDataString(pair.Last().Replace("+", " ")))
        Dim words = Words_Of(If(query.ContainsKey("q"), query("q"), "")).Distinct().ToList()
        Dim ranked = pages.Select(Function(page) New With {.Address = page(0), .Text = page(1),
                                                           .Count = Words_Of(page(1)).Distinct().Count(Function(word) words.Contains(word))}).
            Where(Function(page) page.Count > 0).OrderByDescending(Function(page) page.Count).
            Take(If(query.ContainsKey(limitName), CInt(Val(query(limitName))), 0)).ToList()

        Return "<html><body>" & vbLf &
            String.Join("", ranked.Select(Function(page, i) String.Format(result, page.Address, String.Join(" ", page.Text.Split(" "c).Take(5)), i + 1) & vbLf)) &
            "</body></html>"
    End Function

    Function Words_Of(text As String) As String()
        Return Regex.Split(text.ToLower(), "\W+").Where(Function(word) word <> "").ToArray()
    End Function

End Module
