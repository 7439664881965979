' Builds a keyword list from competing pages, then hands it on for popularity and competition
' figures, in three chained phases. Each seed keyword is searched with GoogleFetch, and the result
' links are pooled with no repeated URLs. Each pooled page is then fetched, and its extracted
' keywords are pooled with no repeats, up to a limit. Finally the pooled keywords go to a
' PopCompFiller, which fills the target ListView. Each step starts the next one from its result
' callback, so m_Current and m_CurrentKeyword carry the position between calls. Progress runs 0 to
' 33, then 33 to 66, then 66 to 100.
Imports SpiderPuller.SEOBase

Namespace SPTools
    Public Class CompetitorKeywords
        Public Event Status(ByVal Status As String, ByVal Details As String)
        Public Event Progress(ByVal Progress As Decimal) ' Current % complete
        Private m_Target As ListView
        Private m_Keywords() As String
        ''' <summary>
        ''' Index of the seed being searched; it is -1 before the first search and is reset to -1
        ''' after the last.
        ''' </summary>
        Private m_Current As Integer = -1
        ''' <summary>
        ''' Result links pooled across all seeds, unique by LinkURL; GetKeywords walks it in order.
        ''' </summary>
        Private m_LinkList As New ArrayList
        Private m_FinalKeywords As String
        ''' <summary>
        ''' Extracted keywords kept so far, each non-empty and unique, never more than m_Limit
        ''' entries.
        ''' </summary>
        Private m_FinalList As New ArrayList
        Private m_Stop As Boolean = False
        Private m_Limit As Integer
        Private m_CurrentOverture As Integer = 0
        ''' <summary>
        ''' Index of the link whose page is being fetched; it stays -1 while seeds are still being
        ''' searched, which is how SetProgress tells the phases apart.
        ''' </summary>
        Private m_CurrentKeyword As Integer = -1
        Private ObjPopCompFiller As PopCompFiller

        ''' <summary>
        ''' Keywords are comma separated and trimmed, so "a, b" gives the seeds "a" and "b". Limit
        ''' caps how many extracted keywords are passed on. The list is cleared here and later
        ''' receives its rows from PopCompFiller.
        ''' </summary>
        Public Sub Fill(ByVal Keywords As String, ByRef lstTarget As ListView, Optional ByVal Limit As Integer = 10)
            m_Target = lstTarget
            lstTarget.Items.Clear()
            m_Limit = Limit
            m_Keywords = Split(Keywords, ",")
            For X As Integer = 0 To m_Keywords.Length - 1
                m_Keywords(X) = m_Keywords(X).Trim()
            Next
            GetResults()
        End Sub

        Private Sub GetResults()
            If m_Stop Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If

            Dim gsearch As New GoogleFetch
            If m_Current = m_Keywords.Length - 1 Then ' Count starts at 0, Length starts at 1
                m_Current = -1
                RaiseEvent Status("Searching for Competitors", "Competitors Fetched...")
                ' With every seed searched, extraction starts over the pooled links.
                GetKeywords()
            Else
                m_Current += 1
                RaiseEvent Status("Searching for Competitors", "Getting Competitors for """ & m_Keywords(m_Current) & """")
                ' A new GoogleFetch is made for each seed, so each handler is attached once, to
                ' its own fetcher.
                AddHandler gsearch.Results, AddressOf GoogleResults
                gsearch.GetResults(m_Keywords(m_Current), "")
            End If
        End Sub

        ''' <summary>
        ''' Pools the new links, reports progress, waits, then calls GetResults for the next seed,
        ''' which keeps the chain going.
        ''' </summary>
        Private Sub GoogleResults(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)
            RaiseEvent Status("Searching for Competitors", "Received Competitors for """ & Keyword & """")
            ' Remove duplicates
            For Each link As Link In LinkList
                Dim IsDup As Boolean = False
                For Each linkTest As Link In m_LinkList
                    ' Links count as repeats only when their LinkURL strings are equal; other
                    ' fields are ignored.
                    If link.LinkURL = linkTest.LinkURL Then
                        IsDup = True
                        Exit For
                    End If
                Next

                If Not IsDup Then
                    m_LinkList.Add(link)
                End If
            Next
            SetProgress()
            ' Waits 2 seconds between searches, or until stopped.
            WebFetcher.Pause(2000, Function() m_Stop)
            GetResults()
        End Sub

        Private Sub GetKeywords()
            If m_Stop Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If

            ' With no links pooled, Count - 1 is -1 and matches the starting index, so extraction
            ' is skipped and GetOverture runs at once.
            If m_CurrentKeyword = m_LinkList.Count - 1 Then ' Count starts at 0, Length starts at 1
                m_CurrentKeyword = -1
                GetOverture()
                Exit Sub
            End If
            m_CurrentKeyword += 1
            Dim wf As New WebFetcher
            AddHandler wf.DataArrival, AddressOf DataArrival
            Dim lk As Link = CType(m_LinkList(m_CurrentKeyword), Link)
            RaiseEvent Status("Extracting Keywords", "Extracting Keywords from " & vbCrLf & lk.LinkURL)
            wf.URL = lk.LinkURL
            wf.Fetch()

        End Sub

        ''' <summary>
        ''' Handles one fetched page: the Extractor's comma separated result is trimmed, and new
        ''' keywords go into m_FinalList. Then the next link is fetched, unless the limit was
        ''' reached first.
        ''' </summary>
        Private Sub DataArrival(ByVal Data As String)

            Dim extr As New Extractor
            RaiseEvent Status("Extracting Keywords", "Keywords Received...")
            Dim Keywords() As String = Split(extr.GetKeywords(Data), ",")

            For X As Integer = 0 To Keywords.Length - 1
                Keywords(X) = Keywords(X).Trim
                ' This is checked before each add, so up to Limit keywords are kept. With Limit
                ' 10, the handoff comes at the next candidate after the tenth. Remaining links
                ' are then not fetched.
                If m_FinalList.Count >= m_Limit Then
                    SetProgress()
                    GetOverture()
                    Exit Sub
                End If

                Dim IsDup As Boolean = False

                ' A keyword that is empty after trimming is treated as a repeat and skipped.
                If Keywords(X) <> "" Then
                    Dim key As String
                    For Each key In m_FinalList

                        If key = Keywords(X) Then
                            IsDup = True
                            Exit For
                        End If

                    Next
                Else
                    IsDup = True
                End If


                If Not IsDup Then
                    RaiseEvent Status("Analyzing Keyword", "Analyzing """ & Keywords(X) & """")
                    m_FinalList.Add(Keywords(X))

                End If


            Next
            SetProgress()
            GetKeywords()
        End Sub

#Region " Overture "
        ''' <summary>
        ''' Joins the pool, for example {"seo","web"} into "seo,web,". It then drops the trailing
        ''' comma, lowercases the result and passes it on.
        ''' </summary>
        Private Sub GetOverture()
            ' End of Link list
            Dim OverKeyword As String
            Dim X As Integer
            For X = 0 To m_FinalList.Count - 1
                OverKeyword &= CStr(m_FinalList(X) & ",")
            Next

            ' A search that found nothing ends here, with the list empty.
            If OverKeyword = "" Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If
            OverKeyword = OverKeyword.Substring(0, OverKeyword.Length - 1)

            ObjPopCompFiller = New PopCompFiller
            AddHandler ObjPopCompFiller.Progress, AddressOf OvertureProgress
            AddHandler ObjPopCompFiller.Status, AddressOf OvertureStatus
            ' PopCompFiller appends its rows to the same ListView, which Fill cleared.
            ObjPopCompFiller.Fill(OverKeyword.ToLower, m_Target)

        End Sub
        ''' <summary>
        ''' Maps the child's 0 to 100 onto the last third: 0 gives 66.66 and 100 gives 99.99.
        ''' </summary>
        Private Sub OvertureProgress(ByVal Progress As Decimal)
            RaiseEvent Progress(CDec(Math.Round(66.66 + (33.33 * CDbl(Progress) / 100), 2)))
        End Sub
        Private Sub OvertureStatus(ByVal Status As String, ByVal Details As String)

            RaiseEvent Status(Status, Details)
        End Sub

        ''' <summary>
        ''' Link phase with 3 seeds: after the first it reports 1/3 of 33.33, rounded to a whole
        ''' number, 11. Extraction phase: after the third of 4 links it reports 33.33 + 24.9975 =
        ''' 58.3275, rounded to 58.33.
        ''' </summary>
        Private Sub SetProgress()
            ' Set current %
            If m_CurrentKeyword = -1 Then
                ' Link Dispatch

                RaiseEvent Progress(CDec(Math.Round(((m_Current + 1) / m_Keywords.Length) * 33.33)))
            ElseIf m_CurrentOverture = 0 Then
                'Keyword Extraction
                RaiseEvent Progress(Math.Round(33.33 + (((m_CurrentKeyword + 1) / m_LinkList.Count) * 33.33), 2))

            End If
        End Sub

#End Region

        ''' <summary>
        ''' Sets the flag read by GetResults and GetKeywords, and stops the popularity phase. DataArrival
        ''' does not read it.
        ''' </summary>
        Public Sub Cancel()
            ' ObjPopCompFiller is set only once GetOverture has started the last phase, hence the
            ' null check.
            If ObjPopCompFiller IsNot Nothing Then ObjPopCompFiller.Cancel()
            m_Stop = True
        End Sub

    End Class
End Namespace
