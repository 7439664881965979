' Searches MSN for the backlinks of one URL through an MSNBackLinkFinder and lists them in a
' ListView. It adds at most one row per domain and stops adding once the row limit is reached.
' Fill installs a new finder and subscribes to its BackLinkList, Status and Progress events.
' Backlinks writes the rows, GetStatus prefixes messages with "Getting MSN Backlinks", and
' GetProgress relays the percentage. The finder's "Done" is raised again as Status("Done", "") so
' callers know when the search has finished.
Option Explicit On
Imports SpiderPuller.SEOTools
Imports SpiderPuller.SEOBase
Namespace SPTools
Public Class MSNBackLinkFiller
    Public Event Status(ByVal Status As String, ByVal Details As String)
    Public Event Progress(ByVal Progress As Decimal)
    Private m_Target As ListView
    Private m_DeepSearch As Boolean
    Private m_Limit As Integer
    Private m_Stop As Boolean = False
    ''' <summary>
    ''' This first instance serves only a Cancel that comes before any Fill.
    ''' </summary>
    Private ObjFiller As New MSNBackLinkFinder
    Public Sub Fill(ByVal URL As String, ByRef TargetListview As ListView, _
    Optional ByVal Limit As Integer = 10, Optional ByVal DeepSearch As Boolean = False)
        ' A finder serves one search, so each Fill gets a new one, before any status a Stop may follow.
        ObjFiller = New MSNBackLinkFinder
        m_Target = TargetListview
        m_DeepSearch = DeepSearch
        m_Limit = Limit
        RaiseEvent Status("Getting MSN Backlinks", "Getting Backlinks for " & URL)
        AddHandler ObjFiller.BackLinkList, AddressOf Me.Backlinks
        AddHandler ObjFiller.Status, AddressOf Me.GetStatus
        AddHandler ObjFiller.Progress, AddressOf Me.GetProgress
        ObjFiller.GetLinks(URL, Limit, DeepSearch)
    End Sub
    Private Sub Backlinks(ByVal URL As String, ByVal LinkList As ArrayList, ByVal TotalBacklinks As Long)
        Dim flag As Boolean
        Dim oExtractor As New SEOBase.Extractor
        For Each oBacklink As BackLink In LinkList
            ' Checked before each backlink, and existing rows count too, so the ListView never
            ' grows past m_Limit through this method.
            If m_Target.Items.Count >= m_Limit Then Exit Sub
            For i As Integer = 0 To m_Target.Items.Count - 1
                flag = False
                ' A backlink is skipped when any existing row's text contains its domain; with an
                ' empty list the loop does not run, and flag keeps its default of False.
                If m_Target.Items(i).Text.IndexOf(oExtractor.GetDomain(oBacklink.PageURL, True, True)) >= 0 Then
                    flag = True
                    Exit For
                End If
            Next
            If flag = False Then
                Dim oLstItem As ListViewItem = m_Target.Items.Add(oBacklink.PageURL)
                ' Only with DeepSearch does a row get its two extra columns, the anchor text and
                ' the target URL.
                If m_DeepSearch = True Then
                    oLstItem.SubItems.Add(oBacklink.LinkText)
                    oLstItem.SubItems.Add(oBacklink.LinkURL)
                End If
                ' Even indexes get Linen and odd ones White, giving striped rows.
                If oLstItem.Index Mod 2 = 0 Then
                    oLstItem.BackColor = System.Drawing.Color.Linen
                Else
                    oLstItem.BackColor = System.Drawing.Color.White
                End If
            End If
        Next
    End Sub
    Private Sub GetStatus(ByVal Message As String)
        If Message = "Done" Then
            ' Completion is reported with empty details; every other message is labelled as part
            ' of the MSN search.
            RaiseEvent Status("Done", "")
        Else
            RaiseEvent Status("Getting MSN Backlinks", Message)
        End If
    End Sub
    Private Sub GetProgress(ByVal Progress As Decimal)
        RaiseEvent Progress(Progress)
    End Sub
    Public Sub Cancel()
        ' Stops the finder from the most recent Fill.
        ObjFiller.Cancel()
    End Sub
End Class
End Namespace
