' Looks up a site's Google rank for a comma-separated list of keywords, one keyword at a time, and
' adds one ListView row per keyword. Fill resets the state and calls FillRank, which wraps the
' current keyword in a new nested GoogleRank that drives a GoogleRankFinder. When that wrapper
' raises Status "Done", GetStatus waits two seconds and calls FillRank again, so the keywords are
' chained through events rather than looped over. Finder progress is scaled into the current
' keyword's share of 0-100, and Cancel sets a flag that ends the chain at its next step.
Imports SpiderPuller.SEOTools
Namespace SPTools

    Public Class GoogleRankFiller
        Public Event Progress(ByVal Progress As Decimal)
        Public Event Status(ByVal Status As String, ByVal Details As String)
        Private m_Keywords As String()
        Private m_Depth As Integer
        Private m_URL As String
        Private m_Target As ListView
        ''' <summary>
        ''' Starts at -1 so the first FillRank call moves to keyword 0. Fill sets it back.
        ''' </summary>
        Private m_Current As Integer = -1
        Private m_Stop As Boolean = False
        Private ObjFiller As GoogleRank
        Public Sub Fill(ByVal Keywords As String, ByVal URL As String, ByRef lstTarget As ListView, ByVal Depth As Integer)
            ' Split keeps empty pieces, so "a,,b" gives three keywords with an empty one in the
            ' middle; no entry is dropped.
            m_Keywords = Split(Keywords, ",")
            For cnt As Integer = 0 To m_Keywords.Length - 1
                m_Keywords(cnt) = m_Keywords(cnt).Trim
            Next
            m_Depth = Depth
            m_URL = URL
            m_Target = lstTarget
            ' Clearing the list and resetting the index and flag here lets a second Fill start
            ' again from the first keyword on an empty list.
            lstTarget.Items.Clear()
            m_Current = -1
            m_Stop = False
            FillRank()
        End Sub

        Private Sub FillRank()
            If m_Stop = True Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If

            ' m_Current is advanced before the lookup starts, so while keyword k runs, GetProgress
            ' treats k keywords as finished.
            If m_Current >= m_Keywords.Length - 1 Then
                RaiseEvent Status("Done", "")
                Exit Sub
            Else
                m_Current += 1
            End If
            ' Each keyword gets a new wrapper, so each GoogleRank's handlers are added once.
            ' Reusing one wrapper would add them again on every Fill and repeat every event.
            ObjFiller = New GoogleRank
            AddHandler ObjFiller.Status, AddressOf GetStatus
            AddHandler ObjFiller.Progress, AddressOf GetProgress
            RaiseEvent Status("Getting Google Rank", "Getting Rank for """ & m_Keywords(m_Current) & """")
            ObjFiller.Fill(m_Target, m_URL, m_Keywords(m_Current).Trim, m_Depth)
        End Sub
        Private Sub GetStatus(ByVal Message As String)
            RaiseEvent Status("Getting Google Rank", Message)
            ' Any "Done" moves to the next keyword, whether the row handler raised it or the
            ' finder's message was forwarded, after a two-second pause that a Stop cuts short.
            If Message = "Done" Then
                SEOBase.WebFetcher.Pause(2000, Function() m_Stop)
                FillRank()
            End If
        End Sub
        Private Sub GetProgress(ByVal Progress As Decimal)
            ' Each keyword owns an equal slice of 0-100. With 4 keywords, the second (m_Current 1)
            ' at 50 reports 25 + 12.5 = 37.5. An inner 100 reports 50.
            If Progress <> 100 Then
                RaiseEvent Progress(Math.Round(m_Current / m_Keywords.Length * 100 + Progress / m_Keywords.Length, 2))
            Else
                RaiseEvent Progress(Math.Round((m_Current + 1) / m_Keywords.Length * 100, 2))
            End If
        End Sub
        Public Sub Cancel()
            ' The nested lookup already running is not cancelled from here. The chain ends when
            ' its next "Done" reaches the pause or FillRank.
            m_Stop = True
            ObjFiller = Nothing
        End Sub

#Region "Google Rank Function"

        Private Class GoogleRank
            Public Event Progress(ByVal Progress As Decimal)
            Public Event Status(ByVal Message As String)
            Private m_Target As ListView
            Private ObjGoogle As New SEOTools.GoogleRankFinder
            Public Sub Fill(ByRef TargetList As ListView, ByVal URL As String, ByVal Keyword As String, ByVal Depth As Integer)
                m_Target = TargetList
                AddHandler ObjGoogle.Rank, AddressOf GetRank
                AddHandler ObjGoogle.Status, AddressOf GetStatus
                AddHandler ObjGoogle.Progress, AddressOf GetProgress
                ObjGoogle.GetRank(URL, Keyword, Depth)
            End Sub
            Private Sub GetStatus(ByVal Message As String)
                RaiseEvent Status(Message)
            End Sub
            Private Sub GetProgress(ByVal Progress As Decimal)
                RaiseEvent Progress(Progress)
            End Sub
            Private Sub GetRank(ByVal URL As String, ByVal Keyword As String, ByVal Results As Long, ByVal Page As Integer, ByVal Rank As Integer)
                ' Each row holds the keyword, result count, page and rank as text. Shading
                ' alternates on the row's index in the list that Fill cleared.
                Dim ListItem As ListViewItem = m_Target.Items.Add(Keyword)
                ListItem.SubItems.Add(Results)
                ListItem.SubItems.Add(Page)
                ListItem.SubItems.Add(Rank)
                If ListItem.Index Mod 2 = 0 Then
                    ListItem.BackColor = Color.Linen
                Else
                    ListItem.BackColor = Color.White
                End If
                ' This "Done", raised after the row is written, is what moves the outer chain to
                ' the next keyword.
                RaiseEvent Status("Done")
            End Sub
            Public Sub Cancel()
                ObjGoogle.Cancel()
                ObjGoogle = Nothing
            End Sub
        End Class

#End Region

    End Class

End Namespace
