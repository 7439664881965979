Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.picBar = New System.Windows.Forms.PictureBox
        Me.pnlProjectDetails = New System.Windows.Forms.Panel
        Me.pnlNavigator = New System.Windows.Forms.Panel
        Me.lblBox5 = New System.Windows.Forms.Label
        Me.lblCompetitorsManager = New System.Windows.Forms.Label
        Me.lblBox4 = New System.Windows.Forms.Label
        Me.lblBox3 = New System.Windows.Forms.Label
        Me.lblBox2 = New System.Windows.Forms.Label
        Me.lblBox1 = New System.Windows.Forms.Label
        Me.lblSiteManager = New System.Windows.Forms.Label
        Me.lblBacklinksManager = New System.Windows.Forms.Label
        Me.lblRankManager = New System.Windows.Forms.Label
        Me.lblKeywordManager = New System.Windows.Forms.Label
        Me.imgIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.sbStatus = New System.Windows.Forms.StatusBar
        Me.pnlKeywordManager = New System.Windows.Forms.Panel
        Me.picKeywordManager = New System.Windows.Forms.PictureBox
        Me.tbKeywordManager = New Dotnetrix.Controls.TabControlEX
        Me.tbpKeywordPopularity = New Dotnetrix.Controls.TabPageEX
        Me.cmdGetPopularity = New System.Windows.Forms.Button
        Me.lstKeywordPopularity = New System.Windows.Forms.ListView
        Me.chKeywordKPF = New System.Windows.Forms.ColumnHeader
        Me.chPopularityKPF = New System.Windows.Forms.ColumnHeader
        Me.chCompetingKPF = New System.Windows.Forms.ColumnHeader
        Me.tbpCompetitorKeywords = New Dotnetrix.Controls.TabPageEX
        Me.cmdAddCompetitorKeywords = New System.Windows.Forms.Button
        Me.txtLimitCompetitors = New System.Windows.Forms.TextBox
        Me.lblLimitCompetitors = New System.Windows.Forms.Label
        Me.cmdSuggestCompetitorKeywords = New System.Windows.Forms.Button
        Me.lstCompetitorKeywords = New System.Windows.Forms.ListView
        Me.chKeywordCKF = New System.Windows.Forms.ColumnHeader
        Me.chPopularityCKF = New System.Windows.Forms.ColumnHeader
        Me.chCompetingCKF = New System.Windows.Forms.ColumnHeader
        Me.tbpMyKeywords = New Dotnetrix.Controls.TabPageEX
        Me.lblMyKeywordsInfo = New System.Windows.Forms.Label
        Me.cmdAddTypos = New System.Windows.Forms.Button
        Me.cmdGenerateTypos = New System.Windows.Forms.Button
        Me.lblKeywordTypos = New System.Windows.Forms.Label
        Me.pnlTypos = New System.Windows.Forms.Panel
        Me.lstTypos = New System.Windows.Forms.ListBox
        Me.txtTyposLimit = New System.Windows.Forms.TextBox
        Me.lblTyposLimit = New System.Windows.Forms.Label
        Me.cboKeyword = New System.Windows.Forms.ComboBox
        Me.lblSelectKeyword = New System.Windows.Forms.Label
        Me.cmdSaveKeywords = New System.Windows.Forms.Button
        Me.txtKeywords = New System.Windows.Forms.TextBox
        Me.lblMyKeywords = New System.Windows.Forms.Label
        Me.tbpGoogleSuggestions = New Dotnetrix.Controls.TabPageEX
        Me.cmdAddGoogleKeywords = New System.Windows.Forms.Button
        Me.txtLimitGoogle = New System.Windows.Forms.TextBox
        Me.lblLimitGoogle = New System.Windows.Forms.Label
        Me.cmdSuggestGoogle = New System.Windows.Forms.Button
        Me.lstGoogleKeywords = New System.Windows.Forms.ListView
        Me.chKeywordGKS = New System.Windows.Forms.ColumnHeader
        Me.chPopularityGKS = New System.Windows.Forms.ColumnHeader
        Me.chCompetingGKS = New System.Windows.Forms.ColumnHeader
        Me.tbpOvertureSuggestions = New Dotnetrix.Controls.TabPageEX
        Me.cmdAddOvertureKeywords = New System.Windows.Forms.Button
        Me.txtLimitOverture = New System.Windows.Forms.TextBox
        Me.lblLimitOverture = New System.Windows.Forms.Label
        Me.cmdSuggestOverture = New System.Windows.Forms.Button
        Me.lstOvertureKeywords = New System.Windows.Forms.ListView
        Me.chOvertureKeyword = New System.Windows.Forms.ColumnHeader
        Me.chOverturePopularity = New System.Windows.Forms.ColumnHeader
        Me.chOvertureCompetitors = New System.Windows.Forms.ColumnHeader
        Me.pnlSiteManager = New System.Windows.Forms.Panel
        Me.tvPages = New System.Windows.Forms.TreeView
        Me.picSiteManager = New System.Windows.Forms.PictureBox
        Me.tbSiteManager = New Dotnetrix.Controls.TabControlEX
        Me.tbpMyStatus = New Dotnetrix.Controls.TabPageEX
        Me.lblMyBackLinkStatus = New System.Windows.Forms.Label
        Me.pnlBacklinkStatus = New System.Windows.Forms.Panel
        Me.lnkMSNBacklinks = New System.Windows.Forms.LinkLabel
        Me.lnkYahooBacklinks = New System.Windows.Forms.LinkLabel
        Me.lnkGoogleBacklinks = New System.Windows.Forms.LinkLabel
        Me.lblYahooBacklinks = New System.Windows.Forms.Label
        Me.lblMSNBacklinks = New System.Windows.Forms.Label
        Me.lblGoogleBacklinks = New System.Windows.Forms.Label
        Me.lnkMyKeywords = New System.Windows.Forms.LinkLabel
        Me.lblMyRankStatus = New System.Windows.Forms.Label
        Me.pnlMyRankStatus = New System.Windows.Forms.Panel
        Me.lnkAvgMSNRank = New System.Windows.Forms.LinkLabel
        Me.lnkAvgYahooRank = New System.Windows.Forms.LinkLabel
        Me.lnkAvgGoogleRank = New System.Windows.Forms.LinkLabel
        Me.lblAvgYahooRank = New System.Windows.Forms.Label
        Me.lblAvgMSNRank = New System.Windows.Forms.Label
        Me.lblAvgGoogleRank = New System.Windows.Forms.Label
        Me.lblKeywordStatus = New System.Windows.Forms.Label
        Me.lnkTotalPages = New System.Windows.Forms.LinkLabel
        Me.lblTotalPages = New System.Windows.Forms.Label
        Me.tbpPageInspector = New Dotnetrix.Controls.TabPageEX
        Me.pnlInspect = New System.Windows.Forms.Panel
        Me.lblCodetoText = New System.Windows.Forms.Label
        Me.lblNoOfWords = New System.Windows.Forms.Label
        Me.lblHeadings = New System.Windows.Forms.Label
        Me.lblALT = New System.Windows.Forms.Label
        Me.lblFrames = New System.Windows.Forms.Label
        Me.lblFlash = New System.Windows.Forms.Label
        Me.lblKeywordsOnPage = New System.Windows.Forms.Label
        Me.lblPageDescription = New System.Windows.Forms.Label
        Me.lblPageTitle = New System.Windows.Forms.Label
        Me.lblPageInfo7 = New System.Windows.Forms.Label
        Me.lblPageInfo6 = New System.Windows.Forms.Label
        Me.lblPageInfo11 = New System.Windows.Forms.Label
        Me.lblPageInfo10 = New System.Windows.Forms.Label
        Me.lblPageInfo5 = New System.Windows.Forms.Label
        Me.lblPageInfo4 = New System.Windows.Forms.Label
        Me.lblPageInfo3 = New System.Windows.Forms.Label
        Me.lblPageInfo2 = New System.Windows.Forms.Label
        Me.lblPageInfo1 = New System.Windows.Forms.Label
        Me.cmdInspect = New System.Windows.Forms.Button
        Me.lnkPageURL = New System.Windows.Forms.LinkLabel
        Me.lblInfo0 = New System.Windows.Forms.Label
        Me.tbpKeywordOccurrence = New Dotnetrix.Controls.TabPageEX
        Me.cmdFindOccurrence = New System.Windows.Forms.Button
        Me.lblOtherKeywordOccurrence = New System.Windows.Forms.Label
        Me.lstOtherKeywordOccurrence = New System.Windows.Forms.ListView
        Me.chKeywordOKO = New System.Windows.Forms.ColumnHeader
        Me.chOccurrenceOKO = New System.Windows.Forms.ColumnHeader
        Me.chInLinksOKO = New System.Windows.Forms.ColumnHeader
        Me.chInHeadingsOKO = New System.Windows.Forms.ColumnHeader
        Me.chInBoldsOKO = New System.Windows.Forms.ColumnHeader
        Me.chDensityOKO = New System.Windows.Forms.ColumnHeader
        Me.lblMyKeywordOccurrence = New System.Windows.Forms.Label
        Me.lstMyKeywordOccurrence = New System.Windows.Forms.ListView
        Me.chKeywordKO = New System.Windows.Forms.ColumnHeader
        Me.chOccurrenceKO = New System.Windows.Forms.ColumnHeader
        Me.chInLinksKO = New System.Windows.Forms.ColumnHeader
        Me.chInHeadingsKO = New System.Windows.Forms.ColumnHeader
        Me.chInBoldsKO = New System.Windows.Forms.ColumnHeader
        Me.chDensityKO = New System.Windows.Forms.ColumnHeader
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileNew = New System.Windows.Forms.MenuItem
        Me.mnuFileOpen = New System.Windows.Forms.MenuItem
        Me.mnuFileSep1 = New System.Windows.Forms.MenuItem
        Me.mnuFileSave = New System.Windows.Forms.MenuItem
        Me.mnuFileClose = New System.Windows.Forms.MenuItem
        Me.mnuFileSep2 = New System.Windows.Forms.MenuItem
        Me.mnuFileExit = New System.Windows.Forms.MenuItem
        Me.mnuTools = New System.Windows.Forms.MenuItem
        Me.mnuToolsSiteManager = New System.Windows.Forms.MenuItem
        Me.mnuToolsSiteManagerMyStatus = New System.Windows.Forms.MenuItem
        Me.mnuToolsSiteManagerPageInspector = New System.Windows.Forms.MenuItem
        Me.mnuToolsSiteManagerKeywordOcc = New System.Windows.Forms.MenuItem
        Me.mnuToolsKeywordManager = New System.Windows.Forms.MenuItem
        Me.mnuToolsKMMyKeywords = New System.Windows.Forms.MenuItem
        Me.mnuToolsKMKeywordPopularity = New System.Windows.Forms.MenuItem
        Me.mnuToolsKMGoogle = New System.Windows.Forms.MenuItem
        Me.mnuToolsKMOverture = New System.Windows.Forms.MenuItem
        Me.mnuToolsKMCompetitors = New System.Windows.Forms.MenuItem
        Me.mnuToolsRankManager = New System.Windows.Forms.MenuItem
        Me.mnuToolsRMGoogle = New System.Windows.Forms.MenuItem
        Me.mnuToolsYahoo = New System.Windows.Forms.MenuItem
        Me.mnuToolsMSN = New System.Windows.Forms.MenuItem
        Me.mnuToolsBacklinksManager = New System.Windows.Forms.MenuItem
        Me.mnuToolsBMGoogle = New System.Windows.Forms.MenuItem
        Me.mnuToolsBMYahoo = New System.Windows.Forms.MenuItem
        Me.mnuToolsBMMSN = New System.Windows.Forms.MenuItem
        Me.mnuToolsBMSuggestions = New System.Windows.Forms.MenuItem
        Me.mnuToolsCompetitorsManager = New System.Windows.Forms.MenuItem
        Me.mnuToolsCompetitorsManagerMyCompetitors = New System.Windows.Forms.MenuItem
        Me.mnuToolsCompetitorsManagerKeywordOcc = New System.Windows.Forms.MenuItem
        Me.mnuToolsCompetitorsManagerRank = New System.Windows.Forms.MenuItem
        Me.mnuToolsCompetitorsManagerBacklinks = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelpSpiderPuller = New System.Windows.Forms.MenuItem
        Me.mnuHelpSep1 = New System.Windows.Forms.MenuItem
        Me.mnuHelpOnWeb = New System.Windows.Forms.MenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
        Me.pnlBacklinksManager = New System.Windows.Forms.Panel
        Me.picBacklinksManager = New System.Windows.Forms.PictureBox
        Me.tbBacklinksManager = New Dotnetrix.Controls.TabControlEX
        Me.tbpGoogleBacklinks = New Dotnetrix.Controls.TabPageEX
        Me.txtLimitGoogleBacklinks = New System.Windows.Forms.TextBox
        Me.lblLimitGoogleBacklinks = New System.Windows.Forms.Label
        Me.cmdGooglebacklinks = New System.Windows.Forms.Button
        Me.lstGoogleBacklinks = New System.Windows.Forms.ListView
        Me.chGoogleBacklinkURL = New System.Windows.Forms.ColumnHeader
        Me.chGoogleBacklinkAnchorText = New System.Windows.Forms.ColumnHeader
        Me.chGoogleBacklinkAnchorURL = New System.Windows.Forms.ColumnHeader
        Me.tbpYahooBacklinks = New Dotnetrix.Controls.TabPageEX
        Me.txtLimitYahooBacklinks = New System.Windows.Forms.TextBox
        Me.lblLimitYahooBacklinks = New System.Windows.Forms.Label
        Me.cmdYahooBacklinks = New System.Windows.Forms.Button
        Me.lstYahooBacklinks = New System.Windows.Forms.ListView
        Me.chYahooBacklinkAddress = New System.Windows.Forms.ColumnHeader
        Me.chYahooBacklinkAnchorText = New System.Windows.Forms.ColumnHeader
        Me.chYahooBacklinkAnchorURL = New System.Windows.Forms.ColumnHeader
        Me.tbpMSNBacklinks = New Dotnetrix.Controls.TabPageEX
        Me.txtLimitMSNBacklinks = New System.Windows.Forms.TextBox
        Me.lblLimitMSNBacklinks = New System.Windows.Forms.Label
        Me.cmdMSNBacklinks = New System.Windows.Forms.Button
        Me.lstMSNBacklinks = New System.Windows.Forms.ListView
        Me.chMSNBacklinkAddress = New System.Windows.Forms.ColumnHeader
        Me.chMSNBacklinkAnchorText = New System.Windows.Forms.ColumnHeader
        Me.chMSNBacklinkAnchorURL = New System.Windows.Forms.ColumnHeader
        Me.tbpBacklinksSuggestions = New Dotnetrix.Controls.TabPageEX
        Me.txtLimitBacklinksSuggestions = New System.Windows.Forms.TextBox
        Me.lblLimitBacklinksSuggestions = New System.Windows.Forms.Label
        Me.cmdBacklinksSuggestions = New System.Windows.Forms.Button
        Me.lstBacklinksSuggestions = New System.Windows.Forms.ListView
        Me.chBacklinkAddressSuggest = New System.Windows.Forms.ColumnHeader
        Me.pnlCompetitorsManager = New System.Windows.Forms.Panel
        Me.picCompetitors = New System.Windows.Forms.PictureBox
        Me.tbCompetitorsManager = New Dotnetrix.Controls.TabControlEX
        Me.tbpCompetitorKeywordOccurrence = New Dotnetrix.Controls.TabPageEX
        Me.lblCompareWith = New System.Windows.Forms.Label
        Me.cboOccurrenceCompareWith = New System.Windows.Forms.ComboBox
        Me.lstKeywordOccurrenceComparison = New TreeListView.TreeListView
        Me.cmdCompareKeywordOccurrence = New System.Windows.Forms.Button
        Me.tbpCompetitorRank = New Dotnetrix.Controls.TabPageEX
        Me.lstRankComparison = New TreeListView.TreeListView
        Me.txtCompetitorsRankDepth = New System.Windows.Forms.TextBox
        Me.lblCompetitorsRankDepth = New System.Windows.Forms.Label
        Me.cmdCompareRank = New System.Windows.Forms.Button
        Me.tbpMyCompetitors = New Dotnetrix.Controls.TabPageEX
        Me.lstLocalCompetitors = New System.Windows.Forms.ListView
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.lstGlobalCompetitors = New System.Windows.Forms.ListView
        Me.chGlobalCompetitorURL = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.cmdRefineCompetitors = New System.Windows.Forms.Button
        Me.tbpCompetitorBacklinks = New Dotnetrix.Controls.TabPageEX
        Me.lstCompetitorBacklinks = New System.Windows.Forms.ListView
        Me.chCompetitorURL = New System.Windows.Forms.ColumnHeader
        Me.chCompetitorGoogle = New System.Windows.Forms.ColumnHeader
        Me.chCompetitorYahoo = New System.Windows.Forms.ColumnHeader
        Me.chCompetitorMSN = New System.Windows.Forms.ColumnHeader
        Me.cmdCompareBacklinks = New System.Windows.Forms.Button
        Me.pnlRankManager = New System.Windows.Forms.Panel
        Me.tbRankManager = New Dotnetrix.Controls.TabControlEX
        Me.tbpYahooRank = New Dotnetrix.Controls.TabPageEX
        Me.txtYahooPageDepth = New System.Windows.Forms.TextBox
        Me.lblYahooPageDepth = New System.Windows.Forms.Label
        Me.cmdYahooRank = New System.Windows.Forms.Button
        Me.lstYahooRank = New System.Windows.Forms.ListView
        Me.chYahooKeyword = New System.Windows.Forms.ColumnHeader
        Me.chYahooResults = New System.Windows.Forms.ColumnHeader
        Me.chYahooPage = New System.Windows.Forms.ColumnHeader
        Me.chYahooRank = New System.Windows.Forms.ColumnHeader
        Me.tbpGoogleRank = New Dotnetrix.Controls.TabPageEX
        Me.txtGooglePageDepth = New System.Windows.Forms.TextBox
        Me.lblGooglePageDepth = New System.Windows.Forms.Label
        Me.cmdGoogleRank = New System.Windows.Forms.Button
        Me.lstGoogleRank = New System.Windows.Forms.ListView
        Me.chGoogleKeyword = New System.Windows.Forms.ColumnHeader
        Me.chGoogleResults = New System.Windows.Forms.ColumnHeader
        Me.chGooglePage = New System.Windows.Forms.ColumnHeader
        Me.chGoogleRank = New System.Windows.Forms.ColumnHeader
        Me.tbpMSNRank = New Dotnetrix.Controls.TabPageEX
        Me.txtMSNPageDepth = New System.Windows.Forms.TextBox
        Me.lblMSNPageDepth = New System.Windows.Forms.Label
        Me.cmdMSNRank = New System.Windows.Forms.Button
        Me.lstMSNRank = New System.Windows.Forms.ListView
        Me.chMSNKeyword = New System.Windows.Forms.ColumnHeader
        Me.chMSNResults = New System.Windows.Forms.ColumnHeader
        Me.chMSNPage = New System.Windows.Forms.ColumnHeader
        Me.chMSNRank = New System.Windows.Forms.ColumnHeader
        Me.picRankManager = New System.Windows.Forms.PictureBox
        Me.mnuContext = New System.Windows.Forms.ContextMenu
        Me.mnuContextCopy = New System.Windows.Forms.MenuItem
        Me.mnuContextSelectAll = New System.Windows.Forms.MenuItem
        Me.mnuContextDeSelect = New System.Windows.Forms.MenuItem
        Me.mnuContextSep1 = New System.Windows.Forms.MenuItem
        Me.mnuContextOpen = New System.Windows.Forms.MenuItem
        Me.mnuContextExport = New System.Windows.Forms.MenuItem
        Me.mnuContextExportHTML = New System.Windows.Forms.MenuItem
        Me.mnuContextExportExcel = New System.Windows.Forms.MenuItem
        Me.mnuContextExportXML = New System.Windows.Forms.MenuItem
        Me.ttInfo = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.pnlProjectDetails.SuspendLayout()
        Me.pnlNavigator.SuspendLayout()
        Me.pnlKeywordManager.SuspendLayout()
        Me.tbKeywordManager.SuspendLayout()
        Me.tbpKeywordPopularity.SuspendLayout()
        Me.tbpCompetitorKeywords.SuspendLayout()
        Me.tbpMyKeywords.SuspendLayout()
        Me.pnlTypos.SuspendLayout()
        Me.tbpGoogleSuggestions.SuspendLayout()
        Me.tbpOvertureSuggestions.SuspendLayout()
        Me.pnlSiteManager.SuspendLayout()
        Me.tbSiteManager.SuspendLayout()
        Me.tbpMyStatus.SuspendLayout()
        Me.pnlBacklinkStatus.SuspendLayout()
        Me.pnlMyRankStatus.SuspendLayout()
        Me.tbpPageInspector.SuspendLayout()
        Me.pnlInspect.SuspendLayout()
        Me.tbpKeywordOccurrence.SuspendLayout()
        Me.pnlBacklinksManager.SuspendLayout()
        Me.tbBacklinksManager.SuspendLayout()
        Me.tbpGoogleBacklinks.SuspendLayout()
        Me.tbpYahooBacklinks.SuspendLayout()
        Me.tbpMSNBacklinks.SuspendLayout()
        Me.tbpBacklinksSuggestions.SuspendLayout()
        Me.pnlCompetitorsManager.SuspendLayout()
        Me.tbCompetitorsManager.SuspendLayout()
        Me.tbpCompetitorKeywordOccurrence.SuspendLayout()
        Me.tbpCompetitorRank.SuspendLayout()
        Me.tbpMyCompetitors.SuspendLayout()
        Me.tbpCompetitorBacklinks.SuspendLayout()
        Me.pnlRankManager.SuspendLayout()
        Me.tbRankManager.SuspendLayout()
        Me.tbpYahooRank.SuspendLayout()
        Me.tbpGoogleRank.SuspendLayout()
        Me.tbpMSNRank.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(568, 104)
        Me.pnlTop.TabIndex = 0
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.White
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(4, 8)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(264, 88)
        Me.picLogo.TabIndex = 4
        Me.picLogo.TabStop = False
        '
        'picBar
        '
        Me.picBar.BackColor = System.Drawing.Color.Black
        Me.picBar.Location = New System.Drawing.Point(0, 104)
        Me.picBar.Name = "picBar"
        Me.picBar.Size = New System.Drawing.Size(64, 2)
        Me.picBar.TabIndex = 6
        Me.picBar.TabStop = False
        '
        'pnlProjectDetails
        '
        Me.pnlProjectDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlProjectDetails.AutoScroll = True
        Me.pnlProjectDetails.BackColor = System.Drawing.Color.White
        Me.pnlProjectDetails.Controls.Add(Me.pnlNavigator)
        Me.pnlProjectDetails.Location = New System.Drawing.Point(0, 112)
        Me.pnlProjectDetails.Name = "pnlProjectDetails"
        Me.pnlProjectDetails.Size = New System.Drawing.Size(1024, 615)
        Me.pnlProjectDetails.TabIndex = 8
        '
        'pnlNavigator
        '
        Me.pnlNavigator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlNavigator.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.pnlNavigator.Controls.Add(Me.lblBox5)
        Me.pnlNavigator.Controls.Add(Me.lblCompetitorsManager)
        Me.pnlNavigator.Controls.Add(Me.lblBox4)
        Me.pnlNavigator.Controls.Add(Me.lblBox3)
        Me.pnlNavigator.Controls.Add(Me.lblBox2)
        Me.pnlNavigator.Controls.Add(Me.lblBox1)
        Me.pnlNavigator.Controls.Add(Me.lblSiteManager)
        Me.pnlNavigator.Controls.Add(Me.lblBacklinksManager)
        Me.pnlNavigator.Controls.Add(Me.lblRankManager)
        Me.pnlNavigator.Controls.Add(Me.lblKeywordManager)
        Me.pnlNavigator.ForeColor = System.Drawing.Color.White
        Me.pnlNavigator.Location = New System.Drawing.Point(0, 0)
        Me.pnlNavigator.Name = "pnlNavigator"
        Me.pnlNavigator.Size = New System.Drawing.Size(216, 599)
        Me.pnlNavigator.TabIndex = 0
        '
        'lblBox5
        '
        Me.lblBox5.BackColor = System.Drawing.Color.Yellow
        Me.lblBox5.Location = New System.Drawing.Point(30, 263)
        Me.lblBox5.Name = "lblBox5"
        Me.lblBox5.Size = New System.Drawing.Size(10, 10)
        Me.lblBox5.TabIndex = 11
        Me.lblBox5.UseMnemonic = False
        Me.lblBox5.Visible = False
        '
        'lblCompetitorsManager
        '
        Me.lblCompetitorsManager.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCompetitorsManager.BackColor = System.Drawing.Color.Transparent
        Me.lblCompetitorsManager.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCompetitorsManager.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompetitorsManager.ForeColor = System.Drawing.Color.White
        Me.lblCompetitorsManager.Location = New System.Drawing.Point(32, 252)
        Me.lblCompetitorsManager.Name = "lblCompetitorsManager"
        Me.lblCompetitorsManager.Size = New System.Drawing.Size(184, 32)
        Me.lblCompetitorsManager.TabIndex = 10
        Me.lblCompetitorsManager.Text = "   Competitors Manager"
        Me.lblCompetitorsManager.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBox4
        '
        Me.lblBox4.BackColor = System.Drawing.Color.Yellow
        Me.lblBox4.Location = New System.Drawing.Point(30, 214)
        Me.lblBox4.Name = "lblBox4"
        Me.lblBox4.Size = New System.Drawing.Size(10, 10)
        Me.lblBox4.TabIndex = 9
        Me.lblBox4.UseMnemonic = False
        Me.lblBox4.Visible = False
        '
        'lblBox3
        '
        Me.lblBox3.BackColor = System.Drawing.Color.Yellow
        Me.lblBox3.Location = New System.Drawing.Point(30, 165)
        Me.lblBox3.Name = "lblBox3"
        Me.lblBox3.Size = New System.Drawing.Size(10, 10)
        Me.lblBox3.TabIndex = 8
        Me.lblBox3.UseMnemonic = False
        Me.lblBox3.Visible = False
        '
        'lblBox2
        '
        Me.lblBox2.BackColor = System.Drawing.Color.Yellow
        Me.lblBox2.Location = New System.Drawing.Point(30, 116)
        Me.lblBox2.Name = "lblBox2"
        Me.lblBox2.Size = New System.Drawing.Size(10, 10)
        Me.lblBox2.TabIndex = 7
        Me.lblBox2.UseMnemonic = False
        Me.lblBox2.Visible = False
        '
        'lblBox1
        '
        Me.lblBox1.BackColor = System.Drawing.Color.Yellow
        Me.lblBox1.Location = New System.Drawing.Point(30, 67)
        Me.lblBox1.Name = "lblBox1"
        Me.lblBox1.Size = New System.Drawing.Size(10, 10)
        Me.lblBox1.TabIndex = 5
        Me.lblBox1.UseMnemonic = False
        Me.lblBox1.Visible = False
        '
        'lblSiteManager
        '
        Me.lblSiteManager.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSiteManager.BackColor = System.Drawing.Color.Transparent
        Me.lblSiteManager.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSiteManager.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteManager.ForeColor = System.Drawing.Color.White
        Me.lblSiteManager.Location = New System.Drawing.Point(32, 56)
        Me.lblSiteManager.Name = "lblSiteManager"
        Me.lblSiteManager.Size = New System.Drawing.Size(184, 32)
        Me.lblSiteManager.TabIndex = 4
        Me.lblSiteManager.Text = "   Site Manager"
        Me.lblSiteManager.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBacklinksManager
        '
        Me.lblBacklinksManager.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBacklinksManager.BackColor = System.Drawing.Color.Transparent
        Me.lblBacklinksManager.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBacklinksManager.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBacklinksManager.ForeColor = System.Drawing.Color.White
        Me.lblBacklinksManager.Location = New System.Drawing.Point(32, 203)
        Me.lblBacklinksManager.Name = "lblBacklinksManager"
        Me.lblBacklinksManager.Size = New System.Drawing.Size(184, 32)
        Me.lblBacklinksManager.TabIndex = 3
        Me.lblBacklinksManager.Text = "   Backlinks Manager"
        Me.lblBacklinksManager.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRankManager
        '
        Me.lblRankManager.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRankManager.BackColor = System.Drawing.Color.Transparent
        Me.lblRankManager.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRankManager.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRankManager.ForeColor = System.Drawing.Color.White
        Me.lblRankManager.Location = New System.Drawing.Point(32, 154)
        Me.lblRankManager.Name = "lblRankManager"
        Me.lblRankManager.Size = New System.Drawing.Size(184, 32)
        Me.lblRankManager.TabIndex = 2
        Me.lblRankManager.Text = "   Rank Manager"
        Me.lblRankManager.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKeywordManager
        '
        Me.lblKeywordManager.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblKeywordManager.BackColor = System.Drawing.Color.Transparent
        Me.lblKeywordManager.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblKeywordManager.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeywordManager.ForeColor = System.Drawing.Color.White
        Me.lblKeywordManager.Location = New System.Drawing.Point(32, 105)
        Me.lblKeywordManager.Name = "lblKeywordManager"
        Me.lblKeywordManager.Size = New System.Drawing.Size(184, 32)
        Me.lblKeywordManager.TabIndex = 1
        Me.lblKeywordManager.Text = "   Keyword Manager"
        Me.lblKeywordManager.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgIcons
        '
        Me.imgIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgIcons.ImageStream = CType(resources.GetObject("imgIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'sbStatus
        '
        Me.sbStatus.Location = New System.Drawing.Point(0, 703)
        Me.sbStatus.Name = "sbStatus"
        Me.sbStatus.Size = New System.Drawing.Size(1024, 22)
        Me.sbStatus.TabIndex = 9
        '
        'pnlKeywordManager
        '
        Me.pnlKeywordManager.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlKeywordManager.BackColor = System.Drawing.Color.MintCream
        Me.pnlKeywordManager.Controls.Add(Me.picKeywordManager)
        Me.pnlKeywordManager.Controls.Add(Me.tbKeywordManager)
        Me.pnlKeywordManager.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlKeywordManager.Location = New System.Drawing.Point(232, 112)
        Me.pnlKeywordManager.Name = "pnlKeywordManager"
        Me.pnlKeywordManager.Size = New System.Drawing.Size(808, 603)
        Me.pnlKeywordManager.TabIndex = 12
        '
        'picKeywordManager
        '
        Me.picKeywordManager.Image = CType(resources.GetObject("picKeywordManager.Image"), System.Drawing.Image)
        Me.picKeywordManager.Location = New System.Drawing.Point(16, 24)
        Me.picKeywordManager.Name = "picKeywordManager"
        Me.picKeywordManager.Size = New System.Drawing.Size(240, 32)
        Me.picKeywordManager.TabIndex = 3
        Me.picKeywordManager.TabStop = False
        '
        'tbKeywordManager
        '
        Me.tbKeywordManager.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbKeywordManager.Appearance = CType(3, Dotnetrix.Controls.TabAppearanceEX)
        Me.tbKeywordManager.BackColor = System.Drawing.Color.MintCream
        Me.tbKeywordManager.Controls.Add(Me.tbpGoogleSuggestions)
        Me.tbKeywordManager.Controls.Add(Me.tbpKeywordPopularity)
        Me.tbKeywordManager.Controls.Add(Me.tbpCompetitorKeywords)
        Me.tbKeywordManager.Controls.Add(Me.tbpMyKeywords)
        Me.tbKeywordManager.Controls.Add(Me.tbpOvertureSuggestions)
        Me.tbKeywordManager.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbKeywordManager.Location = New System.Drawing.Point(16, 72)
        Me.tbKeywordManager.Name = "tbKeywordManager"
        Me.tbKeywordManager.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbKeywordManager.SelectedIndex = 3
        Me.tbKeywordManager.SelectedTabColor = System.Drawing.Color.White
        Me.tbKeywordManager.ShowToolTips = True
        Me.tbKeywordManager.Size = New System.Drawing.Size(776, 519)
        Me.tbKeywordManager.TabColor = System.Drawing.Color.Lavender
        Me.tbKeywordManager.TabIndex = 2
        Me.tbKeywordManager.UseVisualStyles = False
        '
        'tbpKeywordPopularity
        '
        Me.tbpKeywordPopularity.AutoScroll = True
        Me.tbpKeywordPopularity.Controls.Add(Me.cmdGetPopularity)
        Me.tbpKeywordPopularity.Controls.Add(Me.lstKeywordPopularity)
        Me.tbpKeywordPopularity.Location = New System.Drawing.Point(4, 25)
        Me.tbpKeywordPopularity.Name = "tbpKeywordPopularity"
        Me.tbpKeywordPopularity.Size = New System.Drawing.Size(768, 490)
        Me.tbpKeywordPopularity.TabIndex = 0
        Me.tbpKeywordPopularity.Text = "Keyword Popularity Finder"
        '
        'cmdGetPopularity
        '
        Me.cmdGetPopularity.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdGetPopularity.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdGetPopularity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGetPopularity.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGetPopularity.ForeColor = System.Drawing.Color.White
        Me.cmdGetPopularity.Location = New System.Drawing.Point(608, 48)
        Me.cmdGetPopularity.Name = "cmdGetPopularity"
        Me.cmdGetPopularity.Size = New System.Drawing.Size(128, 24)
        Me.cmdGetPopularity.TabIndex = 15
        Me.cmdGetPopularity.Text = "Get Popularity"
        '
        'lstKeywordPopularity
        '
        Me.lstKeywordPopularity.BackColor = System.Drawing.Color.White
        Me.lstKeywordPopularity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstKeywordPopularity.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chKeywordKPF, Me.chPopularityKPF, Me.chCompetingKPF})
        Me.lstKeywordPopularity.ForeColor = System.Drawing.Color.Black
        Me.lstKeywordPopularity.FullRowSelect = True
        Me.lstKeywordPopularity.GridLines = True
        Me.lstKeywordPopularity.Location = New System.Drawing.Point(32, 88)
        Me.lstKeywordPopularity.Name = "lstKeywordPopularity"
        Me.lstKeywordPopularity.Size = New System.Drawing.Size(704, 355)
        Me.lstKeywordPopularity.TabIndex = 12
        Me.ttInfo.SetToolTip(Me.lstKeywordPopularity, "Popularity Index and Competitors for your Keyword. Right Click for Options")
        Me.lstKeywordPopularity.View = System.Windows.Forms.View.Details
        '
        'chKeywordKPF
        '
        Me.chKeywordKPF.Text = "Keyword / Key Phrase"
        Me.chKeywordKPF.Width = 302
        '
        'chPopularityKPF
        '
        Me.chPopularityKPF.Text = "Keyword Popularity"
        Me.chPopularityKPF.Width = 194
        '
        'chCompetingKPF
        '
        Me.chCompetingKPF.Text = "Competing Sites"
        Me.chCompetingKPF.Width = 208
        '
        'tbpCompetitorKeywords
        '
        Me.tbpCompetitorKeywords.AutoScroll = True
        Me.tbpCompetitorKeywords.Controls.Add(Me.cmdAddCompetitorKeywords)
        Me.tbpCompetitorKeywords.Controls.Add(Me.txtLimitCompetitors)
        Me.tbpCompetitorKeywords.Controls.Add(Me.lblLimitCompetitors)
        Me.tbpCompetitorKeywords.Controls.Add(Me.cmdSuggestCompetitorKeywords)
        Me.tbpCompetitorKeywords.Controls.Add(Me.lstCompetitorKeywords)
        Me.tbpCompetitorKeywords.Location = New System.Drawing.Point(4, 25)
        Me.tbpCompetitorKeywords.Name = "tbpCompetitorKeywords"
        Me.tbpCompetitorKeywords.Size = New System.Drawing.Size(768, 490)
        Me.tbpCompetitorKeywords.TabIndex = 3
        Me.tbpCompetitorKeywords.Text = "Competitor's Keywords Finder"
        '
        'cmdAddCompetitorKeywords
        '
        Me.cmdAddCompetitorKeywords.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdAddCompetitorKeywords.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAddCompetitorKeywords.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddCompetitorKeywords.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddCompetitorKeywords.ForeColor = System.Drawing.Color.White
        Me.cmdAddCompetitorKeywords.Location = New System.Drawing.Point(592, 432)
        Me.cmdAddCompetitorKeywords.Name = "cmdAddCompetitorKeywords"
        Me.cmdAddCompetitorKeywords.Size = New System.Drawing.Size(144, 24)
        Me.cmdAddCompetitorKeywords.TabIndex = 17
        Me.cmdAddCompetitorKeywords.Text = "Add to My Keywords"
        '
        'txtLimitCompetitors
        '
        Me.txtLimitCompetitors.BackColor = System.Drawing.Color.White
        Me.txtLimitCompetitors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLimitCompetitors.ForeColor = System.Drawing.Color.Black
        Me.txtLimitCompetitors.Location = New System.Drawing.Point(552, 50)
        Me.txtLimitCompetitors.Name = "txtLimitCompetitors"
        Me.txtLimitCompetitors.Size = New System.Drawing.Size(40, 21)
        Me.txtLimitCompetitors.TabIndex = 14
        Me.txtLimitCompetitors.Text = "10"
        Me.txtLimitCompetitors.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ttInfo.SetToolTip(Me.txtLimitCompetitors, "Limit the search for Keyword. Set it to moderate value to get faster result. Maxi" & _
                "mum 100")
        '
        'lblLimitCompetitors
        '
        Me.lblLimitCompetitors.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimitCompetitors.ForeColor = System.Drawing.Color.Black
        Me.lblLimitCompetitors.Location = New System.Drawing.Point(312, 52)
        Me.lblLimitCompetitors.Name = "lblLimitCompetitors"
        Me.lblLimitCompetitors.Size = New System.Drawing.Size(256, 16)
        Me.lblLimitCompetitors.TabIndex = 13
        Me.lblLimitCompetitors.Text = "Maximum Suggestions for Each Keyword:"
        '
        'cmdSuggestCompetitorKeywords
        '
        Me.cmdSuggestCompetitorKeywords.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdSuggestCompetitorKeywords.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSuggestCompetitorKeywords.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSuggestCompetitorKeywords.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSuggestCompetitorKeywords.ForeColor = System.Drawing.Color.White
        Me.cmdSuggestCompetitorKeywords.Location = New System.Drawing.Point(608, 48)
        Me.cmdSuggestCompetitorKeywords.Name = "cmdSuggestCompetitorKeywords"
        Me.cmdSuggestCompetitorKeywords.Size = New System.Drawing.Size(128, 24)
        Me.cmdSuggestCompetitorKeywords.TabIndex = 12
        Me.cmdSuggestCompetitorKeywords.Text = "Find Keywords"
        '
        'lstCompetitorKeywords
        '
        Me.lstCompetitorKeywords.BackColor = System.Drawing.Color.White
        Me.lstCompetitorKeywords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstCompetitorKeywords.CheckBoxes = True
        Me.lstCompetitorKeywords.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chKeywordCKF, Me.chPopularityCKF, Me.chCompetingCKF})
        Me.lstCompetitorKeywords.ForeColor = System.Drawing.Color.Black
        Me.lstCompetitorKeywords.FullRowSelect = True
        Me.lstCompetitorKeywords.GridLines = True
        Me.lstCompetitorKeywords.Location = New System.Drawing.Point(32, 88)
        Me.lstCompetitorKeywords.Name = "lstCompetitorKeywords"
        Me.lstCompetitorKeywords.Size = New System.Drawing.Size(704, 336)
        Me.lstCompetitorKeywords.TabIndex = 11
        Me.ttInfo.SetToolTip(Me.lstCompetitorKeywords, "Popularity Index and Competitors for your Keyword. Right Click for More Options")
        Me.lstCompetitorKeywords.View = System.Windows.Forms.View.Details
        '
        'chKeywordCKF
        '
        Me.chKeywordCKF.Text = "Keyword / Key Phrase"
        Me.chKeywordCKF.Width = 302
        '
        'chPopularityCKF
        '
        Me.chPopularityCKF.Text = "Keyword Popularity"
        Me.chPopularityCKF.Width = 194
        '
        'chCompetingCKF
        '
        Me.chCompetingCKF.Text = "Competing Sites"
        Me.chCompetingCKF.Width = 208
        '
        'tbpMyKeywords
        '
        Me.tbpMyKeywords.AutoScroll = True
        Me.tbpMyKeywords.Controls.Add(Me.lblMyKeywordsInfo)
        Me.tbpMyKeywords.Controls.Add(Me.cmdAddTypos)
        Me.tbpMyKeywords.Controls.Add(Me.cmdGenerateTypos)
        Me.tbpMyKeywords.Controls.Add(Me.lblKeywordTypos)
        Me.tbpMyKeywords.Controls.Add(Me.pnlTypos)
        Me.tbpMyKeywords.Controls.Add(Me.cmdSaveKeywords)
        Me.tbpMyKeywords.Controls.Add(Me.txtKeywords)
        Me.tbpMyKeywords.Controls.Add(Me.lblMyKeywords)
        Me.tbpMyKeywords.Location = New System.Drawing.Point(4, 25)
        Me.tbpMyKeywords.Name = "tbpMyKeywords"
        Me.tbpMyKeywords.Size = New System.Drawing.Size(768, 490)
        Me.tbpMyKeywords.TabIndex = 5
        Me.tbpMyKeywords.Text = "My Keywords"
        '
        'lblMyKeywordsInfo
        '
        Me.lblMyKeywordsInfo.AutoSize = True
        Me.lblMyKeywordsInfo.Location = New System.Drawing.Point(136, 40)
        Me.lblMyKeywordsInfo.Name = "lblMyKeywordsInfo"
        Me.lblMyKeywordsInfo.Size = New System.Drawing.Size(213, 17)
        Me.lblMyKeywordsInfo.TabIndex = 31
        Me.lblMyKeywordsInfo.Text = "(Separate Keywords Using Comma):"
        '
        'cmdAddTypos
        '
        Me.cmdAddTypos.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdAddTypos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAddTypos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddTypos.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddTypos.ForeColor = System.Drawing.Color.White
        Me.cmdAddTypos.Location = New System.Drawing.Point(424, 376)
        Me.cmdAddTypos.Name = "cmdAddTypos"
        Me.cmdAddTypos.Size = New System.Drawing.Size(144, 24)
        Me.cmdAddTypos.TabIndex = 30
        Me.cmdAddTypos.Text = "Add to My Keywords"
        '
        'cmdGenerateTypos
        '
        Me.cmdGenerateTypos.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdGenerateTypos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdGenerateTypos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGenerateTypos.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGenerateTypos.ForeColor = System.Drawing.Color.White
        Me.cmdGenerateTypos.Location = New System.Drawing.Point(576, 376)
        Me.cmdGenerateTypos.Name = "cmdGenerateTypos"
        Me.cmdGenerateTypos.Size = New System.Drawing.Size(144, 24)
        Me.cmdGenerateTypos.TabIndex = 29
        Me.cmdGenerateTypos.Text = "Generate Typos"
        '
        'lblKeywordTypos
        '
        Me.lblKeywordTypos.AutoSize = True
        Me.lblKeywordTypos.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeywordTypos.ForeColor = System.Drawing.Color.Black
        Me.lblKeywordTypos.Location = New System.Drawing.Point(48, 208)
        Me.lblKeywordTypos.Name = "lblKeywordTypos"
        Me.lblKeywordTypos.Size = New System.Drawing.Size(106, 17)
        Me.lblKeywordTypos.TabIndex = 26
        Me.lblKeywordTypos.Text = "Keyword Typos:"
        '
        'pnlTypos
        '
        Me.pnlTypos.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlTypos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTypos.Controls.Add(Me.lstTypos)
        Me.pnlTypos.Controls.Add(Me.txtTyposLimit)
        Me.pnlTypos.Controls.Add(Me.lblTyposLimit)
        Me.pnlTypos.Controls.Add(Me.cboKeyword)
        Me.pnlTypos.Controls.Add(Me.lblSelectKeyword)
        Me.pnlTypos.ForeColor = System.Drawing.Color.Black
        Me.pnlTypos.Location = New System.Drawing.Point(48, 232)
        Me.pnlTypos.Name = "pnlTypos"
        Me.pnlTypos.Size = New System.Drawing.Size(672, 136)
        Me.pnlTypos.TabIndex = 25
        '
        'lstTypos
        '
        Me.lstTypos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstTypos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstTypos.ForeColor = System.Drawing.Color.Black
        Me.lstTypos.Location = New System.Drawing.Point(376, 16)
        Me.lstTypos.Name = "lstTypos"
        Me.lstTypos.ScrollAlwaysVisible = True
        Me.lstTypos.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstTypos.Size = New System.Drawing.Size(280, 93)
        Me.lstTypos.Sorted = True
        Me.lstTypos.TabIndex = 33
        Me.ttInfo.SetToolTip(Me.lstTypos, "Hold Ctrl for Selecting Multiple Items")
        '
        'txtTyposLimit
        '
        Me.txtTyposLimit.BackColor = System.Drawing.Color.White
        Me.txtTyposLimit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTyposLimit.ForeColor = System.Drawing.Color.Black
        Me.txtTyposLimit.Location = New System.Drawing.Point(120, 72)
        Me.txtTyposLimit.Name = "txtTyposLimit"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
