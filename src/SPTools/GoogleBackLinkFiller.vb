' Runs a GoogleBackLinkFinder search for one URL and adds the backlinks it reports to a ListView.
' It adds one row per page whose domain is not already found in the list, up to a limit. Finder
' events are routed through three handlers: BackLinkList to Backlinks, Status relabelled as
' "Getting Google Backlinks", and Progress passed straight through. A "Done" from the finder
' becomes Status("Done", ""), the signal a caller such as BacklinksSuggestionsFiller waits for
' before starting the next URL.
Option Explicit On
Imports SpiderPuller.SEOTools
Imports SpiderPuller.SEOBase

Namespace SPTools
Public Class GoogleBackLinkFiller
    Public Event Status(ByVal Status As String, ByVal Details As String)
    Public Event Progress(ByVal Progress As Decimal)
    Private m_Target As ListView
    Private m_DeepSearch As Boolean
    Private m_Limit As Integer
    Private m_Stop As Boolean = False
    ''' <summary>
    ''' Cancel uses this instance if it is called before any Fill; each Fill replaces it.
    ''' </summary>
    Private ObjFiller As New GoogleBackLinkFinder
    ''' <summary>
    ''' A finder serves one search, so each Fill gets a new one with its own handlers, before the
    ''' first status, on which a Stop may come.
    ''' </summary>
    Public Sub Fill(ByVal URL As String, ByRef TargetListview As ListView, _
    Optional ByVal Limit As Integer = 10, Optional ByVal DeepSearch As Boolean = False)
        ObjFiller = New GoogleBackLinkFinder
        m_Target = TargetListview
        m_DeepSearch = DeepSearch
        m_Limit = Limit
        RaiseEvent Status("Getting Google Backlinks", "Getting Backlinks for " & vbCrLf & URL)
        AddHandler ObjFiller.BackLinkList, AddressOf Me.Backlinks
        AddHandler ObjFiller.Status, AddressOf Me.GetStatus
        AddHandler ObjFiller.Progress, AddressOf Me.GetProgress
        ObjFiller.GetLinks(URL, Limit, DeepSearch)
    End Sub
    Private Sub Backlinks(ByVal URL As String, ByVal LinkList As ArrayList, ByVal TotalBacklinks As Long)
        Dim flag As Boolean
        Dim oExtractor As New SEOBase.Extractor
        flag = False
        For Each oBacklink As BackLink In LinkList
            ' The ListView is not cleared here, so rows already present count toward the limit:
            ' with a limit of 10 and 8 rows present, at most 2 are added.
            If m_Target.Items.Count >= m_Limit Then Exit Sub
            For i As Integer = 0 To m_Target.Items.Count - 1
                flag = False
                ' The match is a substring test: a row counts as a duplicate if its text contains
                ' the backlink's domain anywhere.
                If m_Target.Items(i).Text.IndexOf(oExtractor.GetDomain(oBacklink.PageURL, True, True)) >= 0 Then
                    flag = True
                    Exit For
                End If
            Next
            If flag = False Then
                Dim oLstItem As ListViewItem = m_Target.Items.Add(oBacklink.PageURL)
                ' Deep search adds the link text and the linked URL as two subitems; otherwise the
                ' row holds only the page URL.
                If m_DeepSearch = True Then
                    oLstItem.SubItems.Add(oBacklink.LinkText)
                    oLstItem.SubItems.Add(oBacklink.LinkURL)
                End If
                ' Rows alternate colours by index: rows 0, 2 and 4 are Linen, rows 1 and 3 are
                ' White.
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
            ' Details are left empty so listeners can detect completion by comparing Status with
            ' "Done" alone.
            RaiseEvent Status("Done", "")
        Else
            RaiseEvent Status("Getting Google Backlinks", Message)
        End If
    End Sub
    Private Sub GetProgress(ByVal Progress As Decimal)
        RaiseEvent Progress(Progress)
    End Sub
    Public Sub Cancel()
        ' Forwards the stop to the finder created by the latest Fill.
        ObjFiller.Cancel()
    End Sub
End Class
End Namespace
