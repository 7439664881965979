' Collects suggestions for each seed keyword from one shared SandBoxFetch, then hands the pooled
' list to a PopCompFiller for popularity and competition counts. Each callback merges both
' suggestion lists into m_KeywordList with no repeats, waits, and asks for the next seed. After
' the last seed, the list is joined, lowercased and passed on. From then on, m_FillingStarted
' makes any further sandbox callback or keyword step return with no effect. Progress runs 0 to 50
' over the seeds, and the child's progress is mapped onto 50 to 100.
Imports SpiderPuller.SEOBase

Namespace SPTools
    Friend Class SandboxFiller
        Public Event Status(ByVal Status As String, ByVal Details As String)
        Public Event Progress(ByVal Progress As Decimal) ' Current % complete
        Private m_Target As ListView
        Private m_Keywords() As String
        Private m_Current As Integer = -1
        Private m_KeywordList As New ArrayList
        Private m_Stop As Boolean = False
        Private m_Limit As Integer
        ''' <summary>
        ''' One fetcher serves every seed, so its handler is removed and re-added before each
        ''' request.
        ''' </summary>
        Private ObjSandbox As New SandBoxFetch
        Private ObjPopCompFiller As PopCompFiller
        ''' <summary>
        ''' Set to True once the pool has gone to PopCompFiller; from then on it blocks further
        ''' sandbox steps.
        ''' </summary>
        Private m_FillingStarted As Boolean

        ''' <summary>
        ''' Limit is passed to SandBoxFetch as the suggestion count for each seed.
        ''' </summary>
        Public Sub Fill(ByVal Keywords As String, ByRef lstTarget As ListView, Optional ByVal Limit As Integer = 10)
            m_Target = lstTarget
            lstTarget.Items.Clear()
            m_Current = -1
            m_KeywordList.Clear()
            m_FillingStarted = False
            m_Limit = Limit
            m_Keywords = Split(Keywords, ",")
            For X As Integer = 0 To m_Keywords.Length - 1
                m_Keywords(X) = m_Keywords(X).Trim()
            Next
            GetKeywords()
        End Sub

        Private Sub GetKeywords()
            If m_FillingStarted Then Exit Sub
            If m_Stop Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If

            ' Using >= also ends the loop if the index is somehow past the last seed.
            If m_Current >= m_Keywords.Length - 1 Then ' Count starts at 0, Length starts at 1
                m_Current = -1
                SetProgress()
                GetCompetition()
            Else
                m_Current += 1
                RaiseEvent Status("Fetching Suggestions", "Fetching Suggestions for """ & m_Keywords(m_Current) & """")
                ' Removing a handler that is not attached does nothing, so this pair leaves
                ' exactly one subscription.
                RemoveHandler ObjSandbox.KeywordList, AddressOf SandboxKeywords
                AddHandler ObjSandbox.KeywordList, AddressOf SandboxKeywords
                ObjSandbox.GetSuggestions(m_Keywords(m_Current), m_Limit)
            End If
        End Sub

        ''' <summary>
        ''' Both lists are handled as plain strings and merged in order, direct suggestions first
        ''' and then similar ones, each kept once.
        ''' </summary>
        Private Sub SandboxKeywords(ByVal Suggestions As ArrayList, ByVal SimilarSuggestions As ArrayList)

            ' A stop seen here reports 100 percent along with Done.
            If m_Stop Then
                RaiseEvent Progress(100)
                RaiseEvent Status("Done", "")
                Exit Sub
            End If
            If m_FillingStarted Then Exit Sub
            RaiseEvent Status("Fetching Suggestions", "Filtering...")
            ' Remove duplicates
            Dim IsDup As Boolean
            Dim Key, Suggestion As String
            For Each Suggestion In Suggestions
                IsDup = False
                For Each Key In m_KeywordList
                    If Key = Suggestion Then
                        IsDup = True
                        Exit For
                    End If
                Next

                If Not IsDup Then
                    m_KeywordList.Add(Suggestion)
                End If
            Next
            For Each Suggestion In SimilarSuggestions

                IsDup = False
                For Each Key In m_KeywordList
                    If Key = Suggestion Then
                        IsDup = True
                        Exit For
                    End If
                Next

                If Not IsDup Then
                    m_KeywordList.Add(Suggestion)
                End If
            Next

            SetProgress()
            ' Waits 10 seconds between seeds, or until stopped.
            WebFetcher.Pause(10000, Function() m_Stop)
            GetKeywords()
        End Sub

        ''' <summary>
        ''' Joins the pool as "a,b," and trims the trailing comma. m_FillingStarted is set before
        ''' the child starts, so late sandbox callbacks are ignored.
        ''' </summary>
        Private Sub GetCompetition()
            Dim OverKeyword As String
            Dim X As Integer
            For X = 0 To m_KeywordList.Count - 1
                OverKeyword &= CStr(m_KeywordList(X) & ",")
            Next


            ' A search that found nothing ends here, with the list empty.
            If OverKeyword = "" Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If
            OverKeyword = OverKeyword.Substring(0, OverKeyword.Length - 1)
            m_FillingStarted = True
            ObjPopCompFiller = New PopCompFiller
            AddHandler ObjPopCompFiller.Progress, AddressOf OvertureProgress
            AddHandler ObjPopCompFiller.Status, AddressOf OvertureStatus
            ObjPopCompFiller.Fill(OverKeyword.ToLower, m_Target)

        End Sub
        ''' <summary>
        ''' Maps child progress p to 50 + p/2, so a child report of 50 becomes 75.
        ''' </summary>
        Private Sub OvertureProgress(ByVal Progress As Decimal)
            RaiseEvent Progress(Math.Round((50 + (((Progress) / 100) * 50)), 2))
        End Sub
        Private Sub OvertureStatus(ByVal Status As String, ByVal Details As String)

            RaiseEvent Status(Status, Details)

        End Sub
        ''' <summary>
        ''' Reports nothing while m_Current is -1. With 4 seeds, after the first it reports 12.5.
        ''' </summary>
        Private Sub SetProgress()
            ' Set current %
            If m_Current <> -1 Then

                RaiseEvent Progress(Math.Round(((m_Current + 1) / m_Keywords.Length) * 50, 2))
            End If
        End Sub

        ''' <summary>
        ''' ObjSandbox is dropped, but GetKeywords checks m_Stop before it uses the fetcher. The
        ''' child is cancelled only if the last phase has begun.
        ''' </summary>
        Public Sub Cancel()
            m_Stop = True
            ObjSandbox = Nothing
            If ObjPopCompFiller IsNot Nothing Then ObjPopCompFiller.Cancel()
            RaiseEvent Status("Done", "")
        End Sub
    End Class
End Namespace
