' Gets a site's Yahoo rank for several comma-separated keywords in sequence and adds one ListView
' row per keyword. Fill sets up the keyword array and the target list, then calls FillRank, which
' builds a new nested YahooRank around a YahooRankFinder for the current keyword. When the wrapper
' reports "Done", GetStatus pauses two seconds and calls FillRank again, so completion events
' carry the run from keyword to keyword. The finder's progress is folded into the current
' keyword's portion of 0-100, and Cancel sets a flag that halts the chain at its next step.
Imports SpiderPuller.SEOTools

Namespace SPTools

    Public Class YahooRankFiller
        Public Event Status(ByVal Status As String, ByVal Details As String)
        Public Event Progress(ByVal Progress As Decimal)
        Private m_Keywords As String()
        Private m_Depth As Integer
        Private m_URL As String
        Private m_Target As ListView
        ''' <summary>
        ''' Initialised to -1 so the first FillRank call advances to keyword 0. Fill resets it.
        ''' </summary>
        Private m_Current As Integer = -1
        Private m_Stop As Boolean = False
        Private ObjFiller As YahooRank
        Public Sub Fill(ByVal Keywords As String, ByVal URL As String, ByRef lstTarget As ListView, ByVal Depth As Integer)
            ' The split does not discard empty pieces, so a trailing or doubled comma adds an
            ' empty keyword that is still processed.
            m_Keywords = Split(Keywords, ",")
            For cnt As Integer = 0 To m_Keywords.Length - 1
                m_Keywords(cnt) = m_Keywords(cnt).Trim
            Next
            m_Depth = Depth
            m_URL = URL
            m_Target = lstTarget
            ' Resetting the list, the index and the flag here means a repeated Fill starts over
            ' cleanly from keyword 0.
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

            ' The index is incremented before the lookup starts, so while keyword k is running,
            ' GetProgress counts k keywords as done.
            If m_Current >= m_Keywords.Length - 1 Then
                RaiseEvent Status("Done", "")
                Exit Sub
            Else
                m_Current += 1
            End If
            ' One new wrapper per keyword keeps its handlers attached a single time. Calling Fill
            ' on the same wrapper twice would attach them again and double its events.
            ObjFiller = New YahooRank
            AddHandler ObjFiller.Status, AddressOf GetStatus
            AddHandler ObjFiller.Progress, AddressOf GetProgress
            RaiseEvent Status("Getting Yahoo Rank", "Getting Rank for """ & m_Keywords(m_Current) & """")
            ObjFiller.Fill(m_Target, m_URL, m_Keywords(m_Current).Trim, m_Depth)
        End Sub
        Private Sub GetStatus(ByVal Message As String)
            RaiseEvent Status("Getting Yahoo Rank", Message)
            ' Any "Done" advances, whether the row handler raised it or the finder's message was
            ' forwarded, after a two-second pause that a Stop cuts short.
            If Message = "Done" Then
                SEOBase.WebFetcher.Pause(2000, Function() m_Stop)
                FillRank()
            End If
        End Sub
        Private Sub GetProgress(ByVal Progress As Decimal)
            ' Each keyword owns an equal part of 0-100. With 2 keywords, the second (m_Current 1)
            ' at 40 gives 50 + 20 = 70. An inner 100 gives 100.
            If Progress <> 100 Then
                RaiseEvent Progress(Math.Round(m_Current / m_Keywords.Length * 100 + Progress / m_Keywords.Length, 2))
            Else
                RaiseEvent Progress(Math.Round((m_Current + 1) / m_Keywords.Length * 100, 2))
            End If
        End Sub
        Public Sub Cancel()
            ' The running nested lookup is not cancelled here. The chain stops when that lookup's
            ' "Done" reaches the pause or FillRank.
            m_Stop = True
            ObjFiller = Nothing
        End Sub

#Region "Yahoo Rank Function"
        Private Class YahooRank
            Public Event Progress(ByVal Progress As Decimal)
            Public Event Status(ByVal Message As String)
            Private m_Target As ListView
            Private ObjYahoo As New SEOTools.YahooRankFinder
            Public Sub Fill(ByRef TargetList As ListView, ByVal URL As String, ByVal Keyword As String, ByVal Depth As Integer)
                m_Target = TargetList
                AddHandler ObjYahoo.Rank, AddressOf GetRank
                AddHandler ObjYahoo.Status, AddressOf GetStatus
                AddHandler ObjYahoo.Progress, AddressOf GetProgress
                ObjYahoo.GetRank(URL, Keyword, Depth)
            End Sub
            Private Sub GetStatus(ByVal Message As String)
                RaiseEvent Status(Message)
            End Sub
            Private Sub GetProgress(ByVal Progress As Decimal)
                RaiseEvent Progress(Progress)
            End Sub
            Private Sub GetRank(ByVal URL As String, ByVal Keyword As String, ByVal Results As Long, ByVal Page As Integer, ByVal Rank As Integer)
                ' The row stores keyword, result count, page and rank as text, shaded alternately
                ' by its index in the list that Fill emptied.
                Dim ListItem As ListViewItem = m_Target.Items.Add(Keyword)
                ListItem.SubItems.Add(Results)
                ListItem.SubItems.Add(Page)
                ListItem.SubItems.Add(Rank)
                If ListItem.Index Mod 2 = 0 Then
                    ListItem.BackColor = Color.Linen
                Else
                    ListItem.BackColor = Color.White
                End If
                ' This "Done" follows the new row and is what makes the outer GetStatus move on to
                ' the next keyword.
                RaiseEvent Status("Done")
            End Sub
            Public Sub Cancel()
                ObjYahoo.Cancel()
                ObjYahoo = Nothing
            End Sub
        End Class

#End Region

    End Class

End Namespace
