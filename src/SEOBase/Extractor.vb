' Pulls parts out of raw HTML text with regular expressions: links, images, title, meta keywords
' and description, visible body text, bold, underlined and heading text, and counts of embeds and
' frames, plus helpers that shorten a URL. No method reads or writes the class's fields, so calls
' can come in any order. The fetch classes call GetBody first, then run their own patterns or
' GetLinks on its lowercased result. No pattern uses Singleline mode, so "." never crosses a line
' feed.
Imports System.Text.RegularExpressions

Namespace SEOBase
    Public Class Extractor
        Public Event ErrorMessage(ByVal Message As String)

        Private m_Exclude As Boolean = True
        Private m_ExcludeList As Array


        ''' <summary>
        ''' Accepts double-quoted or unquoted href values, and the link text runs lazily to the
        ''' first &lt;/a&gt;. Image tags in the text become "[Image]" before the other tags are
        ''' dropped. Any fragment is then cut from the URL: "page.htm#top" gives "page.htm", and
        ''' "#top" alone gives an empty URL.
        ''' </summary>
        Public Function GetLinks(ByVal Data As String) As ArrayList
            Dim list As New ArrayList()
            Dim x As Integer
            Dim lnk As Link
            Dim linktext As String
            Dim m As Match
            Dim matches As MatchCollection
            matches = Regex.Matches(Data, "<a\s*[^>]*href\s*=\s*(?:(?:\""(?<url>[^\""]*)\"")|(?<url>[^>\s]*))(.*?)>(?:(?<text>(.*?)))</a>", RegexOptions.IgnoreCase)

            For Each m In matches
                lnk = Nothing
                linktext = m.Groups("text").Value
                linktext = Regex.Replace(linktext, "<img(.*?)>", "[Image]", RegexOptions.IgnoreCase)
                linktext = Regex.Replace(linktext, "<(.*?)>", "")
                lnk.LinkText = linktext.Trim()
                lnk.LinkURL = m.Groups("url").Value.Trim()
                x = lnk.LinkURL.IndexOf("#")
                If x >= 0 Then lnk.LinkURL = lnk.LinkURL.Substring(0, x)
                list.Add(lnk)
            Next
            Return list
        End Function

        Public Function GetRootPath(ByVal Path As String, Optional ByVal IsLocal As Boolean = False) As String
            Dim x As Integer
            If IsLocal Then
                x = Path.LastIndexOf("\")
            Else
                x = Path.LastIndexOf("/")
            End If

            If x > 0 Then Path = Path.Substring(0, x)
            If Path = "http:/" Then Path = ""
            If Path = "https:/" Then Path = ""
            Return Path

        End Function

        ''' <summary>
        ''' Kilobytes to two decimals, counted from the string's characters rather than encoded
        ''' bytes, so 3000 characters gives 2.93.
        ''' </summary>
        Public Function GetFilesize(ByVal data As String) As Object


            Return Math.Round(data.Length / 1024, 2)


        End Function

        Public Function GetApplets(ByVal data) As Integer
            Dim matches As MatchCollection

            matches = Regex.Matches(data, "<(embed|applet)(.*?)>", RegexOptions.IgnoreCase)
            Return matches.Count


        End Function

        ''' <summary>
        ''' Only opening tags are counted, so a frameset holding two frames counts three.
        ''' </summary>
        Public Function GetFrames(ByVal data) As Integer
            Dim matches As MatchCollection
            matches = Regex.Matches(data, "<(iframe|frame|frameset)(.*?)>", RegexOptions.IgnoreCase)
            Return matches.Count

        End Function
        Public Function GetDomain(ByVal URL As String, Optional ByVal RemoveWWW As Boolean = True, Optional ByVal RemoveHTTP As Boolean = True) As String
            Dim Parts() As String
            URL = URL.Trim & "/"
            Dim http As String
            Dim x As Integer

            Parts = Split(URL, "/")
            If RemoveHTTP = True Then
                If Parts(0) = "http:" Or Parts(0) = "https:" Then
                    Parts(0) = ""
                    http = ""
                End If
            Else
                http = Parts(0) & "//"
                Parts(0) = ""
            End If

            URL = Join(Parts, "/")
            URL = Replace(URL, "//", "")
            x = URL.IndexOf("/")
            If x > 0 Then URL = URL.Substring(0, x)
            If RemoveWWW = True Then URL = Replace(URL, "www.", "")
            URL = http & URL
            Return URL

        End Function

        ''' <summary>
        ''' A tag may span lines because the pattern allows whitespace. Its src and alt values are
        ''' read from that tag alone, and a missing attribute leaves an empty string.
        ''' </summary>
        Public Function GetImages(ByVal Data As String) As ArrayList
            Dim list As New ArrayList()
            Dim m As Match, AltMatch As Match
            Dim matches As MatchCollection
            matches = Regex.Matches(Data, "<img((.|\s)*?)>", RegexOptions.IgnoreCase)

            For Each m In matches
                Dim img As Image
                Dim SrcMatch As Match
                img = Nothing

                SrcMatch = Regex.Match(m.Value, "src\s*=\s*(?:(?:\""(?<val>[^\""]*)\"")|(?<val>[^>\s]*))", RegexOptions.IgnoreCase)
                AltMatch = Regex.Match(m.Value, "alt\s*=\s*(?:(?:\""(?<val>[^\""]*)\"")|(?<val>[^>\s]*))", RegexOptions.IgnoreCase)

                img.ALTText = AltMatch.Groups("val").Value
                img.ImageSrc = SrcMatch.Groups("val").Value

                list.Add(img)
            Next
            Return list
        End Function

        Public Function GetTitle(ByVal Data As String) As String
            Dim m As Match
            m = Regex.Match(Data, "<title>(?:(?<title>(.*?)))</title>", RegexOptions.IgnoreCase)
            Return m.Groups("title").Value

        End Function

        ''' <summary>
        ''' Matches only when name, preceded by a space, comes before content, so a tag written with
        ''' content first yields an empty string. GetDescription uses the same pattern.
        ''' </summary>
        Public Function GetKeywords(ByVal Data As String) As String
            Dim m As Match
            m = Regex.Match(Data, "<meta\s*[^>]* name=[\""]*keywords[\""]*\s*content\s*=\s*(?:(?:\""(?<text>[^\""]*)\"")|(?<text>[^>\s]*))(.*?)>", RegexOptions.IgnoreCase)
            Return m.Groups("text").Value

        End Function

        Public Function GetDescription(ByVal Data As String) As String
            Dim m As Match
            m = Regex.Match(Data, "<meta\s*[^>]* name=[\""]*description[\""]*\s*content\s*=\s*(?:(?:\""(?<text>[^\""]*)\"")|(?<text>[^>\s]*))(.*?)>", RegexOptions.IgnoreCase)
            Return m.Groups("text").Value

        End Function

        ''' <summary>
        ''' Returns lowercased text from the first "&lt;body" (or from the start when there is none)
        ''' up to the first "&lt;/body", which is why callers write lowercase patterns. Length 0
        ''' means all of it. For "hello world", Length 5 gives "hello", or "world" with FromEnd, and
        ''' without FromEnd a negative or too large Length falls back to the whole text.
        ''' </summary>
        Public Function GetBody(ByVal Data As String, _
                                Optional ByVal StripCode As Boolean = True, _
                                 Optional ByVal IncludeALT As Boolean = True, _
                                  Optional ByVal Length As Integer = 0, _
                                   Optional ByVal FromEnd As Boolean = False) As String
            Dim x As Integer
            Dim m As Match
            Dim Pattern As String
            Dim amatch As Match
            Dim AMatches As MatchCollection

            Data = Data.ToLower

            x = Data.IndexOf("<body")
            If x < 0 Then x = 0
            Data = Data.Substring(x)

            x = Data.IndexOf("</body")
            If x > 0 Then Data = Data.Substring(0, x)

            If IncludeALT = True Then
                AMatches = Regex.Matches(Data, "<img((.|\s)*?)>", RegexOptions.IgnoreCase)
                For Each m In AMatches
                    amatch = Regex.Match(m.Value, "alt\s*=\s*(?:(?:\""(?<val>[^\""]*)\"")|(?<val>[^>\s]*))", RegexOptions.IgnoreCase)
                    ' Escaped so the tag is matched literally. Every identical copy of the tag is
                    ' replaced by the alt text, taken literally too ($ included).
                    Pattern = Regex.Escape(m.Value)
                    Data = Regex.Replace(Data, Pattern, amatch.Groups("val").ToString.Replace("$", "$$"))
                Next
            End If
            ' Scripts are removed whole before the general tag strip, which would otherwise leave
            ' their code behind as text.
            If StripCode = True Then Data = Regex.Replace(Data, "<script((.|[\s\n])*?)>((.|[\s\n])*?)</script>", " ")
            If StripCode = True Then Data = Regex.Replace(Data, "<((.|[\s\n])*?)>", " ")
            ' Removing CRLF pairs joins those lines, so callers' single-line patterns can match
            ' across them; a lone line feed stays.
            Data = Regex.Replace(Data, "\r\n", "")
            Data = Regex.Replace(Data, "&nbsp;", " ")
            Data = Data.Trim()
            If Length = 0 Then Length = Data.Length

            If FromEnd = True Then
                Return (Data.Substring(Data.Length - Length, Length))
            Else
                If Length < 0 Or Length > Data.Length Then Length = Data.Length
                Return (Data.Substring(0, Length))
            End If

        End Function

        ''' <summary>
        ''' Only b or strong tags without attributes are matched. The text runs to the first closing
        ''' b or strong tag on the same line, and any inner tags are kept.
        ''' </summary>
        Public Function GetBoldText(ByVal Data As String) As ArrayList
            Dim list As New ArrayList()
            Dim m As Match
            Dim matches As MatchCollection
            matches = Regex.Matches(Data, "<(B|strong)>(?:(?<Bold>(.*?)))</(B|strong)>", RegexOptions.IgnoreCase)
            For Each m In matches
                list.Add(m.Groups("Bold").Value)
            Next
            Return list
        End Function

        Public Function GetUnderlineText(ByVal Data As String) As ArrayList
            Dim list As New ArrayList()
            Dim m As Match
            Dim matches As MatchCollection
            matches = Regex.Matches(Data, "<u>(?:(?<Text>(.*?)))</u>", RegexOptions.IgnoreCase)
            For Each m In matches
                list.Add(m.Groups("Text").Value)
            Next

            Return list
        End Function

        Public Function GetHeadingText(ByVal Data As String) As ArrayList
            Dim list As New ArrayList()
            Dim m As Match
            Dim matches As MatchCollection
            matches = Regex.Matches(Data, "<h[1-6]>(?:(?<Text>(.*?)))</h[1-6]>", RegexOptions.IgnoreCase)
            For Each m In matches
                list.Add(m.Groups("Text").Value)
            Next

            Return list
        End Function
    End Class
End Namespace
