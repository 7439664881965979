' Fills a ListView with keyword suggestions for seed keywords, then adds a competition count to
' each row. Each seed goes to an OvertureFetch, and new suggestions, unique by Keyword, become
' rows with their count. Once every seed is done, each row's text is searched with GoogleFetch and
' the result count is added as another column. Each callback waits, then starts the next request,
' with m_Current and m_CurrentComp holding the position. Progress runs 0 to 50 over the seeds and
' 50 to 100 over the rows.
Imports SpiderPuller.SEOBase

Namespace SPTools
    Friend Class OvertureFiller

        Public Event Progress(ByVal Progress As Decimal) ' Current % complete
        Public Event Status(ByVal Status As String, ByVal Details As String)
        Private m_Target As ListView
        Private m_Keywords() As String
        Private m_Current As Integer = -1
        Private m_CurrentComp As Integer = -1
        Private m_KeywordList As New ArrayList
        Private m_Stop As Boolean = False
        Private m_Limit As Integer

        Private ObjOverture As OvertureFetch

        ''' <summary>
        ''' Resets all position state and the stop flag, so one instance can be filled again, even
        ''' after Cancel. Limit is passed on as the suggestion count for each seed.
        ''' </summary>
        Public Sub Fill(ByVal Keywords As String, ByRef lstTarget As ListView, Optional ByVal Limit As Integer = 10)
            m_Target = lstTarget
            lstTarget.Items.Clear()
            m_Current = -1
            m_CurrentComp = -1
            m_KeywordList.Clear()
            m_Stop = False
            m_Limit = Limit
            m_Keywords = Split(Keywords, ",")
            For X As Integer = 0 To m_Keywords.Length - 1
                m_Keywords(X) = m_Keywords(X).Trim()
            Next
            GetKeywords()
        End Sub
#Region " Keywords "
        Private Sub GetKeywords()

            If m_Stop Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If

            ' After the last seed, the competition phase starts over the rows already in the list.
            If m_Current = m_Keywords.Length - 1 Then ' Count starts at 0, Length starts at 1
                GetCompetition()
                m_Current = -1
            Else
                m_Current += 1
                RaiseEvent Status("Fetching Suggestions", "Fetching Suggestions for """ & m_Keywords(m_Current) & """")
                ' A new OvertureFetch is made for each seed; Cancel drops the reference held here.
                ObjOverture = New OvertureFetch
                AddHandler ObjOverture.KeywordList, AddressOf OvertureKeywords
                ObjOverture.GetSuggestions(m_Keywords(m_Current), m_Limit)
            End If
        End Sub

        ''' <summary>
        ''' Adds only suggestions whose Keyword is not yet in m_KeywordList, so a suggestion
        ''' returned for two seeds appears once, with the count from its first arrival.
        ''' </summary>
        Private Sub OvertureKeywords(ByVal Keyword As String, ByVal SuggestionList As ArrayList)
            RaiseEvent Status("Fetching Suggestions", "Received Suggestions for """ & Keyword & """")
            ' Remove duplicates
            For Each suggestion As OvertureKeyword In SuggestionList
                Dim IsDup As Boolean = False
                For Each key As OvertureKeyword In m_KeywordList
                    If key.Keyword = suggestion.Keyword Then
                        IsDup = True
                        Exit For
                    End If
                Next

                If Not IsDup Then
                    m_KeywordList.Add(suggestion)
                    Dim li As ListViewItem = m_Target.Items.Add(suggestion.Keyword)
                    li.SubItems.Add(CStr(suggestion.Count))
                    ' Row colours alternate by index: row 0 Linen, row 1 White, and so on.
                    If li.Index Mod 2 = 0 Then
                        li.BackColor = Color.Linen
                    Else
                        li.BackColor = Color.White
                    End If

                End If
            Next
            SetProgress()
            ' Waits 5 seconds between requests, or until stopped.
            WebFetcher.Pause(5000, Function() m_Stop)
            GetKeywords()
        End Sub
#End Region
#Region " Competition "
        ''' <summary>
        ''' Walks the ListView rows rather than m_KeywordList, so rows are searched in display
        ''' order. With no rows, Count - 1 is -1 and equals the start index, so Done is raised at
        ''' once.
        ''' </summary>
        Private Sub GetCompetition()
            If m_Stop Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If

            Dim gsearch As New GoogleFetch
            If m_CurrentComp = m_Target.Items.Count - 1 Then ' Count starts at 0, Length starts at 1
                RaiseEvent Status("Done", "")
                Exit Sub
            Else
                m_CurrentComp += 1
                RaiseEvent Status("Fetching Competitors", "Fetching Competitors for """ & m_Target.Items(m_CurrentComp).Text & """")
                AddHandler gsearch.Results, AddressOf GoogleResults
                gsearch.GetResults(m_Target.Items(m_CurrentComp).Text, "")
            End If
        End Sub

        Private Sub GoogleResults(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)
            RaiseEvent Status("Fetching Competitors", Count.ToString & " Competitors for """ & Keyword & """")
            ' Appends the count to the current row, after its suggestion count.
            m_Target.Items(m_CurrentComp).SubItems.Add(CStr(Count))

            SetProgress()
            WebFetcher.Pause(1000, Function() m_Stop)
            GetCompetition()
        End Sub
#End Region

        ''' <summary>
        ''' With 2 seeds, after the first it reports 25. With 4 rows, after the first search it
        ''' reports 50 + 12.5 = 62.5.
        ''' </summary>
        Private Sub SetProgress()
            ' Set current %
            If m_CurrentComp = -1 Then
                ' Overture
                RaiseEvent Progress(Math.Round(((m_Current + 1) / m_Keywords.Length) * 50, 2))
            Else
                ' Google Results
                RaiseEvent Progress(Math.Round(50 + (((m_CurrentComp + 1) / m_Target.Items.Count) * 50), 2))
            End If
        End Sub

        ''' <summary>
        ''' Done is raised here at once. A step already under way that reaches GetKeywords or
        ''' GetCompetition sees the flag and raises Done again.
        ''' </summary>
        Public Sub Cancel()
            m_Stop = True
            RaiseEvent Status("Done", "")
            ObjOverture = Nothing
        End Sub

    End Class
End Namespace
