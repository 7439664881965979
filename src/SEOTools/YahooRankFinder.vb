' Runs the same page-by-page rank search through YahooFetch, with each reply's Results handler
' calling GetRank again until the domain turns up or SearchDepth pages have been read. Progress,
' status and the final rank go out as events, and a Rank with page and rank 0 means the domain was
' not found.
Imports SpiderPuller.SEOBase

Namespace SEOTools

Public Class YahooRankFinder

    Event Rank(ByVal URL As String, ByVal Keyword As String, ByVal Count As Long, ByVal Page As Integer, ByVal Rank As Integer)
    Event Progress(ByVal Progress As Decimal)
    Event Status(ByVal Message As String)


    Dim m_Start As Integer
    Dim m_Found As Boolean = False
    Dim m_URL As String
    Dim m_SearchDepth As Integer
    Dim m_Keyword As String
    Dim m_CurrentDepth As Integer
    Dim m_Stop As Boolean = False
    Dim m_Results As Long

    Sub GetRank(ByVal URL As String, ByVal Keyword As String, Optional ByVal SearchDepth As Integer = 3)
        If m_Stop Then Return

        Dim YahooFetch As New YahooFetch

        m_URL = URL
        m_Keyword = Keyword
        m_SearchDepth = SearchDepth

        If m_CurrentDepth >= SearchDepth Then
            RaiseEvent Rank(m_URL, m_Keyword, m_Results, 0, 0)
            SetProgress()
            Return
        End If

        ' Offsets start at 1, so the first page is requested as 1 and the second as 11.
        m_Start = (10 * m_CurrentDepth) + 1
        m_CurrentDepth = m_CurrentDepth + 1

        RaiseEvent Status("Yahoo: Keyword """ & Keyword & """" & vbCrLf & "Searching on Page " & m_CurrentDepth)

        ' A new fetch object with its own handler is made for each page.
        AddHandler YahooFetch.Results, AddressOf Results
        YahooFetch.GetResults(Keyword, m_Start.ToString)
    End Sub

    Private Sub SetProgress()
        RaiseEvent Progress(Math.Round((m_CurrentDepth / m_SearchDepth) * 100, 2))
    End Sub

    Private Sub Results(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)
        Dim ListIndex As Integer
        Dim Link As Link

        m_Results = Count

        For ListIndex = 0 To LinkList.Count - 1
            Link = LinkList(ListIndex)
            ' The domain string comes from Extractor.GetDomain for m_URL, and a match must come
            ' after the first character of the link.
            If Link.LinkURL.IndexOf(New Extractor().GetDomain(m_URL, False, True)) > 0 Then
                m_Found = True
                Exit For
            End If
        Next

        If m_Found Then
            ' A start of 21 with the match at index 0 reports page 3 and rank 21.
            RaiseEvent Rank(Link.LinkURL, m_Keyword, Count, (m_Start / 10) + 1, m_Start + ListIndex)
            SetProgress()
            Return
        End If

        SetProgress()
        GetRank(m_URL, m_Keyword, m_SearchDepth)
    End Sub

    Sub Cancel()
        m_Stop = True
    End Sub
End Class

End Namespace
