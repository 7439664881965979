' Builds a tree of keywords read from the project XML, each with a child row for the own URL and
' one per competitor domain. It then fills each child row, one at a time, with its Google, Yahoo
' and MSN rank for that keyword. Fill creates the nodes and queues each child with its keyword in
' m_NodesList, and FillRank hands the next queued child to a new RankFiller. That filler's Done
' status brings FillerStatus to report progress and start the next entry. Cancel sets the stop
' flag checked at each step and cancels the running filler.
Imports SpiderPuller.SEOTools
Imports SpiderPuller.SEOBase
Namespace SPTools
Public Class CompetitorsRankFiller
    Public Event Progress(ByVal Progress As Decimal)
    Public Event Status(ByVal Status As String, ByVal Details As String)
    Private Structure RankData
        Dim Keyword As String
        Dim Node As TreeListView.Node
    End Structure
    ''' <summary>
    ''' Index of the queued entry in flight. It is -1 before the first, so FillRank's increment
    ''' starts at 0.
    ''' </summary>
    Private m_CurrentNode As Integer = -1
    Private m_Stop As Boolean = False
    Private m_NodesList As New ArrayList
    ''' <summary>
    ''' Search depth, passed unchanged to every rank finder.
    ''' </summary>
    Private m_Depth As Integer
    Public Sub Fill(ByVal URL As String, ByRef lstTarget As TreeListView.TreeListView, ByRef ObjXML As XMLHandler, ByVal Depth As Integer)
        lstTarget.Nodes.Clear()
        Dim GlobalURLs As ArrayList = ObjXML.GetAttributes("/Project/GlobalCompetitors/Competitor", "url", "", "")
        Dim ObjNode As TreeListView.Node
        Dim KeywordsString As String
        Dim NodeExists As Boolean
        Dim Keywords() As String
        Dim Keys As ArrayList
        Dim LocalURLs As ArrayList = ObjXML.GetAttributes("/Project/LocalCompetitors/Competitor", "url", "", "")
        Dim Ex As New Extractor
        Dim Node As TreeListView.Node
        Dim Item As String
        Dim Ranks As CompetitorsRankFiller.RankData
        Dim RanksLocal As CompetitorsRankFiller.RankData
        m_Depth = Depth
        Dim i As Integer
        For Each Item In GlobalURLs

            ' A competitor's keywords come from its comma-separated keywords attribute, and the
            ' code expects the lookup to return at least one value. Split does not trim, so "a, b"
            ' yields " b", which matches no node named "b".
            Keys = ObjXML.GetAttributes("/Project/GlobalCompetitors/Competitor", "keywords", "url", Item)
            KeywordsString = CType(Keys.Item(0), String)
            Keywords = Split(KeywordsString, ",")
            For i = 0 To Keywords.Length - 1
                'add the Item to the treelist
                If m_Stop Then
                    RaiseEvent Status("Done", "")
                    Exit Sub
                End If
                ' The top-level nodes are the keywords. When the GoTo leaves on a match, Node
                ' still refers to that keyword node, and the branch below adds under it.
                For Each Node In lstTarget.Nodes
                    NodeExists = False
                    If Node.Text = Keywords(i) Then
                        NodeExists = True
                        GoTo StopLoop
                    End If
                Next
StopLoop:

                ' Suppose global competitor A has keywords "x,y" and local competitor B has "y".
                ' The tree becomes x: own URL, A's domain, and y: own URL, A's domain, B's domain.
                ' That gives five queued entries in that order.
                If NodeExists Then
                    ObjNode = Node.Nodes.Add(Ex.GetDomain(Item, False, False))
                    ' RankData is a structure, and adding it to an ArrayList boxes a copy. Reusing
                    ' the same Ranks variable later therefore leaves the entries already queued
                    ' unchanged.
                    Ranks.Node = ObjNode
                    Ranks.Keyword = Keywords(i)
                    m_NodesList.Add(Ranks)
                Else
                    ' A new keyword gets the own URL row first, so the own rank is queued ahead of
                    ' the competitors' ranks for that keyword.
                    Node = lstTarget.Nodes.Add(Keywords(i))
                    Node.Expand()
                    ObjNode = Node.Nodes.Add(URL)
                    Dim OwnRanks As New CompetitorsRankFiller.RankData
                    OwnRanks.Node = ObjNode
                    OwnRanks.Keyword = Keywords(i)
                    m_NodesList.Add(OwnRanks)
                    ObjNode = Node.Nodes.Add(Ex.GetDomain(Item, False, False))
                    Dim CompetitorRanks As New CompetitorsRankFiller.RankData
                    CompetitorRanks.Node = ObjNode
                    CompetitorRanks.Keyword = Keywords(i)
                    m_NodesList.Add(CompetitorRanks)
                End If
            Next


        Next
        For Each Item In LocalURLs

            ' Local competitors share the keyword nodes made for global ones. They add their
            ' domain under an existing keyword or start a new keyword node in the same way.
            Keys = ObjXML.GetAttributes("/Project/LocalCompetitors/Competitor", "keywords", "url", Item)
            KeywordsString = CType(Keys.Item(0), String)
            Keywords = Split(KeywordsString, ",")

            For i = 0 To Keywords.Length - 1
                If m_Stop Then
                    RaiseEvent Status("Done", "")
                    Exit Sub
                End If
                For Each Node In lstTarget.Nodes
                    NodeExists = False
                    If Node.Text = Keywords(i) Then
                        NodeExists = True
                        GoTo StopLoop2
                    End If
                Next
StopLoop2:

                If NodeExists Then
                    ObjNode = Node.Nodes.Add(Ex.GetDomain(Item, False, False))
                    RanksLocal.Node = ObjNode
                    RanksLocal.Keyword = Keywords(i)
                    m_NodesList.Add(RanksLocal)
                Else
                    Node = lstTarget.Nodes.Add(Keywords(i))
                    Node.Expand()
                    ObjNode = Node.Nodes.Add(URL)
                    Dim OwnRanks As New CompetitorsRankFiller.RankData
                    OwnRanks.Node = ObjNode
                    OwnRanks.Keyword = Keywords(i)
                    m_NodesList.Add(OwnRanks)
                    ObjNode = Node.Nodes.Add(Ex.GetDomain(Item, False, False))
                    Dim CompetitorRanks As New CompetitorsRankFiller.RankData
                    CompetitorRanks.Node = ObjNode
                    CompetitorRanks.Keyword = Keywords(i)
                    m_NodesList.Add(CompetitorRanks)
                End If
            Next
        Next
        ' The whole tree is built before any request starts.
        FillRank()

    End Sub
    ''' <summary>
    ''' Ends the run at once: a cancelled rank finder reports nothing more, and with no entry queued
    ''' there is no filler to cancel.
    ''' </summary>
    Public Sub Cancel()
        m_Stop = True
        If m_Filler IsNot Nothing Then m_Filler.Cancel()
        RaiseEvent Status("Done", "")
    End Sub
    Private Sub FillRank()
        If m_Stop Then
            RaiseEvent Status("Done", "")
            Exit Sub
        End If
        ' Ends once the last index has been handed out. With nothing queued, Count - 1 is -1, so
        ' Done comes at once.
        If m_CurrentNode >= m_NodesList.Count - 1 Then
            RaiseEvent Status("Done", "")
            Exit Sub
        End If
        m_CurrentNode += 1
        m_Filler = New CompetitorsRankFiller.RankFiller
        AddHandler m_Filler.Status, AddressOf FillerStatus
        ' The node's text is either the own URL or a competitor domain, and the finders look up
        ' that text.
        Dim Ranks As CompetitorsRankFiller.RankData = m_NodesList.Item(m_CurrentNode)
        m_Filler.Fill(Ranks.Node, Ranks.Keyword, Ranks.Node.Text, m_Depth)

    End Sub
    Private m_Filler As CompetitorsRankFiller.RankFiller
    Private Sub FillerStatus(ByVal Status As String, ByVal Details As String)
        If m_Stop Then
            RaiseEvent Status("Done", "")
            Exit Sub
        End If
        ' Done means all three ranks of this entry are written. Any other status is passed on with
        ' its details.
        If Status = "Done" Then

            SetProgress()
            FillRank()

        Else
            RaiseEvent Status(Status, Details)
        End If
    End Sub
    Private Sub SetProgress()
        ' m_CurrentNode is the entry just finished, and / divides as floating point. Finishing
        ' index 3 of 8 reports 4 / 8 * 100 = 50.
        RaiseEvent Progress(Math.Round(((m_CurrentNode + 1) / m_NodesList.Count) * 100, 2))
    End Sub
    Private Class RankFiller
        Public Event Status(ByVal Status As String, ByVal Details As String)
        Private m_Target As TreeListView.Node
        Private m_Keyword As String
        Private ObjGoogleRank As New GoogleRankFinder
        Private ObjYahooRank As New YahooRankFinder
        Private ObjMSNRank As New MSNRankFinder
        Private m_URL As String
        Private m_YahooDone As Boolean = False
        Private m_GoogleDone As Boolean = False
        Private m_MSNDone As Boolean = False

        ''' <summary>
        ''' A fresh RankFiller is made for each entry, so its three done flags start False.
        ''' </summary>
        Public Sub Fill(ByVal Node As TreeListView.Node, ByVal Keyword As String, ByVal URL As String, ByVal Depth As Integer)


            AddHandler ObjGoogleRank.Rank, AddressOf GoogleRankArrival
            AddHandler ObjGoogleRank.Status, AddressOf FetcherStatus

            AddHandler ObjYahooRank.Rank, AddressOf YahooRankArrival
            AddHandler ObjYahooRank.Status, AddressOf FetcherStatus

            AddHandler ObjMSNRank.Rank, AddressOf MSNRankArrival
            AddHandler ObjMSNRank.Status, AddressOf FetcherStatus
            m_Target = Node
            m_Keyword = Keyword
            m_URL = URL
            ' These are the three cells the handlers write by index: 0 for Google, 1 for Yahoo and
            ' 2 for MSN.
            Node.Items.Add("")
            Node.Items.Add("")
            Node.Items.Add("")


            ' All three finders run at once with the same keyword and depth, and their ranks may
            ' arrive in any order.
            ObjGoogleRank.GetRank(URL, Keyword, Depth)
            ObjYahooRank.GetRank(URL, Keyword, Depth)
            ObjMSNRank.GetRank(URL, Keyword, Depth)


        End Sub
        Public Sub Cancel()

            ObjGoogleRank.Cancel()
            ObjMSNRank.Cancel()
            ObjYahooRank.Cancel()
        End Sub
        Private Sub YahooRankArrival(ByVal URL As String, ByVal Keyword As String, ByVal Count As Long, ByVal Page As Integer, ByVal Rank As Integer)
            m_YahooDone = True
            ' The cell is written before Done, so the entry is complete when the next one starts.
            m_Target.Items.Item(1).Text = Rank
            ' Done is raised only by whichever handler sets the last of the three flags, so each
            ' entry is reported once.
            If m_YahooDone And m_GoogleDone And m_MSNDone Then RaiseEvent Status("Done", "")
        End Sub
        Private Sub MSNRankArrival(ByVal URL As String, ByVal Keyword As String, ByVal Count As Long, ByVal Page As Integer, ByVal Rank As Integer)

            m_MSNDone = True
            m_Target.Items.Item(2).Text = Rank
            If m_YahooDone And m_GoogleDone And m_MSNDone Then RaiseEvent Status("Done", "")
        End Sub
        Private Sub GoogleRankArrival(ByVal URL As String, ByVal Keyword As String, ByVal Count As Long, ByVal Page As Integer, ByVal Rank As Integer)


            m_GoogleDone = True
            m_Target.Items.Item(0).Text = Rank
            If m_YahooDone And m_GoogleDone And m_MSNDone Then RaiseEvent Status("Done", "")

        End Sub
        ''' <summary>
        ''' Finder messages are passed on as Getting Rank, with this entry's URL added to the
        ''' details.
        ''' </summary>
        Private Sub FetcherStatus(ByVal Message As String)
            RaiseEvent Status("Getting Rank", "URL:" & m_URL & ControlChars.CrLf & Message)
        End Sub
    End Class
End Class
End Namespace
