' Finds pages that link back to a site, and pages a search engine has indexed for a site, driven
' by result events rather than return values. MSNBacklinksFinder runs a "link:" query through
' SEOBase.MSNFetch and pages by 10 from its own Results handler until it has enough links, then
' raises BackLinks. MSNBackLinkFinder either reports those pages directly or, in deep search,
' fetches each one in turn with SEOBase.WebFetcher. In deep search, GetData checks each page for a
' link to the target domain and then calls ParseLinks again for the next page. The three depth
' finders run "site:" queries the same way, collecting up to 100 pages before raising
' IndexedPages.
Namespace SEOTools
    Public Class MSNBackLinkFinder
        'Declare Events
        Public Event Status(ByVal Message As String)
        Public Event Progress(ByVal Progress As Decimal)
        ''' <summary>
        ''' Raised when a search finishes or is stopped, carrying the collected BackLink list and
        ''' the total reported by the search.
        ''' </summary>
        Public Event BackLinkList(ByVal URL As String, ByVal BackLinks As ArrayList, ByVal TotalBacklinks As Long)
        Private m_URL As String
        ''' <summary>
        ''' In deep search, the number of fetched pages handled so far; the page being checked is
        ''' LinkList(m_Index - 1).
        ''' </summary>
        Private m_Index As Integer
        Private m_BackLinks As New ArrayList
        ''' <summary>
        ''' m_URL, m_TmpList and m_Count carry the search state from ParseLinks to the asynchronous
        ''' GetData callback, which hands them back to ParseLinks.
        ''' </summary>
        Private m_TmpList As ArrayList
        Private m_DeepSearch As Boolean
        Private m_Count As Long
        'Declare MSNBacklinksFinder
        Private ObjBackLinksFinder As New MSNBacklinksFinder
        ''' <summary>
        ''' Set by Cancel and checked at the start of ParseLinks.
        ''' </summary>
        Private m_Stop As Boolean = False
        Public Sub GetLinks(ByVal URL As String, Optional ByVal LinkCount As Integer = 5, Optional ByVal DeepSearch As Boolean = False)
            m_DeepSearch = DeepSearch
            RaiseEvent Status("Connecting to MSN")
            ' The search result arrives through ParseLinks; GetBackLinks does not return it.
            AddHandler ObjBackLinksFinder.BackLinks, AddressOf ParseLinks
            AddHandler ObjBackLinksFinder.Progress, AddressOf BacklinksProgress
            ObjBackLinksFinder.GetBackLinks(URL, LinkCount)
        End Sub

        ''' <summary>
        ''' Handles the finished link search and also serves as the step of the deep-search loop:
        ''' GetData calls it after each page, and each call starts at most one more page fetch.
        ''' </summary>
        Private Sub ParseLinks(ByVal URL As String, ByVal LinkList As ArrayList, ByVal TotalBacklinks As Long)
            'Called when MSNBacklinksFinder finishes
            If m_Stop = True Then
                RaiseEvent BackLinkList(URL, m_BackLinks, TotalBacklinks)
                RaiseEvent Progress(100)
                RaiseEvent Status("Done")
                Exit Sub
            End If
            m_Count = TotalBacklinks
            RaiseEvent Status("Results Fetched")
            If m_DeepSearch = False Then
                'If we select this we don`t verify the link to my page, just reports the fetched backlink pages
                'Add pages to BackLinkList
                For Each objLink As SEOBase.Link In LinkList
                    Dim ObjbackLink As New BackLink
                    ObjbackLink.PageURL = objLink.LinkURL
                    m_BackLinks.Add(ObjbackLink)
                Next

                RaiseEvent Progress(100)

                RaiseEvent BackLinkList(URL, m_BackLinks, TotalBacklinks)

                RaiseEvent Status("Done")
            Else
                ' With 3 links, calls with m_Index at 0, 1 and 2 advance it to 1, 2 and 3 and
                ' fetch pages 0 to 2; the fourth call finds 3 = Count and reports the list.
                If m_Index < LinkList.Count() Then
                    m_Index = m_Index + 1
                Else
                    RaiseEvent Progress(100)
                    RaiseEvent BackLinkList(URL, m_BackLinks, TotalBacklinks)
                    RaiseEvent Status("Done")
                    Exit Sub
                End If
                m_URL = URL
                m_TmpList = LinkList
                RaiseEvent Status("Connecting (" & DirectCast(LinkList(m_Index - 1), SEOBase.Link).LinkURL & ")")
                'Get Content of the page
                Dim WebFetch As New SEOBase.WebFetcher
                WebFetch.URL = DirectCast(LinkList(m_Index - 1), SEOBase.Link).LinkURL.Trim()
                ' GetData resumes the loop when the page content arrives.
                AddHandler WebFetch.DataArrival, AddressOf GetData
                WebFetch.Fetch()
            End If
        End Sub
        Private Sub BacklinksProgress(ByVal Progress As Decimal)
            If m_DeepSearch = True Then
                ' Halved in deep search so the link search fills 0 to 50 and the page checks,
                ' reported from GetData, fill 50 to 100; 60 arrives as 30.
                RaiseEvent Progress(Math.Round(Progress / 2, 2))
            Else
                RaiseEvent Progress(Math.Round(Progress, 2))
            End If
        End Sub
        Private Sub GetData(ByVal Data As String)
            Dim Found As Boolean
            'Called when SEOBase.WebFetcher finishes
            Dim ObjExtractor As New SEOBase.Extractor
            Dim resArray As ArrayList = ObjExtractor.GetLinks(Data)

            RaiseEvent Status("Download Complete")
            'Loop thru resArray to check if there`s a link back to my webpage
            For Each objLink As SEOBase.Link In resArray
                ' A page counts as linking back when one of its link URLs contains the domain of
                ' m_URL at an index above 0; only the first match is recorded.
                If objLink.LinkURL.IndexOf(New SEOBase.Extractor().GetDomain(m_URL, False, True)) > 0 Then
                    Dim ObjbackLink As New BackLink
                    ObjbackLink.PageURL = DirectCast(m_TmpList(m_Index - 1), SEOBase.Link).LinkURL
                    ObjbackLink.LinkText = objLink.LinkText
                    ObjbackLink.LinkURL = objLink.LinkURL
                    m_BackLinks.Add(ObjbackLink)
                    Found = True
                    Exit For
                End If
            Next
            ' A page with no match still gets an entry, with "<Not Found>" in both link fields, so
            ' the list holds one entry per checked page.
            If Found = False Then
                Dim ObjbackLink As New BackLink
                ObjbackLink.PageURL = DirectCast(m_TmpList(m_Index - 1), SEOBase.Link).LinkURL
                ObjbackLink.LinkText = "<Not Found>"
                ObjbackLink.LinkURL = "<Not Found>"
                m_BackLinks.Add(ObjbackLink)
            End If

            ' m_Index pages of the list are checked now. With 2 of 20 pages, this gives
            ' 50 + (2 / 20) * 50 = 55.
            RaiseEvent Progress(Math.Round(50 + ((m_Index / m_TmpList.Count) * 50), 2))
            ' Re-entering ParseLinks moves on to the next page; the chain ends there once m_Index
            ' reaches the list count.
            ParseLinks(m_URL, m_TmpList, m_Count)
        End Sub
        ''' <summary>
        ''' Stops the link search, and makes the next ParseLinks call report the links gathered so
        ''' far.
        ''' </summary>
        Public Sub Cancel()
            ObjBackLinksFinder.Cancel()
            m_Stop = True
        End Sub

        ''' <summary>
        ''' Collects up to m_LinkCount result links for the domain, one results page of 10 at a
        ''' time.
        ''' </summary>
        Private Class MSNBacklinksFinder
            Public Event Progress(ByVal Progress As Decimal)
            Public Event BackLinks(ByVal URL As String, ByVal BackLinkList As ArrayList, ByVal TotalBacklinks As Long)
            Private m_BackLinks As New ArrayList
            Private m_URL As String
            ''' <summary>
            ''' The result offset sent with each query; it grows by 10 for each further page.
            ''' </summary>
            Private m_Start As Integer = 0
            Private m_LinkCount As Integer
            Private m_Stop As Boolean = False
            Public Sub GetBackLinks(ByVal URL As String, ByVal LinkCount As Integer)
                Dim F As New SEOBase.MSNFetch
                Dim ObjExtractor As New SEOBase.Extractor
                m_URL = URL
                m_LinkCount = LinkCount
                ' The query uses only the domain part of the URL, while m_URL keeps the URL as
                ' given for the final event.
                URL = "link:" & ObjExtractor.GetDomain(URL, False, True)

                AddHandler F.Results, AddressOf Results
                ' Each further page re-enters GetBackLinks from Results with a larger m_Start, so
                ' the fetches form a chain of callbacks rather than a loop.
                F.GetResults(URL, m_Start)
            End Sub
            Private Sub Results(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)
                If m_Stop = True Then
                    RaiseEvent BackLinks(m_URL, m_BackLinks, Count)
                ElseIf LinkList.Count = 0 Or Count <= m_Start Then
                    ' An empty page, or an offset past the reported total, ends the search with the
                    ' links collected so far.
                    RaiseEvent Progress(100)
                    RaiseEvent BackLinks(m_URL, m_BackLinks, Count)
                Else
                    If m_BackLinks.Count < m_LinkCount Then
                        Dim LastIndex As Integer
                        ' Items are taken from this page until m_LinkCount are collected in all.
                        If LinkList.Count > m_LinkCount - m_BackLinks.Count Then
                            ' With m_LinkCount 25, 20 links held and a page of 10, 10 > 5 gives
                            ' LastIndex 4, so items 0 to 4 are added and the count reaches exactly
                            ' 25.
                            LastIndex = m_LinkCount - m_BackLinks.Count - 1
                        Else
                            LastIndex = LinkList.Count - 1
                        End If
                        For i As Integer = 0 To LastIndex
                            m_BackLinks.Add(LinkList(i))
                        Next
                    End If
                    ' Another page is requested only while the reported total exceeds 10 and fewer
                    ' than m_LinkCount links are held.
                    If Count > 10 And m_BackLinks.Count < m_LinkCount Then
                        m_Start += 10
                        ' With 10 of 25 links held, this reports 40.
                        RaiseEvent Progress(Math.Round((m_BackLinks.Count / m_LinkCount) * 100, 2))
                        GetBackLinks(m_URL, m_LinkCount)
                    Else
                        RaiseEvent Progress(100)
                        RaiseEvent BackLinks(m_URL, m_BackLinks, Count)
                    End If
                End If
            End Sub
            Public Sub Cancel()
                m_Stop = True
            End Sub
        End Class
    End Class

    ''' <summary>
    ''' Pages through "site:" results 10 at a time and raises IndexedPages once 100 pages are
    ''' collected or the offset reaches the reported total.
    ''' </summary>
    Public Class GoogleDepthFinder
        Public Event IndexedPages(ByVal URL As String, ByVal Count As Long, ByVal PageList As ArrayList)
        Private m_PageList As New ArrayList
        Private m_URL As String
        Private m_Start As Integer = 0
        Private ObjExtractor As New SEOBase.Extractor
        Public Sub GetLinks(ByVal URL As String)
            Dim F As New SEOBase.GoogleFetch
            m_URL = URL
            URL = "site:" & ObjExtractor.GetDomain(URL, True, True)

            AddHandler F.Results, AddressOf Results
            F.GetResults(URL, m_Start)
        End Sub
        Private Sub Results(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)
            ' Fetching continues while the total exceeds the offset; with a total of 35, offsets
            ' 0, 10, 20 and 30 are read and offset 40 ends the search.
            If Count > m_Start Then
                For i As Integer = 0 To LinkList.Count - 1
                    m_PageList.Add(LinkList(i))
                    ' Stops as soon as the 100th page is added, even partway through a batch, so
                    ' the list never exceeds 100.
                    If m_PageList.Count > 99 Then
                        RaiseEvent IndexedPages(m_URL, Count, m_PageList)
                        Exit Sub
                    End If
                Next
                m_Start += 10
                GetLinks(m_URL)
            Else
                RaiseEvent IndexedPages(m_URL, Count, m_PageList)
            End If
        End Sub
    End Class
    ''' <summary>
    ''' Works the same way as GoogleDepthFinder, but fetches through SEOBase.YahooFetch.
    ''' </summary>
    Public Class YahooDepthFinder
        Public Event IndexedPages(ByVal URL As String, ByVal Count As Long, ByVal PageList As ArrayList)
        Private m_PageList As New ArrayList
        Private m_URL As String
        Private m_Start As Integer = 0
        Public Sub GetLinks(ByVal URL As String)
            Dim F As New SEOBase.YahooFetch
            Dim ObjExtractor As New SEOBase.Extractor
            m_URL = URL
            URL = "site:" & ObjExtractor.GetDomain(URL, True, True)

            AddHandler F.Results, AddressOf Results
            F.GetResults(URL, m_Start)
        End Sub
        Private Sub Results(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)
            If Count > m_Start Then
                For i As Integer = 0 To LinkList.Count - 1
                    m_PageList.Add(LinkList(i))
                    If m_PageList.Count > 99 Then
                        RaiseEvent IndexedPages(m_URL, Count, m_PageList)
                        Exit Sub
                    End If
                Next
                m_Start += 10
                GetLinks(m_URL)
            Else
                RaiseEvent IndexedPages(m_URL, Count, m_PageList)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Works the same way as GoogleDepthFinder, but fetches through SEOBase.MSNFetch.
    ''' </summary>
    Public Class MSNDepthFinder
        Public Event IndexedPages(ByVal URL As String, ByVal Count As Long, ByVal PageList As ArrayList)
        Private m_PageList As New ArrayList
        Private m_URL As String
        Private m_Start As Integer = 0
        Private ObjExtractor As New SEOBase.Extractor
        Public Sub GetLinks(ByVal URL As String)
            Dim F As New SEOBase.MSNFetch
            m_URL = URL
            URL = "site:" & ObjExtractor.GetDomain(URL, True, True)

            AddHandler F.Results, AddressOf Results
            F.GetResults(URL, m_Start)
        End Sub
        Private Sub Results(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)
            If Count > m_Start Then
                For i As Integer = 0 To LinkList.Count - 1
                    m_PageList.Add(LinkList(i))
                    If m_PageList.Count > 99 Then
                        RaiseEvent IndexedPages(m_URL, Count, m_PageList)
                        Exit Sub
                    End If
                Next
                m_Start += 10
                GetLinks(m_URL)
            Else
                RaiseEvent IndexedPages(m_URL, Count, m_PageList)
            End If
        End Sub
    End Class
End Namespace
