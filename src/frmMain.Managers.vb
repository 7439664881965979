' Drives the keyword, backlink, rank, page-inspection and status panels of the main form. Most
' action buttons follow one pattern: build a filler object, wire its Status and Progress events to
' the form's handlers, start it on a target ListView with a limit taken from a validated text box,
' store it in m_Filler with a matching m_CurrentActivity, then open m_StatusForm modally. The
' comma-separated m_Keywords string is the shared state: saving, typo adding and suggestion adding
' edit it, BeautifyKeywords displays it, and it feeds the typo combo and the keyword searches.
' Sorting and limit validation are single handlers shared by many controls.
Imports SpiderPuller.SPTools

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ' Input Validation Functions
    Private Sub ValidateLimits(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLimitOverture.Validating, txtLimitGoogle.Validating, txtLimitCompetitors.Validating, txtTyposLimit.Validating, txtLimitGoogleBacklinks.Validating, txtLimitMSNBacklinks.Validating, txtLimitYahooBacklinks.Validating, txtLimitBacklinksSuggestions.Validating, txtCompetitorsRankDepth.Validating, txtGooglePageDepth.Validating, txtYahooPageDepth.Validating, txtMSNPageDepth.Validating
        Dim objText As TextBox
        objText = sender
        ' Limits are kept between 1 and 100. Empty or non-numeric text (pasted) or 0 becomes 5
        ' and anything above 100 becomes 100. The text is compared as a number.
        If Not IsNumeric(objText.Text) Then objText.Text = 5
        If objText.Text = 0 Then objText.Text = 5
        If objText.Text > 100 Then objText.Text = 100
    End Sub

    ' Column Click Sorting
    Private Sub SortColumn(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstOvertureKeywords.ColumnClick, lstGoogleKeywords.ColumnClick, lstCompetitorKeywords.ColumnClick, lstKeywordPopularity.ColumnClick, lstMyKeywordOccurrence.ColumnClick, lstOtherKeywordOccurrence.ColumnClick, lstGoogleBacklinks.ColumnClick, lstMSNBacklinks.ColumnClick, lstYahooBacklinks.ColumnClick, lstBacklinksSuggestions.ColumnClick, lstCompetitorBacklinks.ColumnClick, lstGoogleRank.ColumnClick, lstYahooRank.ColumnClick

        ' Lst.Tag holds the header that is currently sorted, and that header's text always carries
        ' a two-character "> " (ascending) or "< " (descending) prefix, which is how the current
        ' order is read back on the next click.
        Dim Lst As ListView, clickedCol As ColumnHeader
        Dim oldSortingColumn As ColumnHeader, NewSortOrder As System.Windows.Forms.SortOrder
        Dim intIndex As Integer

        Lst = sender
        clickedCol = Lst.Columns(e.Column)

        If Not Lst.Tag Is Nothing Then
            oldSortingColumn = CType(Lst.Tag, ColumnHeader)
        End If

        If oldSortingColumn Is Nothing Then
            NewSortOrder = SortOrder.Ascending
        Else
            ' Clicking the sorted column again flips its order, and clicking another column starts
            ' it ascending. For example, clicking "Rank" gives "> Rank"; clicking again finds ">
            ' ", so it becomes "< Rank" and descending; a third click goes back to ascending.
            If clickedCol.Equals(oldSortingColumn) Then
                If oldSortingColumn.Text.StartsWith("> ") Then
                    NewSortOrder = SortOrder.Descending
                Else
                    NewSortOrder = SortOrder.Ascending
                End If
            Else
                NewSortOrder = SortOrder.Ascending
            End If
            ' The old prefix is removed before a new one is added, so a header never gains two
            ' prefixes. This relies on Tag being set only here, always to a header that was just
            ' prefixed.
            oldSortingColumn.Text = oldSortingColumn.Text.Substring(2)
        End If

        oldSortingColumn = clickedCol

        Lst.Tag = oldSortingColumn

        ' Set the column header style of the column to be sorted
        If NewSortOrder = SortOrder.Ascending Then
            oldSortingColumn.Text = "> " & oldSortingColumn.Text
        Else
            oldSortingColumn.Text = "< " & oldSortingColumn.Text
        End If

        ' Create a comparer object based on the col and make it 
        ' the ListView control's sorting method
        Lst.ListViewItemSorter = New ListViewComparer(e.Column, NewSortOrder)

        ' Call the sort method to manually sort.
        Lst.Sort()

        ' Change Back Color
        For intIndex = 0 To Lst.Items.Count - 1
            If (intIndex Mod 2) = 0 Then
                Lst.Items(intIndex).BackColor = Color.Linen
            Else
                Lst.Items(intIndex).BackColor = Color.White
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies the results of the page-inspection filler held in m_Filler into the inspector labels.
    ''' </summary>
    Private Sub ShowPageInspectorData()
        Dim Filler As PageInspectorFiller
        Filler = m_Filler

        lnkPageURL.Text = Filler.PageURL
        lblPageTitle.Text = Filler.Title
        lblPageDescription.Text = Filler.Description
        lblKeywordsOnPage.Text = Filler.Keywords
        lblFlash.Text = Filler.Applets
        lblFrames.Text = Filler.Frames
        lblALT.Text = Filler.ALT
        lblHeadings.Text = Filler.Headings
        lblNoOfWords.Text = Filler.WordCount
        lblCodetoText.Text = Filler.CodetoText

    End Sub

    Private Sub tbpMyStatus_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbpMyStatus.Enter

        ' The page count is taken from the number of entries in cboOccurrenceCompareWith.
        lnkTotalPages.Text = cboOccurrenceCompareWith.Items.Count
        ' Counts the comma-separated entries stored in m_Keywords; an empty list has none.
        lnkMyKeywords.Text = If(m_Keywords = "", 0, Split(m_Keywords, ",").Length)

        ' The three backlink counts come from the first row of lstCompetitorBacklinks, in columns
        ' 1 to 3; with no rows, each link shows a placeholder.
        If lstCompetitorBacklinks.Items.Count > 0 Then
            lnkGoogleBacklinks.Text = lstCompetitorBacklinks.Items(0).SubItems(1).Text
            lnkYahooBacklinks.Text = lstCompetitorBacklinks.Items(0).SubItems(2).Text
            lnkMSNBacklinks.Text = lstCompetitorBacklinks.Items(0).SubItems(3).Text
        Else
            lnkGoogleBacklinks.Text = "<Not Available>"
            lnkYahooBacklinks.Text = "<Not Available>"
            lnkMSNBacklinks.Text = "<Not Available>"
        End If

        FindAvgRank(lstGoogleRank, lnkAvgGoogleRank)
        FindAvgRank(lstMSNRank, lnkAvgMSNRank)
        FindAvgRank(lstYahooRank, lnkAvgYahooRank)

    End Sub

    ''' <summary>
    ''' Sums the integer values in column 3 of every row and shows the rounded-up average. For
    ''' example, values 3 and 4 give 7 / 2 = 3.5, which is shown as 4. An empty list sums to 0 and
    ''' shows the placeholder, so the division only runs when there is at least one row. A list
    ''' whose values are all 0 also shows the placeholder.
    ''' </summary>
    Private Sub FindAvgRank(ByVal LstView As ListView, ByRef LnkLabel As LinkLabel)
        Dim intAvg As Integer = 0
        Dim intCnt As Integer
        For intCnt = 0 To LstView.Items.Count - 1
            intAvg = intAvg + CInt(LstView.Items(intCnt).SubItems(3).Text)
        Next
        If intAvg = 0 Then
            LnkLabel.Text = "<Not Available>"
        Else
            LnkLabel.Text = Math.Ceiling(intAvg / LstView.Items.Count)
        End If
    End Sub

    Private Sub tvPages_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvPages.AfterSelect
        ' Node text that starts with "http" is used as a full address. Otherwise the text is
        ' appended to the root node's text to form the page address.
        If tvPages.SelectedNode.Text.StartsWith("http") Then
            m_CurrentPage = tvPages.SelectedNode.Text
        Else
            m_CurrentPage = tvPages.Nodes(0).Text & tvPages.SelectedNode.Text
        End If
        lnkPageURL.Text = m_CurrentPage
    End Sub

    Private Sub cmdInspect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInspect.Click
        Dim Filler As New PageInspectorFiller

        ' Nothing happens until a page has been chosen in tvPages.
        If m_CurrentPage = "" Then Exit Sub

        Filler.PageURL = m_CurrentPage

        AddHandler Filler.Status, AddressOf Status

        m_CurrentActivity = Activity.PageInspector

        ' The filler and activity are recorded before fetching starts, and the labels are cleared
        ' so no previous page's data shows while the fetch runs.
        m_Filler = Filler

        lblALT.Text = ""
        lblFlash.Text = ""
        lblCodetoText.Text = ""
        lblFrames.Text = ""
        lblPageDescription.Text = ""
        lblPageTitle.Text = ""
        lblKeywordsOnPage.Text = ""
        lblNoOfWords.Text = ""
        lblHeadings.Text = ""

        Filler.FetchPage()

        ' ShowDialog is modal, so the labels below are only refilled from the filler after the
        ' status dialog closes.
        m_StatusForm.ShowDialog(Me)

        lblALT.Text = Filler.ALT
        lblFlash.Text = Filler.Applets
        lblCodetoText.Text = Filler.CodetoText
        lblFrames.Text = Filler.Frames
        lblPageDescription.Text = Filler.Description
        lblPageTitle.Text = Filler.Title
        lblKeywordsOnPage.Text = Filler.Keywords
        lblNoOfWords.Text = Filler.WordCount
        lblHeadings.Text = Filler.Headings

    End Sub

    Private Sub cmdFindOccurrence_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFindOccurrence.Click
        If m_CurrentPage = "" Then Exit Sub
        Dim ReportGen As New WordOccReport
        Dim ReportFill As New OtherWordOccReport

        ' Two reports run on the current page. WordOccReport fills lstMyKeywordOccurrence directly
        ' from m_Keywords. OtherWordOccReport fills lstOtherKeywordOccurrence, with its events
        ' wired before it starts so that they reach the form's handlers.
        ReportGen.FindOccurrence(m_Keywords, m_CurrentPage, lstMyKeywordOccurrence)

        AddHandler ReportFill.Status, AddressOf Status
        AddHandler ReportFill.Progress, AddressOf Progress

        m_Filler = ReportFill
        m_CurrentActivity = Activity.KeywordOcc

        ReportFill.FindOccurrence(m_CurrentPage, lstOtherKeywordOccurrence, True, m_Keywords)
        m_StatusForm.ShowDialog(Me)
    End Sub

    Private Sub lnkMyKeywords_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMyKeywords.LinkClicked
        ' Opens the keyword manager through the same routine the side menu uses, then selects the
        ' My Keywords tab.
        MenuClick(Me.lblKeywordManager, Nothing)
        tbKeywordManager.SelectedTab = tbpMyKeywords
    End Sub

    Private Sub lnkTotalPages_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTotalPages.LinkClicked
        tvPages.SelectedNode = tvPages.Nodes(0)
        tvPages.Focus()
    End Sub

    Private Sub BacklinksStatus(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMSNBacklinks.LinkClicked, lnkYahooBacklinks.LinkClicked, lnkGoogleBacklinks.LinkClicked
        MenuClick(Me.lblCompetitorsManager, Nothing)
        tbCompetitorsManager.SelectedTab = tbpCompetitorBacklinks
    End Sub

    Private Sub lnkAvgGoogleRank_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAvgGoogleRank.LinkClicked
        MenuClick(Me.lblRankManager, Nothing)
        tbRankManager.SelectedTab = tbpGoogleRank
    End Sub

    Private Sub lnkAvgYahooRank_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAvgYahooRank.LinkClicked
        MenuClick(Me.lblRankManager, Nothing)
        tbRankManager.SelectedTab = tbpYahooRank
    End Sub

    Private Sub lnkAvgMSNRank_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAvgMSNRank.LinkClicked
        MenuClick(Me.lblRankManager, Nothing)
        tbRankManager.SelectedTab = tbpMSNRank
    End Sub

    Private Sub lnkPageURL_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPageURL.LinkClicked
        ' Process.Start hands the shown address to the system shell, which opens it with the
        ' default handler.
        Process.Start(lnkPageURL.Text)
    End Sub

    ''' <summary>
    ''' Rebuilds the typo keyword list from m_Keywords, trimming each entry and keeping only those
    ''' longer than three characters. For example, "seo, web tools" adds only "web tools", because
    ''' "seo" has exactly three characters.
    ''' </summary>
    Private Sub FillTyposCombo()
        Dim strKeywordsList() As String = Split(m_Keywords, ",")
        Dim i As Integer
        cboKeyword.Items.Clear()
        For i = 0 To strKeywordsList.Length - 1
            strKeywordsList(i) = strKeywordsList(i).Trim
            If strKeywordsList(i).Length > 3 Then cboKeyword.Items.Add(strKeywordsList(i))
        Next
    End Sub

    ''' <summary>
    ''' Turns "a,b" into the display form "a, b". Each piece gets ", " appended ("a, b, "), Trim
    ''' removes the final space, and Substring drops the last comma. An empty list splits into one
    ''' empty piece, which becomes "," and then "".
    ''' </summary>
    Private Function BeautifyKeywords(ByVal KeywordList As String) As String
        Dim i As Integer
        Dim strKeywords() As String = Split(KeywordList, ",")
        KeywordList = ""
        For i = 0 To strKeywords.Length - 1
            KeywordList = KeywordList & strKeywords(i) & ", "
        Next
        KeywordList = KeywordList.Trim
        Return KeywordList.Substring(0, KeywordList.Length - 1)
    End Function

    ''' <summary>
    ''' Set while the focus is inside My Keywords: Mono raises the page's Enter each time the focus
    ''' moves between its controls, and Leave only when it goes out.
    ''' </summary>
    Private m_InMyKeywords As Boolean

    ''' <summary>
    ''' The flag makes the text box and combo refresh only once per visit to the page. Setting
    ''' txtKeywords.Text here also runs txtKeywords_TextChanged, which disables the save button
    ''' because the text now matches the stored list.
    ''' </summary>
    Private Sub tbpMyKeywords_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbpMyKeywords.Enter
        If m_InMyKeywords Then Exit Sub
        m_InMyKeywords = True
        txtKeywords.Text = BeautifyKeywords(m_Keywords)
        Me.FillTyposCombo()
    End Sub

    Private Sub tbpMyKeywords_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbpMyKeywords.Leave
        m_InMyKeywords = False
    End Sub

    Private Sub cmdSaveKeywords_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveKeywords.Click
        ' Entries are trimmed and empty ones dropped, then the rest are joined with bare commas
        ' and the trailing comma is removed. For example, " a , ,b " is stored as "a,b" and
        ' displayed as "a, b". Text made only of commas passes the blank check but stores an empty
        ' list.
        Dim KeywordsList As String() = Split(txtKeywords.Text, ",")
        If txtKeywords.Text.Trim = "" Then
            MsgBox("No Keywords Defined", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim i As Integer
        m_Keywords = ""
        For i = 0 To KeywordsList.Length - 1
            KeywordsList(i) = KeywordsList(i).Trim
            If KeywordsList(i) <> "" Then m_Keywords = m_Keywords & KeywordsList(i) & ","
        Next
        If m_Keywords.Trim.Length > 0 Then m_Keywords = m_Keywords.Substring(0, m_Keywords.Length - 1)
        txtKeywords.Text = BeautifyKeywords(m_Keywords)
        Me.FillTyposCombo()
        ' m_Saved is cleared after every successful keyword update.
        m_Saved = False
        MsgBox("Keywords Updated", MsgBoxStyle.Information)
    End Sub

    Private Sub txtKeywords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeywords.TextChanged
        ' The save button is enabled only while the text differs from the display form of the
        ' stored list, so typing the list back to its saved form disables it again.
        If BeautifyKeywords(m_Keywords) <> txtKeywords.Text Then
            cmdSaveKeywords.Enabled = True
        Else
            cmdSaveKeywords.Enabled = False
        End If
    End Sub

    Private Sub cmdGenerateTypos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGenerateTypos.Click
        ' Typos are generated only after a keyword has been chosen in the combo.
        If cboKeyword.SelectedItem = "" Then
            MsgBox("Please Select a Keyword", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim Gen As New Typo
        Dim arrTypos As ArrayList = Gen.GetTypos(cboKeyword.SelectedItem)
        lstTypos.Items.Clear()
        Dim i As String
        For Each i In arrTypos
            ' The check runs before each add, so at most the number in txtTyposLimit is shown, and
            ' ValidateLimits keeps that number between 1 and 100. For example, a limit of 5 with
            ' 12 generated typos shows 5.
            If lstTypos.Items.Count = CType(txtTyposLimit.Text, Double) Then Exit Sub
            lstTypos.Items.Add(i)
        Next
    End Sub

    Private Sub cmdAddTypos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddTypos.Click
        Dim i As Integer
        For i = 0 To lstTypos.SelectedItems.Count - 1
            ' A typo already stored as a keyword of its own is skipped.
            If Array.IndexOf(Split(m_Keywords, ","), lstTypos.SelectedItems(i)) < 0 Then
                m_Keywords = m_Keywords & "," & lstTypos.SelectedItems(i)
            End If
        Next
        ' When m_Keywords was empty, the first append leaves a leading comma; for example, "" plus
        ' "x" gives ",x", which is trimmed back to "x".
        If m_Keywords.StartsWith(",") Then m_Keywords = m_Keywords.Substring(1)
        txtKeywords.Text = BeautifyKeywords(m_Keywords)
        Me.FillTyposCombo()
    End Sub

    Private Sub cmdGetPopularity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGetPopularity.Click
        If m_Keywords.Trim = "" Then
            MsgBox("No Keywords Defined", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim Filler As New PopCompFiller

        m_CurrentActivity = Activity.KeywordPopularity

        AddHandler Filler.Status, AddressOf Status
        AddHandler Filler.Progress, AddressOf Progress

        ' This list is cleared here before the filler is started on it.
        lstKeywordPopularity.Items.Clear()

        Filler.Fill(m_Keywords, lstKeywordPopularity)

        m_Filler = Filler

        m_StatusForm.ShowDialog(Me)

    End Sub

    Private Sub cmdSuggestOverture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSuggestOverture.Click
        If m_Keywords.Trim = "" Then
            MsgBox("No Keywords Defined", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim Filler As New OvertureFiller

        m_CurrentActivity = Activity.OvertureKeywords

        AddHandler Filler.Status, AddressOf Status
        AddHandler Filler.Progress, AddressOf Progress

        ' The limit is passed as the text from the validated box, and the filler is stored in
        ' m_Filler only after Fill has been called.
        Filler.Fill(m_Keywords, lstOvertureKeywords, txtLimitOverture.Text)

        m_Filler = Filler

        m_StatusForm.ShowDialog(Me)
    End Sub

    Private Sub cmdSuggestCompetitorKeywords_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSuggestCompetitorKeywords.Click
        If m_Keywords.Trim = "" Then
            MsgBox("No Keywords Defined", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim Filler As New CompetitorKeywords

        m_CurrentActivity = Activity.CompetitorKeywords

        AddHandler Filler.Status, AddressOf Status
        AddHandler Filler.Progress, AddressOf Progress

        Filler.Fill(m_Keywords, lstCompetitorKeywords, txtLimitCompetitors.Text)

        m_Filler = Filler

        m_StatusForm.ShowDialog(Me)
    End Sub

    Private Sub cmdSuggestGoogle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSuggestGoogle.Click
        If m_Keywords.Trim = "" Then
            MsgBox("No Keywords Defined", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim Filler As New SandboxFiller

        m_CurrentActivity = Activity.GoogleKeywords

        AddHandler Filler.Status, AddressOf Status
        AddHandler Filler.Progress, AddressOf Progress

        Filler.Fill(m_Keywords, lstGoogleKeywords, txtLimitGoogle.Text)

        m_Filler = Filler

        m_StatusForm.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Shared by three Add buttons; the sending button's Name decides which suggestion list the
    ''' checked rows are taken from.
    ''' </summary>
    Private Sub AddKeyword(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddCompetitorKeywords.Click, cmdAddOvertureKeywords.Click, cmdAddGoogleKeywords.Click
        Dim PassedButton As Button
        Dim AddFromList As ListView
        Dim SelItem As ListViewItem
        Dim IsUpdated As Boolean
        PassedButton = sender
        Select Case PassedButton.Name
            Case "cmdAddOvertureKeywords"
                AddFromList = lstOvertureKeywords
            Case "cmdAddGoogleKeywords"
                AddFromList = lstGoogleKeywords
            Case "cmdAddCompetitorKeywords"
                AddFromList = lstCompetitorKeywords
        End Select
        For Each SelItem In AddFromList.Items
            If SelItem.Checked Then
                ' Each checked row is unchecked whether or not its keyword turns out to be new, so
                ' a second click does not pick it up again.
                SelItem.Checked = False
                ' As with typos, a keyword already stored as one of its own is not added again.
                If Array.IndexOf(Split(m_Keywords, ","), SelItem.Text) < 0 Then
                    m_Keywords = m_Keywords & "," & SelItem.Text
                    IsUpdated = True
                End If
            End If
        Next
        ' The keyword list, typo combo and tab only change when at least one new keyword was
        ' appended; otherwise the user is told that nothing new was found.
        If IsUpdated Then
            If m_Keywords.StartsWith(",") Then
                m_Keywords = m_Keywords.Substring(1)
            End If
            txtKeywords.Text = BeautifyKeywords(m_Keywords)
            Me.FillTyposCombo()
            MsgBox("Keywords Added to Keywords List", MsgBoxStyle.Exclamation)
            tbKeywordManager.SelectedTab = tbpMyKeywords
        Else
            MsgBox("No New Keywords Found", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub cmdMSNBacklinks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMSNBacklinks.Click
        Dim Filler As New MSNBackLinkFiller

        AddHandler Filler.Status, AddressOf Status
        AddHandler Filler.Progress, AddressOf Progress

        ' Backlink searches use the site's root address in m_RootURL rather than the keyword list,
        ' so no keyword check is made before them.
        Filler.Fill(m_RootURL, lstMSNBacklinks, txtLimitMSNBacklinks.Text, True)

        m_Filler = Filler

        m_CurrentActivity = Activity.MSNBacklinks

        m_StatusForm.ShowDialog(Me)
    End Sub

    Private Sub cmdGoogleBacklinks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGooglebacklinks.Click
        Dim Filler As New GoogleBackLinkFiller

        AddHandler Filler.Status, AddressOf Status
        AddHandler Filler.Progress, AddressOf Progress

        Filler.Fill(m_RootURL, lstGoogleBacklinks, txtLimitGoogleBacklinks.Text, True)

        m_Filler = Filler

        m_CurrentActivity = Activity.GoogleBacklinks

        m_StatusForm.ShowDialog(Me)
    End Sub

    Private Sub cmdYahooBacklinks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdYahooBacklinks.Click
        Dim Filler As New YahooBackLinkFiller

        AddHandler Filler.Status, AddressOf Status
        AddHandler Filler.Progress, AddressOf Progress

        Filler.Fill(m_RootURL, lstYahooBacklinks, txtLimitYahooBacklinks.Text, True)

        m_Filler = Filler

        m_CurrentActivity = Activity.YahooBacklinks

        m_StatusForm.ShowDialog(Me)
    End Sub

    Private Sub cmdBacklinksSuggestions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBacklinksSuggestions.Click
        Dim Filler As New BacklinksSuggestionsFiller

        AddHandler Filler.Status, AddressOf Status
        AddHandler Filler.Progress, AddressOf Progress

        ' The suggestions are driven by m_Keywords, but unlike the other keyword searches there is
        ' no check for an empty list first.
        Filler.Fill(m_Keywords, lstBacklinksSuggestions, txtLimitBacklinksSuggestions.Text)

        m_Filler = Filler

        m_CurrentActivity = Activity.SuggestBacklinks

        m_StatusForm.ShowDialog(Me)
    End Sub

    Private Sub cmdGoogleRank_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGoogleRank.Click
        If m_Keywords.Trim = "" Then
            MsgBox("No Keywords Defined", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim Filler As New GoogleRankFiller

        AddHandler Filler.Status, AddressOf Status
        AddHandler Filler.Progress, AddressOf Progress

        ' Rank searches need both the keyword list and the root address, and they pass the
        ' page-depth box, which is also kept between 1 and 100, as their limit.
        Filler.Fill(m_Keywords, m_RootURL, lstGoogleRank, txtGooglePageDepth.Text)

        m_Filler = Filler

        m_CurrentActivity = Activity.GoogleRank

        m_StatusForm.ShowDialog(Me)
    End Sub

    Private Sub cmdYahooRank_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdYahooRank.Click
        If m_Keywords.Trim = "" Then
            MsgBox("No Keywords Defined", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim Filler As New YahooRankFiller

        AddHandler Filler.Status, AddressOf Status
        AddHandler Filler.Progress, AddressOf Progress

        Filler.Fill(m_Keywords, m_RootURL, lstYahooRank, txtYahooPageDepth.Text)

        m_Filler = Filler

        m_CurrentActivity = Activity.YahooRank

        m_StatusForm.ShowDialog(Me)
    End Sub

End Class
