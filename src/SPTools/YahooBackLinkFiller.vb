' Fetches the Yahoo backlinks of a single URL through a YahooBackLinkFinder and fills a ListView
' with them. It skips pages whose domain already appears in a row and stops at the row limit. Each
' Fill sets up a new finder and attaches its BackLinkList, Status and Progress events. The rows
' are written in Backlinks, and GetStatus labels messages as "Getting Yahoo Backlinks".
' GetProgress relays the finder's percentage. When the finder reports "Done", Status("Done", "")
' is raised, which a calling filler can use to continue.
Option Explicit On
Imports SpiderPuller.SEOTools
Imports SpiderPuller.SEOBase
Namespace SPTools
Public Class YahooBackLinkFiller
    Public Event Status(ByVal Status As String, ByVal Details As String)
    Public Event Progress(ByVal Progress As Decimal)
    Private m_Target As ListView
    Private m_DeepSearch As Boolean
    Private m_Limit As Integer
    Private m_Stop As Boolean = False
    ''' <summary>
    ''' Replaced in every Fill; this first instance only matters if Cancel runs before any search.
    ''' </summary>
    Private ObjFiller As New YahooBackLinkFinder
    Public Sub Fill(ByVal URL As String, ByRef TargetListview As ListView, _
    Optional ByVal Limit As Integer = 10, Optional ByVal DeepSearch As Boolean = False)
        ' A finder serves one search, so each Fill gets a new one, before any status a Stop may follow.
        ObjFiller = New YahooBackLinkFinder
        m_Target = TargetListview
        m_DeepSearch = DeepSearch
        m_Limit = Limit
        RaiseEvent Status("Getting Yahoo Backlinks", "Getting Backlinks for " & URL)
        AddHandler ObjFiller.BackLinkList, AddressOf Me.Backlinks
        AddHandler ObjFiller.Status, AddressOf Me.GetStatus
        AddHandler ObjFiller.Progress, AddressOf Me.GetProgress
        ObjFiller.GetLinks(URL, Limit, DeepSearch)
    End Sub
    Private Sub Backlinks(ByVal URL As String, ByVal LinkList As ArrayList, ByVal TotalBacklinks As Long)
        Dim flag As Boolean
        Dim oExtractor As New SEOBase.Extractor
        For Each oBacklink As BackLink In LinkList
            ' Rows already in the ListView count toward the limit, so a list that is already full
            ' gets nothing new.
            If m_Target.Items.Count >= m_Limit Then Exit Sub
            For i As Integer = 0 To m_Target.Items.Count - 1
                flag = False
                ' The duplicate test looks for the backlink's domain inside each row's text, so a
                ' row with a longer URL on the same domain also blocks it.
                If m_Target.Items(i).Text.IndexOf(oExtractor.GetDomain(oBacklink.PageURL, True, True)) >= 0 Then
                    flag = True
                    Exit For
                End If
            Next
            If flag = False Then
                Dim oLstItem As ListViewItem = m_Target.Items.Add(oBacklink.PageURL)
                ' Without DeepSearch the row carries only the page URL; with it, the link text and
                ' link URL follow as subitems.
                If m_DeepSearch = True Then
                    oLstItem.SubItems.Add(oBacklink.LinkText)
                    oLstItem.SubItems.Add(oBacklink.LinkURL)
                End If
                ' Striping by index: even rows are Linen and odd rows White.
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
            ' Sent with no details, so completion can be recognised by the status text "Done".
            RaiseEvent Status("Done", "")
        Else
            RaiseEvent Status("Getting Yahoo Backlinks", Message)
        End If
    End Sub
    Private Sub GetProgress(ByVal Progress As Decimal)
        RaiseEvent Progress(Progress)
    End Sub
    Public Sub Cancel()
        ' Cancels the finder belonging to the latest Fill.
        ObjFiller.Cancel()
    End Sub
End Class
End Namespace
