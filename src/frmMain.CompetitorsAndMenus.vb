' Wires the main form's rank-check and competitor-comparison buttons to filler objects, loads
' competitor lists from the project XML, and prepares the refine-project dialog. It also routes
' menu items to manager panels and tabs, and drives a shared right-click menu over many result
' lists. Every comparison button follows the same sequence: create a filler, route its Status and
' Progress events to this form, call Fill with the target list, record the filler and activity in
' m_Filler and m_CurrentActivity, then show m_StatusForm modally. The context-menu handlers work
' on whichever list mnuContext was last attached to by ShowContextMenu.
Option Strict Off
Option Explicit On

Imports System.IO
Imports SpiderPuller.SPTools

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Rank Quick Check"

    ''' <summary>
    ''' Runs a rank check on MSN for the project keywords against m_RootURL and fills lstMSNRank.
    ''' The page depth comes from txtMSNPageDepth and must convert with CInt.
    ''' </summary>
    Private Sub cmdMSNRank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMSNRank.Click
        Dim msnRanks As MSNRankFiller

        ' An empty or whitespace-only keyword string stops the check before any filler is created.
        If m_Keywords.Trim = "" Then
            MsgBox("No Keywords Defined", MsgBoxStyle.Information)
            Exit Sub
        End If

        msnRanks = New MSNRankFiller
        ' Handlers are attached before Fill so that status and progress raised during the fill
        ' reach this form.
        AddHandler msnRanks.Status, AddressOf Status
        AddHandler msnRanks.Progress, AddressOf Progress
        msnRanks.Fill(m_Keywords, m_RootURL, lstMSNRank, CInt(txtMSNPageDepth.Text))
        ' The filler and activity are recorded before the modal status dialog opens, so form code
        ' running while it is shown can tell which job is active.
        m_Filler = msnRanks
        m_CurrentActivity = Activity.MSNRank
        m_StatusForm.ShowDialog(Me)

    End Sub

#End Region

#Region "Competitors Manager"

    ''' <summary>
    ''' Compares keyword occurrence between the page chosen in cboOccurrenceCompareWith and the
    ''' competitors stored in m_ProjectXML. Results go into lstKeywordOccurrenceComparison.
    ''' </summary>
    Private Sub cmdCompareKeywordOccurrence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompareKeywordOccurrence.Click
        Dim kwOccur As CompetitorsOccurrenceFiller

        ' SelectedIndex is -1 when nothing is chosen, and SelectedItem would then be Nothing, so
        ' the run is refused.
        If cboOccurrenceCompareWith.SelectedIndex = -1 Then
            MsgBox("Please Select Page to Compare", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        kwOccur = New CompetitorsOccurrenceFiller
        AddHandler kwOccur.Status, AddressOf Status
        AddHandler kwOccur.Progress, AddressOf Progress
        kwOccur.Fill(cboOccurrenceCompareWith.SelectedItem, lstKeywordOccurrenceComparison, m_ProjectXML)
        m_CurrentActivity = Activity.CompetitorOccurrence
        m_Filler = kwOccur
        m_StatusForm.ShowDialog(Me)
    End Sub

    Private Sub cmdCompareRank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompareRank.Click
        Dim cpRank As CompetitorsRankFiller

        cpRank = New CompetitorsRankFiller
        AddHandler cpRank.Status, AddressOf Status
        AddHandler cpRank.Progress, AddressOf Progress
        cpRank.Fill("http://" & m_RootURL, lstRankComparison, m_ProjectXML, CInt(txtCompetitorsRankDepth.Text))
        m_CurrentActivity = Activity.CompetitorRank
        m_Filler = cpRank
        m_StatusForm.ShowDialog(Me)
    End Sub

    Private Sub cmdCompareBacklinks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompareBacklinks.Click
        Dim cpBacklinks As CompetitorsBacklinksFiller

        cpBacklinks = New CompetitorsBacklinksFiller
        AddHandler cpBacklinks.Status, AddressOf Status
        AddHandler cpBacklinks.Progress, AddressOf Progress
        ' Uses the same prefixed root URL as the rank comparison, but takes no depth argument.
        cpBacklinks.Fill("http://" & m_RootURL, lstCompetitorBacklinks, m_ProjectXML)
        m_CurrentActivity = Activity.CompetitorBacklinks
        m_Filler = cpBacklinks
        m_StatusForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Shows each global competitor as a row with its url in the first column and its keywords
    ''' attribute as a subitem.
    ''' </summary>
    Private Sub LoadGlobalCompetitors()
        Dim urls As ArrayList
        Dim Keywords As ArrayList

        ' The url and keywords lists are read with two separate queries and paired by position.
        ' Row i therefore assumes both attributes appear in the same element order, with one value
        ' per Competitor.
        urls = m_ProjectXML.GetAttributes("/Project/GlobalCompetitors/Competitor", "url", "", "")
        Keywords = m_ProjectXML.GetAttributes("/Project/GlobalCompetitors/Competitor", "keywords", "", "")
        For i As Integer = 0 To urls.Count - 1
            lstGlobalCompetitors.Items.Add(urls(i)).SubItems.Add(Keywords(i))
        Next

    End Sub

    ''' <summary>
    ''' Same pairing as LoadGlobalCompetitors, but it reads the LocalCompetitors section and fills
    ''' lstLocalCompetitors.
    ''' </summary>
    Private Sub LoadLocalCompetitors()
        Dim urls As ArrayList
        Dim Keywords As ArrayList

        urls = m_ProjectXML.GetAttributes("/Project/LocalCompetitors/Competitor", "url", "", "")
        Keywords = m_ProjectXML.GetAttributes("/Project/LocalCompetitors/Competitor", "keywords", "", "")
        For i As Integer = 0 To urls.Count - 1
            lstLocalCompetitors.Items.Add(urls(i)).SubItems.Add(Keywords(i))
        Next

    End Sub

    ''' <summary>
    ''' Opens frmNew in RefineProject state, seeded with the current keywords, root URL and pages.
    ''' It also builds a keyword-to-competitor tree from the local competitors.
    ''' </summary>
    Private Sub cmdRefineCompetitors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefineCompetitors.Click
        Dim findNode As Boolean
        Dim KeywordNode As TreeNode
        Dim KeywordsCSV As String
        Dim Keywords() As String
        Dim links As ArrayList
        Dim urls As ArrayList
        Dim nwForm As frmNew
        Dim i As Integer


        nwForm = New frmNew
        nwForm.txtKeywords.Text = m_Keywords
        nwForm.txtURL.Text = m_RootURL
        nwForm.m_State = frmNew.ProjectState.RefineProject
        nwForm.m_Target = Me

        ' Each page under the first root node of tvPages becomes a checked row with an empty first
        ' column and the page text in the second column, so every page starts out included.
        For Each PageNode As TreeNode In tvPages.Nodes(0).Nodes
            With nwForm.lstLinks.Items.Add("")
                .SubItems.Add(PageNode.Text)
                .Checked = True
            End With
        Next

        urls = m_ProjectXML.GetAttributes("/Project/LocalCompetitors/Competitor", "url", "", "")
        For Each item As String In urls
            ' Looks up the keywords attribute only for the Competitor whose url equals item. If
            ' several share a url, links(0) takes the first match.
            links = m_ProjectXML.GetAttributes("/Project/LocalCompetitors/Competitor", "keywords", "url", item)
            KeywordsCSV = links(0)
            ' Split keeps surrounding spaces, so "seo, tools" yields " tools", which won't match a
            ' node named "tools".
            Keywords = Split(KeywordsCSV, ",")
            For i = 0 To Keywords.Length - 1
                ' Searches the root keyword nodes for an exact text match and stops at the first
                ' one, leaving KeywordNode pointing at it.
                For Each KeywordNode In nwForm.tvLocalCompetitors.Nodes
                    findNode = False
                    If KeywordNode.Text = Keywords(i) Then
                        findNode = True
                        Exit For
                    End If
                Next
                ' Groups competitors under keyword nodes. For example, a.com with "x,y" followed
                ' by b.com with "x" produces node x holding a.com and b.com, and node y holding
                ' a.com.
                If findNode = True Then
                    KeywordNode.Nodes.Add(item)
                Else
                    ' A new keyword node is tagged "Keyword" and expanded, which keeps it apart
                    ' from its competitor children.
                    KeywordNode = nwForm.tvLocalCompetitors.Nodes.Add(Keywords(i))
                    KeywordNode.Tag = "Keyword"
                    KeywordNode.Expand()
                    KeywordNode = KeywordNode.Nodes.Add(item)
                End If
            Next
        Next

        '' Fill Keywords Combo in Local Competitors Tab     
        Keywords = Split(m_Keywords, ",")
        ' The combo gets the raw comma-split project keywords, one entry per piece, including any
        ' duplicates or empty pieces.
        For i = 0 To Keywords.Length - 1
            nwForm.cboCompetitorKeyword.Items.Add(Keywords(i))
        Next

        ' The dialog is modal and gets m_Target = Me, so any changes it makes to this form happen
        ' before this handler returns.
        nwForm.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Each Tools menu handler below calls MenuClick with the label of the manager panel it belongs
    ''' to, passing the menu's event args, and then selects the tab for that item. MenuClick runs
    ''' first, so the panel switch happens before the tab changes.
    ''' </summary>
    Private Sub mnuToolsKMMyKeywords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsKMMyKeywords.Click
        MenuClick(lblKeywordManager, e)
        tbKeywordManager.SelectedTab = tbpMyKeywords
    End Sub

    Private Sub mnuToolsKMKeywordPopularity_Click(sender As System.Object, e As System.EventArgs) Handles mnuToolsKMKeywordPopularity.Click
        MenuClick(lblKeywordManager, e)
        tbKeywordManager.SelectedTab = tbpKeywordPopularity
    End Sub

    Private Sub mnuToolsKMGoogle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsKMGoogle.Click
        MenuClick(lblKeywordManager, e)
        tbKeywordManager.SelectedTab = tbpGoogleSuggestions
    End Sub

    Private Sub mnuToolsKMOverture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsKMOverture.Click
        MenuClick(lblKeywordManager, e)
        tbKeywordManager.SelectedTab = tbpOvertureSuggestions
    End Sub

    Private Sub mnuToolsKMCompetitors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsKMCompetitors.Click
        MenuClick(lblKeywordManager, e)
        tbKeywordManager.SelectedTab = tbpCompetitorKeywords
    End Sub

    Private Sub mnuToolsRMGoogle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsRMGoogle.Click
        MenuClick(lblRankManager, e)
        tbRankManager.SelectedTab = tbpGoogleRank
    End Sub

    Private Sub mnuToolsYahoo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsYahoo.Click
        MenuClick(lblRankManager, e)
        tbRankManager.SelectedTab = tbpYahooRank
    End Sub

    Private Sub mnuToolsMSN_Click(sender As System.Object, e As System.EventArgs) Handles mnuToolsMSN.Click
        MenuClick(lblRankManager, e)
        tbRankManager.SelectedTab = tbpMSNRank
    End Sub

    Private Sub mnuToolsBMGoogle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsBMGoogle.Click
        MenuClick(lblBacklinksManager, e)
        tbBacklinksManager.SelectedTab = tbpGoogleBacklinks
    End Sub

    Private Sub mnuToolsBMYahoo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsBMYahoo.Click
        MenuClick(lblBacklinksManager, e)
        tbBacklinksManager.SelectedTab = tbpYahooBacklinks
    End Sub

    Private Sub mnuToolsBMMSN_Click(sender As System.Object, e As System.EventArgs) Handles mnuToolsBMMSN.Click
        MenuClick(lblBacklinksManager, e)
        tbBacklinksManager.SelectedTab = tbpMSNBacklinks
        ' Only this handler forces an immediate repaint of the backlinks tab control after
        ' changing the tab.
        tbBacklinksManager.Refresh()
    End Sub

    Private Sub mnuToolsBMSuggestions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsBMSuggestions.Click
        MenuClick(lblBacklinksManager, e)
        tbBacklinksManager.SelectedTab = tbpBacklinksSuggestions
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' If CloseProject returns False, the current project stays open and no dialog is shown.
    ''' </summary>
    Private Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click
        If Not CloseProject() Then Exit Sub
        ' New and Open both use a fresh frmNew stored in m_NewForm. They differ only in which
        ' start tab is selected.
        m_NewForm = New frmNew
        m_NewForm.m_Target = Me
        m_NewForm.tbStartPage.SelectedTab = m_NewForm.tbpNewProject
        m_NewForm.ShowDialog(Me)
    End Sub

    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        If Not CloseProject() Then Exit Sub
        m_NewForm = New frmNew
        m_NewForm.m_Target = Me
        m_NewForm.tbStartPage.SelectedTab = m_NewForm.tbpOpenExisting
        m_NewForm.ShowDialog(Me)
    End Sub

    Private Sub mnuFileClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileClose.Click
        ' The result of CloseProject is not checked here, because nothing follows the call.
        CloseProject()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click
        SaveProject()
    End Sub

    Private Sub mnuToolsCompetitorsManagerMyCompetitors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsCompetitorsManagerMyCompetitors.Click
        MenuClick(lblCompetitorsManager, e)
        tbCompetitorsManager.SelectedTab = tbpMyCompetitors
    End Sub

    Private Sub mnuToolsCompetitorsManagerKeywordOcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsCompetitorsManagerKeywordOcc.Click
        MenuClick(lblCompetitorsManager, e)
        tbCompetitorsManager.SelectedTab = tbpCompetitorKeywordOccurrence
    End Sub

    Private Sub mnuToolsCompetitorsManagerRank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsCompetitorsManagerRank.Click
        MenuClick(lblCompetitorsManager, e)
        tbCompetitorsManager.SelectedTab = tbpCompetitorRank
    End Sub

    Private Sub mnuToolsCompetitorsManagerBacklinks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsCompetitorsManagerBacklinks.Click
        MenuClick(lblCompetitorsManager, e)
        tbCompetitorsManager.SelectedTab = tbpCompetitorBacklinks
    End Sub
#End Region

#Region "Site Manager"

    Private Sub mnuToolsSiteManagerKeywordOcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsSiteManagerKeywordOcc.Click
        MenuClick(lblSiteManager, e)
        tbSiteManager.SelectedTab = tbpKeywordOccurrence
    End Sub

    Private Sub mnuToolsSiteManagerMyStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsSiteManagerMyStatus.Click
        MenuClick(lblSiteManager, e)
        tbSiteManager.SelectedTab = tbpMyStatus
    End Sub

    Private Sub mnuToolsSiteManagerPageInspector_Click(sender As System.Object, e As System.EventArgs) Handles mnuToolsSiteManagerPageInspector.Click
        MenuClick(lblSiteManager, e)
        tbSiteManager.SelectedTab = tbpPageInspector
    End Sub

#End Region

#Region "ContextMenu"

    ''' <summary>
    ''' Handles mouse-down on every result list. A right click attaches the shared mnuContext to the
    ''' clicked control, which makes mnuContext.SourceControl the list the menu handlers act on.
    ''' </summary>
    Private Sub ShowContextMenu(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles lstKeywordOccurrenceComparison.MouseDown,
        lstCompetitorBacklinks.MouseDown,
        lstKeywordPopularity.MouseDown,
        lstGoogleKeywords.MouseDown,
        lstOvertureKeywords.MouseDown,
        lstCompetitorKeywords.MouseDown,
        lstGoogleBacklinks.MouseDown,
        lstYahooBacklinks.MouseDown,
        lstMSNBacklinks.MouseDown,
        lstBacklinksSuggestions.MouseDown,
        lstRankComparison.MouseDown,
        lstGoogleRank.MouseDown,
        lstYahooRank.MouseDown,
        lstMSNRank.MouseDown
        ' Other buttons leave the menu and its item visibility untouched.
        If e.Button <> MouseButtons.Right Then Exit Sub

        ' The check compares the exact runtime type name, so only plain ListView controls get the
        ' full item set. A TreeListView has a different type name and falls to the Else branch.
        If sender.GetType.Name = "ListView" Then
            mnuContextDeSelect.Visible = True
            mnuContextSelectAll.Visible = True
            mnuContextExportExcel.Visible = True
            mnuContextExportXML.Visible = True
            mnuContextOpen.Visible = True
            mnuContextCopy.Visible = True
            mnuContextSep1.Visible = True
            DirectCast(sender, ListView).ContextMenu = mnuContext
        Else
            ' Copy, open, export and selection items are hidden for tree lists, because those
            ' handlers cast SourceControl to ListView.
            mnuContextDeSelect.Visible = False
            mnuContextSelectAll.Visible = False
            mnuContextExportExcel.Visible = False
            mnuContextExportXML.Visible = False
            mnuContextOpen.Visible = False
            mnuContextCopy.Visible = False
            mnuContextSep1.Visible = False
            DirectCast(sender, TreeListView.TreeListView).ContextMenu = mnuContext
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected rows as text: cells are separated by tabs, with a trailing tab on each
    ''' row, and rows end with CRLF.
    ''' </summary>
    Private Sub mnuContextCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContextCopy.Click
        Dim lstControl As ListView
        Dim Clip As String = ""

        lstControl = DirectCast(mnuContext.SourceControl, ListView)
        For Each ListItem As ListViewItem In lstControl.SelectedItems
            For Each SubItem As ListViewItem.ListViewSubItem In ListItem.SubItems
                Clip = Clip & SubItem.Text & vbTab
            Next
            Clip = Clip & vbCrLf
        Next
        ' The clipboard is cleared first, and the copy flag on the second call keeps the text on
        ' the clipboard after the application exits.
        Clipboard.SetDataObject("")
        Clipboard.SetDataObject(Clip, True)
    End Sub

    ''' <summary>
    ''' In lists that show checkboxes, this clears the check marks; in other lists it clears the
    ''' selection. It goes over every item, not just the visible ones.
    ''' </summary>
    Private Sub mnuContextDeSelect_Click(sender As System.Object, e As System.EventArgs) Handles mnuContextDeSelect.Click
        Dim lstControl As ListView

        lstControl = DirectCast(mnuContext.SourceControl, ListView)
        For Each item As ListViewItem In lstControl.Items
            If lstControl.CheckBoxes = True Then
                item.Checked = False
            Else
                item.Selected = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' The mirror of deselect: it checks every item in checkbox lists and selects every item in the
    ''' rest.
    ''' </summary>
    Private Sub mnuContextSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles mnuContextSelectAll.Click
        Dim lstControl As ListView

        lstControl = DirectCast(mnuContext.SourceControl, ListView)
        For Each item As ListViewItem In lstControl.Items
            If lstControl.CheckBoxes = True Then
                item.Checked = True
            Else
                item.Selected = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens a browser or shell target for the first selected row, chosen by the list's Name. Lists
    ''' not named here do nothing.
    ''' </summary>
    Private Sub mnuContextOpen_Click(sender As System.Object, e As System.EventArgs) Handles mnuContextOpen.Click
        Dim lstControl As ListView

        lstControl = DirectCast(mnuContext.SourceControl, ListView)
        If lstControl.SelectedItems.Count = 0 Then Exit Sub

        Select Case lstControl.Name
            Case "lstGoogleRank"
                ' SubItems(2) holds a result page number, and Google's start offset counts from
                ' zero. For example, page 3 gives start=(3-1)*10=20.
                Process.Start("http://www.google.co.in/search?hl=en&q=" & lstControl.SelectedItems(0).Text & "&start=" & (CInt(lstControl.SelectedItems(0).SubItems(2).Text) - 1) * 10)
            Case "lstYahooRank"
                ' Yahoo's b parameter counts from one, so page 3 gives ((3-1)*10)+1=21. The MSN
                ' case below uses the same formula for first.
                Process.Start("http://search.yahoo.com/search?p=" & lstControl.SelectedItems(0).Text & "&b=" & ((CInt(lstControl.SelectedItems(0).SubItems(2).Text) - 1) * 10 + 1))
            Case "lstMSNRank"
                Process.Start("http://search.msn.com/results.aspx?q=" & lstControl.SelectedItems(0).Text & "&first=" & ((CInt(lstControl.SelectedItems(0).SubItems(2).Text) - 1) * 10 + 1))
            Case "lstGoogleBacklinks"
                ' In the backlink lists, the first column is passed straight to the shell. It
                ' opens with whatever handles it, usually the default browser for a URL.
                Process.Start(lstControl.SelectedItems(0).Text)
            Case "lstYahooBacklinks"
                Process.Start(lstControl.SelectedItems(0).Text)
            Case "lstMSNBacklinks"
                Process.Start(lstControl.SelectedItems(0).Text)
            Case "lstBacklinksSuggestions"
                Process.Start(lstControl.SelectedItems(0).Text)
            Case "lstGoogleKeywords"
                ' The keyword lists run a Google search for the keyword in the first column. The
                ' text is added to the query without encoding.
                Process.Start("http://www.google.co.in/search?hl=en&q=" & lstControl.SelectedItems(0).Text)
            Case "lstOvertureKeywords"
                Process.Start("http://www.google.co.in/search?hl=en&q=" & lstControl.SelectedItems(0).Text)
            Case "lstCompetitorKeywords"
                Process.Start("http://www.google.co.in/search?hl=en&q=" & lstControl.SelectedItems(0).Text)
            Case "lstKeywordPopularity"
                Process.Start("http://www.google.co.in/search?hl=en&q=" & lstControl.SelectedItems(0).Text)
        End Select
    End Sub

    ''' <summary>
    ''' Exports every row of the source list, not just the selection, to a CSV file chosen by the
    ''' user, then offers to open it.
    ''' </summary>
    Private Sub mnuContextExportExcel_Click(sender As System.Object, e As System.EventArgs) Handles mnuContextExportExcel.Click
        Dim saveFile As SaveFileDialog
        Dim dlgResult As DialogResult
        Dim outStream As Stream
        Dim output As String
        Dim lstControl As ListView

        saveFile = New SaveFileDialog
        saveFile.AddExtension = True
        saveFile.Filter = "CSV Files (*.csv)|*.csv"
        dlgResult = saveFile.ShowDialog(Me)
        ' Only Cancel stops the export. Any other result goes on with saveFile.FileName.
        If dlgResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        lstControl = DirectCast(mnuContext.SourceControl, ListView)
        ' Column headers make up the first line, joined by commas and written without quotes.
        For Each col As ColumnHeader In lstControl.Columns
            output = output & col.Text & ","
        Next
        ' Each line builds up a trailing comma, which Substring removes before the CRLF is added.
        output = output.Substring(0, output.Length - 1) & vbCrLf
        For Each lstitem As ListViewItem In lstControl.Items
            For Each subitem As ListViewItem.ListViewSubItem In lstitem.SubItems
                ' Every cell is quoted, and any quotes inside it are doubled. For example, the
                ' cell text say "hi" is written as "say ""hi""".
                output = output & """" & subitem.Text.Replace("""", """""") & """" & ","
            Next
            output = output.Substring(0, output.Length - 1) & vbCrLf
        Next

        ' FileMode.Create overwrites an existing file with the same name.
        outStream = New FileStream(saveFile.FileName, FileMode.Create)
        ' ASCII encoding uses one byte per character, so output.Length equals the byte count.
        ' Characters outside ASCII are written as '?'.
        outStream.Write(System.Text.Encoding.ASCII.GetBytes(output.ToCharArray), 0, output.Length)
        outStream.Close()

        If MsgBox("Report Saved to " & saveFile.FileName & ". Open Report?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Process.Start on the saved path opens it with the shell's default handler for .csv
            ' files.
            Process.Start(saveFile.FileName)
        End If
    End Sub

#End Region

End Class
