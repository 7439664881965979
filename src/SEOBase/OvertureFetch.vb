' Fetches a keyword suggestion page and raises KeywordList once per parse with up to Limit
' entries, each pairing a suggested term with a search count. GetSuggestions stores the keyword
' and limit that Parse reads, then calls Fetch.
Imports System.Text.RegularExpressions

Namespace SEOBase
    Public Class OvertureFetch
        Inherits WebFetcher

        Public Event KeywordList(ByVal Keyword As String, ByVal SuggestionList As ArrayList)

        Private m_Keyword As String
        Private m_Limit As Integer

        Public Sub GetSuggestions(ByVal Keyword As String,  Optional ByVal Limit As Integer = 10)
            URL = "http://inventory.overture.com/d/searchinventory/suggestion/?term=" & Keyword
            ' Removed first, so a call on a reused instance parses each page once.
            RemoveHandler DataArrival, AddressOf Parse
            AddHandler DataArrival, AddressOf Parse
            m_Keyword = Keyword
            ' Stored one below Limit because Parse stops once Count exceeds it: Limit 10 gives 9,
            ' so at most 10 entries are kept.
            m_Limit = Limit - 1
            Fetch()
        End Sub

        Private Sub Parse(ByVal Data As String)
            Dim x As Integer
            Dim m As Match
            Dim matches As MatchCollection
            Dim tkeyword As String
            Dim toverture As OvertureKeyword

            Dim e As Extractor
            Dim tcount As String

            e = New Extractor()
            Data = e.GetBody(Data, False, False, 0, False)
            Dim SuggestionList As ArrayList
            x = Data.IndexOf("searches done")

            SuggestionList = New ArrayList()


            ' If the "searches done" marker is missing, an empty list is raised.
            If x < 0 Then
                RaiseEvent KeywordList(m_Keyword, SuggestionList)
                Exit Sub
            End If



            Data = Data.Substring(x)

            ' Adding 11, the length of "search term", starts the text just after that phrase.
            x = Data.IndexOf("search term") + 11
            Data = Data.Substring(x)
            Data = Data.Trim()


            ' Cells are read in order. A numeric cell sets the pending count, and the next
            ' non-numeric cell becomes a keyword carrying that count, so a count must come before
            ' its term.
            matches = Regex.Matches(Data, "<td(.*?)</td>")
            For Each m In matches
                If SuggestionList.Count > m_Limit Then
                    RaiseEvent KeywordList(m_Keyword, SuggestionList)
                    Exit Sub
                End If

                tkeyword = Regex.Replace(m.Value, "<(.*?)>", "")
                If IsNumeric(tkeyword) Then
                    tcount = tkeyword.Trim()
                Else
                    toverture = Nothing
                    toverture.Count = tcount
                    toverture.Keyword = tkeyword.Trim()
                    SuggestionList.Add(toverture)
                End If

            Next
            RaiseEvent KeywordList(m_Keyword, SuggestionList)

        End Sub

    End Class
End Namespace
