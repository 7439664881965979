' Splits a comma-separated keyword list, runs a Google search for each keyword in turn, and
' collects the result URLs, keeping at most one per domain. It then walks the collected competitor
' URLs one at a time and hands each to a GoogleBackLinkFiller, which writes that competitor's
' backlinks into the shared ListView. Events drive the loop. Each Results callback calls
' GetResults for the next keyword, and each "Done" from the Google filler calls GetBacklinks for
' the next competitor. Progress covers 0 to 50 in the keyword phase and 50 to 100 in the backlink
' phase.
Option Explicit On
Imports SpiderPuller.SEOBase
Namespace SPTools
Public Class BacklinksSuggestionsFiller
    Public Event Status(ByVal Status As String, ByVal Details As String)
    Public Event Progress(ByVal Progress As Decimal)
    Private m_Target As ListView
    Private m_Keywords() As String
    ''' <summary>
    ''' Index of the keyword being searched, starting at -1 so the first GetResults moves it to 0.
    ''' </summary>
    Private m_Current As Integer = -1
    ''' <summary>
    ''' Index into m_FinalList of the competitor being filled; -1 means the backlink phase has not
    ''' begun, which SetProgress uses to pick its half of the range.
    ''' </summary>
    Private m_CurrentLink As Integer = -1
    Private m_Stop As Boolean = False
    ''' <summary>
    ''' Competitor URLs gathered from all keyword searches, with no two sharing a domain as returned
    ''' by Extractor.GetDomain.
    ''' </summary>
    Private m_FinalList As New ArrayList
    ''' <summary>
    ''' Passed to every GoogleBackLinkFiller with the same ListView, so the limit caps the combined
    ''' rows for all competitors, not each one.
    ''' </summary>
    Private m_Limit As Integer
    ''' <summary>The filler of the competitor whose backlinks are being fetched, so Cancel can stop it.</summary>
    Private m_GoogleFiller As GoogleBackLinkFiller
    ''' <summary>
    ''' Keywords are split on commas and trimmed, so "seo tools, backlinks" searches "seo tools" and
    ''' then "backlinks".
    ''' </summary>
    Public Sub Fill(ByVal Keywords As String, ByRef TargetList As ListView, Optional ByVal Limit As Integer = 10)
        m_Target = TargetList
        TargetList.Items.Clear()
        m_Keywords = Split(Keywords, ",")
        For i As Integer = 0 To m_Keywords.Length - 1
            m_Keywords(i) = m_Keywords(i).Trim()
        Next i
        m_Limit = Limit
        GetResults()
    End Sub
    Private Sub GetResults()
        ' The stop flag is checked here, between keyword searches, and between competitors.
        If m_Stop = True Then
            RaiseEvent Status("Done", "")
            Exit Sub
        End If
        ' With three keywords, m_Current takes the values 0, 1 and 2; when the results for index 2
        ' arrive, the search phase ends and the backlink phase starts.
        If m_Current = m_Keywords.Length - 1 Then
            m_Current = -1
            GetBacklinks()
            Exit Sub
        Else
            m_Current += 1
            Dim oGoogleFetcher As New GoogleFetch()
            RaiseEvent Status("Getting Competitors", "Getting Competitors for " & Chr(34) & _
            m_Keywords(m_Current) & Chr(34))
            ' The fetcher's Results event calls Results, which calls GetResults again, so only one
            ' search is in flight at a time.
            AddHandler oGoogleFetcher.Results, AddressOf Me.Results
            oGoogleFetcher.GetResults(m_Keywords(m_Current), "")
        End If
    End Sub
    Private Sub Results(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)
        Dim flag As Boolean
        Dim oExtractor As New Extractor
        For Each olink As Link In LinkList
            For Each strURL As String In m_FinalList
                flag = False
                ' URLs are compared by domain, so a second result on an already collected domain
                ' is dropped.
                If oExtractor.GetDomain(strURL, True, True) = oExtractor.GetDomain(olink.LinkURL, True, True) Then
                    flag = True
                    Exit For
                End If
            Next
            If flag = False Then
                RaiseEvent Status("Getting Competitors", "Adding Competitor " & Chr(34) & olink.LinkURL & Chr(34))
                m_FinalList.Add(olink.LinkURL)
            End If
        Next
        ' After the 2nd of 4 keywords: (1 + 1) / 4 * 50 = 25.
        SetProgress()
        GetResults()
    End Sub
    Private Sub GetBacklinks()
        If m_Target.Items.Count >= m_Limit Or m_Stop Then
            RaiseEvent Progress(100)
            RaiseEvent Status("Done", "")
            Exit Sub
        End If
        ' An empty m_FinalList gives Count - 1 = -1, so the phase ends at once; with three
        ' competitors, the call after index 2 ends it.
        If m_CurrentLink >= m_FinalList.Count - 1 Then
            RaiseEvent Progress(100)
            RaiseEvent Status("Done", "")
            Exit Sub
        Else
            m_CurrentLink += 1
            RaiseEvent Status("Getting Backlinks", "Getting Backlinks for " & Chr(34) & m_FinalList.Item(m_CurrentLink) & Chr(34))
            Dim oGoogleFiller As New GoogleBackLinkFiller
            ' Kept so Cancel can reach the filler that is currently running.
            m_GoogleFiller = oGoogleFiller
            AddHandler oGoogleFiller.Status, AddressOf Me.GoogleStatus
            oGoogleFiller.Fill(CStr(m_FinalList.Item(m_CurrentLink)), m_Target, m_Limit)
            ' For the 2nd of 4 competitors: 50 + (2 / 4) * 50 = 75.
            SetProgress()
            Exit Sub
        End If
    End Sub
    Private Sub GoogleStatus(ByVal Status As String, ByVal Details As String)
        ' A "Done" from the filler moves on to the next competitor; any other status is passed up
        ' unchanged.
        If Status = "Done" Then
            GetBacklinks()
        Else
            RaiseEvent Status(Status, Details)
        End If
    End Sub
    Private Sub SetProgress()
        If m_CurrentLink = -1 Then
            RaiseEvent Progress(CDec(Math.Round((m_Current + 1) / m_Keywords.Length * 50, 2)))
        Else
            RaiseEvent Progress(CDec(Math.Round(50 + (((m_CurrentLink + 1) / m_FinalList.Count) * 50), 2)))
        End If
    End Sub
    Public Sub Cancel()
        ' During the keyword phase the running search is not stopped; the flag takes effect when
        ' its results come back to GetResults.
        m_Stop = True
        If m_GoogleFiller IsNot Nothing Then m_GoogleFiller.Cancel()
    End Sub
End Class
End Namespace
