' Builds a keyword-by-site tree in a TreeListView and fills each site row with occurrence figures
' for its keyword, one page at a time. Fill reads competitor URLs and their comma-separated
' keywords from the project XML. It groups the rows under one top node per keyword and queues each
' row, with its keyword, in m_NodesList. FillOccurrence takes the next queued row and hands it to
' a new OccurrenceFiller, which fetches the row's URL and, when the page arrives, appends four
' columns and raises Status "Done". FillerStatus turns that Done into a progress report and the
' next FillOccurrence call, so rows are processed strictly in queue order until the queue runs out
' or m_Stop is set.
Imports TreeListView

Namespace SPTools
    Public Class CompetitorsOccurrenceFiller
        ''' <summary>
        ''' Links one site row of the tree to the keyword it is measured for; the row's own text is
        ''' the URL that gets fetched.
        ''' </summary>
        Private Structure OccurrenceData
            Public Keyword As String
            Public Node As Node
        End Structure
        ''' <summary>
        ''' Reports the percentage of queued rows that have finished.
        ''' </summary>
        Public Event Progress(ByVal Progress As Decimal)
        Public Event Status(ByVal Status As String, ByVal Details As String)

        ''' <summary>
        ''' Index into m_NodesList of the row being fetched; -1 means none has started, so the first
        ''' FillOccurrence call moves it to 0.
        ''' </summary>
        Private m_CurrentNode As Integer = -1
        Private m_Stop As Boolean = False
        ''' <summary>
        ''' Queue of OccurrenceData in the order Fill added the rows, which is also the fetch order.
        ''' </summary>
        Private m_NodesList As New ArrayList

        ''' <summary>
        ''' Handles a single row: one instance per fetch, with the target row and keyword kept in
        ''' fields so the DataArrival handler can reach them.
        ''' </summary>
        Private Class OccurrenceFiller
            Private m_Target As Node
            Private m_Keyword As String

            Public Event Status(ByVal Status As String, ByVal Details As String)

            Public Sub Fill(ByVal Node As Node, ByVal Keyword As String, ByVal URL As String)
                Dim Fetcher As New SEOBase.WebFetcher
                AddHandler Fetcher.DataArrival, AddressOf DataArrival
                AddHandler Fetcher.Status, AddressOf FetcherStatus
                Fetcher.URL = URL
                ' Target and keyword are stored before Fetch is called, so they are in place even
                ' if DataArrival is raised while Fetch is still running.
                m_Target = Node
                m_Keyword = Keyword
                Fetcher.Fetch()
            End Sub
            Private Sub DataArrival(ByVal Data As String)
                Dim Extractor As New SEOBase.Extractor
                Dim Count As New SEOBase.WordCounter
                Dim i, j As Integer
                Dim Headings As ArrayList
                Dim ATag As SEOBase.Link
                Dim Links As ArrayList
                Dim BodyStr As String
                Dim wc As Double

                BodyStr = Extractor.GetBody(Data, True, True, 0, False)
                ' wc is the word count of the extracted body and is the denominator for the
                ' density column below.
                wc = Count.GetWordCount(BodyStr)

                RaiseEvent Status("Extracting Data", "Extracting Links")
                Links = Extractor.GetLinks(Data)
                RaiseEvent Status("Extracting Data", "Extracting Headings")
                Headings = Extractor.GetHeadingText(Data)

                RaiseEvent Status("Analyzing Data", "Getting Occurrence of " & m_Keyword & " in Body")

                i = Count.GetOccurrence(BodyStr, m_Keyword)
                ' Each Items.Add appends one column to the row, so the order of these calls fixes
                ' the columns: body count, headings, links, then density.
                m_Target.Items.Add(CStr(i))

                j = 0
                RaiseEvent Status("Analyzing Data", "Getting Occurrence of " & m_Keyword & " in Headings")
                For Each Heading As String In Headings
                    ' A non-greedy match removes the tags inside a heading, so "<b>SEO</b> tips"
                    ' becomes "SEO tips". The test after it is case-sensitive, unlike the link
                    ' test below, and it counts headings that contain the keyword, not every
                    ' occurrence.
                    Heading = System.Text.RegularExpressions.Regex.Replace(Heading, "<(.*?)>", "")
                    If Heading.IndexOf(m_Keyword) >= 0 Then
                        j += 1
                    End If
                Next
                m_Target.Items.Add(CStr(j))

                Dim k As Integer = 0
                RaiseEvent Status("Analyzing Data", "Getting Occurrence of " & m_Keyword & " in Links")
                ' Counts links whose text contains the keyword, ignoring case on both sides.
                For Each ATag In Links
                    If ATag.LinkText.ToLower.IndexOf(m_Keyword.ToLower) >= 0 Then
                        k += 1
                    End If
                Next
                m_Target.Items.Add(CStr(k))

                ' Density is body occurrences per hundred words, rounded to three places: 5
                ' occurrences in 200 words gives 2.5 %. A page with no words gets 0 % instead of a
                ' division by zero.
                If wc = 0 Then
                    m_Target.Items.Add("0 %")
                Else
                    m_Target.Items.Add(CStr(Math.Round((i / wc * 100), 3)) & " %")
                End If

                ' The outer class treats this Done as the signal to start the next row.
                RaiseEvent Status("Done", "")
            End Sub

            Private Sub FetcherStatus(ByVal Message As String)
                RaiseEvent Status("Fetching Data", Message)
            End Sub
        End Class
        ''' <summary>
        ''' Clears the tree and rebuilds it from both competitor lists before any fetching starts;
        ''' the global list is processed first, then the local one with the same steps.
        ''' </summary>
        Public Sub Fill(ByVal URL As String, ByRef lstTarget As TreeListView.TreeListView, ByRef ObjXML As XMLHandler)
            Dim NodeFound As Boolean
            Dim Node As Node
            Dim ChildNode As Node
            Dim Keywords As String
            Dim Key As Object
            Dim GlobalURLs As ArrayList
            Dim LocalURLs As ArrayList
            Dim chData As ArrayList
            Dim arrKeywords() As String

            lstTarget.Nodes.Clear()

            GlobalURLs = ObjXML.GetAttributes("/Project/GlobalCompetitors/Competitor", "url", "", "")
            LocalURLs = ObjXML.GetAttributes("/Project/LocalCompetitors/Competitor", "url", "", "")

            'building up the keyword nodes for the current url and the competitors
            For Each Key In GlobalURLs
                ' Takes the first keywords attribute of the competitor whose url matches Key.
                ' Split keeps spaces, so "seo, web" yields "seo" and " web", and only exactly
                ' equal text shares a top node.
                chData = ObjXML.GetAttributes("/Project/GlobalCompetitors/Competitor", "keywords", "url", CStr(Key))
                Keywords = CStr(chData(0))
                arrKeywords = Split(Keywords, ",")
                For i As Integer = 0 To arrKeywords.Length - 1
                    If m_Stop Then
                        RaiseEvent Status("Done", "")
                        Exit Sub
                    End If

                    NodeFound = False
                    ' Node is declared outside the loop, so after Exit For it still holds the
                    ' matching keyword node used below.
                    For Each Node In lstTarget.Nodes
                        If Node.Text = arrKeywords(i) Then
                            NodeFound = True
                            Exit For
                        End If
                    Next
                    If NodeFound Then
                        ChildNode = Node.Nodes.Add(CStr(Key))
                        Dim nodeData As OccurrenceData
                        nodeData.Node = ChildNode
                        nodeData.Keyword = arrKeywords(i)
                        m_NodesList.Add(nodeData)
                    Else
                        ' On the first sight of a keyword, the own URL row is added before the
                        ' competitor row. It is therefore fetched first and appears only once per
                        ' keyword, even when several competitors share that keyword.
                        Node = lstTarget.Nodes.Add(arrKeywords(i))
                        Node.Expand()
                        ChildNode = Node.Nodes.Add(URL)
                        Dim OwnData As OccurrenceData
                        OwnData.Node = ChildNode
                        OwnData.Keyword = arrKeywords(i)
                        m_NodesList.Add(OwnData)
                        ChildNode = Node.Nodes.Add(CStr(Key))
                        Dim CompetitorData As OccurrenceData
                        CompetitorData.Node = ChildNode
                        CompetitorData.Keyword = arrKeywords(i)
                        m_NodesList.Add(CompetitorData)
                    End If
                Next
            Next
            '-------------------------------------------------------------------------------
            For Each Key In LocalURLs
                ' A keyword already created by the global loop gets the local competitor as
                ' another row under the same node.
                chData = ObjXML.GetAttributes("/Project/LocalCompetitors/Competitor", "keywords", "url", CStr(Key))
                Keywords = CStr(chData(0))
                arrKeywords = Split(Keywords, ",")
                For i As Integer = 0 To arrKeywords.Length - 1
                    If m_Stop Then
                        RaiseEvent Status("Done", "")
                        Exit Sub
                    End If
                    NodeFound = False
                    For Each Node In lstTarget.Nodes
                        If Node.Text = arrKeywords(i) Then
                            NodeFound = True
                            Exit For
                        End If
                    Next
                    If NodeFound Then
                        ChildNode = Node.Nodes.Add(CStr(Key))
                        Dim nodeData As OccurrenceData
                        nodeData.Node = ChildNode
                        nodeData.Keyword = arrKeywords(i)
                        m_NodesList.Add(nodeData)
                    Else
                        Node = lstTarget.Nodes.Add(arrKeywords(i))
                        Node.Expand()
                        ChildNode = Node.Nodes.Add(URL)
                        Dim OwnData As OccurrenceData
                        OwnData.Node = ChildNode
                        OwnData.Keyword = arrKeywords(i)
                        m_NodesList.Add(OwnData)
                        ChildNode = Node.Nodes.Add(CStr(Key))
                        Dim CompetitorData As OccurrenceData
                        CompetitorData.Node = ChildNode
                        CompetitorData.Keyword = arrKeywords(i)
                        m_NodesList.Add(CompetitorData)
                    End If
                Next
            Next

            ' Starts the fetch chain with the first queued row; each later row is started from
            ' FillerStatus.
            FillOccurrence()
        End Sub
        ''' <summary>
        ''' Cancel takes effect at the next keyword or status check. A fetch already in progress is
        ''' not aborted by this class. Done is raised at once, as a run with nothing to fetch has
        ''' already ended.
        ''' </summary>
        Public Sub Cancel()
            m_Stop = True
            RaiseEvent Status("Done", "")
        End Sub
        Private Sub FillOccurrence()
            If m_Stop Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If
            ' With N entries the last index is N - 1; an empty queue gives -1 >= -1 and ends at
            ' once with Done.
            If m_CurrentNode >= m_NodesList.Count - 1 Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If
            m_CurrentNode += 1
            ' A new filler per row keeps each row's target and keyword apart; its Status is routed
            ' to FillerStatus.
            Dim OccurrenceFiller As New OccurrenceFiller
            AddHandler OccurrenceFiller.Status, AddressOf FillerStatus
            Dim data As OccurrenceData = CType(m_NodesList.Item(m_CurrentNode), OccurrenceData)
            ' The row's text is the URL to fetch, as set when Fill created the row.
            OccurrenceFiller.Fill(data.Node, data.Keyword, data.Node.Text)
        End Sub
        Private Sub FillerStatus(ByVal Status As String, ByVal Details As String)
            ' After Cancel, status from a running filler is swallowed and the next row is never
            ' started.
            If m_Stop Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If
            ' A filler's Done is consumed here rather than forwarded, so listeners see Done only
            ' when the whole run ends or stops.
            If Status = "Done" Then
                SetProgress()
                FillOccurrence()
            Else
                RaiseEvent Status(Status, Details)
            End If
        End Sub
        Private Sub SetProgress()
            ' m_CurrentNode is the index just finished, so with 4 entries this reports 25, 50, 75
            ' and 100. VB's / operator divides as floating point.
            RaiseEvent Progress(CDec(Math.Round((m_CurrentNode + 1) / m_NodesList.Count * 100, 2)))
        End Sub
    End Class
End Namespace
