' GetResults builds the query URL, stores the keyword and calls Fetch. Parse, attached to
' DataArrival, turns the page into a result count and a filtered link list and raises them through
' Results, with 0 as the count when no link is kept.
Imports System.Text.RegularExpressions

Namespace SEOBase
Public Class MSNFetch
    Inherits WebFetcher
    Public Event Status(ByVal Message As String)
    Public Event Results(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)

    Private m_Keyword As String

    Public Sub GetResults(ByVal Keyword As String, _
                          Optional ByVal Start As String = "")

        URL = "http://search.msn.com/results.aspx?FORM=MSNH&srch_type=0&q=" & Keyword
        If Start <> "" Then URL = URL & "&first=" & Start
        ' Removed first, so a call on a reused instance parses each page once.
        RemoveHandler DataArrival, AddressOf Parse
        AddHandler DataArrival, AddressOf Parse

        m_Keyword = Keyword

        Fetch()
    End Sub

    Private Sub Parse(ByVal Data As String)
        Dim list As ArrayList
        Dim m As Match
        Dim count As String
        Dim l As Link
        Dim links As ArrayList
        Dim e As Extractor

        e = New Extractor()
        Data = e.GetBody(Data, False, False, 0, False)

        list = New ArrayList()
        ' The count is whatever lies between the first "of" and the next "results", and
        ' non-numeric text becomes 0.
        m = Regex.Match(Data, "of(?:(?<Text>(.*?)))results")
        count = m.Groups("Text").Value
        If Not IsNumeric(count) Then count = 0
        ' Links are read only from the div with id "results", up to its first closing div on the
        ' same line.
        m = Regex.Match(Data, "(<div id=)[\""](results)[\""](.*?)>(.*?)(</div>)")

        links = e.GetLinks(m.Value)
        Dim hit As Boolean
        For Each l In links
            hit = True
            ' Cache copies and site: query links are left out.
            If l.LinkURL.IndexOf("msnscache.com/cache.aspx") > 0 Then hit = False
            If l.LinkURL.IndexOf("q=site:") > 0 Then hit = False
            If hit = True Then
                list.Add(l)
            End If
        Next

        If list.Count <> 0 Then
            RaiseEvent Results(m_Keyword, count, list)
        Else
            RaiseEvent Results(m_Keyword, 0, list)
        End If
    End Sub

End Class
End Namespace
