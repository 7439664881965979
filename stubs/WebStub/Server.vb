' Stand-in for the outside servers SpiderPuller reads: the web sites, Google, Yahoo, MSN, Overture,
' the AdWords keyword sandbox and the licence server. It listens on 127.0.0.1 as an HTTP proxy
' (the program's http_proxy points at it) and answers every request from its own small web, the
' HTML files under stubs/web/<host>/. https arrives as CONNECT and is answered over TLS with the
' certificate that stubs/setup.sh makes.
'   WebStub.exe PORT WEBFOLDER [CERTIFICATE.pfx]
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Text.RegularExpressions
Imports System.Threading

Module Server

    Private Class Page
        Public Host, Path, Html, Text As String
        Public Words As List(Of String)
        Public ReadOnly Property URL() As String
            Get
                Return "http://" & Host & Path
            End Get
        End Property
    End Class

    Private m_Pages As New List(Of Page)
    Private m_Certificate As X509Certificate2

    Sub Main(ByVal Args() As String)
        Dim Port As Integer = CInt(Args(0))
        LoadWeb(Args(1))
        If Args.Length > 2 AndAlso File.Exists(Args(2)) Then m_Certificate = New X509Certificate2(Args(2), "")
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Console.WriteLine("WebStub listening on 127.0.0.1:" & Port & " with " & m_Pages.Count & " pages")
        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(AddressOf Serve, Client)
        Loop
    End Sub

    Private Sub LoadWeb(ByVal Root As String)
        For Each HostDir As String In Directory.GetDirectories(Root).OrderBy(Function(d) d, StringComparer.Ordinal)
            For Each FileName As String In Directory.GetFiles(HostDir, "*.htm").OrderBy(Function(f) f, StringComparer.Ordinal)
                Dim P As New Page
                P.Host = System.IO.Path.GetFileName(HostDir)
                P.Path = "/" & System.IO.Path.GetFileName(FileName)
                If P.Path = "/index.htm" Then P.Path = "/"
                P.Html = File.ReadAllText(FileName)
                P.Text = Regex.Replace(Regex.Replace(P.Html, "<title>.*?</title>|<[^>]*>", " ", RegexOptions.Singleline), "&[a-z]+;", " ").ToLower()
                P.Words = Regex.Matches(P.Text, "[a-z0-9]+").Cast(Of Match).Select(Function(m) m.Value).ToList()
                m_Pages.Add(P)
            Next
        Next
    End Sub

    Private Sub Serve(ByVal State As Object)
        Dim Client As TcpClient = CType(State, TcpClient)
        Try
            Using Client
                Dim Stream As Stream = Client.GetStream()
                ' Only the request line and headers are read, and any request body, such as a
                ' posted form, is left unread, so the answer depends on the URL alone.
                Dim Head As String() = ReadHead(Stream)
                Dim Request As String() = Head(0).Split(" "c)
                Dim Target As Uri
                If Request(0) = "CONNECT" Then
                    Dim Host As String = Request(1).Split(":"c)(0)
                    WriteAscii(Stream, "HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                    Dim Secure As New SslStream(Stream)
                    ' Only TLS 1.2 is offered, with the one certificate from the command line for
                    ' every host; without a certificate argument m_Certificate stays Nothing, the
                    ' handshake throws, and the Catch below logs it.
                    Secure.AuthenticateAsServer(m_Certificate, False, SslProtocols.Tls12, False)
                    Stream = Secure
                    Target = New Uri("https://" & Host & ReadHead(Stream)(0).Split(" "c)(1))
                Else
                    Target = New Uri(Request(1))
                End If
                Thread.Sleep(300)
                Dim Status As String = "200 OK"
                Dim Body As String = Answer(Target)
                If Body Is Nothing Then
                    Status = "404 Not Found"
                    Body = "<html><body><h1>Not Found</h1></body></html>"
                End If
                Dim Bytes As Byte() = Encoding.UTF8.GetBytes(Body)
                ' Each connection carries exactly one request and is closed after it, where an
                ' HTTP/1.1 server normally keeps the connection open for further requests.
                WriteAscii(Stream, "HTTP/1.1 " & Status & vbCrLf & "Content-Type: text/html; charset=utf-8" & vbCrLf & "Content-Length: " & Bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                Stream.Write(Bytes, 0, Bytes.Length)
                Stream.Flush()
            End Using
        Catch ex As Exception
            Console.WriteLine("WebStub: " & ex.Message)
        End Try
    End Sub

    Private Function ReadHead(ByVal Stream As Stream) As String()
        Dim Head As New StringBuilder
        Do
            Dim B As Integer = Stream.ReadByte()
            If B < 0 Then Exit Do
            Head.Append(ChrW(B))
        Loop Until Head.ToString().EndsWith(vbCrLf & vbCrLf)
        Return Head.ToString().Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Sub WriteAscii(ByVal Stream As Stream, ByVal Text As String)
        Dim Bytes As Byte() = Encoding.ASCII.GetBytes(Text)
        Stream.Write(Bytes, 0, Bytes.Length)
    End Sub

    Private Function Param(ByVal Target As Uri, ByVal Name As String) As String
        For Each Pair As String In Target.Query.TrimStart("?"c).Split("&"c)
            Dim Eq As Integer = Pair.IndexOf("="c)
            If Eq > 0 AndAlso Pair.Substring(0, Eq) = Name Then Return Uri.UnescapeDataString(Pair.Substring(Eq + 1).Replace("+", " ")).Trim()
        Next
        Return ""
    End Function

    Private Function Offset(ByVal Value As String, ByVal Base As Integer) As Integer
        Dim N As Integer
        If Not Integer.TryParse(Value, N) Then N = Base
        Return Math.Max(0, N - Base)
    End Function

    Private Function Answer(ByVal Target As Uri) As String
        Dim Host As String = Target.Host.ToLower()
        Select Case Host
            Case "www.google.com"
                If Target.AbsolutePath <> "/search" Then Return Nothing
                Return GoogleResults(Param(Target, "q"), Offset(Param(Target, "start"), 0))
            Case "search.yahoo.com"
                If Target.AbsolutePath <> "/search" Then Return Nothing
                Return YahooResults(Param(Target, "p"), Offset(Param(Target, "b"), 1))
            Case "search.msn.com"
                If Target.AbsolutePath <> "/results.aspx" Then Return Nothing
                Return MSNResults(Param(Target, "q"), Offset(Param(Target, "first"), 1))
            Case "inventory.overture.com"
                Return OvertureSuggestions(Param(Target, "term"))
            Case "adwords.google.com"
                Return SandboxSuggestions(Param(Target, "keywords"))
            Case "www.vendor.example", "www.productstore.example"
                ' The licence hosts answer every path with the same refusal text and status 200,
                ' so no activation or registration succeeds against this stub.
                Return "Refused: this licence server activates and registers no copy."
        End Select
        For Each P As Page In m_Pages
            If P.Host = Host AndAlso (P.Path = Target.AbsolutePath OrElse (P.Path = "/" AndAlso Target.AbsolutePath = "/index.htm")) Then Return P.Html
        Next
        Return Nothing
    End Function

#Region " Search "

    ''' <summary>
    ''' link:DOMAIN (or links:) gives the pages of other hosts that link to DOMAIN, site:DOMAIN the
    ''' pages of DOMAIN, anything else the pages holding every word of the query, the most
    ''' occurrences first.
    ''' </summary>
    Private Function Search(ByVal Query As String) As List(Of Page)
        Query = Query.ToLower()
        Dim Operation As Match = Regex.Match(Query, "^(link|links|site):(\S+)$")
        If Operation.Success Then
            Dim Domain As String = Operation.Groups(2).Value
            If Operation.Groups(1).Value = "site" Then Return m_Pages.Where(Function(p) p.Host = Domain OrElse p.Host.EndsWith("." & Domain)).ToList()
            Return m_Pages.Where(Function(p) Not p.Host.EndsWith(Domain.Replace("www.", "")) AndAlso Regex.IsMatch(p.Html, "href=""http://(www\.)?" & Regex.Escape(Domain.Replace("www.", "")), RegexOptions.IgnoreCase)).ToList()
        End If
        Dim Words As String() = Regex.Matches(Query, "[a-z0-9]+").Cast(Of Match).Select(Function(m) m.Value).ToArray()
        If Words.Length = 0 Then Return New List(Of Page)
        ' Results are the pages holding every query word, ranked only by the total count of those
        ' words, and ties keep folder order; for "seo tools", a page with "seo" three times and
        ' "tools" once scores 4 and comes before a page with each word once (2).
        Return m_Pages.Where(Function(p) Words.All(Function(w) p.Words.Contains(w))) _
                      .OrderByDescending(Function(p) Words.Sum(Function(w) p.Words.Where(Function(x) x = w).Count())).ToList()
    End Function

    Private Function Title(ByVal P As Page) As String
        Dim M As Match = Regex.Match(P.Html, "<title>(.*?)</title>", RegexOptions.IgnoreCase)
        Return If(M.Success, M.Groups(1).Value, P.URL)
    End Function

    Private Function GoogleResults(ByVal Query As String, ByVal Start As Integer) As String
        Dim Found As List(Of Page) = Search(Query)
        Dim Shown As List(Of Page) = Found.Skip(Start).Take(10).ToList()
        Dim Html As New StringBuilder("<html><head><title>" & WebUtility.HtmlEncode(Query) & " - Google Search</title></head><body>" & vbLf)
        ' The "of about" figure here is the exact number of matching pages, not an estimate as on
        ' the live engine.
        Html.Append("<p>Results <b>" & (Start + 1) & "</b> - <b>" & (Start + Shown.Count) & "</b> of about <b>" & Found.Count & "</b> " & If(Query.StartsWith("link:"), "linking to", "for") & " <b>" & WebUtility.HtmlEncode(Query) & "</b>.</p>" & vbLf)
        Html.Append("<div id=res>")
        For Each P As Page In Shown
            Html.Append("<div class=g><a href=""" & P.URL & """>" & Title(P) & "</a> <a href=""http://www.google.com/search?q=cache:" & P.Host & P.Path & """>Cached</a> <a href=""http://www.google.com/search?q=related:" & P.Host & """>Similar pages</a></div>")
        Next
        Html.Append("<div class=n>Google result page</div></div>" & vbLf & "</body></html>")
        Return Html.ToString()
    End Function

    Private Function YahooResults(ByVal Query As String, ByVal Start As Integer) As String
        Dim Found As List(Of Page) = Search(Query)
        Dim Html As New StringBuilder("<html><head><title>" & WebUtility.HtmlEncode(Query) & " - Yahoo! Search Results</title></head><body>" & vbLf)
        Html.Append("<p>" & (Start + 1) & " - " & Math.Min(Found.Count, Start + 10) & " of about <strong>" & Found.Count & "</strong> for " & WebUtility.HtmlEncode(Query) & "</p>" & vbLf)
        For Each P As Page In Found.Skip(Start).Take(10)
            Html.Append("<li><div><a class=yschttl href=""" & P.URL & """>" & Title(P) & "</a></div><div class=yschabstr>" & Title(P) & "</div><em class=yschurl>" & P.Host & P.Path & "</em></li>" & vbLf)
        Next
        Html.Append("</body></html>")
        Return Html.ToString()
    End Function

    Private Function MSNResults(ByVal Query As String, ByVal Start As Integer) As String
        Dim Found As List(Of Page) = Search(Query)
        Dim Html As New StringBuilder("<html><head><title>Live Search: " & WebUtility.HtmlEncode(Query) & "</title></head><body>" & vbLf)
        Html.Append("<p>" & (Start + 1) & "-" & Math.Min(Found.Count, Start + 10) & " of " & Found.Count & " results</p>" & vbLf)
        Html.Append("<div id=""results"">")
        For Each P As Page In Found.Skip(Start).Take(10)
            Html.Append("<h3><a href=""" & P.URL & """>" & Title(P) & "</a></h3><p>" & P.Host & P.Path & " <a href=""http://cc.msnscache.com/cache.aspx?q=" & P.Host & """>Cached page</a></p>")
        Next
        Html.Append("</div>" & vbLf & "</body></html>")
        Return Html.ToString()
    End Function

#End Region

#Region " Keyword research "

    ''' <summary>
    ''' Every run of one to three words of the web that holds Term, with how often it occurs, the
    ''' most frequent first.
    ''' </summary>
    Private Function Phrases(ByVal Term As String) As List(Of KeyValuePair(Of String, Integer))
        Dim Counts As New Dictionary(Of String, Integer)
        Dim TermWords As String() = Regex.Matches(Term.ToLower(), "[a-z0-9]+").Cast(Of Match).Select(Function(m) m.Value).ToArray()
        Dim TermText As String = String.Join(" ", TermWords)
        For Each P As Page In m_Pages
            For Start As Integer = 0 To P.Words.Count - 1
                For Length As Integer = 1 To 3
                    If Start + Length > P.Words.Count Then Exit For
                    Dim Phrase As String = String.Join(" ", P.Words.Skip(Start).Take(Length))
                    If (" " & Phrase & " ").Contains(" " & TermText & " ") Then
                        Counts(Phrase) = If(Counts.ContainsKey(Phrase), Counts(Phrase), 0) + 1
                    End If
                Next
            Next
        Next
        Return Counts.OrderByDescending(Function(c) c.Value).ThenBy(Function(c) c.Key, StringComparer.Ordinal).ToList()
    End Function

    Private Function OvertureSuggestions(ByVal Term As String) As String
        Dim Html As New StringBuilder("<html><head><title>Keyword Selector Tool</title></head><body>" & vbLf)
        Html.Append("<p>Searches done in November 2006</p>" & vbLf & "<table>" & vbLf & "<tr><th>Count</th><th>Search Term</th></tr>" & vbLf)
        For Each Item As KeyValuePair(Of String, Integer) In Phrases(Term).Take(20)
            ' The count shown is the phrase's occurrences in the local pages times 100, so 7
            ' occurrences show as 700, not a real search volume.
            Html.Append("<tr><td>" & Item.Value * 100 & "</td><td>" & Item.Key & "</td></tr>" & vbLf)
        Next
        Html.Append("</table>" & vbLf & "</body></html>")
        Return Html.ToString()
    End Function

    Private Function SandboxSuggestions(ByVal Keyword As String) As String
        Dim Html As New StringBuilder("<html><head><title>Keyword Sandbox</title></head><body>" & vbLf)
        Html.Append("<ul class=suggestions>")
        For Each Item As KeyValuePair(Of String, Integer) In Phrases(Keyword).Take(20)
            Html.Append("<li>" & Item.Key & "</li>")
        Next
        Html.Append("</ul>" & vbLf & "<p>Also consider:</p>" & vbLf & "<ul class=similar>")
        Dim Word As String = Keyword.ToLower()
        Dim Beside As New List(Of String)
        For Each P As Page In m_Pages
            For I As Integer = 0 To P.Words.Count - 1
                If P.Words(I) <> Word Then Continue For
                For Each J As Integer In New Integer() {I - 1, I + 1}
                    If J >= 0 AndAlso J < P.Words.Count AndAlso P.Words(J).Length > 3 AndAlso P.Words(J) <> Word AndAlso Not Beside.Contains(P.Words(J)) Then Beside.Add(P.Words(J))
                Next
            Next
        Next
        For Each Item As String In Beside.Take(10)
            Html.Append("<li>" & Item & "</li>")
        Next
        Html.Append("</ul>" & vbLf & "</body></html>")
        Return Html.ToString()
    End Function

#End Region

End Module
