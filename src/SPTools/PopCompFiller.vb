' Adds a row with a popularity count for each given keyword, then a competition count from Google
' for each row. Each keyword goes to an OvertureFetch, and only the suggestion that matches it
' exactly supplies the count. After every keyword is done, the rows are searched in order with
' GoogleFetch. Each callback pauses, then starts the next request, with m_Current and
' m_CurrentGoogle holding the position. Progress runs 0 to 50, then 50 to 100. CompetitorKeywords
' and SandboxFiller use it as their final phase.
Imports SpiderPuller.SEOBase

Namespace SPTools
    Public Class PopCompFiller

        Public Event Progress(ByVal Progress As Decimal) ' Current % complete
        Public Event Status(ByVal Status As String, ByVal Details As String)

        Private m_Target As ListView
        Private m_Keywords() As String
        Private m_Current As Integer = -1
        Private m_CurrentGoogle As Integer = -1
        Private m_Stop As Boolean = False

        ''' <summary>
        ''' The ListView is not cleared here; rows are appended to whatever it already holds.
        ''' </summary>
        Public Sub Fill(ByVal Keywords As String, ByRef lstTarget As ListView)
            m_Target = lstTarget
            m_Current = -1
            m_CurrentGoogle = -1
            m_Stop = False
            m_Keywords = Split(Keywords, ",")
            For X As Integer = 0 To m_Keywords.Length - 1
                m_Keywords(X) = m_Keywords(X).Trim()
            Next
            GetOverture()
        End Sub

        Private Sub GetOverture()
            If m_Stop Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If

            If m_Current = m_Keywords.Length - 1 Then ' Count starts at 0, Length starts at 1
                m_Current = -1
                GetGoogle()
            Else
                m_Current += 1
                Dim overt As New OvertureFetch
                RaiseEvent Status("Getting Keyword Popularity", "Getting Keyword Popularity for """ & m_Keywords(m_Current).Trim & """")
                AddHandler overt.KeywordList, AddressOf OvertureList
                overt.GetSuggestions(m_Keywords(m_Current).Trim, 10)
            End If

        End Sub

        ''' <summary>
        ''' If no suggestion matches the keyword passed back, that keyword is still added with count
        ''' 0, so each callback adds exactly one row.
        ''' </summary>
        Private Sub OvertureList(ByVal Keyword As String, ByVal Suggestions As ArrayList)
            Dim li As ListViewItem
            Dim IsAdded As Boolean = False
            For Each suggestion As OvertureKeyword In Suggestions
                If suggestion.Keyword = Keyword Then
                    IsAdded = True
                    li = m_Target.Items.Add(suggestion.Keyword)
                    li.SubItems.Add(CStr(suggestion.Count))
                    Exit For
                End If
            Next
            If Not IsAdded Then
                li = m_Target.Items.Add(Keyword)
                li.SubItems.Add(0)
            End If
            If li.Index Mod 2 = 0 Then
                li.BackColor = Color.Linen
            Else
                li.BackColor = Color.White
            End If
            SetProgress()
            WebFetcher.Pause(5000, Function() m_Stop)
            GetOverture()
        End Sub

        ''' <summary>
        ''' Starts at row 0, so every row in the list is searched, including any that were there
        ''' before Fill.
        ''' </summary>
        Private Sub GetGoogle()
            If m_Stop Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If

            If m_CurrentGoogle = m_Target.Items.Count - 1 Then ' Count starts at 0, Length starts at 1
                RaiseEvent Status("Done", "")
                Exit Sub
            Else
                m_CurrentGoogle += 1
                Dim gsearch As New GoogleFetch
                RaiseEvent Status("Getting Competitors", "Getting Competitors for """ & m_Target.Items(m_CurrentGoogle).Text & """")
                AddHandler gsearch.Results, AddressOf GoogleList
                gsearch.GetResults(m_Target.Items(m_CurrentGoogle).Text, "")
            End If
        End Sub

        Private Sub GoogleList(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)
            ' Appends the count to the row at m_CurrentGoogle, giving that row a third column.
            m_Target.Items(m_CurrentGoogle).SubItems.Add(CStr(Count))
            SetProgress()
            WebFetcher.Pause(2000, Function() m_Stop)
            GetGoogle()
        End Sub
        ''' <summary>
        ''' With 4 keywords, after the second it reports 50. With 5 rows, after the first search it
        ''' reports 50 + 10 = 60.
        ''' </summary>
        Private Sub SetProgress()
            ' Set current %
            If m_CurrentGoogle = -1 Then
                ' Overture
                RaiseEvent Progress(Math.Round(((m_Current + 1) / m_Keywords.Length) * 50, 2))
            Else
                ' Google Results
                RaiseEvent Progress(Math.Round(50 + (((m_CurrentGoogle + 1) / m_Target.Items.Count) * 50), 2))
            End If
        End Sub

        ''' <summary>
        ''' Only sets the flag; the running step finishes, and the next GetOverture or GetGoogle
        ''' raises Done.
        ''' </summary>
        Public Sub Cancel()
            m_Stop = True
        End Sub

    End Class
End Namespace
