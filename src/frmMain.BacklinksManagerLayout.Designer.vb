Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.lblFrames.Text = "< Extracting Data>"
        Me.lblFlash.Location = New System.Drawing.Point(232, 143)
        Me.lblFlash.Name = "lblFlash"
        Me.lblFlash.Size = New System.Drawing.Size(232, 16)
        Me.lblFlash.TabIndex = 60
        Me.lblFlash.Text = "< Extracting Data>"
        Me.lblKeywordsOnPage.Location = New System.Drawing.Point(232, 106)
        Me.lblKeywordsOnPage.Name = "lblKeywordsOnPage"
        Me.lblKeywordsOnPage.Size = New System.Drawing.Size(232, 16)
        Me.lblKeywordsOnPage.TabIndex = 59
        Me.lblKeywordsOnPage.Text = "< Extracting Data>"
        Me.lblPageDescription.Location = New System.Drawing.Point(232, 69)
        Me.lblPageDescription.Name = "lblPageDescription"
        Me.lblPageDescription.Size = New System.Drawing.Size(232, 16)
        Me.lblPageDescription.TabIndex = 58
        Me.lblPageDescription.Text = "< Extracting Data>"
        Me.lblPageTitle.Location = New System.Drawing.Point(232, 32)
        Me.lblPageTitle.Name = "lblPageTitle"
        Me.lblPageTitle.Size = New System.Drawing.Size(232, 16)
        Me.lblPageTitle.TabIndex = 57
        Me.lblPageTitle.Text = "< Extracting Data>"
        Me.lblPageInfo7.AutoSize = True
        Me.lblPageInfo7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPageInfo7.ForeColor = System.Drawing.Color.Black
        Me.lblPageInfo7.Location = New System.Drawing.Point(24, 254)
        Me.lblPageInfo7.Name = "lblPageInfo7"
        Me.lblPageInfo7.Size = New System.Drawing.Size(103, 17)
        Me.lblPageInfo7.TabIndex = 54
        Me.lblPageInfo7.Text = "Page Headings:"
        Me.lblPageInfo6.AutoSize = True
        Me.lblPageInfo6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPageInfo6.ForeColor = System.Drawing.Color.Black
        Me.lblPageInfo6.Location = New System.Drawing.Point(24, 217)
        Me.lblPageInfo6.Name = "lblPageInfo6"
        Me.lblPageInfo6.Size = New System.Drawing.Size(134, 17)
        Me.lblPageInfo6.TabIndex = 53
        Me.lblPageInfo6.Text = "ALT Tags in Images:"
        Me.lblPageInfo11.AutoSize = True
        Me.lblPageInfo11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPageInfo11.ForeColor = System.Drawing.Color.Black
        Me.lblPageInfo11.Location = New System.Drawing.Point(24, 331)
        Me.lblPageInfo11.Name = "lblPageInfo11"
        Me.lblPageInfo11.Size = New System.Drawing.Size(126, 17)
        Me.lblPageInfo11.TabIndex = 52
        Me.lblPageInfo11.Text = "Code to Text Ratio:"
        Me.lblPageInfo10.AutoSize = True
        Me.lblPageInfo10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPageInfo10.ForeColor = System.Drawing.Color.Black
        Me.lblPageInfo10.Location = New System.Drawing.Point(24, 291)
        Me.lblPageInfo10.Name = "lblPageInfo10"
        Me.lblPageInfo10.Size = New System.Drawing.Size(205, 17)
        Me.lblPageInfo10.TabIndex = 51
        Me.lblPageInfo10.Text = "Number of Words in Document:"
        Me.lblPageInfo5.AutoSize = True
        Me.lblPageInfo5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPageInfo5.ForeColor = System.Drawing.Color.Black
        Me.lblPageInfo5.Location = New System.Drawing.Point(24, 180)
        Me.lblPageInfo5.Name = "lblPageInfo5"
        Me.lblPageInfo5.Size = New System.Drawing.Size(56, 17)
        Me.lblPageInfo5.TabIndex = 50
        Me.lblPageInfo5.Text = "Frames:"
        Me.lblPageInfo4.AutoSize = True
        Me.lblPageInfo4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPageInfo4.ForeColor = System.Drawing.Color.Black
        Me.lblPageInfo4.Location = New System.Drawing.Point(24, 143)
        Me.lblPageInfo4.Name = "lblPageInfo4"
        Me.lblPageInfo4.Size = New System.Drawing.Size(186, 17)
        Me.lblPageInfo4.TabIndex = 49
        Me.lblPageInfo4.Text = "Flash Movies / Java Applets:"
        Me.lblPageInfo3.AutoSize = True
        Me.lblPageInfo3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPageInfo3.ForeColor = System.Drawing.Color.Black
        Me.lblPageInfo3.Location = New System.Drawing.Point(24, 106)
        Me.lblPageInfo3.Name = "lblPageInfo3"
        Me.lblPageInfo3.Size = New System.Drawing.Size(126, 17)
        Me.lblPageInfo3.TabIndex = 48
        Me.lblPageInfo3.Text = "Keywords on Page:"
        Me.lblPageInfo2.AutoSize = True
        Me.lblPageInfo2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPageInfo2.ForeColor = System.Drawing.Color.Black
        Me.lblPageInfo2.Location = New System.Drawing.Point(24, 69)
        Me.lblPageInfo2.Name = "lblPageInfo2"
        Me.lblPageInfo2.Size = New System.Drawing.Size(120, 17)
        Me.lblPageInfo2.TabIndex = 47
        Me.lblPageInfo2.Text = "Page Description: "
        Me.lblPageInfo1.AutoSize = True
        Me.lblPageInfo1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPageInfo1.ForeColor = System.Drawing.Color.Black
        Me.lblPageInfo1.Location = New System.Drawing.Point(24, 32)
        Me.lblPageInfo1.Name = "lblPageInfo1"
        Me.lblPageInfo1.Size = New System.Drawing.Size(72, 17)
        Me.lblPageInfo1.TabIndex = 46
        Me.lblPageInfo1.Text = "Page Title:"
        Me.cmdInspect.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdInspect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdInspect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInspect.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInspect.ForeColor = System.Drawing.Color.White
        Me.cmdInspect.Location = New System.Drawing.Point(432, 28)
        Me.cmdInspect.Name = "cmdInspect"
        Me.cmdInspect.Size = New System.Drawing.Size(88, 24)
        Me.cmdInspect.TabIndex = 48
        Me.cmdInspect.Text = "Inspect"
        Me.lnkPageURL.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.lnkPageURL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkPageURL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lnkPageURL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPageURL.ForeColor = System.Drawing.Color.DimGray
        Me.lnkPageURL.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkPageURL.LinkColor = System.Drawing.Color.DimGray
        Me.lnkPageURL.Location = New System.Drawing.Point(120, 32)
        Me.lnkPageURL.Name = "lnkPageURL"
        Me.lnkPageURL.Size = New System.Drawing.Size(296, 16)
        Me.lnkPageURL.TabIndex = 47
        Me.lnkPageURL.TabStop = True
        Me.lnkPageURL.Text = "--Extracting Data--"
        Me.lnkPageURL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkPageURL.UseMnemonic = False
        Me.lnkPageURL.VisitedLinkColor = System.Drawing.Color.Blue
        Me.lblInfo0.AutoSize = True
        Me.lblInfo0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo0.ForeColor = System.Drawing.Color.Black
        Me.lblInfo0.Location = New System.Drawing.Point(40, 32)
        Me.lblInfo0.Name = "lblInfo0"
        Me.lblInfo0.Size = New System.Drawing.Size(69, 17)
        Me.lblInfo0.TabIndex = 46
        Me.lblInfo0.Text = "Page URL:"
        Me.tbpKeywordOccurrence.AutoScroll = True
        Me.tbpKeywordOccurrence.BackColor = System.Drawing.Color.White
        Me.tbpKeywordOccurrence.Controls.Add(Me.cmdFindOccurrence)
        Me.tbpKeywordOccurrence.Controls.Add(Me.lblOtherKeywordOccurrence)
        Me.tbpKeywordOccurrence.Controls.Add(Me.lstOtherKeywordOccurrence)
        Me.tbpKeywordOccurrence.Controls.Add(Me.lblMyKeywordOccurrence)
        Me.tbpKeywordOccurrence.Controls.Add(Me.lstMyKeywordOccurrence)
        Me.tbpKeywordOccurrence.Location = New System.Drawing.Point(4, 25)
        Me.tbpKeywordOccurrence.Name = "tbpKeywordOccurrence"
        Me.tbpKeywordOccurrence.Size = New System.Drawing.Size(562, 490)
        Me.tbpKeywordOccurrence.TabIndex = 2
        Me.tbpKeywordOccurrence.Text = "Keyword Occurrence"
        Me.tbpKeywordOccurrence.Visible = False
        Me.cmdFindOccurrence.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdFindOccurrence.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdFindOccurrence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFindOccurrence.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFindOccurrence.ForeColor = System.Drawing.Color.White
        Me.cmdFindOccurrence.Location = New System.Drawing.Point(440, 24)
        Me.cmdFindOccurrence.Name = "cmdFindOccurrence"
        Me.cmdFindOccurrence.Size = New System.Drawing.Size(88, 24)
        Me.cmdFindOccurrence.TabIndex = 64
        Me.cmdFindOccurrence.Text = "Start"
        Me.lblOtherKeywordOccurrence.AutoSize = True
        Me.lblOtherKeywordOccurrence.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOtherKeywordOccurrence.ForeColor = System.Drawing.Color.Black
        Me.lblOtherKeywordOccurrence.Location = New System.Drawing.Point(32, 240)
        Me.lblOtherKeywordOccurrence.Name = "lblOtherKeywordOccurrence"
        Me.lblOtherKeywordOccurrence.Size = New System.Drawing.Size(219, 17)
        Me.lblOtherKeywordOccurrence.TabIndex = 63
        Me.lblOtherKeywordOccurrence.Text = "Other Keywords Occurred in Page"
        Me.lstOtherKeywordOccurrence.BackColor = System.Drawing.Color.White
        Me.lstOtherKeywordOccurrence.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstOtherKeywordOccurrence.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chKeywordOKO, Me.chOccurrenceOKO, Me.chInLinksOKO, Me.chInHeadingsOKO, Me.chInBoldsOKO, Me.chDensityOKO})
        Me.lstOtherKeywordOccurrence.ForeColor = System.Drawing.Color.Black
        Me.lstOtherKeywordOccurrence.FullRowSelect = True
        Me.lstOtherKeywordOccurrence.GridLines = True
        Me.lstOtherKeywordOccurrence.Location = New System.Drawing.Point(32, 264)
        Me.lstOtherKeywordOccurrence.Name = "lstOtherKeywordOccurrence"
        Me.lstOtherKeywordOccurrence.Size = New System.Drawing.Size(496, 168)
        Me.lstOtherKeywordOccurrence.TabIndex = 62
        Me.ttInfo.SetToolTip(Me.lstOtherKeywordOccurrence, "Keywords Other than Global Keywords Occurred in the Page.")
        Me.lstOtherKeywordOccurrence.View = System.Windows.Forms.View.Details
        Me.chKeywordOKO.Text = "Keyword"
        Me.chKeywordOKO.Width = 107
        Me.chOccurrenceOKO.Text = "Occurrence"
        Me.chOccurrenceOKO.Width = 78
        Me.chInLinksOKO.Text = "In Links"
        Me.chInLinksOKO.Width = 75
        Me.chInHeadingsOKO.Text = "In Headings"
        Me.chInHeadingsOKO.Width = 81
        Me.chInBoldsOKO.Text = "In Bold"
        Me.chInBoldsOKO.Width = 76
        Me.chDensityOKO.Text = "Density"
        Me.chDensityOKO.Width = 78
        Me.lblMyKeywordOccurrence.AutoSize = True
        Me.lblMyKeywordOccurrence.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMyKeywordOccurrence.ForeColor = System.Drawing.Color.Black
        Me.lblMyKeywordOccurrence.Location = New System.Drawing.Point(32, 28)
        Me.lblMyKeywordOccurrence.Name = "lblMyKeywordOccurrence"
        Me.lblMyKeywordOccurrence.Size = New System.Drawing.Size(202, 17)
        Me.lblMyKeywordOccurrence.TabIndex = 61
        Me.lblMyKeywordOccurrence.Text = "My Keywords Occurred in Page"
        Me.lstMyKeywordOccurrence.BackColor = System.Drawing.Color.White
        Me.lstMyKeywordOccurrence.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstMyKeywordOccurrence.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chKeywordKO, Me.chOccurrenceKO, Me.chInLinksKO, Me.chInHeadingsKO, Me.chInBoldsKO, Me.chDensityKO})
        Me.lstMyKeywordOccurrence.ForeColor = System.Drawing.Color.Black
        Me.lstMyKeywordOccurrence.FullRowSelect = True
        Me.lstMyKeywordOccurrence.GridLines = True
        Me.lstMyKeywordOccurrence.Location = New System.Drawing.Point(32, 56)
        Me.lstMyKeywordOccurrence.Name = "lstMyKeywordOccurrence"
        Me.lstMyKeywordOccurrence.Size = New System.Drawing.Size(496, 168)
        Me.lstMyKeywordOccurrence.TabIndex = 8
        Me.ttInfo.SetToolTip(Me.lstMyKeywordOccurrence, "Occurrence of Keywords in your Page.")
        Me.lstMyKeywordOccurrence.View = System.Windows.Forms.View.Details
        Me.chKeywordKO.Text = "Keyword"
        Me.chKeywordKO.Width = 107
        Me.chOccurrenceKO.Text = "Occurrence"
        Me.chOccurrenceKO.Width = 78
        Me.chInLinksKO.Text = "In Links"
        Me.chInLinksKO.Width = 76
        Me.chInHeadingsKO.Text = "In Headings"
        Me.chInHeadingsKO.Width = 81
        Me.chInBoldsKO.Text = "In Bold"
        Me.chInBoldsKO.Width = 74
        Me.chDensityKO.Text = "Density"
        Me.chDensityKO.Width = 78
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuTools, Me.mnuHelp})
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileSep1, Me.mnuFileSave, Me.mnuFileClose, Me.mnuFileSep2, Me.mnuFileExit})
        Me.mnuFile.Text = "File"
        Me.mnuFileNew.Index = 0
        Me.mnuFileNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuFileNew.Text = "&New"
        Me.mnuFileOpen.Index = 1
        Me.mnuFileOpen.Text = "&Open"
        Me.mnuFileSep1.Index = 2
        Me.mnuFileSep1.Text = "-"
        Me.mnuFileSave.Index = 3
        Me.mnuFileSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuFileSave.Text = "Save"
        Me.mnuFileClose.Index = 4
        Me.mnuFileClose.Text = "&Close"
        Me.mnuFileSep2.Index = 5
        Me.mnuFileSep2.Text = "-"
        Me.mnuFileExit.Index = 6
        Me.mnuFileExit.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.mnuFileExit.Text = "E&xit"
        Me.mnuTools.Index = 1
        Me.mnuTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToolsSiteManager, Me.mnuToolsKeywordManager, Me.mnuToolsRankManager, Me.mnuToolsBacklinksManager, Me.mnuToolsCompetitorsManager})
        Me.mnuTools.Text = "Tools"
        Me.mnuTools.Visible = False
        Me.mnuToolsSiteManager.Index = 0
        Me.mnuToolsSiteManager.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToolsSiteManagerMyStatus, Me.mnuToolsSiteManagerPageInspector, Me.mnuToolsSiteManagerKeywordOcc})
        Me.mnuToolsSiteManager.Text = "Site Manager"
        Me.mnuToolsSiteManagerMyStatus.Index = 0
        Me.mnuToolsSiteManagerMyStatus.Text = "My Status"
        Me.mnuToolsSiteManagerPageInspector.Index = 1
        Me.mnuToolsSiteManagerPageInspector.Text = "Page Inspector"
        Me.mnuToolsSiteManagerKeywordOcc.Index = 2
        Me.mnuToolsSiteManagerKeywordOcc.Text = "Keyword Occurrence Report"
        Me.mnuToolsKeywordManager.Index = 1
        Me.mnuToolsKeywordManager.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToolsKMMyKeywords, Me.mnuToolsKMKeywordPopularity, Me.mnuToolsKMGoogle, Me.mnuToolsKMOverture, Me.mnuToolsKMCompetitors})
        Me.mnuToolsKeywordManager.Text = "Keyword Manager"
        Me.mnuToolsKMMyKeywords.Index = 0
        Me.mnuToolsKMMyKeywords.Text = "My Keywords"
        Me.mnuToolsKMKeywordPopularity.Index = 1
        Me.mnuToolsKMKeywordPopularity.Text = "Keyword Popularity Finder"
        Me.mnuToolsKMGoogle.Index = 2
        Me.mnuToolsKMGoogle.Text = "Google Keyword Suggestions"
        Me.mnuToolsKMOverture.Index = 3
        Me.mnuToolsKMOverture.Text = "Overture Keyword Suggestions"
        Me.mnuToolsKMCompetitors.Index = 4
        Me.mnuToolsKMCompetitors.Text = "Competitor's Keywords Finder"
        Me.mnuToolsRankManager.Index = 2
        Me.mnuToolsRankManager.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToolsRMGoogle, Me.mnuToolsYahoo, Me.mnuToolsMSN})
        Me.mnuToolsRankManager.Text = "Rank Manager"
        Me.mnuToolsRMGoogle.Index = 0
        Me.mnuToolsRMGoogle.Text = "Google Rank Finder"
        Me.mnuToolsYahoo.Index = 1
        Me.mnuToolsYahoo.Text = "Yahoo Rank Finder"
        Me.mnuToolsMSN.Index = 2
        Me.mnuToolsMSN.Text = "MSN Rank Finder"
        Me.mnuToolsBacklinksManager.Index = 3
        Me.mnuToolsBacklinksManager.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToolsBMGoogle, Me.mnuToolsBMYahoo, Me.mnuToolsBMMSN, Me.mnuToolsBMSuggestions})
        Me.mnuToolsBacklinksManager.Text = "Backlinks Manager"
        Me.mnuToolsBMGoogle.Index = 0
        Me.mnuToolsBMGoogle.Text = "Google Backlinks Finder"
        Me.mnuToolsBMYahoo.Index = 1
        Me.mnuToolsBMYahoo.Text = "Yahoo Backlinks Finder"
        Me.mnuToolsBMMSN.Index = 2
        Me.mnuToolsBMMSN.Text = "MSN Backlinks Finder"
        Me.mnuToolsBMSuggestions.Index = 3
        Me.mnuToolsBMSuggestions.Text = "Backlinks Suggestions"
        Me.mnuToolsCompetitorsManager.Index = 4
        Me.mnuToolsCompetitorsManager.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToolsCompetitorsManagerMyCompetitors, Me.mnuToolsCompetitorsManagerKeywordOcc, Me.mnuToolsCompetitorsManagerRank, Me.mnuToolsCompetitorsManagerBacklinks})
        Me.mnuToolsCompetitorsManager.Text = "Competitors Manager"
        Me.mnuToolsCompetitorsManagerMyCompetitors.Index = 0
        Me.mnuToolsCompetitorsManagerMyCompetitors.Text = "My Competitors"
        Me.mnuToolsCompetitorsManagerKeywordOcc.Index = 1
        Me.mnuToolsCompetitorsManagerKeywordOcc.Text = "Keyword Occurrence Comparison"
        Me.mnuToolsCompetitorsManagerRank.Index = 2
        Me.mnuToolsCompetitorsManagerRank.Text = "Rank Comparison"
        Me.mnuToolsCompetitorsManagerBacklinks.Index = 3
        Me.mnuToolsCompetitorsManagerBacklinks.Text = "Backlinks Comparison"
        Me.mnuHelp.Index = 2
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpSpiderPuller, Me.mnuHelpSep1, Me.mnuHelpOnWeb, Me.mnuHelpAbout})
        Me.mnuHelp.Text = "Help"
        Me.mnuHelpSpiderPuller.Index = 0
        Me.mnuHelpSpiderPuller.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.mnuHelpSpiderPuller.Text = "SpiderPuller Help"
        Me.mnuHelpSep1.Index = 1
        Me.mnuHelpSep1.Text = "-"
        Me.mnuHelpOnWeb.Index = 2
        Me.mnuHelpOnWeb.Text = "SpiderPuller On Web"
        Me.mnuHelpAbout.Index = 3
        Me.mnuHelpAbout.Text = "About SpiderPuller"
        Me.pnlBacklinksManager.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBacklinksManager.AutoScroll = True
        Me.pnlBacklinksManager.BackColor = System.Drawing.Color.MintCream
        Me.pnlBacklinksManager.Controls.Add(Me.picBacklinksManager)
        Me.pnlBacklinksManager.Controls.Add(Me.tbBacklinksManager)
        Me.pnlBacklinksManager.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlBacklinksManager.ForeColor = System.Drawing.Color.Black
        Me.pnlBacklinksManager.Location = New System.Drawing.Point(256, 104)
        Me.pnlBacklinksManager.Name = "pnlBacklinksManager"
        Me.pnlBacklinksManager.Size = New System.Drawing.Size(808, 603)
        Me.pnlBacklinksManager.TabIndex = 14
        Me.picBacklinksManager.Image = CType(resources.GetObject("picBacklinksManager.Image"), System.Drawing.Image)
        Me.picBacklinksManager.Location = New System.Drawing.Point(16, 24)
        Me.picBacklinksManager.Name = "picBacklinksManager"
        Me.picBacklinksManager.Size = New System.Drawing.Size(240, 32)
        Me.picBacklinksManager.TabIndex = 3
        Me.picBacklinksManager.TabStop = False
        Me.tbBacklinksManager.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbBacklinksManager.Appearance = Dotnetrix.Controls.TabAppearanceEX.Buttons
        Me.tbBacklinksManager.BackColor = System.Drawing.Color.MintCream
        Me.tbBacklinksManager.Controls.Add(Me.tbpGoogleBacklinks)
        Me.tbBacklinksManager.Controls.Add(Me.tbpYahooBacklinks)
        Me.tbBacklinksManager.Controls.Add(Me.tbpMSNBacklinks)
        Me.tbBacklinksManager.Controls.Add(Me.tbpBacklinksSuggestions)
        Me.tbBacklinksManager.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBacklinksManager.ForeColor = System.Drawing.Color.Black
        Me.tbBacklinksManager.Location = New System.Drawing.Point(16, 72)
        Me.tbBacklinksManager.Name = "tbBacklinksManager"
        Me.tbBacklinksManager.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbBacklinksManager.SelectedIndex = 0
        Me.tbBacklinksManager.SelectedTabColor = System.Drawing.Color.White
        Me.tbBacklinksManager.ShowToolTips = True
        Me.tbBacklinksManager.Size = New System.Drawing.Size(776, 519)
        Me.tbBacklinksManager.TabColor = System.Drawing.Color.Lavender
        Me.tbBacklinksManager.TabIndex = 2
        Me.tbBacklinksManager.UseVisualStyles = False
        Me.tbpGoogleBacklinks.AutoScroll = True
        Me.tbpGoogleBacklinks.BackColor = System.Drawing.Color.White
        Me.tbpGoogleBacklinks.Controls.Add(Me.txtLimitGoogleBacklinks)
        Me.tbpGoogleBacklinks.Controls.Add(Me.lblLimitGoogleBacklinks)
        Me.tbpGoogleBacklinks.Controls.Add(Me.cmdGooglebacklinks)
        Me.tbpGoogleBacklinks.Controls.Add(Me.lstGoogleBacklinks)
        Me.tbpGoogleBacklinks.ForeColor = System.Drawing.Color.Black
        Me.tbpGoogleBacklinks.Location = New System.Drawing.Point(4, 25)
        Me.tbpGoogleBacklinks.Name = "tbpGoogleBacklinks"
        Me.tbpGoogleBacklinks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbpGoogleBacklinks.Size = New System.Drawing.Size(768, 490)
        Me.tbpGoogleBacklinks.TabIndex = 3
        Me.tbpGoogleBacklinks.Text = "Google Backlinks Finder"
        Me.tbpGoogleBacklinks.Visible = False
        Me.txtLimitGoogleBacklinks.BackColor = System.Drawing.Color.White
        Me.txtLimitGoogleBacklinks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLimitGoogleBacklinks.ForeColor = System.Drawing.Color.Black
        Me.txtLimitGoogleBacklinks.Location = New System.Drawing.Point(536, 50)
        Me.txtLimitGoogleBacklinks.Name = "txtLimitGoogleBacklinks"
        Me.txtLimitGoogleBacklinks.Size = New System.Drawing.Size(40, 21)
        Me.txtLimitGoogleBacklinks.TabIndex = 6
        Me.txtLimitGoogleBacklinks.Text = "10"
        Me.txtLimitGoogleBacklinks.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ttInfo.SetToolTip(Me.txtLimitGoogleBacklinks, "Number of Backlinks to suggest. Maximum 100")
        Me.lblLimitGoogleBacklinks.AutoSize = True
        Me.lblLimitGoogleBacklinks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimitGoogleBacklinks.ForeColor = System.Drawing.Color.Black
        Me.lblLimitGoogleBacklinks.Location = New System.Drawing.Point(440, 52)
        Me.lblLimitGoogleBacklinks.Name = "lblLimitGoogleBacklinks"
        Me.lblLimitGoogleBacklinks.Size = New System.Drawing.Size(98, 17)
        Me.lblLimitGoogleBacklinks.TabIndex = 5
        Me.lblLimitGoogleBacklinks.Text = "Limit Results to:"
        Me.cmdGooglebacklinks.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdGooglebacklinks.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdGooglebacklinks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGooglebacklinks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGooglebacklinks.ForeColor = System.Drawing.Color.White
        Me.cmdGooglebacklinks.Location = New System.Drawing.Point(592, 48)
        Me.cmdGooglebacklinks.Name = "cmdGooglebacklinks"
        Me.cmdGooglebacklinks.Size = New System.Drawing.Size(144, 24)
        Me.cmdGooglebacklinks.TabIndex = 4
        Me.cmdGooglebacklinks.Text = "Find Google Backlinks"
        Me.lstGoogleBacklinks.BackColor = System.Drawing.Color.White
        Me.lstGoogleBacklinks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstGoogleBacklinks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chGoogleBacklinkURL, Me.chGoogleBacklinkAnchorText, Me.chGoogleBacklinkAnchorURL})
        Me.lstGoogleBacklinks.ForeColor = System.Drawing.Color.Black
        Me.lstGoogleBacklinks.FullRowSelect = True
        Me.lstGoogleBacklinks.GridLines = True
        Me.lstGoogleBacklinks.Location = New System.Drawing.Point(32, 88)
        Me.lstGoogleBacklinks.Name = "lstGoogleBacklinks"
        Me.lstGoogleBacklinks.Size = New System.Drawing.Size(704, 355)
        Me.lstGoogleBacklinks.TabIndex = 0
        Me.ttInfo.SetToolTip(Me.lstGoogleBacklinks, "Backlinks from Google. Right Click for Options")
        Me.lstGoogleBacklinks.View = System.Windows.Forms.View.Details
        Me.chGoogleBacklinkURL.Text = "Backlink Address"
        Me.chGoogleBacklinkURL.Width = 252
        Me.chGoogleBacklinkAnchorText.Text = "Backlink Anchor Text"
        Me.chGoogleBacklinkAnchorText.Width = 200
        Me.chGoogleBacklinkAnchorURL.Text = "Linking to Page"
        Me.chGoogleBacklinkAnchorURL.Width = 251
        Me.tbpYahooBacklinks.AutoScroll = True
        Me.tbpYahooBacklinks.Controls.Add(Me.txtLimitYahooBacklinks)
        Me.tbpYahooBacklinks.Controls.Add(Me.lblLimitYahooBacklinks)
        Me.tbpYahooBacklinks.Controls.Add(Me.cmdYahooBacklinks)
        Me.tbpYahooBacklinks.Controls.Add(Me.lstYahooBacklinks)
        Me.tbpYahooBacklinks.Location = New System.Drawing.Point(4, 25)
        Me.tbpYahooBacklinks.Name = "tbpYahooBacklinks"
        Me.tbpYahooBacklinks.Size = New System.Drawing.Size(768, 490)
        Me.tbpYahooBacklinks.TabIndex = 5
        Me.tbpYahooBacklinks.Text = "Yahoo Backlinks Finder"
        Me.txtLimitYahooBacklinks.BackColor = System.Drawing.Color.White
        Me.txtLimitYahooBacklinks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLimitYahooBacklinks.ForeColor = System.Drawing.Color.Black
        Me.txtLimitYahooBacklinks.Location = New System.Drawing.Point(536, 50)
        Me.txtLimitYahooBacklinks.Name = "txtLimitYahooBacklinks"
        Me.txtLimitYahooBacklinks.Size = New System.Drawing.Size(40, 21)
        Me.txtLimitYahooBacklinks.TabIndex = 10
        Me.txtLimitYahooBacklinks.Text = "10"
        Me.txtLimitYahooBacklinks.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ttInfo.SetToolTip(Me.txtLimitYahooBacklinks, "Number of Backlinks to suggest. Maximum 100")
        Me.lblLimitYahooBacklinks.AutoSize = True
        Me.lblLimitYahooBacklinks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimitYahooBacklinks.ForeColor = System.Drawing.Color.Black
        Me.lblLimitYahooBacklinks.Location = New System.Drawing.Point(440, 52)
        Me.lblLimitYahooBacklinks.Name = "lblLimitYahooBacklinks"
        Me.lblLimitYahooBacklinks.Size = New System.Drawing.Size(98, 17)
        Me.lblLimitYahooBacklinks.TabIndex = 9
        Me.lblLimitYahooBacklinks.Text = "Limit Results to:"
        Me.cmdYahooBacklinks.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdYahooBacklinks.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdYahooBacklinks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdYahooBacklinks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdYahooBacklinks.ForeColor = System.Drawing.Color.White
        Me.cmdYahooBacklinks.Location = New System.Drawing.Point(592, 48)
        Me.cmdYahooBacklinks.Name = "cmdYahooBacklinks"
        Me.cmdYahooBacklinks.Size = New System.Drawing.Size(144, 24)
        Me.cmdYahooBacklinks.TabIndex = 8
        Me.cmdYahooBacklinks.Text = "Find Yahoo Backlinks"
        Me.lstYahooBacklinks.BackColor = System.Drawing.Color.White
        Me.lstYahooBacklinks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstYahooBacklinks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chYahooBacklinkAddress, Me.chYahooBacklinkAnchorText, Me.chYahooBacklinkAnchorURL})
        Me.lstYahooBacklinks.ForeColor = System.Drawing.Color.Black
        Me.lstYahooBacklinks.FullRowSelect = True
        Me.lstYahooBacklinks.GridLines = True
        Me.lstYahooBacklinks.Location = New System.Drawing.Point(32, 88)
        Me.lstYahooBacklinks.Name = "lstYahooBacklinks"
        Me.lstYahooBacklinks.Size = New System.Drawing.Size(704, 355)
        Me.lstYahooBacklinks.TabIndex = 7
        Me.ttInfo.SetToolTip(Me.lstYahooBacklinks, "Right Click for Options")
        Me.lstYahooBacklinks.View = System.Windows.Forms.View.Details
        Me.chYahooBacklinkAddress.Text = "Backlink Address"
        Me.chYahooBacklinkAddress.Width = 252
        Me.chYahooBacklinkAnchorText.Text = "Backlink Anchor Text"
        Me.chYahooBacklinkAnchorText.Width = 200
        Me.chYahooBacklinkAnchorURL.Text = "Linking to Page"
        Me.chYahooBacklinkAnchorURL.Width = 251
        Me.tbpMSNBacklinks.AutoScroll = True
        Me.tbpMSNBacklinks.Controls.Add(Me.txtLimitMSNBacklinks)
        Me.tbpMSNBacklinks.Controls.Add(Me.lblLimitMSNBacklinks)
        Me.tbpMSNBacklinks.Controls.Add(Me.cmdMSNBacklinks)
        Me.tbpMSNBacklinks.Controls.Add(Me.lstMSNBacklinks)
        Me.tbpMSNBacklinks.Location = New System.Drawing.Point(4, 25)
        Me.tbpMSNBacklinks.Name = "tbpMSNBacklinks"
        Me.tbpMSNBacklinks.Size = New System.Drawing.Size(768, 490)
        Me.tbpMSNBacklinks.TabIndex = 4
        Me.tbpMSNBacklinks.Text = "MSN Backlinks Finder"
        Me.tbpMSNBacklinks.Visible = False
        Me.txtLimitMSNBacklinks.BackColor = System.Drawing.Color.White
        Me.txtLimitMSNBacklinks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLimitMSNBacklinks.ForeColor = System.Drawing.Color.Black
        Me.txtLimitMSNBacklinks.Location = New System.Drawing.Point(536, 50)
        Me.txtLimitMSNBacklinks.Name = "txtLimitMSNBacklinks"
        Me.txtLimitMSNBacklinks.Size = New System.Drawing.Size(40, 21)
        Me.txtLimitMSNBacklinks.TabIndex = 14
        Me.txtLimitMSNBacklinks.Text = "10"
        Me.txtLimitMSNBacklinks.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ttInfo.SetToolTip(Me.txtLimitMSNBacklinks, "Number of Backlinks to Find. Maximum 100")
        Me.lblLimitMSNBacklinks.AutoSize = True
        Me.lblLimitMSNBacklinks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimitMSNBacklinks.ForeColor = System.Drawing.Color.Black
        Me.lblLimitMSNBacklinks.Location = New System.Drawing.Point(440, 52)
        Me.lblLimitMSNBacklinks.Name = "lblLimitMSNBacklinks"
        Me.lblLimitMSNBacklinks.Size = New System.Drawing.Size(98, 17)
        Me.lblLimitMSNBacklinks.TabIndex = 13
        Me.lblLimitMSNBacklinks.Text = "Limit Results to:"
        Me.cmdMSNBacklinks.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdMSNBacklinks.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdMSNBacklinks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMSNBacklinks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMSNBacklinks.ForeColor = System.Drawing.Color.White
        Me.cmdMSNBacklinks.Location = New System.Drawing.Point(592, 48)
        Me.cmdMSNBacklinks.Name = "cmdMSNBacklinks"
        Me.cmdMSNBacklinks.Size = New System.Drawing.Size(144, 24)
        Me.cmdMSNBacklinks.TabIndex = 12
        Me.cmdMSNBacklinks.Text = "Find MSN Backlinks"
        Me.lstMSNBacklinks.BackColor = System.Drawing.Color.White
        Me.lstMSNBacklinks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstMSNBacklinks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chMSNBacklinkAddress, Me.chMSNBacklinkAnchorText, Me.chMSNBacklinkAnchorURL})
        Me.lstMSNBacklinks.ForeColor = System.Drawing.Color.Black
        Me.lstMSNBacklinks.FullRowSelect = True
        Me.lstMSNBacklinks.GridLines = True
        Me.lstMSNBacklinks.Location = New System.Drawing.Point(32, 88)
        Me.lstMSNBacklinks.Name = "lstMSNBacklinks"
        Me.lstMSNBacklinks.Size = New System.Drawing.Size(704, 355)
        Me.lstMSNBacklinks.TabIndex = 11
        Me.ttInfo.SetToolTip(Me.lstMSNBacklinks, "Backlinks from MSN. Right click for Options.")
        Me.lstMSNBacklinks.View = System.Windows.Forms.View.Details
        Me.chMSNBacklinkAddress.Text = "Backlink Address"
        Me.chMSNBacklinkAddress.Width = 252
        Me.chMSNBacklinkAnchorText.Text = "Backlink Anchor Text"
        Me.chMSNBacklinkAnchorText.Width = 200
        Me.chMSNBacklinkAnchorURL.Text = "Linking to Page"
        Me.chMSNBacklinkAnchorURL.Width = 251
        Me.tbpBacklinksSuggestions.AutoScroll = True
        Me.tbpBacklinksSuggestions.BackColor = System.Drawing.Color.White
        Me.tbpBacklinksSuggestions.Controls.Add(Me.txtLimitBacklinksSuggestions)
        Me.tbpBacklinksSuggestions.Controls.Add(Me.lblLimitBacklinksSuggestions)
        Me.tbpBacklinksSuggestions.Controls.Add(Me.cmdBacklinksSuggestions)
        Me.tbpBacklinksSuggestions.Controls.Add(Me.lstBacklinksSuggestions)
        Me.tbpBacklinksSuggestions.Location = New System.Drawing.Point(4, 25)
        Me.tbpBacklinksSuggestions.Name = "tbpBacklinksSuggestions"
        Me.tbpBacklinksSuggestions.Size = New System.Drawing.Size(768, 490)
        Me.tbpBacklinksSuggestions.TabIndex = 2
        Me.tbpBacklinksSuggestions.Text = "Backlinks Suggestions"
        Me.tbpBacklinksSuggestions.Visible = False
        Me.txtLimitBacklinksSuggestions.BackColor = System.Drawing.Color.White
        Me.txtLimitBacklinksSuggestions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLimitBacklinksSuggestions.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimitBacklinksSuggestions.ForeColor = System.Drawing.Color.Black
        Me.txtLimitBacklinksSuggestions.Location = New System.Drawing.Point(536, 50)
        Me.txtLimitBacklinksSuggestions.Name = "txtLimitBacklinksSuggestions"
        Me.txtLimitBacklinksSuggestions.Size = New System.Drawing.Size(40, 21)
        Me.txtLimitBacklinksSuggestions.TabIndex = 10
        Me.txtLimitBacklinksSuggestions.Text = "10"
        Me.txtLimitBacklinksSuggestions.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ttInfo.SetToolTip(Me.txtLimitBacklinksSuggestions, "Number of Backlinks to Suggest.  Maximum 100")
        Me.lblLimitBacklinksSuggestions.AutoSize = True
        Me.lblLimitBacklinksSuggestions.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimitBacklinksSuggestions.ForeColor = System.Drawing.Color.Black
        Me.lblLimitBacklinksSuggestions.Location = New System.Drawing.Point(440, 52)
        Me.lblLimitBacklinksSuggestions.Name = "lblLimitBacklinksSuggestions"
        Me.lblLimitBacklinksSuggestions.Size = New System.Drawing.Size(98, 17)
        Me.lblLimitBacklinksSuggestions.TabIndex = 9
        Me.lblLimitBacklinksSuggestions.Text = "Limit Results to:"
        Me.cmdBacklinksSuggestions.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdBacklinksSuggestions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdBacklinksSuggestions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBacklinksSuggestions.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBacklinksSuggestions.ForeColor = System.Drawing.Color.White
        Me.cmdBacklinksSuggestions.Location = New System.Drawing.Point(592, 48)
        Me.cmdBacklinksSuggestions.Name = "cmdBacklinksSuggestions"
        Me.cmdBacklinksSuggestions.Size = New System.Drawing.Size(144, 24)
        Me.cmdBacklinksSuggestions.TabIndex = 8
        Me.cmdBacklinksSuggestions.Text = "Get Suggestions"
        Me.lstBacklinksSuggestions.BackColor = System.Drawing.Color.White
        Me.lstBacklinksSuggestions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstBacklinksSuggestions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chBacklinkAddressSuggest})
        Me.lstBacklinksSuggestions.ForeColor = System.Drawing.Color.Black
        Me.lstBacklinksSuggestions.FullRowSelect = True
        Me.lstBacklinksSuggestions.GridLines = True
        Me.lstBacklinksSuggestions.Location = New System.Drawing.Point(32, 88)
        Me.lstBacklinksSuggestions.Name = "lstBacklinksSuggestions"
        Me.lstBacklinksSuggestions.Size = New System.Drawing.Size(704, 355)
        Me.lstBacklinksSuggestions.TabIndex = 7
        Me.ttInfo.SetToolTip(Me.lstBacklinksSuggestions, "Backlinks Used by the Competitors. Right Click for Options")
        Me.lstBacklinksSuggestions.View = System.Windows.Forms.View.Details
        Me.chBacklinkAddressSuggest.Text = "Backlink Address"
        Me.chBacklinkAddressSuggest.Width = 703
        Me.pnlCompetitorsManager.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCompetitorsManager.AutoScroll = True
        Me.pnlCompetitorsManager.BackColor = System.Drawing.Color.MintCream
        Me.pnlCompetitorsManager.Controls.Add(Me.picCompetitors)
        Me.pnlCompetitorsManager.Controls.Add(Me.tbCompetitorsManager)
        Me.pnlCompetitorsManager.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlCompetitorsManager.ForeColor = System.Drawing.Color.Black
    End Sub

#End Region

End Class
