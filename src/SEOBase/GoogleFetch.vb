' Requests a results page for a keyword and, once the inherited DataArrival event passes in the
' page text, reports the stated result count and the result links through Results. GetResults sets
' the URL and keyword before calling Fetch, so Parse uses the keyword of the latest request.
' Status reports the search and each kept link.
Imports System.Text.RegularExpressions

Namespace SEOBase
Public Class GoogleFetch
    Inherits WebFetcher
    Public Event Status(ByVal Message As String)
    Public Event Results(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)

    Private m_Keyword As String


    Public Sub GetResults(ByVal Keyword As String, _
                           Optional ByVal Start As String = "")
        URL = "http://www.google.com/search?hl=en&q=" & Keyword
        If Start <> "" Then URL = URL & "&start=" & Start
        ' Removed first, so a call on a reused instance parses each page once.
        RemoveHandler DataArrival, AddressOf Parse
        AddHandler DataArrival, AddressOf Parse

        m_Keyword = Keyword

        RaiseEvent Status("Searching for " & Keyword)

        Fetch()
    End Sub

    Private Sub Parse(ByVal Data As String)
        Dim l As Link
        Dim t As ArrayList
        Dim e As Extractor

        e = New Extractor
        Data = e.GetBody(Data, False, False, 0, False)

        Dim list As ArrayList
        Dim m As Match
        Dim count As String
        ' The count is the bold text between "about" or "of" and "for", "linking" or "from",
        ' relying on the lowercased text from GetBody. Anything not numeric after tag removal
        ' becomes 0.
        m = Regex.Match(Data, "(about|of)[\s]*(<b>)(?:(?<result>(.*?[^<>])))(</b>)[\s]*(for|linking|from)")
        count = m.Groups("result").Value
        count = Regex.Replace(count, "<(.*?)>", "")
        If Not IsNumeric(count) Then count = 0


        ' The link area is the first div followed by at least 100 characters on its line, taken to
        ' the end of that line.
        m = Regex.Match(Data, "<div(.*?)(clear=all)?.{100,}")

        list = e.GetLinks(m.Value)

        t = New ArrayList

        Dim hit As Boolean = True
        For i As Integer = 0 To list.Count - 1
            hit = True
            l = CType(list(i), Link)
            ' A URL holding any of these markers after its first character is dropped, and the
            ' rest keep their order.
            If l.LinkURL.IndexOf("q=cache") > 0 Then hit = False
            If l.LinkURL.IndexOf("q=related") > 0 Then hit = False
            If l.LinkURL.IndexOf("q=+site") > 0 Then hit = False
            If l.LinkURL.IndexOf("filter=0") > 0 Then hit = False
            If l.LinkURL.IndexOf("print?q") > 0 Then hit = False
            If l.LinkURL.IndexOf("print?id") > 0 Then hit = False
            If l.LinkURL.IndexOf("search?q") > 0 Then hit = False
            If l.LinkURL.IndexOf("url?sa") > 0 Then hit = False
            If l.LinkURL.IndexOf("iclk?") > 0 Then hit = False

            If hit = True Then
                RaiseEvent Status("Extracted Link " & l.LinkURL)
                t.Add(l)
            End If
        Next


        ' When no link survives, the count is reported as 0 even if the page stated one.
        If t.Count <> 0 Then
            RaiseEvent Results(m_Keyword, count, t)
        Else
            RaiseEvent Results(m_Keyword, 0, t)
        End If
    End Sub

End Class
End Namespace
