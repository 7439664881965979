' Fetches a results page for a keyword and raises Results with the stated result count and a link
' list built from each result's displayed URL and abstract. GetResults sets the URL and keyword,
' attaches Parse to DataArrival and calls Fetch.
Imports System.Text.RegularExpressions

Namespace SEOBase
Public Class YahooFetch
    Inherits WebFetcher
    Public Event Status(ByVal Message As String)
    Public Event Results(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)

    Private m_Keyword As String

    Public Sub GetResults(ByVal Keyword As String, _
                          Optional ByVal Start As String = "")

        URL = "http://search.yahoo.com/search?p=" & Keyword
        If Start <> "" Then URL = URL & "&b=" & Start
        ' Removed first, so a call on a reused instance parses each page once.
        RemoveHandler DataArrival, AddressOf Parse
        AddHandler DataArrival, AddressOf Parse

        m_Keyword = Keyword

        Fetch()
    End Sub

    Private Sub Parse(ByVal Data As String)
        Dim e As Extractor

        e = New Extractor
        Data = e.GetBody(Data, False, False, 0, False)

        Dim count As String
        Dim m As Match
        Dim l As New Link, list As New ArrayList
        Dim urls, abstracts As MatchCollection
        Dim urltext, abstracttext As String

        ' The count is the strong text between "about" or "of" and "for" or "linking", and
        ' non-numeric text becomes 0.
        m = Regex.Match(Data, "(about|of)\s*<strong>(?:(?<result>(.*?)))</strong>\s*(for|linking)")
        count = m.Groups("result").Value
        If Not IsNumeric(count) Then count = 0


        ' Displayed URLs and abstracts are collected separately and paired by position, so the
        ' i-th abstract is joined with the i-th URL.
        urls = Regex.Matches(Data, "<em class=yschurl>(?:(?<result>(.*?)))</em>")
        abstracts = Regex.Matches(Data, "<div class=yschabstr>(?:(?<result>(.*?)))</div>")

        For i As Integer = 0 To urls.Count - 1
            urltext = Regex.Replace(urls(i).Value, "<((.|[\s\n])*?)>", "")
            If i <= abstracts.Count - 1 Then
                abstracttext = Regex.Replace(abstracts(i).Value, "<(.*?)>", "")
            End If
            l.LinkText = abstracttext
            ' A scheme is put in front of the displayed URL text, which has its tags removed.
            l.LinkURL = "http://" & urltext
            list.Add(l)
        Next

        If list.Count <> 0 Then
            RaiseEvent Results(m_Keyword, count, list)
        Else
            RaiseEvent Results(m_Keyword, 0, list)
        End If

    End Sub

End Class
End Namespace
