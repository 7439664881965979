' Runs a five-step wizard that builds a project for a site, and also offers a tab that reopens a
' project already saved. m_CurrentState, from 0 to 4, picks the step, and Showpanel moves it on
' Next and Back. At steps 1 to 3 the wizard either reshows the cached panel, when that step's m_
' flag says the result is still current, or starts a fetch. The fetch's callback (DataArrived,
' KeywordStatus or GoogleResults) fills a list and then shows the panel through ShowPane.
' SaveProject writes the chosen links, keywords and competitors to
' SEOProjects\<domain>\<domain>.xml and hands that path to m_Target.LoadProject. In refine mode
' the wizard starts at step 3, and the search results are prechecked from that saved file.
Imports System.IO
Imports SpiderPuller.SEOBase
Imports SpiderPuller.SPTools
Public Class frmNew
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Wizard step: 0 site details, 1 outgoing links, 2 keyword occurrence, 3 search competitors, 4
    ''' local competitors; at step 4 the Next button reads Finish, so it never goes past 4.
    ''' </summary>
    Private m_CurrentState As Integer
    ''' <summary>
    ''' Each flag is set when its step's result is current; text and check changes clear them, so
    ''' the next visit reruns the fetch instead of reshowing the old panel.
    ''' </summary>
    Private m_Fetched As Boolean = False
    Private m_Analysed As Boolean = False
    Private m_GlobalComputed As Boolean = False
    Private m_LocalComputed As Boolean = False
    ''' <summary>
    ''' Receives the saved or chosen project path through LoadProject, so it must be set before
    ''' Finish or Open is used.
    ''' </summary>
    Public m_Target As frmMain
    ''' <summary>
    ''' Read in frmNew_Load, so it must be set before the form is shown; RefineProject starts the
    ''' wizard at step 3.
    ''' </summary>
    Public m_State As ProjectState = ProjectState.NewProject
    ''' <summary>
    ''' Search keywords built by FetchCompetitors from the typed text plus checked analysis words;
    ''' they also fill the step 4 keyword list and the saved Keywords element.
    ''' </summary>
    Private m_Keywords() As String

    ''' <summary>
    ''' Values start at 1, so RefineProject is 2.
    ''' </summary>
    Public Enum ProjectState
        NewProject = 1
        RefineProject
    End Enum

    ''' <summary>
    ''' Lists each subfolder of SEOProjects by its last path segment, which is the domain folder
    ''' name SaveProject creates; a missing SEOProjects folder leaves the list empty.
    ''' </summary>
    Private Sub LoadProjects()
        Dim ProjectList() As String
        If Dir(Application.StartupPath & "\SEOProjects", FileAttribute.Directory) = "" Then
            Exit Sub
        End If
        ProjectList = Directory.GetDirectories(Application.StartupPath & "\SEOProjects")
        For Each Project As String In ProjectList
            ' For example, a folder path ending in \SEOProjects\site.org lists as site.org.
            Dim sIndex As Integer = Project.LastIndexOf(Path.DirectorySeparatorChar)
            Project = Project.Substring(sIndex + 1, Project.Length - sIndex - 1)
            lstProjects.Items.Add(Project, 0)
        Next
    End Sub
    ''' <summary>
    ''' Builds the project XML from the wizard's controls, writes it into the project's domain
    ''' folder, hands the path to m_Target and closes the form.
    ''' </summary>
    Private Sub SaveProject()
        Dim xDoc As New XMLHandler
        With xDoc
            .CreateDoc("Project")
            ' This edits the text box itself, so txtURL_TextChanged also runs and clears the step
            ' flags.
            If txtURL.Text.EndsWith("/") = True Then
                txtURL.Text = txtURL.Text.Substring(0, txtURL.Text.Length - 1)
            End If

            .AddAttribute("Project", "url", txtURL.Text, "", "")

            .AddChild("Project", "Pages", "", "", "")
            ' Only checked links are saved, and by their URL column (subitem 1), not their
            ' caption.
            For Pos As Integer = 0 To lstLinks.Items.Count - 1
                If lstLinks.Items(Pos).Checked = True Then
                    .AddChild("Pages", "Page", "", "", "")
                    .AddAttribute("Page", "url", lstLinks.Items(Pos).SubItems(1).Text, "", "")
                End If
            Next
            .AddChild("Project", "Keywords", Join(m_Keywords, ","), "", "")

            .AddChild("Project", "LocalCompetitors", "", "", "")
            Dim Competitor As System.Windows.Forms.TreeNode
            ' Root nodes tagged Keyword hold competitor addresses as children; the distinct
            ' addresses are collected first so each competitor is written once.
            If tvLocalCompetitors.Nodes.Count > 0 Then
                Dim Competitors As New ArrayList
                Dim Found As Boolean
                For Each Competitor In tvLocalCompetitors.Nodes
                    If (Competitor.Tag = "Keyword") Then
                        For Each KeywordNode As System.Windows.Forms.TreeNode In Competitor.Nodes
                            Found = False
                            For Each site As String In Competitors
                                If (site = KeywordNode.Text) Then
                                    Found = True
                                    Exit For
                                End If
                            Next
                            If (Found = False) Then
                                Competitors.Add(KeywordNode.Text)
                            End If
                        Next
                    End If
                Next
                Dim XURL As String
                Dim xKeywords As String
                For Each XURL In Competitors
                    .AddChild("LocalCompetitors", "Competitor", "", "", "")
                    .AddAttribute("Competitor", "url", XURL, "", "")
                    ' Gather the name of every keyword node that lists this address, e.g. an
                    ' address under shoes and boots gets keywords shoes,boots.
                    For Each Competitor In tvLocalCompetitors.Nodes
                        If (Competitor.Tag = "Keyword") Then
                            For Each KeywordNode As System.Windows.Forms.TreeNode In Competitor.Nodes
                                If (KeywordNode.Text = XURL) Then
                                    xKeywords += Competitor.Text & ","
                                End If
                            Next
                        End If
                    Next
                    ' The address was collected from at least one keyword node, so the string
                    ' holds at least one name and a trailing comma to cut.
                    xKeywords = xKeywords.Substring(0, xKeywords.Length - 1)
                    .AddAttribute("Competitor", "keywords", xKeywords, "", "")
                    ' Reset for the next address, since xKeywords is declared outside the loop.
                    xKeywords = ""
                Next
            End If

            .AddChild("Project", "GlobalCompetitors", "", "", "")

            Dim oItem As System.Windows.Forms.ListViewItem
            ' Checked search results keep the comma list of keywords they were found under.
            For Each oItem In lstGlobalCompetitors.Items
                If (oItem.Checked = True) Then
                    .AddChild("GlobalCompetitors", "Competitor", "", "", "")
                    .AddAttribute("Competitor", "url", oItem.Text, "", "")
                    .AddAttribute("Competitor", "keywords", oItem.SubItems(1).Text, "", "")
                End If
            Next

            Dim oEx As New SEOBase.Extractor
            ' The folder and file are named from GetDomain of the URL; Showpanel and
            ' SelectExisting derive the same name the same way, so the three must stay in step.
            Dim ProjectDir As String = oEx.GetDomain(txtURL.Text, True, True)

            If Dir(Application.StartupPath & "\SEOProjects\" & ProjectDir, FileAttribute.Directory) = "" Then
                MkDir(Application.StartupPath & "\SEOProjects\" & ProjectDir)
            End If

            .WriteDoc(Application.StartupPath & "\SEOProjects\" & ProjectDir & "\" & ProjectDir & ".xml")

            m_Target.LoadProject(Application.StartupPath & "\SEOProjects\" & ProjectDir & "\" & ProjectDir & ".xml")

            Me.Close()

        End With

    End Sub
    ''' <summary>
    ''' The form has a fixed size. In refine mode it opens on the competitor panel at step 3, hides
    ''' the Open Existing tab, keeps the panel disabled until the search finishes and starts the
    ''' search at once.
    ''' </summary>
    Private Sub frmNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 648
        Me.Height = 528
        lblStatus1.ForeColor = Color.Yellow
        If m_State = ProjectState.NewProject Then
            pnlSiteDetails.BringToFront()
        Else
            pnlCompetitors.BringToFront()
            pnlCompetitors.Enabled = False
            m_CurrentState = 3
            cmdBack.Enabled = False
            tbStartPage.TabPages.Remove(Me.tbpOpenExisting)
            tbpNewProject.Text = "Refine Competitors"
            FetchCompetitors()
        End If
        LoadProjects()
    End Sub

    ''' <summary>
    ''' Puts focus on the first control of whichever tab is showing.
    ''' </summary>
    Private Sub frmNew_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If tbStartPage.SelectedTab Is tbpNewProject Then
            txtURL.Focus()
        Else
            lstProjects.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Handles both Next and Back, telling them apart by the clicked button's caption, so the
    ''' captions Next &gt;&gt; and Finish are part of the logic. Both buttons first require a URL
    ''' and keywords.
    ''' </summary>
    Private Sub Showpanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click, cmdBack.Click
        If txtURL.Text = "" Or txtKeywords.Text = "" Then
            MsgBox("Please Enter URL & Keywords", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Every part of the pattern is optional except the escaped period, so any text containing
        ' a period matches, e.g. site.org passes and localhost is refused.
        Dim URLCheck As New System.Text.RegularExpressions.Regex("(www.)?[\w]?\.[\w]?")
        If URLCheck.Match(txtURL.Text).Success = False Then
            MsgBox("URL is not in Proper Format", MsgBoxStyle.Information)
            txtURL.Focus()
            Exit Sub
        End If
        Dim cControl As System.Windows.Forms.Button = sender
        ' Next moves one step on; reaching step 4 turns the button into Finish, and the following
        ' click saves.
        If cControl.Text = "Next >>" Then
            m_CurrentState += 1
            If m_CurrentState < 4 Then
                cmdBack.Enabled = True
            Else
                cmdNext.Text = "Finish"
            End If
        Else
            If cControl.Text = "Finish" Then
                SaveProject()
            Else
                ' Back restores the Next caption and steps down: a new project can go back to step
                ' 0, a refined one no lower than step 3. Both Ifs run, so the second's Else also
                ' turns Back off; the panel shown afterwards through ShowPane turns it on again.
                cmdNext.Text = "Next >>"
                If (m_State = ProjectState.NewProject And m_CurrentState > 0) Then
                    m_CurrentState -= 1
                    cmdNext.Enabled = True
                Else
                    cmdBack.Enabled = False
                End If
                If (m_State = ProjectState.RefineProject And m_CurrentState > 3) Then
                    m_CurrentState -= 1
                    cmdNext.Enabled = True
                Else
                    cmdBack.Enabled = False
                End If
            End If

        End If
        ' Each step reshows its panel if its flag says the result is current; otherwise it starts
        ' the fetch, whose callback shows the panel later.
        Select Case m_CurrentState
            Case 0
                pnlSiteDetails.BringToFront()
                ChangeForeColor(lblStatus1)
            Case 1
                Dim oEx As New SEOBase.Extractor
                Dim ProjectDir As String = oEx.GetDomain(txtURL.Text, True, True)
                ' An existing folder for the domain means a project already exists; the step is
                ' undone, so the wizard stays on site details.
                If Dir(Application.StartupPath & "\SEOProjects\" & ProjectDir, FileAttribute.Directory) <> "" Then
                    MsgBox("You already have a Project for " & txtURL.Text, MsgBoxStyle.Information)
                    m_CurrentState -= 1
                    Exit Sub
                End If
                If m_Fetched = False Then
                    FetchLinks()
                Else
                    ShowPane(pnlOutgoingLinks)
                    ChangeForeColor(lblStatus2)
                End If
            Case 2
                If m_Analysed = False Then
                    FetchWords()
                Else
                    ShowPane(pnlKeywordOccurrence)
                    ChangeForeColor(lblStatus3)
                End If
            Case 3
                If m_GlobalComputed = False Then
                    FetchCompetitors()
                Else
                    ShowPane(pnlCompetitors)
                    ChangeForeColor(lblStatus4)
                End If
            ' Step 4's choices are All Keywords at index 0 followed by m_Keywords in order, which
            ' cmdAdd_Click relies on.
            Case 4
                If Me.m_LocalComputed = False Then
                    cboCompetitorKeyword.Items.Clear()
                    cboCompetitorKeyword.Items.Add("All Keywords")
                    For Pos As Integer = 0 To m_Keywords.Length - 1
                        cboCompetitorKeyword.Items.Add(m_Keywords(Pos))
                    Next
                    cboCompetitorKeyword.Refresh()
                End If
                ShowPane(pnlLocalCompetitors)
                ChangeForeColor(lblStatus5)
        End Select
    End Sub
    ''' <summary>
    ''' Brings the finished step's panel forward and undoes DisableButtons; Back stays off at step 3
    ''' in refine mode because that mode starts there.
    ''' </summary>
    Private Sub ShowPane(ByRef Target As System.Windows.Forms.Panel)
        If (m_State = ProjectState.RefineProject And m_CurrentState = 3) Then
            cmdBack.Enabled = False
        Else
            cmdBack.Enabled = True
        End If

        rbAddAllCompetitors.Enabled = True
        rbDoNotIncludeCompetitors.Enabled = True
        rbDoNotIncludeKeywords.Enabled = True
        rbDoNotIncludeLinks.Enabled = True
        rbIncludeAllKeyword.Enabled = True
        rbIncludeAllLinks.Enabled = True
        rbIncludeSelectedKeywords.Enabled = True
        rbIncludeSelectedLinks.Enabled = True
        ' Back to Cancel, so the button closes the wizard again instead of stopping a fetch.
        cmdCancel.Text = "Cancel"

        cmdNext.Enabled = True
        Target.BringToFront()
        pnlStatus.Visible = False
    End Sub
    ''' <summary>
    ''' Highlights the current step's label in the side list.
    ''' </summary>
    Private Sub ChangeForeColor(ByRef Target As System.Windows.Forms.Label)
        lblStatus1.ForeColor = Color.White
        lblStatus2.ForeColor = Color.White
        lblStatus3.ForeColor = Color.White
        lblStatus4.ForeColor = Color.White
        lblStatus5.ForeColor = Color.White
        Target.ForeColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' Locks navigation while a fetch runs. During the link download at step 1 the button keeps its
    ''' Cancel caption and so offers to close the wizard; at other steps it becomes Stop, which
    ''' cmdCancel_Click handles.
    ''' </summary>
    Private Sub DisableButtons()
        cmdBack.Enabled = False
        cmdNext.Enabled = False
        If m_CurrentState <> 1 Then
            cmdCancel.Text = "Stop"
        End If
        rbAddAllCompetitors.Enabled = False
        rbDoNotIncludeCompetitors.Enabled = False
        rbDoNotIncludeKeywords.Enabled = False
        rbDoNotIncludeLinks.Enabled = False
        rbIncludeAllKeyword.Enabled = False
        rbIncludeAllLinks.Enabled = False
        rbIncludeSelectedKeywords.Enabled = False
        rbIncludeSelectedLinks.Enabled = False
    End Sub

    ''' <summary>
    ''' With the Stop caption at step 2, the Tag holds the running OtherWordOccReport from
    ''' FetchWords and is cancelled directly. At other steps the Tag is set to Cancel, which
    ''' FillCompetitors reads before its next query. If the Tag holds no report, the cast fails and
    ''' the Catch ends the handler quietly.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            If cmdCancel.Text = "Cancel" Then
                If MsgBox("Close Wizard?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Me.Close()
                    Exit Sub
                End If
            Else
                If m_CurrentState = 2 Then
                    Dim Keywords As OtherWordOccReport = cmdCancel.Tag
                    Keywords.Cancel()
                    cmdCancel.Tag = ""
                Else
                    cmdCancel.Tag = "Cancel"
                End If
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

#Region " Fetch Links "

    ''' <summary>
    ''' Starts the page download; WebFetcher reports back through DataArrived on success or
    ''' ErrorMessage on failure, and each of these ends the busy state through ShowPane.
    ''' </summary>
    Private Sub FetchLinks()
        DisableButtons()
        Dim oFetcher As New WebFetcher
        oFetcher.URL = txtURL.Text.Trim
        pnlStatus.Visible = True
        ShowStatus("Downloading Page")
        AddHandler oFetcher.DataArrival, AddressOf DataArrived
        AddHandler oFetcher.ErrorMessage, AddressOf ErrorMessage
        oFetcher.Fetch()
    End Sub
    ''' <summary>
    ''' Typed keywords feed the word analysis, which leaves them out, and the search step, so both
    ''' results are marked stale.
    ''' </summary>
    Private Sub txtKeywords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeywords.TextChanged
        m_GlobalComputed = False
        m_Analysed = False
    End Sub
    ''' <summary>
    ''' A failed fetch undoes the step that started it and reshows the earlier step's panel, e.g. a
    ''' download failing at step 1 returns to step 0 and the site details panel.
    ''' </summary>
    Private Sub ErrorMessage(ByVal Message As String)
        MsgBox(Message, MsgBoxStyle.Critical)
        m_CurrentState -= 1
        Select Case m_CurrentState
            Case 0
                ShowPane(pnlSiteDetails)
            Case 1
                ShowPane(pnlOutgoingLinks)
            Case 2
                ShowPane(pnlKeywordOccurrence)
            Case 3
                ShowPane(pnlCompetitors)
            Case 4
                ShowPane(pnlLocalCompetitors)
        End Select
    End Sub
    ''' <summary>
    ''' Turns the downloaded page into the list of its links, cutting those on the same domain down
    ''' to paths.
    ''' </summary>
    Private Sub DataArrived(ByVal Data As String)
        'Fetch outgoing Links
        Dim oEx As New SEOBase.Extractor
        lstLinks.Items.Clear()
        Dim Links As ArrayList = oEx.GetLinks(Data)

        Dim Pos As Integer
        For Each Link As SEOBase.Link In Links
            Dim Accept As Boolean = True
            ' In-page anchors, script links and mail links are marked rejected but still
            ' normalised; only Accept decides whether they are listed.
            If Link.LinkURL.StartsWith("#") Then
                Accept = False
            End If
            If (Link.LinkURL.IndexOf("javascript:") >= 0) Then
                Accept = False
            End If
            If (Link.LinkURL.IndexOf("mailto:") >= 0) Then
                Accept = False
            End If
            ' Decode the few HTML entities that show up in link captions.
            Link.LinkText = Link.LinkText.Replace("&gt;", ">")
            Link.LinkText = Link.LinkText.Replace("&lt;", "<")
            Link.LinkText = Link.LinkText.Replace("&quot;", Chr(34))
            ' Quotes left around the href value are stripped from both ends.
            If (Link.LinkURL.StartsWith("'")) Then
                Link.LinkURL = Link.LinkURL.Substring(1).Trim
            End If

            If (Link.LinkURL.EndsWith("'")) Then
                Link.LinkURL = Link.LinkURL.Substring(0, Link.LinkURL.Length - 1).Trim
            End If
            ' A parent-relative link loses its two dots, and GetRootPath, applied twice to the
            ' entered URL, is put in front.
            If (Link.LinkURL.StartsWith("..")) Then
                Link.LinkURL = Link.LinkURL.Substring(2)
                Link.LinkURL = oEx.GetRootPath(oEx.GetRootPath(txtURL.Text, False), False).Trim + Link.LinkURL.Trim
            End If
            ' A remaining leading dot, as in ./page, is dropped, leaving /page.
            If Link.LinkURL.StartsWith(".") Then
                Link.LinkURL = Link.LinkURL.Substring(1).Trim
            End If

            Pos = Link.LinkURL.IndexOf(oEx.GetDomain(txtURL.Text, False, True))
            If Pos >= 0 Then
                Pos += oEx.GetDomain(txtURL.Text, False, True).Length
                Link.LinkURL = Link.LinkURL.Substring(Pos).Trim
            End If

            ' Relative names get a leading slash, e.g. about.htm becomes /about.htm, so both
            ' spellings of a page compare equal in the duplicate check.
            If (Link.LinkURL.StartsWith("/") = False And Link.LinkURL.StartsWith("http") = False) Then
                Link.LinkURL = "/" + Link.LinkURL
            End If

            ' A URL already in the list's URL column is skipped.
            For Loc As Integer = 0 To lstLinks.Items.Count - 1
                If lstLinks.Items(Loc).SubItems(1).Text = Link.LinkURL Then
                    Accept = False
                    Exit For
                End If
            Next

            ' The bare root is the page itself, not a link to another page.
            If Link.LinkURL = "" Or Link.LinkURL = "/" Then
                Accept = False
            End If

            If Accept = True Then
                ShowStatus("Fetching Link " & Link.LinkURL)
                lstLinks.Items.Add(Link.LinkText).SubItems.Add(Link.LinkURL)
            End If
        Next
        m_Fetched = True
        ShowPane(pnlOutgoingLinks)
        ChangeForeColor(lblStatus2)
    End Sub
    Private Sub ShowStatus(ByVal Status As String)
        lblStatusDetails.Text = Status
    End Sub
    ''' <summary>
    ''' The All and None options set every check box and lock the list so the choice holds; the
    ''' Selected option unlocks it for picking by hand.
    ''' </summary>
    Private Sub rbIncludeAllLinks_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbIncludeAllLinks.Click
        For Pos As Integer = 0 To lstLinks.Items.Count - 1
            lstLinks.Items(Pos).Checked = True
        Next
        lstLinks.Enabled = False
    End Sub
    Private Sub rbIncludeSelectedLinks_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbIncludeSelectedLinks.Click
        lstLinks.Enabled = True
    End Sub
    Private Sub rbDoNotIncludeLinks_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDoNotIncludeLinks.Click
        For Pos As Integer = 0 To lstLinks.Items.Count - 1
            lstLinks.Items(Pos).Checked = False
        Next
        lstLinks.Enabled = False
    End Sub
    ''' <summary>
    ''' A new URL invalidates the downloaded links, the word analysis and the search results.
    ''' </summary>
    Private Sub txtURL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtURL.TextChanged
        m_Fetched = False
        m_GlobalComputed = False
        m_Analysed = False
    End Sub

#End Region

#Region "Other Keyword Analysis"

    ''' <summary>
    ''' Keeps the report in cmdCancel.Tag so Stop can cancel it. The report fills lstKeywords itself
    ''' from the page at the URL, given the typed keywords, and reports progress and completion
    ''' through KeywordStatus.
    ''' </summary>
    Private Sub FetchWords()
        DisableButtons()
        Dim oKeywords As New OtherWordOccReport
        Me.cmdCancel.Tag = oKeywords
        AddHandler oKeywords.Status, AddressOf KeywordStatus
        pnlStatus.Visible = True
        oKeywords.FindOccurrence(txtURL.Text, Me.lstKeywords, False, txtKeywords.Text)
    End Sub
    ''' <summary>
    ''' A Done status finishes step 2 and clears the Tag, so a later Stop does not reach a finished
    ''' report; any other status only shows its details.
    ''' </summary>
    Private Sub KeywordStatus(ByVal Status As String, ByVal Details As String)
        If Status = "Done" Then
            Me.pnlStatus.Visible = False
            m_Analysed = True
            ShowPane(pnlKeywordOccurrence)
            ChangeForeColor(lblStatus3)
            cmdCancel.Tag = ""
        Else
            Me.lblStatusDetails.Text = Details
        End If
    End Sub

#End Region

#Region " Keyword Occurrence "
    ''' <summary>
    ''' Same all, selected and none behaviour as the link options, applied to the analysed words.
    ''' </summary>
    Private Sub rbIncludeAllKeyword_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbIncludeAllKeyword.Click
        For Pos As Integer = 0 To lstKeywords.Items.Count - 1
            lstKeywords.Items(Pos).Checked = True
        Next
        lstKeywords.Enabled = False
    End Sub

    Private Sub rbIncludeSelectedKeywords_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbIncludeSelectedKeywords.Click
        lstKeywords.Enabled = True
    End Sub

    Private Sub rbDoNotIncludeKeywords_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDoNotIncludeKeywords.Click
        For Pos As Integer = 0 To lstKeywords.Items.Count - 1
            lstKeywords.Items(Pos).Checked = False
        Next
        lstKeywords.Enabled = False
    End Sub

    ''' <summary>
    ''' Checked words join the search keywords, so changing one means the search must run again.
    ''' </summary>
    Private Sub lstKeywords_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstKeywords.ItemCheck
        m_GlobalComputed = False
    End Sub
#End Region

#Region " Computing Competitors "

    ''' <summary>
    ''' For example, typed text shoes,boots and a checked word leather give shoes,boots,leather, and
    ''' after the trailing comma is cut, three keywords. The typed text is split on its commas, so
    ''' each typed phrase is searched separately. Old results are cleared before FillCompetitors
    ''' starts the first query.
    ''' </summary>
    Private Sub FetchCompetitors()
        DisableButtons()
        Dim oItem As System.Windows.Forms.ListViewItem
        Dim Keywords As String = txtKeywords.Text & ","
        For Each oItem In lstKeywords.Items
            If oItem.Checked Then
                Keywords += oItem.Text & ","
            End If
        Next
        Keywords = Keywords.Substring(0, Keywords.Length - 1)
        m_Keywords = Split(Keywords, ",")
        lstGlobalCompetitors.Items.Clear()
        FillCompetitors()
    End Sub

    Private Sub FillCompetitors()
        ' Static keeps the position between calls for this form instance, and goes back to -1 when
        ' the keywords are done, so each FetchCompetitors queries them all. Each GoogleResults
        ' callback calls back in here, so exactly one keyword is queried per round trip.
        Static nPos As Integer = -1
        ' A Stop request jumps nPos to the end, so the Else branch below finishes with the results
        ' gathered so far.
        If cmdCancel.Tag = "Cancel" Then
            cmdCancel.Tag = ""
            nPos = m_Keywords.Length()
        End If

        ' With three keywords, calls move nPos from -1 to 0, 1 and 2, each starting one search;
        ' the fourth call finds 2 not below 2, resets to -1 and shows the panel.
        If nPos < m_Keywords.Length() - 1 Then
            nPos += 1
            ' A new GoogleFetch with its own handlers for each keyword; its Results event leads
            ' back here through GoogleResults.
            Dim Google As New SEOBase.GoogleFetch
            AddHandler Google.Results, AddressOf GoogleResults
            AddHandler Google.Status, AddressOf GoogleStatus
            Google.GetResults(m_Keywords(nPos), "")
            pnlStatus.Visible = True
        Else
            nPos = -1
            pnlCompetitors.Enabled = True
            pnlStatus.Visible = False
            m_GlobalComputed = True
            ShowPane(pnlCompetitors)
            ChangeForeColor(lblStatus4)
            ' Refine mode rechecks the competitors saved in the project file.
            If m_State = ProjectState.RefineProject Then
                SelectExisting()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Reads the saved project for the entered URL's domain and checks every search result whose
    ''' address exactly matches a saved global competitor; saved competitors missing from the new
    ''' results are not added back.
    ''' </summary>
    Private Sub SelectExisting()
        Dim CompetitorURLs As ArrayList
        Dim ProjectXML As XMLHandler = New XMLHandler
        Dim oExtract As New SEOBase.Extractor
        Dim ProjectDir As String = oExtract.GetDomain(txtURL.Text, True, True)

        With ProjectXML
            .LoadDoc(Application.StartupPath & "\SEOProjects\" & ProjectDir & "\" & ProjectDir & ".xml")
            CompetitorURLs = .GetAttributes("/Project/GlobalCompetitors/Competitor", "url", "", "")
            Dim CompetitorURL As String
            For Each CompetitorURL In CompetitorURLs
                For Each Competitor As Windows.Forms.ListViewItem In Me.lstGlobalCompetitors.Items
                    If Competitor.Text = CompetitorURL Then
                        Competitor.Checked = True
                    End If
                Next
            Next
        End With
    End Sub

    ''' <summary>
    ''' Merges one keyword's results into lstGlobalCompetitors. Addresses containing the project's
    ''' own domain are skipped; a known address gets the keyword added to its comma list once, and a
    ''' new address becomes a row. For example, a.com found for shoes and then boots ends with
    ''' keywords shoes,boots.
    ''' </summary>
    Private Sub GoogleResults(ByVal Keyword As String, ByVal Count As Long, ByVal LinkList As ArrayList)
        Dim oEx As New SEOBase.Extractor
        Dim Found As Boolean = False
        Dim Domain As String = oEx.GetDomain(txtURL.Text, True, True)
        For Each oLink As SEOBase.Link In LinkList
            If (oLink.LinkURL.IndexOf(Domain) < 0) Then
                For Loc As Integer = 0 To lstGlobalCompetitors.Items.Count - 1
                    Found = False
                    If lstGlobalCompetitors.Items(Loc).Text = oLink.LinkURL Then
                        If Array.IndexOf(Split(lstGlobalCompetitors.Items(Loc).SubItems(1).Text, ","), Keyword) < 0 Then
                            lstGlobalCompetitors.Items(Loc).SubItems(1).Text += "," & Keyword
                        End If
                        Found = True
                        Exit For
                    End If
                Next
                If Found = False Then
                    lstGlobalCompetitors.Items.Add(oLink.LinkURL).SubItems.Add(Keyword)
                End If
            End If
        Next

        ' Chains to the next keyword, so the searches run one after another.
        FillCompetitors()

    End Sub

    Private Sub GoogleStatus(ByVal Status As String)
        lblStatusDetails.Text = Status
    End Sub

    ''' <summary>
    ''' Unchecks every result and locks the list; the All option checks them all, and the Selected
    ''' option unlocks the list.
    ''' </summary>
    Private Sub rbDoNotIncludeCompetitors_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDoNotIncludeCompetitors.CheckedChanged
        Dim oListItem As Windows.Forms.ListViewItem
        For Each oListItem In lstGlobalCompetitors.Items
            oListItem.Checked = False
        Next
        lstGlobalCompetitors.Enabled = False
    End Sub

    Private Sub rbAddAllCompetitors_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAddAllCompetitors.Click
        Dim oListItem As Windows.Forms.ListViewItem
        For Each oListItem In lstGlobalCompetitors.Items
            oListItem.Checked = True
        Next
        lstGlobalCompetitors.Enabled = False
    End Sub
    Private Sub rbAddSelectedCompetitors_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAddSelectedCompetitors.CheckedChanged
        lstGlobalCompetitors.Enabled = True
    End Sub
#End Region

#Region " Local Competitors "

    ''' <summary>
    ''' Adds a competitor address under a keyword node in tvLocalCompetitors; SaveProject and
    ''' cmdRemove_Click read back the root nodes tagged Keyword.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If txtCompetitorAddress.Text = "" Then
            MsgBox("Please Enter Competitors Address", MsgBoxStyle.Information)
            Exit Sub
        End If

        If cboCompetitorKeyword.SelectedIndex = -1 Then
            MsgBox("Please Select a Keyword", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim CompetitorURL As String = txtCompetitorAddress.Text
        If Not CompetitorURL.StartsWith("http") Then
            CompetitorURL = "http://" & CompetitorURL
        End If

        ' Index 0 is All Keywords, so the address goes under every keyword from index 1 on,
        ' creating any keyword node not yet in the tree.
        If cboCompetitorKeyword.SelectedIndex = 0 Then
            Dim Competitor As Windows.Forms.TreeNode
            Dim KeywordNode As Windows.Forms.TreeNode
            For Pos As Integer = 1 To cboCompetitorKeyword.Items.Count - 1
                Dim Keyword As Windows.Forms.TreeNode = Nothing
                For Each Competitor In tvLocalCompetitors.Nodes
                    If (Competitor.Text = cboCompetitorKeyword.Items(Pos)) Then
                        Keyword = Competitor
                        Exit For
                    End If
                Next
                If (Keyword Is Nothing) Then
                    Keyword = tvLocalCompetitors.Nodes.Add(cboCompetitorKeyword.Items(Pos))
                End If
                KeywordNode = Keyword.Nodes.Add(CompetitorURL)
                ' The tag marks root nodes, so they are not mistaken for addresses.
                Keyword.Tag = "Keyword"
                Keyword = Nothing
            Next
        Else
            ' A single chosen keyword: reuse its node if present, else create it.
            Dim Competitor As Windows.Forms.TreeNode
            Dim KeywordNode As Windows.Forms.TreeNode
            Dim Keyword As Windows.Forms.TreeNode = Nothing
            For Each Competitor In tvLocalCompetitors.Nodes
                If (Competitor.Text = cboCompetitorKeyword.SelectedItem) Then
                    Keyword = Competitor
                    Exit For
                End If
            Next
            If (Keyword Is Nothing) Then
                Keyword = tvLocalCompetitors.Nodes.Add(cboCompetitorKeyword.Text)
            End If
            KeywordNode = Keyword.Nodes.Add(CompetitorURL)
            Keyword.Tag = "Keyword"
        End If
        ' Clear the inputs for the next entry.
        cboCompetitorKeyword.SelectedIndex = -1
        txtCompetitorAddress.Text = ""
        tvLocalCompetitors.ExpandAll()
    End Sub

    ''' <summary>
    ''' A keyword node is removed with all its addresses. An address node is removed alone, and its
    ''' keyword node goes too once it has no addresses left.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim Competitor As Windows.Forms.TreeNode
        If tvLocalCompetitors.SelectedNode Is Nothing Then
            MsgBox("No Item Selected", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If (tvLocalCompetitors.SelectedNode.Tag = "Keyword") Then
            tvLocalCompetitors.Nodes.Remove(tvLocalCompetitors.SelectedNode)
        Else
            Dim KeywordNode As Windows.Forms.TreeNode
            Dim Counter As Integer
            Competitor = tvLocalCompetitors.SelectedNode.Parent
            tvLocalCompetitors.SelectedNode.Remove()
            For Each KeywordNode In Competitor.Nodes
                Counter += 1
            Next
            If Counter = 0 Then
                tvLocalCompetitors.Nodes.Remove(Competitor)
            End If
        End If
    End Sub

#End Region

#Region " Open Existing "

    Private Sub cmdCancelOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelOpen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the selected project by folder name, using the same folder\name.xml layout SaveProject
    ''' writes.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        If lstProjects.Items.Count = 0 Then
            Exit Sub
        End If
        If lstProjects.SelectedItems.Count = 0 Then
            MsgBox("Please Select a Project", MsgBoxStyle.Information)
            Exit Sub
        Else
            m_Target.LoadProject(Application.StartupPath & "\SEOProjects\" & lstProjects.SelectedItems(0).Text & "\" & lstProjects.SelectedItems(0).Text & ".xml")
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Only an item marked by a left mouse press opens on double click; lstProjects_MouseDown sets
    ''' the mark.
    ''' </summary>
    Private Sub lstProjects_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProjects.DoubleClick
        If lstProjects.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim lvControl As System.Windows.Forms.ListView = sender
        If lvControl.SelectedItems(0).Tag = 1 Then
            cmdOpen_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Marks the currently selected item 1 on a left press and 0 on a right press, so a double
    ''' click made with the right button does not open it.
    ''' </summary>
    Private Sub lstProjects_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstProjects.MouseDown
        If lstProjects.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lstProjects.SelectedItems(0).Tag = 1
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            lstProjects.SelectedItems(0).Tag = 0
        End If

    End Sub

#End Region

End Class
