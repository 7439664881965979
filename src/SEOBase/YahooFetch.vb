Imports System.Text.RegularExpressions

Namespace SEOBase
Public Class YahooFetch
    Inherits WebFetcher
    Public Event Status(ByVal Message As String)
    Public Event Results(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)

    Private m_Keyword As String

    Public Sub GetResults(ByVal Keyword As String, _
                          Optional ByVal Start As String = "")

        ' Start is the 'b' result offset. Keyword is appended as is.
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

        Dim mylist As ArrayList = New ArrayList
        Dim mycount As String
        Dim mymatch As Match
        Dim myllist As New Link, [mybase] As New ArrayList
        Dim links, descess As MatchCollection
        Dim linktext, descstr As String

        ' A non-numeric count becomes 0. Tags are matched in lowercase, as GetBody returns.
        mymatch = Regex.Match(Data, "(about|of)\s*<strong>(?:(?<result>(.*?)))</strong>\s*(for|linking)")
        mycount = mymatch.Groups("result").Value
        If Not IsNumeric(mycount) Then mycount = 0


        links = Regex.Matches(Data, "<em class=yschurl>(?:(?<result>(.*?)))</em>")
        descess = Regex.Matches(Data, "<div class=yschabstr>(?:(?<result>(.*?)))</div>")

        For i As Integer = 0 To links.Count - 1
            linktext = Regex.Replace(links(i).Value, "<((.|[\s\n])*?)>", "")
            ' URLs and abstracts pair by position. Without a matching abstract, a link keeps the
            ' previous text, or Nothing for the first.
            If i <= descess.Count - 1 Then
                descstr = Regex.Replace(descess(i).Value, "<(.*?)>", "")
            End If
            myllist.LinkText = descstr
            ' The displayed URL has no scheme, so one is added.
            myllist.LinkURL = "http://" & linktext
            [mybase].Add(myllist)
        Next

        If [mybase].Count <> 0 Then
            RaiseEvent Results(m_Keyword, mycount, [mybase])
        Else
            RaiseEvent Results(m_Keyword, 0, [mybase])
        End If

    End Sub

End Class
End Namespace
