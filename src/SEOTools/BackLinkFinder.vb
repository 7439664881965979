' Finds pages that link to a site's domain by querying Google or Yahoo through a paging search
' helper, then optionally visits each result page to find the actual link. Each public finder owns
' a private search class: GetLinks hooks that class's BackLinks and Progress events and starts the
' query. ParseLinks receives the collected result links. In deep mode, ParseLinks and GetData call
' each other through WebFetcher's DataArrival event, so pages are fetched one after another.
' Callers get all output through the Status, Progress and BackLinkList events, with progress split
' into a search half and a page-checking half.
Imports SpiderPuller.SEOBase

Namespace SEOTools
''' <summary>
''' Works against Google through a "link:" query; the member fields hold the state of one run, which
''' the event handlers share.
''' </summary>
Public Class GoogleBackLinkFinder

#Region "Events"

    ''' <summary>
    ''' BackLinks holds BackLink objects, and TotalBacklinks is the hit count reported by the search
    ''' engine, so it can be larger than BackLinks.Count.
    ''' </summary>
    Public Event BackLinkList(ByVal URL As String, ByVal BackLinks As ArrayList, ByVal TotalBacklinks As Long)
    Public Event Progress(ByVal Progress As Decimal)
    Public Event Status(ByVal Message As String)

#End Region

#Region "Members"

    Private m_URL As String
    ''' <summary>
    ''' Counts the result pages already taken in deep mode; as a 1-based index, it names the page
    ''' now being checked in m_TmpList.
    ''' </summary>
    Private m_Index As Integer
    Private m_BackLinks As New ArrayList
    ''' <summary>
    ''' The result list from the search, kept so that GetData can reach the current page and
    ''' re-enter ParseLinks with the same list.
    ''' </summary>
    Private m_TmpList As ArrayList
    Private m_DeepSearch As Boolean
    ''' <summary>
    ''' The engine's reported total, stored so that the ParseLinks call from GetData can pass it on
    ''' unchanged.
    ''' </summary>
    Private m_Count As Long

    Private ObjBackLinksFinder As New GoogleBacklinksFinder
    Private m_Stop As Boolean = False

#End Region

    ''' <summary>
    ''' Returns before any results exist; the outcome arrives later through BackLinkList. LinkCount
    ''' caps how many result pages the search collects.
    ''' </summary>
    Public Sub GetLinks(ByVal URL As String, Optional ByVal LinkCount As Integer = 5, _
                Optional ByVal DeepSearch As Boolean = False)

        m_DeepSearch = DeepSearch
        RaiseEvent Status("Connecting to Google")

        AddHandler ObjBackLinksFinder.BackLinks, AddressOf ParseLinks
        AddHandler ObjBackLinksFinder.Progress, AddressOf BacklinksProgress

        ObjBackLinksFinder.GetBackLinks(URL, LinkCount)

    End Sub

    ''' <summary>
    ''' Runs once when the search finishes, and again after each page check in deep mode. It decides
    ''' whether to start the next fetch or to report the finished list.
    ''' </summary>
    Private Sub ParseLinks(ByVal URL As String, ByVal LinkList As ArrayList, ByVal TotalBacklinks As Long)

        ' After Cancel, reports only what m_BackLinks already holds; search results that were not
        ' yet turned into BackLink objects are left out.
        If m_Stop Then
            RaiseEvent BackLinkList(URL, m_BackLinks, TotalBacklinks)
            RaiseEvent Progress(100)
            RaiseEvent Status("Done")
            Exit Sub
        End If

        If LinkList.Count = 0 Then 'No Backlinks Found

            RaiseEvent BackLinkList(URL, m_BackLinks, TotalBacklinks)
            RaiseEvent Progress(100)
            RaiseEvent Status("Done")
            Exit Sub

        End If

        m_Count = TotalBacklinks

        RaiseEvent Status("Results Fetched")

        ' Shallow mode records only the referring page URL, so LinkText and LinkURL stay unset on
        ' these BackLink objects.
        If m_DeepSearch = False Then

            For Each L As Link In LinkList

                Dim BackLink As New BackLink
                BackLink.PageURL = L.LinkURL
                m_BackLinks.Add(BackLink)

            Next

            RaiseEvent Progress(100)
            RaiseEvent BackLinkList(URL, m_BackLinks, TotalBacklinks)

            RaiseEvent Status("Done")

        Else

            ' Advances one page per call. For example, with 3 results, the calls fetch items 0, 1
            ' and 2, and the fourth call finds m_Index equal to 3 and reports.
            If m_Index < LinkList.Count Then
                m_Index += 1
            Else
                RaiseEvent Progress(100)
                RaiseEvent BackLinkList(URL, m_BackLinks, TotalBacklinks)

                RaiseEvent Status("Done")
                Exit Sub
            End If

            m_URL = URL
            m_TmpList = LinkList

            ' LinkList is 0-based, so item m_Index - 1 is the page just counted.
            Dim Link As Link = LinkList(m_Index - 1)
            RaiseEvent Status("Connecting (" & Link.LinkURL & ")")

            Dim WebFetcher As New WebFetcher
            WebFetcher.URL = Link.LinkURL.Trim()
            AddHandler WebFetcher.DataArrival, AddressOf GetData
            ' Control continues in GetData when the page's data arrives; nothing here waits for
            ' it.
            WebFetcher.Fetch()

        End If

    End Sub

    ''' <summary>
    ''' In deep mode, the search phase fills only the first half of the scale, so an inner 60
    ''' becomes 30; page checks then cover 50 to 100 in GetData.
    ''' </summary>
    Private Sub BacklinksProgress(ByVal Progress As Decimal)

        If m_DeepSearch Then
            RaiseEvent Progress(Math.Round(Progress / 2, 2))
        Else
            RaiseEvent Progress(Math.Round(Progress, 2))
        End If

    End Sub

    ''' <summary>
    ''' Scans the downloaded page for a link to the target domain and adds exactly one BackLink for
    ''' the page, whether or not a link is found.
    ''' </summary>
    Private Sub GetData(ByVal Data As String)

        Dim Extractor As New Extractor
        Dim LinkList As ArrayList = Extractor.GetLinks(Data)
        RaiseEvent Status("Download Complete")

        Dim Found As Boolean

        For Each Link As Link In LinkList
            ' The domain must occur after the first character of the link URL; IndexOf returns -1
            ' when it is absent. Only the first matching link on a page is kept.
            If Link.LinkURL.IndexOf(New Extractor().GetDomain(m_URL, False, True)) > 0 Then
                'Found it
                Dim BackLink As New BackLink
                Dim LinkObj As Link = m_TmpList(m_Index - 1)
                BackLink.PageURL = LinkObj.LinkURL
                BackLink.LinkText = Link.LinkText
                BackLink.LinkURL = Link.LinkURL
                m_BackLinks.Add(BackLink)
                Found = True
                Exit For
            End If
        Next

        ' The placeholder entry keeps one BackLink per checked page, so m_BackLinks stays aligned
        ' with the pages visited.
        If Found = False Then 'add in a blank
            Dim BackLink As New BackLink
            Dim LinkObj As Link = m_TmpList(m_Index - 1)
            BackLink.PageURL = LinkObj.LinkURL
            BackLink.LinkText = "<Not Found>"
            BackLink.LinkURL = "<Not Found>"
            m_BackLinks.Add(BackLink)
        End If

        ' m_Index pages of the list are checked now, so this step covers 50 to 100. For example,
        ' 3 of 4 pages gives 50 + 3/4 * 50 = 87.5.
        RaiseEvent Progress(Math.Round((50 + (m_Index / m_TmpList.Count * 50)), 2))

        ' Re-enters ParseLinks to move on to the next page or to finish; the chain ends when
        ' m_Index reaches the list size.
        ParseLinks(m_URL, m_TmpList, m_Count)

    End Sub

    ''' <summary>
    ''' The inner finder is flagged first, so a search still in progress stops at its next Results
    ''' callback. In deep mode, the outer flag ends the chain at the next ParseLinks call.
    ''' </summary>
    Public Sub Cancel()

        ObjBackLinksFinder.Cancel()
        m_Stop = True

    End Sub

#Region "Google"
    ''' <summary>
    ''' Collects up to LinkCount result links across pages of 10, then raises BackLinks once with
    ''' the raw Link list.
    ''' </summary>
    Private Class GoogleBacklinksFinder

        Public Event Progress(ByVal Progress As Decimal)
        Public Event BackLinks(ByVal URL As String, ByVal BackLinkList As ArrayList, ByVal TotalBacklinks As Long)

        Private m_BackLinks As New ArrayList
        Private m_URL As String
        ''' <summary>
        ''' The result offset passed to the fetcher; it grows by 10 per page and is never reset, so
        ''' one instance serves one search.
        ''' </summary>
        Private m_Start As Int32 = 0
        Private m_LinkCount As Integer
        Private m_Stop As Boolean = False

        ''' <summary>
        ''' Keeps the plain URL in m_URL and sends the prefixed query, so repeated paging calls
        ''' rebuild the same query from m_URL.
        ''' </summary>
        Public Sub GetBackLinks(ByVal URL As String, ByVal LinkCount As Integer)

            Dim Fetcher As New GoogleFetch
            Dim Extractor As New Extractor

            m_URL = URL
            m_LinkCount = LinkCount
            URL = "link:" & Extractor.GetDomain(URL, False, True)

            AddHandler Fetcher.Results, AddressOf Results
            Fetcher.GetResults(URL, m_Start)
        End Sub

        ''' <summary>
        ''' Count is the engine's total hit count, while LinkList holds only the current page.
        ''' </summary>
        Private Sub Results(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)

            ' A cancelled search still raises BackLinks, so the outer finder can report, but it
            ' skips the final Progress of 100.
            If m_Stop Then
                RaiseEvent BackLinks(m_URL, m_BackLinks, Count)
                Exit Sub
            End If

            ' An empty page, or an offset past the reported total, ends the search with the links
            ' collected so far.
            If LinkList.Count = 0 Or Count <= m_Start Then
                RaiseEvent Progress(100)
                RaiseEvent BackLinks(m_URL, m_BackLinks, Count)
                Exit Sub
            End If

            If m_BackLinks.Count < m_LinkCount Then

                Dim LastIndex As Integer

                ' Takes items from this page until LinkCount are collected in all. For example,
                ' with LinkCount 5 and a 10-item page, only items 0 to 4 are added.
                If LinkList.Count > m_LinkCount - m_BackLinks.Count Then
                    LastIndex = m_LinkCount - m_BackLinks.Count - 1
                Else
                    LastIndex = LinkList.Count - 1
                End If

                For i As Integer = 0 To LastIndex

                    m_BackLinks.Add(LinkList.Item(i))

                Next

            End If

            ' Paging goes on in steps of 10 only while the engine reports more than 10 hits and
            ' fewer than LinkCount links are collected. Each step starts a new query with its own
            ' Results handler.
            If Count > 10 And m_BackLinks.Count < m_LinkCount Then
                ' For example, 3 of 5 links collected reports 60 before the next page is
                ' requested.
                m_Start += 10
                RaiseEvent Progress(Math.Round(m_BackLinks.Count / m_LinkCount * 100, 2))
                GetBackLinks(m_URL, m_LinkCount)
            Else
                RaiseEvent Progress(100)
                RaiseEvent BackLinks(m_URL, m_BackLinks, Count)
            End If

        End Sub

        Public Sub Cancel()
            m_Stop = True
        End Sub

    End Class
#End Region

End Class

''' <summary>
''' Same flow as the Google finder, but it uses Yahoo's fetcher and a "links:" query.
''' </summary>
Public Class YahooBackLinkFinder

#Region "Events"

    Public Event BackLinkList(ByVal URL As String, ByVal BackLinks As ArrayList, ByVal TotalBacklinks As Long)
    Public Event Progress(ByVal Progress As Decimal)
    Public Event Status(ByVal Message As String)

#End Region

#Region "Members"

    Private m_URL As String
    Private m_Index As Integer
    Private m_BackLinks As New ArrayList
    Private m_TmpList As ArrayList
    Private m_DeepSearch As Boolean
    Private m_Count As Long

    Private ObjBackLinksFinder As New YahooBacklinksFinder
    Private m_Stop As Boolean = False

#End Region

    Public Sub GetLinks(ByVal URL As String, Optional ByVal LinkCount As Integer = 5, _
                Optional ByVal DeepSearch As Boolean = False)

        m_DeepSearch = DeepSearch
        RaiseEvent Status("Connecting to Yahoo")

        AddHandler ObjBackLinksFinder.BackLinks, AddressOf ParseLinks
        AddHandler ObjBackLinksFinder.Progress, AddressOf BacklinksProgress

        ObjBackLinksFinder.GetBackLinks(URL, LinkCount)

    End Sub

    ''' <summary>
    ''' Unlike the Google version, there is no separate empty-list check. An empty list still ends
    ''' with BackLinkList and Done, either through an empty loop or because m_Index is not below 0.
    ''' </summary>
    Private Sub ParseLinks(ByVal URL As String, ByVal LinkList As ArrayList, ByVal TotalBacklinks As Long)

        If m_Stop Then
            RaiseEvent BackLinkList(URL, m_BackLinks, TotalBacklinks)
            RaiseEvent Progress(100)
            RaiseEvent Status("Done")
            Exit Sub
        End If

        m_Count = TotalBacklinks

        RaiseEvent Status("Results Fetched")

        If m_DeepSearch = False Then

            For Each L As Link In LinkList

                Dim BackLink As New BackLink
                BackLink.PageURL = L.LinkURL
                m_BackLinks.Add(BackLink)

            Next

            RaiseEvent Progress(100)
            RaiseEvent BackLinkList(URL, m_BackLinks, TotalBacklinks)

            RaiseEvent Status("Done")

        Else

            If m_Index < LinkList.Count Then
                m_Index += 1
            Else
                RaiseEvent Progress(100)
                RaiseEvent BackLinkList(URL, m_BackLinks, TotalBacklinks)

                RaiseEvent Status("Done")
                Exit Sub
            End If

            m_URL = URL
            m_TmpList = LinkList

            Dim Link As Link = LinkList(m_Index - 1)
            RaiseEvent Status("Connecting (" & Link.LinkURL & ")")

            Dim WebFetcher As New WebFetcher
            WebFetcher.URL = Link.LinkURL.Trim()
            AddHandler WebFetcher.DataArrival, AddressOf GetData
            WebFetcher.Fetch()

        End If

    End Sub

    Private Sub BacklinksProgress(ByVal Progress As Decimal)

        If m_DeepSearch Then
            RaiseEvent Progress(Math.Round(Progress / 2, 2))
        Else
            RaiseEvent Progress(Math.Round(Progress, 2))
        End If

    End Sub

    Private Sub GetData(ByVal Data As String)

        Dim Extractor As New Extractor
        Dim LinkList As ArrayList = Extractor.GetLinks(Data)
        RaiseEvent Status("Download Complete")

        Dim Found As Boolean

        For Each Link As Link In LinkList
            If Link.LinkURL.IndexOf(New Extractor().GetDomain(m_URL, False, True)) > 0 Then
                'Found it
                Dim BackLink As New BackLink
                Dim LinkObj As Link = m_TmpList(m_Index - 1)
                BackLink.PageURL = LinkObj.LinkURL
                BackLink.LinkText = Link.LinkText
                BackLink.LinkURL = Link.LinkURL
                m_BackLinks.Add(BackLink)
                Found = True
                Exit For
            End If
        Next

        If Found = False Then 'add in a blank
            Dim BackLink As New BackLink
            Dim LinkObj As Link = m_TmpList(m_Index - 1)
            BackLink.PageURL = LinkObj.LinkURL
            BackLink.LinkText = "<Not Found>"
            BackLink.LinkURL = "<Not Found>"
            m_BackLinks.Add(BackLink)
        End If

        RaiseEvent Progress(Math.Round((50 + (m_Index / m_TmpList.Count * 50)), 2))

        ParseLinks(m_URL, m_TmpList, m_Count)

    End Sub

    Public Sub Cancel()

        ObjBackLinksFinder.Cancel()
        m_Stop = True

    End Sub

#Region "Yahoo"
    Private Class YahooBacklinksFinder

        Public Event Progress(ByVal Progress As Decimal)
        Public Event BackLinks(ByVal URL As String, ByVal BackLinkList As ArrayList, ByVal TotalBacklinks As Long)

        Private m_BackLinks As New ArrayList
        Private m_URL As String
        Private m_Start As Int32 = 0
        Private m_LinkCount As Integer
        Private m_Stop As Boolean = False

        Public Sub GetBackLinks(ByVal URL As String, ByVal LinkCount As Integer)

            Dim Fetcher As New YahooFetch
            Dim Extractor As New Extractor

            m_URL = URL
            m_LinkCount = LinkCount
            ' The Yahoo query uses the "links:" prefix on the bare domain that GetDomain returns.
            URL = "links:" & Extractor.GetDomain(URL, False, True)

            AddHandler Fetcher.Results, AddressOf Results
            Fetcher.GetResults(URL, m_Start)

        End Sub

        Private Sub Results(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)

            If m_Stop Then
                RaiseEvent BackLinks(m_URL, m_BackLinks, Count)
                Exit Sub
            End If

            If LinkList.Count = 0 Or Count <= m_Start Then
                RaiseEvent Progress(100)
                RaiseEvent BackLinks(m_URL, m_BackLinks, Count)
                Exit Sub
            End If

            If m_BackLinks.Count < m_LinkCount Then

                Dim LastIndex As Integer

                ' For example, with LinkCount 5, 3 links already held and a 10-item page,
                ' LastIndex is 1, so items 0 and 1 are added.
                If LinkList.Count > m_LinkCount - m_BackLinks.Count Then
                    LastIndex = m_LinkCount - m_BackLinks.Count - 1
                Else
                    LastIndex = LinkList.Count - 1
                End If

                For i As Integer = 0 To LastIndex

                    m_BackLinks.Add(LinkList.Item(i))

                Next

            End If

            ' With Count at 10 or fewer, the engine has no further page, so the collected links
            ' are reported even if there are fewer than LinkCount.
            If Count > 10 And m_BackLinks.Count < m_LinkCount Then
                m_Start += 10
                RaiseEvent Progress(Math.Round(m_BackLinks.Count / m_LinkCount * 100, 2))
                GetBackLinks(m_URL, m_LinkCount)
            Else
                RaiseEvent Progress(100)
                RaiseEvent BackLinks(m_URL, m_BackLinks, Count)
            End If

        End Sub

        Public Sub Cancel()
            m_Stop = True
        End Sub

    End Class
#End Region

End Class
End Namespace
