' Finds a site's MSN rank for each keyword in a comma-separated list, in turn, and adds a row per
' keyword to a ListView. Fill stores the inputs, clears the list and calls FillRank, which creates
' a new nested MSNRank for the current keyword; that wrapper runs an MSNRankFinder and relays its
' events. A Status of "Done" reaching GetStatus triggers a two-second pause and the next FillRank
' call, so the event handlers drive the sequence. Progress from the finder is mapped onto the
' current keyword's slice of 0-100, and Cancel raises a flag that FillRank and the pause check.
Imports SpiderPuller.SEOTools
Namespace SPTools

    Public Class MSNRankFiller
        Public Event Status(ByVal Status As String, ByVal Details As String)
        Public Event Progress(ByVal Progress As Decimal)
        Private m_Keywords As String()
        Private m_Depth As Integer
        Private m_URL As String
        Private m_Target As ListView
        ''' <summary>
        ''' Set to -1 so the first FillRank call lands on keyword 0. Fill sets it back.
        ''' </summary>
        Private m_Current As Integer = -1
        Private m_Stop As Boolean = False
        Private ObjFiller As MSNRank
        Public Sub Fill(ByVal Keywords As String, ByVal URL As String, ByRef lstTarget As ListView, ByVal Depth As Integer)
            ' Empty pieces survive the split, so a doubled comma produces an empty keyword that is
            ' still looked up.
            m_Keywords = Split(Keywords, ",")
            For cnt As Integer = 0 To m_Keywords.Length - 1
                m_Keywords(cnt) = m_Keywords(cnt).Trim
            Next
            m_Depth = Depth
            m_URL = URL
            m_Target = lstTarget
            ' Because the list, the index and the stop flag are all reset here, Fill can be called
            ' again to restart the whole run.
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

            ' The index moves forward before the lookup begins, so during keyword k the progress
            ' formula counts k keywords as complete.
            If m_Current >= m_Keywords.Length - 1 Then
                RaiseEvent Status("Done", "")
                Exit Sub
            Else
                m_Current += 1
            End If
            ' A fresh wrapper per keyword keeps each one's handlers attached once. A reused
            ' wrapper would gain duplicate handlers on each Fill and raise events twice.
            ObjFiller = New MSNRank
            AddHandler ObjFiller.Status, AddressOf GetStatus
            AddHandler ObjFiller.Progress, AddressOf GetProgress
            RaiseEvent Status("Getting MSN Rank", "Getting Rank for """ & m_Keywords(m_Current) & """")
            ObjFiller.Fill(m_Target, m_URL, m_Keywords(m_Current).Trim, m_Depth)
        End Sub
        Private Sub GetStatus(ByVal Message As String)
            RaiseEvent Status("Getting MSN Rank", Message)
            ' Any "Done" moves on, whether it comes from the row handler or is forwarded from the
            ' finder, after a two-second pause that a Stop cuts short.
            If Message = "Done" Then
                SEOBase.WebFetcher.Pause(2000, Function() m_Stop)
                FillRank()
            End If
        End Sub
        Private Sub GetProgress(ByVal Progress As Decimal)
            ' Every keyword owns an equal share of 0-100. With 5 keywords, the third (m_Current 2)
            ' at 50 gives 40 + 10 = 50. An inner 100 gives 60.
            If Progress <> 100 Then
                RaiseEvent Progress(Math.Round(m_Current / m_Keywords.Length * 100 + Progress / m_Keywords.Length, 2))
            Else
                RaiseEvent Progress(Math.Round((m_Current + 1) / m_Keywords.Length * 100, 2))
            End If

        End Sub
        Public Sub Cancel()
            ' Only the reference and the flag change. The current nested lookup carries on, and
            ' the run stops once its "Done" hits the pause or FillRank.
            ObjFiller = Nothing
            m_Stop = True
        End Sub

#Region "Msn Rank Function"

        Private Class MSNRank
            Public Event Progress(ByVal Progress As Decimal)
            Public Event Status(ByVal Message As String)
            Private m_Target As ListView
            Private ObjMSN As New SEOTools.MSNRankFinder
            Public Sub Fill(ByRef TargetList As ListView, ByVal URL As String, ByVal Keyword As String, ByVal Depth As Integer)
                m_Target = TargetList
                AddHandler ObjMSN.Rank, AddressOf GetRank
                AddHandler ObjMSN.Status, AddressOf GetStatus
                AddHandler ObjMSN.Progress, AddressOf GetProgress
                ObjMSN.GetRank(URL, Keyword, Depth)
            End Sub
            Private Sub GetStatus(ByVal Message As String)
                RaiseEvent Status(Message)
            End Sub
            Private Sub GetProgress(ByVal Progress As Decimal)
                RaiseEvent Progress(Progress)
            End Sub
            Private Sub GetRank(ByVal URL As String, ByVal Keyword As String, ByVal Results As Long, ByVal Page As Integer, ByVal Rank As Integer)
                ' Keyword, result count, page and rank go in as text. The shading alternates by
                ' the row's position in the list cleared by Fill.
                Dim ListItem As ListViewItem = m_Target.Items.Add(Keyword)
                ListItem.SubItems.Add(Results)
                ListItem.SubItems.Add(Page)
                ListItem.SubItems.Add(Rank)
                If ListItem.Index Mod 2 = 0 Then
                    ListItem.BackColor = Color.Linen
                Else
                    ListItem.BackColor = Color.White
                End If
                ' Raised once the row exists; the outer GetStatus treats it as the signal to go on
                ' to the next keyword.
                RaiseEvent Status("Done")
            End Sub
            Public Sub Cancel()
                ObjMSN.Cancel()
                ObjMSN = Nothing
            End Sub
        End Class

#End Region

    End Class

End Namespace
