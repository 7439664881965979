' Fetches a keyword suggestion page and raises KeywordList once with two lists of plain strings.
' GetSuggestions stores the limit and calls Fetch. Parse reads the first ul list as the main
' suggestions and every later ul list as similar ones.
Imports System.Text.RegularExpressions

Namespace SEOBase
Public Class SandBoxFetch
    Inherits WebFetcher

    Public Event KeywordList(ByVal Suggestions As ArrayList, ByVal SimilarSuggestion As ArrayList)
    Private m_Keyword As String
    Private m_Limit As Integer

    Public Sub GetSuggestions(ByVal Keyword As String, Optional ByVal Limit As Integer = 10)
        URL = "https://adwords.google.com/select/KeywordSandbox?wizard_name=keywordsandbox_wizard&save=save&language=*&country=*&keywords=" & Keyword
        ' Removed first, so a call on a reused instance parses each page once.
        RemoveHandler DataArrival, AddressOf Parse
        AddHandler DataArrival, AddressOf Parse
        m_Keyword = Keyword
        m_Limit = Limit - 1
        Fetch()
    End Sub

    Private Sub Parse(ByVal Data As String)
        Dim e As New Extractor()
        Dim tkeyword As String
        Dim SuggestionList, SimilarSuggestions As ArrayList
        Dim lmatch As Match, matches, lmatches As MatchCollection

        SuggestionList = New ArrayList
        SimilarSuggestions = New ArrayList
        Data = e.GetBody(Data, False, False, 0, False)
        matches = Regex.Matches(Data, "<ul(.*?)>(.*?)</ul>", RegexOptions.IgnoreCase)
        For i As Integer = 0 To matches.Count - 1
            lmatches = Regex.Matches(matches(i).Value, "<li(.*?)>(.*?)</li>", RegexOptions.IgnoreCase)
            For Each lmatch In lmatches
                ' Only the first list is capped: with Limit 10, m_Limit is 9, and the inner loop
                ' exits once 10 items are kept. Later lists are taken whole. A ul list must sit on
                ' one line to be matched.
                If i = 0 And SuggestionList.Count > m_Limit Then Exit For
                ' Tags are removed and the text is trimmed, so each entry is the item's visible
                ' text.
                tkeyword = Regex.Replace(lmatch.Value, "<(.*?)>", "")
                tkeyword = tkeyword.Trim
                If i = 0 Then
                    SuggestionList.Add(tkeyword)
                Else
                    SimilarSuggestions.Add(tkeyword)
                End If

            Next
        Next
        RaiseEvent KeywordList(SuggestionList, SimilarSuggestions)

    End Sub

End Class
End Namespace
