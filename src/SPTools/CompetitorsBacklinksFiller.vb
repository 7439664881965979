' Fills a ListView with the project's own URL and each competitor URL read from the project XML.
' It then fills one row at a time with that URL's total backlinks from the Google, Yahoo and MSN
' finders. Fill builds the rows and the queue m_NodesList, and FillBacklinks hands the next queued
' row to a new BacklinksFiller. That filler's Done status reaches FillerStatus, which reports
' progress and starts the following row, so only one row is in flight at a time. Cancel sets the
' stop flag that each step checks and cancels the running filler.
Imports SpiderPuller.SEOTools
Imports SpiderPuller.SEOBase
Namespace SPTools
Public Class CompetitorsBacklinksFiller
    Public Event Status(ByVal Status As String, ByVal Details As String)
    Public Event Progress(ByVal Progress As Decimal)
    Private Structure BacklinksData
        Dim Keyword As String
        Dim Node As TreeListView.Node
    End Structure
    ''' <summary>
    ''' Index into m_NodesList of the row being filled. It is -1 before the first row, so the
    ''' increment in FillBacklinks starts at 0.
    ''' </summary>
    Private m_CurrentNode As Integer = -1
    ''' <summary>
    ''' Set by Cancel. Each step checks it, and once it is set the step reports Done and starts
    ''' nothing further.
    ''' </summary>
    Private m_Stop As Boolean = False
    Private m_NodesList As New ArrayList
    Public Sub Fill(ByVal URL As String, ByRef lstTarget As ListView, ByRef ObjXML As XMLHandler)
        lstTarget.Items.Clear()
        Dim GlobalURLs As ArrayList = ObjXML.GetAttributes("/Project/GlobalCompetitors/Competitor", "url", "", "")
        Dim NodeExists As Boolean

        Dim LocalURLs As ArrayList = ObjXML.GetAttributes("/Project/LocalCompetitors/Competitor", "url", "", "")
        Dim Ex As New Extractor

        Dim Item As String
        Dim ItemN As ListViewItem
        ' The own URL is queued first, so it is row 0 and is filled first. It also keeps the list
        ' non-empty, so the duplicate scans below always run at least once and set NodeExists.
        m_NodesList.Add(lstTarget.Items.Add(URL))
        For Each Item In GlobalURLs

            If m_Stop Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If
            ' A URL that is already a row (the own URL or an earlier competitor) gets no second
            ' row. NodeExists is reset on each pass and stays True only when the GoTo leaves on a
            ' match.
            For Each ItemN In lstTarget.Items
                NodeExists = False
                If ItemN.Text = Item Then
                    NodeExists = True
                    GoTo StopLoop
                End If
            Next
StopLoop:
            If Not NodeExists Then
                Dim LV As ListViewItem = lstTarget.Items.Add(Item)
                m_NodesList.Add(LV)

            End If

        Next
        ' Local competitors go through the same check, so a URL listed both globally and locally
        ' yields a single row.
        For Each Item In LocalURLs

            If m_Stop Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If
            For Each ItemN In lstTarget.Items
                NodeExists = False
                If ItemN.Text = Item Then
                    NodeExists = True
                    GoTo StopLoop2
                End If
            Next
StopLoop2:

            If Not NodeExists Then
                Dim LV As ListViewItem = lstTarget.Items.Add(Item)
                m_NodesList.Add(LV)

            End If

        Next
        ' All rows are in place before any request starts.
        FillBacklinks()
    End Sub
    Public Sub Cancel()
        m_Stop = True
        If m_Filler IsNot Nothing Then m_Filler.Cancel()
    End Sub
    Private Sub FillBacklinks()
        If m_Stop Then
            RaiseEvent Status("Done", "")
            Exit Sub
        End If
        ' With 3 queued rows, once index 2 has finished, 2 >= 2 holds and Done is raised.
        If m_CurrentNode >= m_NodesList.Count - 1 Then
            RaiseEvent Status("Done", "")
            Exit Sub
        End If
        m_CurrentNode += 1
        ' Each row gets a fresh filler, so its three done flags start cleared.
        m_Filler = New CompetitorsBacklinksFiller.BacklinksFiller
        AddHandler m_Filler.Status, AddressOf FillerStatus
        Dim Item As ListViewItem = m_NodesList.Item(m_CurrentNode)
        m_Filler.Fill(Item, Item.Text)

    End Sub
    ''' <summary>
    ''' The filler in flight, kept so that Cancel can reach it.
    ''' </summary>
    Private m_Filler As CompetitorsBacklinksFiller.BacklinksFiller
    Private Sub FillerStatus(ByVal Status As String, ByVal Details As String)
        If m_Stop Then
            RaiseEvent Status("Done", "")
            Exit Sub
        End If
        ' Done from the filler means all three totals for this row are written. Any other status
        ' is passed on unchanged.
        If Status = "Done" Then

            SetProgress()
            FillBacklinks()

        Else
            RaiseEvent Status(Status, Details)
        End If
    End Sub
    Private Sub SetProgress()
        ' / divides as floating point. With 5 rows, finishing index 2 reports 3 / 5 * 100 = 60.
        RaiseEvent Progress(Math.Round(((m_CurrentNode + 1) / m_NodesList.Count) * 100, 2))
    End Sub
    Private Class BacklinksFiller
        Public Event Status(ByVal Status As String, ByVal Details As String)
        Private m_Target As ListViewItem
        Private ObjGoogleBacklinks As New GoogleBackLinkFinder
        Private ObjYahooBacklinks As New YahooBackLinkFinder
        Private ObjMSNBacklinks As New MSNBackLinkFinder
        Private m_URL As String
        Private m_YahooDone As Boolean = False
        Private m_GoogleDone As Boolean = False
        Private m_MSNDone As Boolean = False
        Public Sub Fill(ByVal Item As ListViewItem, ByVal URL As String)


            AddHandler ObjGoogleBacklinks.BackLinkList, AddressOf GoogleBacklinksArrival
            AddHandler ObjGoogleBacklinks.Status, AddressOf FetcherStatus
            AddHandler ObjYahooBacklinks.BackLinkList, AddressOf YahooBacklinksArrival
            AddHandler ObjYahooBacklinks.Status, AddressOf FetcherStatus
            AddHandler ObjMSNBacklinks.BackLinkList, AddressOf MSNBacklinksArrival
            AddHandler ObjMSNBacklinks.Status, AddressOf FetcherStatus
            m_Target = Item
            m_URL = URL
            ' SubItems(0) of a ListViewItem is its own text, so these three become columns 1 to 3.
            ' The handlers below write Google's total to 1, Yahoo's to 2 and MSN's to 3.
            Item.SubItems.Add("")
            Item.SubItems.Add("")
            Item.SubItems.Add("")
            ' The three finders start together and may answer in any order. Each handler therefore
            ' checks all three flags before raising Done.
            ObjGoogleBacklinks.GetLinks(URL, 5, False)
            ObjYahooBacklinks.GetLinks(URL, 5, False)
            ObjMSNBacklinks.GetLinks(URL, 5, False)

        End Sub
        Public Sub Cancel()

            ObjGoogleBacklinks.Cancel()
            ObjMSNBacklinks.Cancel()
            ObjYahooBacklinks.Cancel()
        End Sub
        Private Sub YahooBacklinksArrival(ByVal URL As String, ByVal BackLinks As System.Collections.ArrayList, ByVal TotalBacklinks As Long)
            m_YahooDone = True
            ' Done fires only when all three totals have arrived. The total is written before it.
            m_Target.SubItems.Item(2).Text = CStr(TotalBacklinks)
            If m_YahooDone And m_GoogleDone And m_MSNDone Then RaiseEvent Status("Done", "")
        End Sub
        Private Sub MSNBacklinksArrival(ByVal URL As String, ByVal BackLinks As System.Collections.ArrayList, ByVal TotalBacklinks As Long)

            m_MSNDone = True
            m_Target.SubItems.Item(3).Text = CStr(TotalBacklinks)
            If m_YahooDone And m_GoogleDone And m_MSNDone Then RaiseEvent Status("Done", "")

        End Sub
        Private Sub GoogleBacklinksArrival(ByVal URL As String, ByVal BackLinks As System.Collections.ArrayList, ByVal TotalBacklinks As Long)
            m_GoogleDone = True
            m_Target.SubItems.Item(1).Text = CStr(TotalBacklinks)
            If m_YahooDone And m_GoogleDone And m_MSNDone Then RaiseEvent Status("Done", "")


        End Sub
        Private Sub FetcherStatus(ByVal Message As String)
            RaiseEvent Status("Getting Backlinks", "URL:" & m_URL & ControlChars.CrLf & Message)
        End Sub
    End Class
End Class
End Namespace
