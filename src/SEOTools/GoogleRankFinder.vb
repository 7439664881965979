' Finds the result page and position at which a site's domain appears for a keyword, fetching one
' page of ten results at a time through GoogleFetch. GetRank requests a page and Results handles
' the reply, calling GetRank again for the next page until the domain is found or SearchDepth
' pages are used up, and reporting through the Rank, Progress and Status events. The depth and the
' found and stop flags are fields that are never reset, so each instance serves one search.
Imports SpiderPuller.SEOBase

Namespace SEOTools

Public Class GoogleRankFinder

    Event Rank(ByVal URL As String, ByVal Keyword As String, ByVal Results As Long, ByVal Page As Integer, ByVal Rank As Integer)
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

        Dim GoogleFetch As New GoogleFetch

        m_URL = URL
        m_Keyword = Keyword
        m_SearchDepth = SearchDepth

        ' Reaching the depth limit reports page 0 and rank 0 for the searched URL, meaning no
        ' match.
        If m_CurrentDepth >= SearchDepth Then
            RaiseEvent Rank(m_URL, m_Keyword, m_Results, 0, 0)
            SetProgress()
            Return
        End If

        ' Offsets run 0, 10, 20 for pages one to three.
        m_Start = 10 * m_CurrentDepth
        m_CurrentDepth = m_CurrentDepth + 1

        RaiseEvent Status("Google: Keyword """ & Keyword & """" & vbCrLf & "Searching on Page " & m_CurrentDepth)

        AddHandler GoogleFetch.Results, AddressOf Results
        GoogleFetch.GetResults(Keyword, m_Start.ToString)
    End Sub

    Private Sub Results(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)
        Dim ListIndex As Integer
        Dim Link As Link

        m_Results = Count

        For ListIndex = 0 To LinkList.Count - 1
            Link = LinkList(ListIndex)
            If Link.LinkURL.IndexOf(New Extractor().GetDomain(m_URL, False, True)) >= 0 Then
                m_Found = True
                Exit For
            End If
        Next

        If m_Found Then
            ' With m_Start 10 and the match at index 2, this reports page 2 and rank 13.
            RaiseEvent Rank(Link.LinkURL, m_Keyword, Count, (m_Start / 10) + 1, m_Start + ListIndex + 1)
            SetProgress()
            Return
        End If

        SetProgress()
        GetRank(m_URL, m_Keyword, m_SearchDepth)
    End Sub

    Private Sub SetProgress()
        RaiseEvent Progress(Math.Round((m_CurrentDepth / m_SearchDepth) * 100, 2))
    End Sub

    ''' <summary>
    ''' Only the next GetRank checks this flag; a fetch already sent still reaches Results, whose
    ''' call to GetRank then returns at once.
    ''' </summary>
    Sub Cancel()
        m_Stop = True
    End Sub
End Class

End Namespace
