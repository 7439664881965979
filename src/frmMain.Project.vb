' Partial form code that switches between five manager sections through a label navigator, opens,
' saves and closes projects, and stores each result list as its own XML file. A navigator click
' clears the selection markers and colours on all labels, marks the clicked label with Tag 1 so
' the hover handlers leave it alone, and brings that section's panel to the front of
' pnlProjectDetails. LoadProject fills the page tree and keywords from the project document, sets
' m_ProjectDir, and then calls LoadData for each list. SaveProject runs SaveData for the same
' lists with the same folder names before it writes the document. The shared m_Saved flag is False
' after a load or a finished activity and True after a save. CloseProject, the Closing handler and
' HandleDestroyed all read m_Saved to decide whether to ask about saving.
Imports TreeListView
Imports SPTools = SpiderPuller.SPTools
Imports SEOBase = SpiderPuller.SEOBase

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Menu "

    ''' <summary>
    ''' Shows the marker box next to a navigator label while the pointer is over it. The selected
    ''' label carries Tag 1 and is skipped, so its box stays hidden. Tag is 0 after ResetMenu and 1
    ''' after MenuClick, and the comparison with 1 is late-bound.
    ''' </summary>
    Private Sub MenuOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCompetitorsManager.MouseEnter, lblSiteManager.MouseEnter, lblRankManager.MouseEnter, lblKeywordManager.MouseEnter, lblBacklinksManager.MouseEnter
        Dim lbl As Label

        lbl = CType(sender, Label)
        If lbl.Tag = 1 Then Exit Sub
        Select Case lbl.Name
            Case "lblSiteManager"
                lblBox1.Visible = True
            Case "lblKeywordManager"
                lblBox2.Visible = True
            Case "lblRankManager"
                lblBox3.Visible = True
            Case "lblBacklinksManager"
                lblBox4.Visible = True
            Case "lblCompetitorsManager"
                lblBox5.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' Mirrors MenuOn and also sets the text back to white. The selected label is skipped, so it
    ''' keeps the black text that MenuClick gave it.
    ''' </summary>
    Private Sub MenuOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCompetitorsManager.MouseLeave, lblSiteManager.MouseLeave, lblRankManager.MouseLeave, lblKeywordManager.MouseLeave, lblBacklinksManager.MouseLeave
        Dim lbl As Label

        lbl = CType(sender, Label)
        If lbl.Tag = 1 Then Exit Sub
        lbl.ForeColor = Color.White
        Select Case lbl.Name
            Case "lblSiteManager"
                lblBox1.Visible = False
            Case "lblKeywordManager"
                lblBox2.Visible = False
            Case "lblRankManager"
                lblBox3.Visible = False
            Case "lblBacklinksManager"
                lblBox4.Visible = False
            Case "lblCompetitorsManager"
                lblBox5.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' ResetMenu has to run before the clicked label gets Tag 1, because ResetMenu sets every Tag
    ''' to 0; in the other order the new selection would be wiped out at once.
    ''' </summary>
    Private Sub MenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCompetitorsManager.Click, lblSiteManager.Click, lblRankManager.Click, lblKeywordManager.Click, lblBacklinksManager.Click
        Dim lbl As Label

        lbl = CType(sender, Label)
        Call ResetMenu()
        lbl.Tag = 1
        lbl.BackColor = Color.MintCream
        lbl.ForeColor = Color.Black
        ' All five panels sit at the same spot inside pnlProjectDetails, so the visible section is
        ' simply the one on top. BringToFront also moves that panel to index 0 of
        ' pnlProjectDetails.Controls, and the layout call after this block uses index 0 to find
        ' the panel. For example, Rank Manager puts pnlRankManager at index 0, and its single
        ' TabControl is passed to TabShown. Single throws if that panel holds no direct TabControl
        ' or more than one.
        Select Case lbl.Name
            Case "lblSiteManager"
                lblBox1.Visible = False
                pnlSiteManager.BringToFront()
                tbSiteManager.SelectedTab = tbpMyStatus
                ' The page's Enter handler is called directly so its content is refreshed each
                ' time this section is picked, including when tbpMyStatus was already the selected
                ' tab.
                Call tbpMyStatus_Enter(sender, e)
            Case "lblKeywordManager"
                lblBox2.Visible = False
                pnlKeywordManager.BringToFront()
                tbKeywordManager.SelectedTab = tbpMyKeywords
            Case "lblRankManager"
                lblBox3.Visible = False
                pnlRankManager.BringToFront()
            Case "lblBacklinksManager"
                lblBox4.Visible = False
                pnlBacklinksManager.BringToFront()
            Case "lblCompetitorsManager"
                lblBox5.Visible = False
                pnlCompetitorsManager.BringToFront()
                tbCompetitorsManager.SelectedTab = tbpMyCompetitors
        End Select
        ' Showing a section changes no tab, so the lists of the tab it shows are laid out here.
        TabShown(pnlProjectDetails.Controls(0).Controls.OfType(Of TabControl).Single(), e)


    End Sub

    ''' <summary>
    ''' Gives all five labels the navigator's own colours again, which removes the highlight
    ''' MenuClick put on the previous selection.
    ''' </summary>
    Private Sub ResetMenu()
        lblSiteManager.BackColor = pnlNavigator.BackColor
        lblSiteManager.ForeColor = pnlNavigator.ForeColor
        lblKeywordManager.BackColor = pnlNavigator.BackColor
        lblKeywordManager.ForeColor = pnlNavigator.ForeColor
        lblRankManager.BackColor = pnlNavigator.BackColor
        lblRankManager.ForeColor = pnlNavigator.ForeColor
        lblBacklinksManager.BackColor = pnlNavigator.BackColor
        lblBacklinksManager.ForeColor = pnlNavigator.ForeColor
        lblCompetitorsManager.BackColor = pnlNavigator.BackColor
        lblCompetitorsManager.ForeColor = pnlNavigator.ForeColor

        ' Tag 0 lets MenuOn and MenuOff act on every label again until MenuClick marks one of
        ' them.
        lblSiteManager.Tag = 0
        lblKeywordManager.Tag = 0
        lblRankManager.Tag = 0
        lblBacklinksManager.Tag = 0
        lblCompetitorsManager.Tag = 0
    End Sub

    ''' <summary>
    ''' Stacks the top panel, the bar picture and the details panel from the top edge. For example,
    ''' with pnlTop.Height 60 and picBar.Height 8, picBar starts at 60 and pnlProjectDetails at 68.
    ''' Only the first two take the form's width here.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        pnlTop.Top = 0
        pnlTop.Width = Me.Width

        picBar.Top = pnlTop.Top + pnlTop.Height
        picBar.Left = 0
        picBar.Width = Me.Width
        pnlProjectDetails.Top = picBar.Top + picBar.Height
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'just create the mutex! Static keeps it, and so this copy's hold on it, for the window's life.
        Static mtx As New System.Threading.Mutex(False, "SpiderPuller 1.00")

        ' The named mutex is shared between processes. If another running copy holds it, the 100
        ' ms wait times out and this copy shuts down instead of opening a second window.
        If Not mtx.WaitOne(100, True) Then
            'close mutex
            mtx.Close()
            MsgBox("Another instance is already running", MsgBoxStyle.Critical)
            ' Marking the state as saved means HandleDestroyed asks no save question while this
            ' refused copy exits.
            m_Saved = True
            Application.Exit()
            Exit Sub
        End If
        m_Saved = True
        ttCustom.CustomBalloon(ttInfo, 1)

        ' The section area and the Tools menu stay hidden until LoadProject shows them.
        ' CloseProject hides them again.
        pnlProjectDetails.Visible = False
        mnuTools.Visible = False
        ' The sections' controls are anchored to fill them, so they need no scrolling; on Mono a scroll
        ' bar that shows while the window shrinks stays, and the anchored controls then overshoot.
        For Each Scrolled As Panel In {pnlProjectDetails, pnlSiteManager, pnlRankManager, pnlBacklinksManager, pnlCompetitorsManager}
            Scrolled.AutoScroll = False
        Next

        ' Save and Close have nothing to act on until a project is loaded; LoadProject enables
        ' them and CloseProject disables them.
        mnuFileSave.Enabled = False
        mnuFileClose.Enabled = False

        ' The five section panels are moved into pnlProjectDetails so they overlap there, and
        ' MenuClick switches between them by z-order alone.
        pnlProjectDetails.Controls.Add(pnlSiteManager)
        pnlSiteManager.Parent = pnlProjectDetails
        pnlBacklinksManager.Parent = pnlProjectDetails
        pnlRankManager.Parent = pnlProjectDetails
        pnlKeywordManager.Parent = pnlProjectDetails
        pnlCompetitorsManager.Parent = pnlProjectDetails

        ' Every section panel is placed just right of the navigator, at the navigator's top. This
        ' shared position is what lets one panel fully cover the others.
        pnlSiteManager.Left = pnlNavigator.Left + pnlNavigator.Width
        pnlSiteManager.Top = pnlNavigator.Top
        pnlKeywordManager.Left = pnlSiteManager.Left
        pnlKeywordManager.Top = pnlSiteManager.Top
        pnlBacklinksManager.Left = pnlSiteManager.Left
        pnlBacklinksManager.Top = pnlSiteManager.Top
        pnlRankManager.Left = pnlSiteManager.Left
        pnlRankManager.Top = pnlSiteManager.Top

        pnlCompetitorsManager.Top = pnlSiteManager.Top
        pnlCompetitorsManager.Left = pnlSiteManager.Left

        ' Opens on the Site Manager section through the same path a user click takes, which sets
        ' the label colours, the Tag and the tab.
        Call MenuClick(lblSiteManager, New System.EventArgs)

        m_StatusForm.m_Target = Me
        Call mnuFileNew_Click(sender, e)
    End Sub

#End Region

#Region " Project Handler "

    ''' <summary>
    ''' The project document needs a url attribute on /Project, url attributes on
    ''' /Project/Pages/Page, and a /Project/Keywords value. The code indexes the first url and the
    ''' first keywords value with (0), so the document must contain at least one of each.
    ''' </summary>
    Public Sub LoadProject(ByVal Path As String)
        Dim Node As TreeNode
        Dim PageList As ArrayList
        Dim URL As String
        Dim Page As String
        m_ProjectXML.LoadDoc(Path)
        ClearAll()
        m_Saved = False
        PageList = m_ProjectXML.GetAttributes("/Project", "url", "", "")
        URL = PageList(0)
        m_RootURL = URL
        m_CurrentPage = m_RootURL
        lnkPageURL.Text = "http://" & m_RootURL
        Node = New TreeNode("http://" & URL, 0, 0)
        tvPages.Nodes.Add(Node)
        PageList = m_ProjectXML.GetAttributes("/Project/Pages/Page", "url", "", "")
        For Each Page In PageList
            Node.Nodes.Add(New TreeNode(Page, 1, 1))
            If Page.StartsWith("http") Then
                cboOccurrenceCompareWith.Items.Add(Page)
            Else
                cboOccurrenceCompareWith.Items.Add("http://" & m_RootURL & Page)
            End If
        Next
        Node.Expand()

        PageList = m_ProjectXML.GetValues("/Project/Keywords")
        m_Keywords = PageList(0)

        ' Every path LoadData builds starts with m_ProjectDir, so it must be set before the
        ' LoadData calls below.
        m_ProjectDir = (New SEOBase.Extractor).GetRootPath(Path, True)
        pnlProjectDetails.Visible = True
        mnuTools.Visible = True

        mnuFileSave.Enabled = True
        mnuFileClose.Enabled = True

        ' Each list reads the file named after its control from the folder for its type. The pairs
        ' of list and type here must match those in SaveProject, or saved files will not be found.
        ' A missing file leaves the list empty after ClearAll.
        LoadData(lstKeywordPopularity, "Keyword")
        LoadData(lstGoogleKeywords, "Keyword")
        LoadData(lstOvertureKeywords, "Keyword")
        LoadData(lstCompetitorKeywords, "Keyword")

        LoadData(lstBacklinksSuggestions, "Backlinks")
        LoadData(lstGoogleBacklinks, "Backlinks")
        LoadData(lstYahooBacklinks, "Backlinks")
        LoadData(lstMSNBacklinks, "Backlinks")
        LoadData(lstGoogleRank, "Rank")
        LoadData(lstYahooRank, "Rank")
        LoadData(lstMSNRank, "Rank")

        LoadData(lstRankComparison, "Competitor")
        LoadData(lstCompetitorBacklinks, "Competitor")
        LoadData(lstKeywordOccurrenceComparison, "Competitor")

        LoadGlobalCompetitors()
        LoadLocalCompetitors()
        FillTyposCombo()

        txtKeywords.Text = BeautifyKeywords(m_Keywords)

        tbSiteManager.SelectedTab = tbpMyStatus
        ' The Enter handler is called with Nothing for both arguments, so it must not depend on
        ' sender or e.
        tbpMyStatus_Enter(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Keywords go into the project document, each list is written to its own file under
    ''' m_ProjectDir, and then the document is written. For a domain d, the document goes to
    ''' &lt;startup folder&gt;\SEOProjects\d\d.xml.
    ''' </summary>
    Public Sub SaveProject()
        Dim Domain As String
        m_ProjectXML.UpdateData("Project", "Keywords", m_Keywords, "", "")
        SaveData(lstKeywordPopularity, "Keyword")
        SaveData(lstGoogleKeywords, "Keyword")
        SaveData(lstOvertureKeywords, "Keyword")
        SaveData(lstCompetitorKeywords, "Keyword")

        SaveData(lstBacklinksSuggestions, "Backlinks")
        SaveData(lstGoogleBacklinks, "Backlinks")
        SaveData(lstYahooBacklinks, "Backlinks")
        SaveData(lstMSNBacklinks, "Backlinks")
        SaveData(lstGoogleRank, "Rank")
        SaveData(lstYahooRank, "Rank")
        SaveData(lstMSNRank, "Rank")

        SaveData(lstRankComparison, "Competitor")
        SaveData(lstCompetitorBacklinks, "Competitor")
        SaveData(lstKeywordOccurrenceComparison, "Competitor")

        Domain = (New SEOBase.Extractor).GetDomain(m_RootURL, True, True)
        m_ProjectXML.WriteDoc(Application.StartupPath & "\SEOProjects\" & Domain & "\" & Domain & ".xml")
        m_Saved = True
    End Sub

    ''' <summary>
    ''' Returns False only when the user cancels the save prompt. It returns True when no project is
    ''' open, and also after the project has been closed, whether it was saved or not.
    ''' </summary>
    Private Function CloseProject() As Boolean

        Dim Res As MsgBoxResult
        If pnlProjectDetails.Visible = False Then Return True
        If m_Saved = False Then
            Res = MsgBox("Do you want to Save Current Results?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
            If Res = DialogResult.Cancel Then Return False
        End If

        mnuTools.Visible = False
        mnuFileSave.Enabled = False
        mnuFileClose.Enabled = False

        pnlProjectDetails.Visible = False


        ' Res is set only when the prompt was shown, so the m_Saved check keeps an unprompted
        ' close from saving. The save has to run before ClearAll, because SaveData reads the lists
        ' that ClearAll empties.
        If (m_Saved = False) And Res = DialogResult.Yes Then SaveProject()
        ClearAll()
        Return True

    End Function

    ''' <summary>
    ''' Empties every list, tree, combo box, keyword box and page-analysis label, so a project
    ''' loaded next starts with no leftover results. LoadProject calls it after reading the new
    ''' document.
    ''' </summary>
    Private Sub ClearAll()
        lstBacklinksSuggestions.Items.Clear()
        lstCompetitorBacklinks.Items.Clear()
        lstCompetitorKeywords.Items.Clear()
        lstGlobalCompetitors.Items.Clear()
        lstGoogleBacklinks.Items.Clear()
        lstGoogleKeywords.Items.Clear()
        lstGoogleRank.Items.Clear()
        lstKeywordOccurrenceComparison.Nodes.Clear()
        lstKeywordPopularity.Items.Clear()
        lstLocalCompetitors.Items.Clear()
        lstMSNBacklinks.Items.Clear()
        lstMSNRank.Items.Clear()
        lstMyKeywordOccurrence.Items.Clear()
        lstOtherKeywordOccurrence.Items.Clear()
        lstOvertureKeywords.Items.Clear()
        lstRankComparison.Nodes.Clear()
        lstTypos.Items.Clear()
        lstYahooBacklinks.Items.Clear()
        lstYahooRank.Items.Clear()

        tvPages.Nodes.Clear()
        cboKeyword.Items.Clear()
        cboOccurrenceCompareWith.Items.Clear()
        txtKeywords.Text = ""


        lblALT.Text = ""
        lblFlash.Text = ""
        lblCodetoText.Text = ""
        lblFrames.Text = ""
        lblPageDescription.Text = ""
        lblPageTitle.Text = ""
        lblKeywordsOnPage.Text = ""
        lblNoOfWords.Text = ""
        lblHeadings.Text = ""

    End Sub

#End Region

    ''' <summary>
    ''' Cancels the close when the user cancels the save prompt. Otherwise m_Saved is set to True so
    ''' that HandleDestroyed does not ask a second time.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        e.Cancel = Not CloseProject()
        If e.Cancel = False Then
            m_Saved = True
            ' Application.Exit raises Closing on every open form again, this one included.
            RemoveHandler Me.Closing, AddressOf frmMain_Closing
            Application.Exit()
        End If

    End Sub

#Region " Check out "

    ''' <summary>
    ''' Checks the activation state. Only when the product is not registered does it fill in the
    ''' application details and the trial limit of 15 and hand control to the activation object's
    ''' own SetCheckPoint.
    ''' </summary>
    Private Sub SetCheckPoint()
        Dim Act As New ActivationCode.CodeGen("YOUR_ACTIVATION_SECRET")
        Act.CheckStatus()
        If Act.State <> ActivationCode.CodeGen.RegistrationState.Registered Then
            With Act
                .ActivationURL = "http://www.productstore.example/store/activate.php"
                .RegistrationURL = "http://www.productstore.example/store/register.php"
                .ApplicationName = "SpiderPuller"
                .ApplicationVersion = "1.00"
                .TrialLimit = 15
            End With
            Act.SetCheckPoint()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' A fallback for the window handle going away while results are unsaved. Closing, SaveProject
    ''' and the refused start all set m_Saved, and that makes this handler return at once. It offers
    ''' only Yes or No, with no Cancel.
    ''' </summary>
    Private Sub frmMain_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        If m_Saved Then Exit Sub
        If (MsgBox("Do you want to Save Current Results?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = DialogResult.Yes) Then SaveProject()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' A "Done" status marks the results as unsaved and closes the status dialog. Any other status
    ''' only updates the dialog's two labels.
    ''' </summary>
    Private Sub Status(ByVal Status As String, ByVal Details As String)
        If Status = "Done" Then
            m_Saved = False
            ' Close ends the modal dialog and enables the main window again (Hide leaves it disabled
            ' on Mono); a dialog shown with ShowDialog is not disposed by Close.
            If m_StatusForm.Visible Then m_StatusForm.Close()
            ' The progress is reset after closing so the dialog opens at 0% the next time an
            ' activity shows it.
            m_StatusForm.lblProgress.Text = 0 & "%"
            m_StatusForm.pbProgress.Value = 0
            Exit Sub
        End If
        m_StatusForm.lblStatus.Text = Status
        m_StatusForm.lblDetails.Text = Details
    End Sub

    ''' <summary>
    ''' Convert.ToInt32 rounds half to even, so 42.5 puts 42 on the bar while the label shows
    ''' "42.5%". A value outside the bar's Minimum to Maximum range makes the Value setter throw.
    ''' </summary>
    Private Sub Progress(ByVal Progress As Decimal)
        m_StatusForm.pbProgress.Value = Convert.ToInt32(Progress)
        m_StatusForm.lblProgress.Text = Progress & "%"
    End Sub

    ''' <summary>
    ''' m_CurrentActivity decides which filler type m_Filler is cast to before Cancel is called, so
    ''' the two must be set together; a mismatch makes DirectCast throw. With no matching activity,
    ''' the "Done" path closes the status dialog directly.
    ''' </summary>
    Public Sub StopActivity()
        Select Case m_CurrentActivity
            Case Activity.KeywordOcc
                Dim OtherWordOcc As New SPTools.OtherWordOccReport
                OtherWordOcc = DirectCast(m_Filler, SPTools.OtherWordOccReport)
                OtherWordOcc.Cancel()
            Case Activity.CompetitorKeywords
                Dim CompKeywords As SPTools.CompetitorKeywords
                CompKeywords = DirectCast(m_Filler, SPTools.CompetitorKeywords)
                CompKeywords.Cancel()
            Case Activity.GoogleKeywords
                Dim SandKeywords As SPTools.SandboxFiller
                SandKeywords = DirectCast(m_Filler, SPTools.SandboxFiller)
                SandKeywords.Cancel()
            Case Activity.KeywordPopularity
                Dim KeywordPop As SPTools.PopCompFiller
                KeywordPop = DirectCast(m_Filler, SPTools.PopCompFiller)
                KeywordPop.Cancel()
            Case Activity.OvertureKeywords
                Dim OvertureWords As SPTools.OvertureFiller
                OvertureWords = DirectCast(m_Filler, SPTools.OvertureFiller)
                OvertureWords.Cancel()
            Case Activity.SuggestBacklinks
                Dim Backlinks As SPTools.BacklinksSuggestionsFiller
                Backlinks = DirectCast(m_Filler, SPTools.BacklinksSuggestionsFiller)
                Backlinks.Cancel()
            Case Activity.YahooBacklinks
                Dim YahooBL As SPTools.YahooBackLinkFiller
                YahooBL = DirectCast(m_Filler, SPTools.YahooBackLinkFiller)
                YahooBL.Cancel()
            Case Activity.MSNBacklinks
                Dim MSNBL As SPTools.MSNBackLinkFiller
                MSNBL = DirectCast(m_Filler, SPTools.MSNBackLinkFiller)
                MSNBL.Cancel()
            Case Activity.GoogleBacklinks
                Dim GoogleBL As SPTools.GoogleBackLinkFiller
                GoogleBL = DirectCast(m_Filler, SPTools.GoogleBackLinkFiller)
                GoogleBL.Cancel()
            Case Activity.GoogleRank
                Dim GoogleR As SPTools.GoogleRankFiller
                GoogleR = DirectCast(m_Filler, SPTools.GoogleRankFiller)
                GoogleR.Cancel()
            Case Activity.MSNRank
                Dim MSNR As SPTools.MSNRankFiller
                MSNR = DirectCast(m_Filler, SPTools.MSNRankFiller)
                MSNR.Cancel()
            Case Activity.YahooRank
                Dim YahooR As SPTools.YahooRankFiller
                YahooR = DirectCast(m_Filler, SPTools.YahooRankFiller)
                YahooR.Cancel()
            Case Activity.CompetitorOccurrence
                Dim OccR As SPTools.CompetitorsOccurrenceFiller
                OccR = DirectCast(m_Filler, SPTools.CompetitorsOccurrenceFiller)
                OccR.Cancel()
            Case Activity.CompetitorRank
                Dim CompR As SPTools.CompetitorsRankFiller
                CompR = DirectCast(m_Filler, SPTools.CompetitorsRankFiller)
                CompR.Cancel()
            Case Activity.CompetitorBacklinks
                Dim BackR As SPTools.CompetitorsBacklinksFiller
                BackR = DirectCast(m_Filler, SPTools.CompetitorsBacklinksFiller)
                BackR.Cancel()
            Case Else
                Status("Done", "")
        End Select
    End Sub

    ''' <summary>
    ''' Lays out the lists of the tab page that comes to show again: Mono leaves the column header
    ''' row of a list undrawn when the list was cleared or filled while its page was hidden.
    ''' </summary>
    Private Sub TabShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSiteManager.SelectedIndexChanged, tbKeywordManager.SelectedIndexChanged, tbRankManager.SelectedIndexChanged, tbBacklinksManager.SelectedIndexChanged, tbCompetitorsManager.SelectedIndexChanged
        ' Only controls placed directly on the selected page are relaid out. An empty BeginUpdate
        ' and EndUpdate pair is enough to make each list redraw.
        For Each List As Control In CType(sender, TabControl).SelectedTab.Controls
            If TypeOf List Is ListView Then
                CType(List, ListView).BeginUpdate()
                CType(List, ListView).EndUpdate()
            End If
        Next
    End Sub

#Region "Time Saving methods"

    ''' <summary>
    ''' The file name is the control name with "lst" removed. For example, lstGoogleRank with "Rank"
    ''' gives &lt;m_ProjectDir&gt;\RankManager\GoogleRank.xml. Dir returns an empty string when that
    ''' folder is missing, and the folder is then created first.
    ''' </summary>
    Private Sub SaveData(ByRef lstSource As ListView, ByVal DataType As String)
        Dim CI As New XMLHandler
        If Dir(m_ProjectDir & "\" & DataType & "Manager", FileAttribute.Directory) = "" Then MkDir(m_ProjectDir & "\" & DataType & "Manager")
        Dim xmlInfo As String = m_ProjectDir & "\" & DataType & "Manager\" & lstSource.Name.Replace("lst", "") & ".xml"
        CI.ListViewToXML(lstSource, xmlInfo)
    End Sub

    ''' <summary>
    ''' The same file naming as the ListView overload, used for the tree lists. Overload resolution
    ''' uses the declared type of the control passed in.
    ''' </summary>
    Private Sub SaveData(ByRef lstSource As TreeListView.TreeListView, ByVal DataType As String)
        Dim CI As New XMLHandler
        If Dir(m_ProjectDir & "\" & DataType & "Manager", FileAttribute.Directory) = "" Then MkDir(m_ProjectDir & "\" & DataType & "Manager")
        Dim xmlInfo As String = m_ProjectDir & "\" & DataType & "Manager\" & lstSource.Name.Replace("lst", "") & ".xml"
        CI.TreeListViewToXML(lstSource, xmlInfo)
    End Sub

    ''' <summary>
    ''' Reads the file SaveData would have written for this list and type. When the file does not
    ''' exist, the list is left as it is.
    ''' </summary>
    Private Sub LoadData(ByRef lstTarget As ListView, ByVal DataType As String)
        Dim CI As New XMLHandler
        Dim FileName As String = lstTarget.Name.Replace("lst", "")
        If Dir(m_ProjectDir & "\" & DataType & "Manager\" & FileName & ".xml", FileAttribute.Normal) <> "" Then
            CI.XMLtoListView(m_ProjectDir & "\" & DataType & "Manager\" & FileName & ".xml", lstTarget, False)
        End If
    End Sub

    Private Sub LoadData(ByRef lstTarget As TreeListView.TreeListView, ByVal DataType As String)
        Dim CI As New XMLHandler
        Dim FileName As String = lstTarget.Name.Replace("lst", "")
        If Dir(m_ProjectDir & "\" & DataType & "Manager\" & FileName & ".xml", FileAttribute.Normal) <> "" Then
            CI.XMLtoTreeListView(m_ProjectDir & "\" & DataType & "Manager\" & FileName & ".xml", lstTarget, False)
        End If
    End Sub

    ''' <summary>
    ''' Lets through digits and Backspace (character code 8). Every other key is swallowed by
    ''' setting Handled, so the limit and depth boxes can only be typed into as numbers.
    ''' </summary>
    Private Sub CheckNumeric(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompetitorsRankDepth.KeyPress, txtGooglePageDepth.KeyPress, txtYahooPageDepth.KeyPress, txtMSNPageDepth.KeyPress, txtLimitGoogle.KeyPress, txtLimitYahooBacklinks.KeyPress, txtLimitOverture.KeyPress, txtLimitMSNBacklinks.KeyPress, txtLimitGoogleBacklinks.KeyPress, txtLimitCompetitors.KeyPress, txtLimitBacklinksSuggestions.KeyPress, txtTyposLimit.KeyPress
        If Not IsNumeric(e.KeyChar) Then
            If Asc(e.KeyChar) <> 8 Then
                e.Handled = True
            End If
        End If
    End Sub

#End Region


End Class
