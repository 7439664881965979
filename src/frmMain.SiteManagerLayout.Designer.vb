Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.txtTyposLimit.Size = New System.Drawing.Size(40, 21)
        Me.txtTyposLimit.TabIndex = 32
        Me.txtTyposLimit.Text = "10"
        Me.txtTyposLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ttInfo.SetToolTip(Me.txtTyposLimit, "Number of Typos to be generated for selected Keyword. Maximum 100")
        Me.lblTyposLimit.AutoSize = True
        Me.lblTyposLimit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTyposLimit.ForeColor = System.Drawing.Color.Black
        Me.lblTyposLimit.Location = New System.Drawing.Point(16, 72)
        Me.lblTyposLimit.Name = "lblTyposLimit"
        Me.lblTyposLimit.Size = New System.Drawing.Size(98, 17)
        Me.lblTyposLimit.TabIndex = 31
        Me.lblTyposLimit.Text = "Limit Results to:"
        Me.cboKeyword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboKeyword.BackColor = System.Drawing.Color.White
        Me.cboKeyword.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKeyword.ForeColor = System.Drawing.Color.Black
        Me.cboKeyword.Location = New System.Drawing.Point(120, 40)
        Me.cboKeyword.Name = "cboKeyword"
        Me.cboKeyword.Size = New System.Drawing.Size(232, 20)
        Me.cboKeyword.TabIndex = 30
        Me.ttInfo.SetToolTip(Me.cboKeyword, "Select Keyword to Generate Typos")
        Me.lblSelectKeyword.AutoSize = True
        Me.lblSelectKeyword.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectKeyword.ForeColor = System.Drawing.Color.Black
        Me.lblSelectKeyword.Location = New System.Drawing.Point(16, 40)
        Me.lblSelectKeyword.Name = "lblSelectKeyword"
        Me.lblSelectKeyword.Size = New System.Drawing.Size(97, 17)
        Me.lblSelectKeyword.TabIndex = 29
        Me.lblSelectKeyword.Text = "Select Keyword:"
        Me.cmdSaveKeywords.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdSaveKeywords.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSaveKeywords.Enabled = False
        Me.cmdSaveKeywords.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSaveKeywords.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveKeywords.ForeColor = System.Drawing.Color.White
        Me.cmdSaveKeywords.Location = New System.Drawing.Point(608, 176)
        Me.cmdSaveKeywords.Name = "cmdSaveKeywords"
        Me.cmdSaveKeywords.Size = New System.Drawing.Size(112, 24)
        Me.cmdSaveKeywords.TabIndex = 24
        Me.cmdSaveKeywords.Text = "Update"
        Me.txtKeywords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKeywords.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKeywords.ForeColor = System.Drawing.Color.Black
        Me.txtKeywords.Location = New System.Drawing.Point(48, 72)
        Me.txtKeywords.Multiline = True
        Me.txtKeywords.Name = "txtKeywords"
        Me.txtKeywords.Size = New System.Drawing.Size(672, 96)
        Me.txtKeywords.TabIndex = 23
        Me.txtKeywords.Text = ""
        Me.ttInfo.SetToolTip(Me.txtKeywords, "Type Comma Separated Keywords to Add More.")
        Me.lblMyKeywords.AutoSize = True
        Me.lblMyKeywords.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMyKeywords.ForeColor = System.Drawing.Color.Black
        Me.lblMyKeywords.Location = New System.Drawing.Point(48, 40)
        Me.lblMyKeywords.Name = "lblMyKeywords"
        Me.lblMyKeywords.Size = New System.Drawing.Size(89, 17)
        Me.lblMyKeywords.TabIndex = 22
        Me.lblMyKeywords.Text = "My Keywords"
        Me.tbpGoogleSuggestions.Controls.Add(Me.cmdAddGoogleKeywords)
        Me.tbpGoogleSuggestions.Controls.Add(Me.txtLimitGoogle)
        Me.tbpGoogleSuggestions.Controls.Add(Me.lblLimitGoogle)
        Me.tbpGoogleSuggestions.Controls.Add(Me.cmdSuggestGoogle)
        Me.tbpGoogleSuggestions.Controls.Add(Me.lstGoogleKeywords)
        Me.tbpGoogleSuggestions.Location = New System.Drawing.Point(4, 25)
        Me.tbpGoogleSuggestions.Name = "tbpGoogleSuggestions"
        Me.tbpGoogleSuggestions.Size = New System.Drawing.Size(768, 490)
        Me.tbpGoogleSuggestions.TabIndex = 2
        Me.tbpGoogleSuggestions.Text = "Google Keyword Suggestion"
        Me.cmdAddGoogleKeywords.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddGoogleKeywords.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdAddGoogleKeywords.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAddGoogleKeywords.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddGoogleKeywords.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddGoogleKeywords.ForeColor = System.Drawing.Color.White
        Me.cmdAddGoogleKeywords.Location = New System.Drawing.Point(592, 432)
        Me.cmdAddGoogleKeywords.Name = "cmdAddGoogleKeywords"
        Me.cmdAddGoogleKeywords.Size = New System.Drawing.Size(144, 24)
        Me.cmdAddGoogleKeywords.TabIndex = 18
        Me.cmdAddGoogleKeywords.Text = "Add to My Keywords"
        Me.txtLimitGoogle.BackColor = System.Drawing.Color.White
        Me.txtLimitGoogle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLimitGoogle.ForeColor = System.Drawing.Color.Black
        Me.txtLimitGoogle.Location = New System.Drawing.Point(552, 50)
        Me.txtLimitGoogle.Name = "txtLimitGoogle"
        Me.txtLimitGoogle.Size = New System.Drawing.Size(40, 21)
        Me.txtLimitGoogle.TabIndex = 14
        Me.txtLimitGoogle.Text = "10"
        Me.txtLimitGoogle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ttInfo.SetToolTip(Me.txtLimitGoogle, "Enter Limit for Suggestions between 5 and 100.  Choose lower value if you have Sl" & _
                "ow Connection. Maximum 100")
        Me.lblLimitGoogle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimitGoogle.ForeColor = System.Drawing.Color.Black
        Me.lblLimitGoogle.Location = New System.Drawing.Point(312, 52)
        Me.lblLimitGoogle.Name = "lblLimitGoogle"
        Me.lblLimitGoogle.Size = New System.Drawing.Size(256, 16)
        Me.lblLimitGoogle.TabIndex = 13
        Me.lblLimitGoogle.Text = "Maximum Suggestions for Each Keyword:"
        Me.cmdSuggestGoogle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdSuggestGoogle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSuggestGoogle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSuggestGoogle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSuggestGoogle.ForeColor = System.Drawing.Color.White
        Me.cmdSuggestGoogle.Location = New System.Drawing.Point(608, 48)
        Me.cmdSuggestGoogle.Name = "cmdSuggestGoogle"
        Me.cmdSuggestGoogle.Size = New System.Drawing.Size(128, 24)
        Me.cmdSuggestGoogle.TabIndex = 12
        Me.cmdSuggestGoogle.Text = "Find Keywords"
        Me.lstGoogleKeywords.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstGoogleKeywords.BackColor = System.Drawing.Color.White
        Me.lstGoogleKeywords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstGoogleKeywords.CheckBoxes = True
        Me.lstGoogleKeywords.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chKeywordGKS, Me.chPopularityGKS, Me.chCompetingGKS})
        Me.lstGoogleKeywords.ForeColor = System.Drawing.Color.Black
        Me.lstGoogleKeywords.FullRowSelect = True
        Me.lstGoogleKeywords.GridLines = True
        Me.lstGoogleKeywords.Location = New System.Drawing.Point(32, 88)
        Me.lstGoogleKeywords.Name = "lstGoogleKeywords"
        Me.lstGoogleKeywords.Size = New System.Drawing.Size(704, 336)
        Me.lstGoogleKeywords.TabIndex = 11
        Me.ttInfo.SetToolTip(Me.lstGoogleKeywords, "Popularity Index and Competitors for your Keyword. Right Click for Options")
        Me.lstGoogleKeywords.View = System.Windows.Forms.View.Details
        Me.chKeywordGKS.Text = "Keyword / Key Phrase"
        Me.chKeywordGKS.Width = 302
        Me.chPopularityGKS.Text = "Keyword Popularity"
        Me.chPopularityGKS.Width = 194
        Me.chCompetingGKS.Text = "Competing Sites"
        Me.chCompetingGKS.Width = 208
        Me.tbpOvertureSuggestions.AutoScroll = True
        Me.tbpOvertureSuggestions.Controls.Add(Me.cmdAddOvertureKeywords)
        Me.tbpOvertureSuggestions.Controls.Add(Me.txtLimitOverture)
        Me.tbpOvertureSuggestions.Controls.Add(Me.lblLimitOverture)
        Me.tbpOvertureSuggestions.Controls.Add(Me.cmdSuggestOverture)
        Me.tbpOvertureSuggestions.Controls.Add(Me.lstOvertureKeywords)
        Me.tbpOvertureSuggestions.Location = New System.Drawing.Point(4, 25)
        Me.tbpOvertureSuggestions.Name = "tbpOvertureSuggestions"
        Me.tbpOvertureSuggestions.Size = New System.Drawing.Size(768, 490)
        Me.tbpOvertureSuggestions.TabIndex = 1
        Me.tbpOvertureSuggestions.Text = "Overture Keyword Suggestions"
        Me.cmdAddOvertureKeywords.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdAddOvertureKeywords.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAddOvertureKeywords.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddOvertureKeywords.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddOvertureKeywords.ForeColor = System.Drawing.Color.White
        Me.cmdAddOvertureKeywords.Location = New System.Drawing.Point(592, 432)
        Me.cmdAddOvertureKeywords.Name = "cmdAddOvertureKeywords"
        Me.cmdAddOvertureKeywords.Size = New System.Drawing.Size(144, 24)
        Me.cmdAddOvertureKeywords.TabIndex = 18
        Me.cmdAddOvertureKeywords.Text = "Add to My Keywords"
        Me.txtLimitOverture.BackColor = System.Drawing.Color.White
        Me.txtLimitOverture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLimitOverture.ForeColor = System.Drawing.Color.Black
        Me.txtLimitOverture.Location = New System.Drawing.Point(552, 50)
        Me.txtLimitOverture.Name = "txtLimitOverture"
        Me.txtLimitOverture.Size = New System.Drawing.Size(40, 21)
        Me.txtLimitOverture.TabIndex = 10
        Me.txtLimitOverture.Text = "10"
        Me.txtLimitOverture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ttInfo.SetToolTip(Me.txtLimitOverture, "Limit the search for Keyword. Set it to moderate value to get faster result. Maxi" & _
                "mum 100")
        Me.lblLimitOverture.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimitOverture.ForeColor = System.Drawing.Color.Black
        Me.lblLimitOverture.Location = New System.Drawing.Point(312, 52)
        Me.lblLimitOverture.Name = "lblLimitOverture"
        Me.lblLimitOverture.Size = New System.Drawing.Size(248, 16)
        Me.lblLimitOverture.TabIndex = 9
        Me.lblLimitOverture.Text = "Maximum Suggestions for Each Keyword:"
        Me.cmdSuggestOverture.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdSuggestOverture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSuggestOverture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSuggestOverture.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSuggestOverture.ForeColor = System.Drawing.Color.White
        Me.cmdSuggestOverture.Location = New System.Drawing.Point(608, 48)
        Me.cmdSuggestOverture.Name = "cmdSuggestOverture"
        Me.cmdSuggestOverture.Size = New System.Drawing.Size(128, 24)
        Me.cmdSuggestOverture.TabIndex = 8
        Me.cmdSuggestOverture.Text = "Find Keywords"
        Me.lstOvertureKeywords.BackColor = System.Drawing.Color.White
        Me.lstOvertureKeywords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstOvertureKeywords.CheckBoxes = True
        Me.lstOvertureKeywords.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chOvertureKeyword, Me.chOverturePopularity, Me.chOvertureCompetitors})
        Me.lstOvertureKeywords.ForeColor = System.Drawing.Color.Black
        Me.lstOvertureKeywords.FullRowSelect = True
        Me.lstOvertureKeywords.GridLines = True
        Me.lstOvertureKeywords.Location = New System.Drawing.Point(32, 88)
        Me.lstOvertureKeywords.Name = "lstOvertureKeywords"
        Me.lstOvertureKeywords.Size = New System.Drawing.Size(704, 336)
        Me.lstOvertureKeywords.TabIndex = 7
        Me.ttInfo.SetToolTip(Me.lstOvertureKeywords, "Popularity Index and Competitors for respective Keyword. Right Click for Options")
        Me.lstOvertureKeywords.View = System.Windows.Forms.View.Details
        Me.chOvertureKeyword.Text = "Keyword / Key Phrase"
        Me.chOvertureKeyword.Width = 302
        Me.chOverturePopularity.Text = "Keyword Popularity"
        Me.chOverturePopularity.Width = 194
        Me.chOvertureCompetitors.Text = "Competing Sites"
        Me.chOvertureCompetitors.Width = 208
        Me.pnlSiteManager.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSiteManager.AutoScroll = True
        Me.pnlSiteManager.BackColor = System.Drawing.Color.MintCream
        Me.pnlSiteManager.Controls.Add(Me.tvPages)
        Me.pnlSiteManager.Controls.Add(Me.picSiteManager)
        Me.pnlSiteManager.Controls.Add(Me.tbSiteManager)
        Me.pnlSiteManager.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSiteManager.ForeColor = System.Drawing.Color.Black
        Me.pnlSiteManager.Location = New System.Drawing.Point(240, 168)
        Me.pnlSiteManager.Name = "pnlSiteManager"
        Me.pnlSiteManager.Size = New System.Drawing.Size(808, 603)
        Me.pnlSiteManager.TabIndex = 13
        Me.tvPages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvPages.BackColor = System.Drawing.Color.White
        Me.tvPages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvPages.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tvPages.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvPages.FullRowSelect = True
        Me.tvPages.HideSelection = False
        Me.tvPages.HotTracking = True
        Me.tvPages.ImageList = Me.imgIcons
        Me.tvPages.Indent = 19
        Me.tvPages.ItemHeight = 20
        Me.tvPages.Location = New System.Drawing.Point(16, 72)
        Me.tvPages.Name = "tvPages"
        Me.tvPages.PathSeparator = "/"
        Me.tvPages.Size = New System.Drawing.Size(192, 519)
        Me.tvPages.TabIndex = 4
        Me.picSiteManager.Image = CType(resources.GetObject("picSiteManager.Image"), System.Drawing.Image)
        Me.picSiteManager.Location = New System.Drawing.Point(24, 24)
        Me.picSiteManager.Name = "picSiteManager"
        Me.picSiteManager.Size = New System.Drawing.Size(184, 32)
        Me.picSiteManager.TabIndex = 3
        Me.picSiteManager.TabStop = False
        Me.tbSiteManager.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSiteManager.Appearance = Dotnetrix.Controls.TabAppearanceEX.FlatTab
        Me.tbSiteManager.BackColor = System.Drawing.Color.MintCream
        Me.tbSiteManager.Controls.Add(Me.tbpMyStatus)
        Me.tbSiteManager.Controls.Add(Me.tbpPageInspector)
        Me.tbSiteManager.Controls.Add(Me.tbpKeywordOccurrence)
        Me.tbSiteManager.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSiteManager.Location = New System.Drawing.Point(216, 72)
        Me.tbSiteManager.Name = "tbSiteManager"
        Me.tbSiteManager.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbSiteManager.SelectedIndex = 2
        Me.tbSiteManager.SelectedTabColor = System.Drawing.Color.White
        Me.tbSiteManager.SelectedTabFontStyle = System.Drawing.FontStyle.Bold
        Me.tbSiteManager.ShowToolTips = True
        Me.tbSiteManager.Size = New System.Drawing.Size(570, 519)
        Me.tbSiteManager.TabColor = System.Drawing.Color.Lavender
        Me.tbSiteManager.TabIndex = 2
        Me.tbSiteManager.UseVisualStyles = False
        Me.tbpMyStatus.AutoScroll = True
        Me.tbpMyStatus.Controls.Add(Me.lblMyBackLinkStatus)
        Me.tbpMyStatus.Controls.Add(Me.pnlBacklinkStatus)
        Me.tbpMyStatus.Controls.Add(Me.lnkMyKeywords)
        Me.tbpMyStatus.Controls.Add(Me.lblMyRankStatus)
        Me.tbpMyStatus.Controls.Add(Me.pnlMyRankStatus)
        Me.tbpMyStatus.Controls.Add(Me.lblKeywordStatus)
        Me.tbpMyStatus.Controls.Add(Me.lnkTotalPages)
        Me.tbpMyStatus.Controls.Add(Me.lblTotalPages)
        Me.tbpMyStatus.Location = New System.Drawing.Point(4, 25)
        Me.tbpMyStatus.Name = "tbpMyStatus"
        Me.tbpMyStatus.Size = New System.Drawing.Size(562, 490)
        Me.tbpMyStatus.TabIndex = 7
        Me.tbpMyStatus.Text = "My Status"
        Me.lblMyBackLinkStatus.AutoSize = True
        Me.lblMyBackLinkStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMyBackLinkStatus.ForeColor = System.Drawing.Color.Black
        Me.lblMyBackLinkStatus.Location = New System.Drawing.Point(40, 112)
        Me.lblMyBackLinkStatus.Name = "lblMyBackLinkStatus"
        Me.lblMyBackLinkStatus.Size = New System.Drawing.Size(131, 17)
        Me.lblMyBackLinkStatus.TabIndex = 60
        Me.lblMyBackLinkStatus.Text = "My Backlinks Status"
        Me.pnlBacklinkStatus.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlBacklinkStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBacklinkStatus.Controls.Add(Me.lnkMSNBacklinks)
        Me.pnlBacklinkStatus.Controls.Add(Me.lnkYahooBacklinks)
        Me.pnlBacklinkStatus.Controls.Add(Me.lnkGoogleBacklinks)
        Me.pnlBacklinkStatus.Controls.Add(Me.lblYahooBacklinks)
        Me.pnlBacklinkStatus.Controls.Add(Me.lblMSNBacklinks)
        Me.pnlBacklinkStatus.Controls.Add(Me.lblGoogleBacklinks)
        Me.pnlBacklinkStatus.Location = New System.Drawing.Point(40, 136)
        Me.pnlBacklinkStatus.Name = "pnlBacklinkStatus"
        Me.pnlBacklinkStatus.Size = New System.Drawing.Size(480, 128)
        Me.pnlBacklinkStatus.TabIndex = 59
        Me.lnkMSNBacklinks.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkMSNBacklinks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkMSNBacklinks.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkMSNBacklinks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lnkMSNBacklinks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMSNBacklinks.ForeColor = System.Drawing.Color.Blue
        Me.lnkMSNBacklinks.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMSNBacklinks.LinkColor = System.Drawing.Color.Blue
        Me.lnkMSNBacklinks.Location = New System.Drawing.Point(160, 88)
        Me.lnkMSNBacklinks.Name = "lnkMSNBacklinks"
        Me.lnkMSNBacklinks.Size = New System.Drawing.Size(296, 16)
        Me.lnkMSNBacklinks.TabIndex = 60
        Me.lnkMSNBacklinks.TabStop = True
        Me.lnkMSNBacklinks.Text = "--Extracting Data--"
        Me.lnkMSNBacklinks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkMSNBacklinks.UseMnemonic = False
        Me.lnkMSNBacklinks.VisitedLinkColor = System.Drawing.Color.Blue
        Me.lnkYahooBacklinks.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkYahooBacklinks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkYahooBacklinks.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkYahooBacklinks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lnkYahooBacklinks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkYahooBacklinks.ForeColor = System.Drawing.Color.Blue
        Me.lnkYahooBacklinks.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkYahooBacklinks.LinkColor = System.Drawing.Color.Blue
        Me.lnkYahooBacklinks.Location = New System.Drawing.Point(160, 56)
        Me.lnkYahooBacklinks.Name = "lnkYahooBacklinks"
        Me.lnkYahooBacklinks.Size = New System.Drawing.Size(296, 16)
        Me.lnkYahooBacklinks.TabIndex = 59
        Me.lnkYahooBacklinks.TabStop = True
        Me.lnkYahooBacklinks.Text = "--Extracting Data--"
        Me.lnkYahooBacklinks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkYahooBacklinks.UseMnemonic = False
        Me.lnkYahooBacklinks.VisitedLinkColor = System.Drawing.Color.Blue
        Me.lnkGoogleBacklinks.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkGoogleBacklinks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkGoogleBacklinks.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkGoogleBacklinks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lnkGoogleBacklinks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkGoogleBacklinks.ForeColor = System.Drawing.Color.Blue
        Me.lnkGoogleBacklinks.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkGoogleBacklinks.LinkColor = System.Drawing.Color.Blue
        Me.lnkGoogleBacklinks.Location = New System.Drawing.Point(160, 24)
        Me.lnkGoogleBacklinks.Name = "lnkGoogleBacklinks"
        Me.lnkGoogleBacklinks.Size = New System.Drawing.Size(296, 16)
        Me.lnkGoogleBacklinks.TabIndex = 58
        Me.lnkGoogleBacklinks.TabStop = True
        Me.lnkGoogleBacklinks.Text = "--Extracting Data--"
        Me.lnkGoogleBacklinks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkGoogleBacklinks.UseMnemonic = False
        Me.lnkGoogleBacklinks.VisitedLinkColor = System.Drawing.Color.Blue
        Me.lblYahooBacklinks.AutoSize = True
        Me.lblYahooBacklinks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYahooBacklinks.ForeColor = System.Drawing.Color.Black
        Me.lblYahooBacklinks.Location = New System.Drawing.Point(24, 56)
        Me.lblYahooBacklinks.Name = "lblYahooBacklinks"
        Me.lblYahooBacklinks.Size = New System.Drawing.Size(101, 17)
        Me.lblYahooBacklinks.TabIndex = 57
        Me.lblYahooBacklinks.Text = "Yahoo Backlinks:"
        Me.lblMSNBacklinks.AutoSize = True
        Me.lblMSNBacklinks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMSNBacklinks.ForeColor = System.Drawing.Color.Black
        Me.lblMSNBacklinks.Location = New System.Drawing.Point(24, 88)
        Me.lblMSNBacklinks.Name = "lblMSNBacklinks"
        Me.lblMSNBacklinks.Size = New System.Drawing.Size(92, 17)
        Me.lblMSNBacklinks.TabIndex = 56
        Me.lblMSNBacklinks.Text = "MSN Backlinks:"
        Me.lblGoogleBacklinks.AutoSize = True
        Me.lblGoogleBacklinks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGoogleBacklinks.ForeColor = System.Drawing.Color.Black
        Me.lblGoogleBacklinks.Location = New System.Drawing.Point(24, 24)
        Me.lblGoogleBacklinks.Name = "lblGoogleBacklinks"
        Me.lblGoogleBacklinks.Size = New System.Drawing.Size(106, 17)
        Me.lblGoogleBacklinks.TabIndex = 55
        Me.lblGoogleBacklinks.Text = "Google Backlinks:"
        Me.lnkMyKeywords.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.lnkMyKeywords.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkMyKeywords.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lnkMyKeywords.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMyKeywords.ForeColor = System.Drawing.Color.DimGray
        Me.lnkMyKeywords.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMyKeywords.LinkColor = System.Drawing.Color.DimGray
        Me.lnkMyKeywords.Location = New System.Drawing.Point(144, 64)
        Me.lnkMyKeywords.Name = "lnkMyKeywords"
        Me.lnkMyKeywords.Size = New System.Drawing.Size(368, 16)
        Me.lnkMyKeywords.TabIndex = 57
        Me.lnkMyKeywords.TabStop = True
        Me.lnkMyKeywords.Text = "--Extracting Data--"
        Me.lnkMyKeywords.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkMyKeywords.UseMnemonic = False
        Me.lnkMyKeywords.VisitedLinkColor = System.Drawing.Color.Blue
        Me.lblMyRankStatus.AutoSize = True
        Me.lblMyRankStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMyRankStatus.ForeColor = System.Drawing.Color.Black
        Me.lblMyRankStatus.Location = New System.Drawing.Point(40, 280)
        Me.lblMyRankStatus.Name = "lblMyRankStatus"
        Me.lblMyRankStatus.Size = New System.Drawing.Size(103, 17)
        Me.lblMyRankStatus.TabIndex = 56
        Me.lblMyRankStatus.Text = "My Rank Status"
        Me.pnlMyRankStatus.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlMyRankStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMyRankStatus.Controls.Add(Me.lnkAvgMSNRank)
        Me.pnlMyRankStatus.Controls.Add(Me.lnkAvgYahooRank)
        Me.pnlMyRankStatus.Controls.Add(Me.lnkAvgGoogleRank)
        Me.pnlMyRankStatus.Controls.Add(Me.lblAvgYahooRank)
        Me.pnlMyRankStatus.Controls.Add(Me.lblAvgMSNRank)
        Me.pnlMyRankStatus.Controls.Add(Me.lblAvgGoogleRank)
        Me.pnlMyRankStatus.Location = New System.Drawing.Point(40, 304)
        Me.pnlMyRankStatus.Name = "pnlMyRankStatus"
        Me.pnlMyRankStatus.Size = New System.Drawing.Size(480, 128)
        Me.pnlMyRankStatus.TabIndex = 55
        Me.lnkAvgMSNRank.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkAvgMSNRank.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkAvgMSNRank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkAvgMSNRank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lnkAvgMSNRank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAvgMSNRank.ForeColor = System.Drawing.Color.Blue
        Me.lnkAvgMSNRank.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkAvgMSNRank.LinkColor = System.Drawing.Color.Blue
        Me.lnkAvgMSNRank.Location = New System.Drawing.Point(160, 88)
        Me.lnkAvgMSNRank.Name = "lnkAvgMSNRank"
        Me.lnkAvgMSNRank.Size = New System.Drawing.Size(296, 16)
        Me.lnkAvgMSNRank.TabIndex = 60
        Me.lnkAvgMSNRank.TabStop = True
        Me.lnkAvgMSNRank.Text = "--Extracting Data--"
        Me.lnkAvgMSNRank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkAvgMSNRank.UseMnemonic = False
        Me.lnkAvgMSNRank.VisitedLinkColor = System.Drawing.Color.Blue
        Me.lnkAvgYahooRank.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkAvgYahooRank.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkAvgYahooRank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkAvgYahooRank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lnkAvgYahooRank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAvgYahooRank.ForeColor = System.Drawing.Color.Blue
        Me.lnkAvgYahooRank.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkAvgYahooRank.LinkColor = System.Drawing.Color.Blue
        Me.lnkAvgYahooRank.Location = New System.Drawing.Point(160, 56)
        Me.lnkAvgYahooRank.Name = "lnkAvgYahooRank"
        Me.lnkAvgYahooRank.Size = New System.Drawing.Size(296, 16)
        Me.lnkAvgYahooRank.TabIndex = 59
        Me.lnkAvgYahooRank.TabStop = True
        Me.lnkAvgYahooRank.Text = "--Extracting Data--"
        Me.lnkAvgYahooRank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkAvgYahooRank.UseMnemonic = False
        Me.lnkAvgYahooRank.VisitedLinkColor = System.Drawing.Color.Blue
        Me.lnkAvgGoogleRank.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkAvgGoogleRank.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkAvgGoogleRank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkAvgGoogleRank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lnkAvgGoogleRank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAvgGoogleRank.ForeColor = System.Drawing.Color.Blue
        Me.lnkAvgGoogleRank.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkAvgGoogleRank.LinkColor = System.Drawing.Color.Blue
        Me.lnkAvgGoogleRank.Location = New System.Drawing.Point(160, 24)
        Me.lnkAvgGoogleRank.Name = "lnkAvgGoogleRank"
        Me.lnkAvgGoogleRank.Size = New System.Drawing.Size(296, 16)
        Me.lnkAvgGoogleRank.TabIndex = 58
        Me.lnkAvgGoogleRank.TabStop = True
        Me.lnkAvgGoogleRank.Text = "--Extracting Data--"
        Me.lnkAvgGoogleRank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkAvgGoogleRank.UseMnemonic = False
        Me.lnkAvgGoogleRank.VisitedLinkColor = System.Drawing.Color.Blue
        Me.lblAvgYahooRank.AutoSize = True
        Me.lblAvgYahooRank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvgYahooRank.ForeColor = System.Drawing.Color.Black
        Me.lblAvgYahooRank.Location = New System.Drawing.Point(24, 56)
        Me.lblAvgYahooRank.Name = "lblAvgYahooRank"
        Me.lblAvgYahooRank.Size = New System.Drawing.Size(127, 17)
        Me.lblAvgYahooRank.TabIndex = 57
        Me.lblAvgYahooRank.Text = "Average Yahoo Rank:"
        Me.lblAvgMSNRank.AutoSize = True
        Me.lblAvgMSNRank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvgMSNRank.ForeColor = System.Drawing.Color.Black
        Me.lblAvgMSNRank.Location = New System.Drawing.Point(24, 88)
        Me.lblAvgMSNRank.Name = "lblAvgMSNRank"
        Me.lblAvgMSNRank.Size = New System.Drawing.Size(118, 17)
        Me.lblAvgMSNRank.TabIndex = 56
        Me.lblAvgMSNRank.Text = "Average MSN Rank:"
        Me.lblAvgGoogleRank.AutoSize = True
        Me.lblAvgGoogleRank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvgGoogleRank.ForeColor = System.Drawing.Color.Black
        Me.lblAvgGoogleRank.Location = New System.Drawing.Point(24, 24)
        Me.lblAvgGoogleRank.Name = "lblAvgGoogleRank"
        Me.lblAvgGoogleRank.Size = New System.Drawing.Size(132, 17)
        Me.lblAvgGoogleRank.TabIndex = 55
        Me.lblAvgGoogleRank.Text = "Average Google Rank:"
        Me.lblKeywordStatus.AutoSize = True
        Me.lblKeywordStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeywordStatus.ForeColor = System.Drawing.Color.Black
        Me.lblKeywordStatus.Location = New System.Drawing.Point(40, 64)
        Me.lblKeywordStatus.Name = "lblKeywordStatus"
        Me.lblKeywordStatus.Size = New System.Drawing.Size(93, 17)
        Me.lblKeywordStatus.TabIndex = 50
        Me.lblKeywordStatus.Text = "My Keywords:"
        Me.lnkTotalPages.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.lnkTotalPages.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkTotalPages.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lnkTotalPages.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkTotalPages.ForeColor = System.Drawing.Color.DimGray
        Me.lnkTotalPages.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkTotalPages.LinkColor = System.Drawing.Color.DimGray
        Me.lnkTotalPages.Location = New System.Drawing.Point(144, 32)
        Me.lnkTotalPages.Name = "lnkTotalPages"
        Me.lnkTotalPages.Size = New System.Drawing.Size(368, 16)
        Me.lnkTotalPages.TabIndex = 49
        Me.lnkTotalPages.TabStop = True
        Me.lnkTotalPages.Text = "--Extracting Data--"
        Me.lnkTotalPages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkTotalPages.UseMnemonic = False
        Me.lnkTotalPages.VisitedLinkColor = System.Drawing.Color.Blue
        Me.lblTotalPages.AutoSize = True
        Me.lblTotalPages.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPages.ForeColor = System.Drawing.Color.Black
        Me.lblTotalPages.Location = New System.Drawing.Point(40, 32)
        Me.lblTotalPages.Name = "lblTotalPages"
        Me.lblTotalPages.Size = New System.Drawing.Size(83, 17)
        Me.lblTotalPages.TabIndex = 48
        Me.lblTotalPages.Text = "Total Pages:"
        Me.tbpPageInspector.AutoScroll = True
        Me.tbpPageInspector.BackColor = System.Drawing.Color.White
        Me.tbpPageInspector.Controls.Add(Me.pnlInspect)
        Me.tbpPageInspector.Controls.Add(Me.cmdInspect)
        Me.tbpPageInspector.Controls.Add(Me.lnkPageURL)
        Me.tbpPageInspector.Controls.Add(Me.lblInfo0)
        Me.tbpPageInspector.Location = New System.Drawing.Point(4, 25)
        Me.tbpPageInspector.Name = "tbpPageInspector"
        Me.tbpPageInspector.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbpPageInspector.Size = New System.Drawing.Size(562, 490)
        Me.tbpPageInspector.TabIndex = 3
        Me.tbpPageInspector.Text = "Page Inspector"
        Me.pnlInspect.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlInspect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlInspect.Controls.Add(Me.lblCodetoText)
        Me.pnlInspect.Controls.Add(Me.lblNoOfWords)
        Me.pnlInspect.Controls.Add(Me.lblHeadings)
        Me.pnlInspect.Controls.Add(Me.lblALT)
        Me.pnlInspect.Controls.Add(Me.lblFrames)
        Me.pnlInspect.Controls.Add(Me.lblFlash)
        Me.pnlInspect.Controls.Add(Me.lblKeywordsOnPage)
        Me.pnlInspect.Controls.Add(Me.lblPageDescription)
        Me.pnlInspect.Controls.Add(Me.lblPageTitle)
        Me.pnlInspect.Controls.Add(Me.lblPageInfo7)
        Me.pnlInspect.Controls.Add(Me.lblPageInfo6)
        Me.pnlInspect.Controls.Add(Me.lblPageInfo11)
        Me.pnlInspect.Controls.Add(Me.lblPageInfo10)
        Me.pnlInspect.Controls.Add(Me.lblPageInfo5)
        Me.pnlInspect.Controls.Add(Me.lblPageInfo4)
        Me.pnlInspect.Controls.Add(Me.lblPageInfo3)
        Me.pnlInspect.Controls.Add(Me.lblPageInfo2)
        Me.pnlInspect.Controls.Add(Me.lblPageInfo1)
        Me.pnlInspect.Enabled = False
        Me.pnlInspect.Location = New System.Drawing.Point(40, 64)
        Me.pnlInspect.Name = "pnlInspect"
        Me.pnlInspect.Size = New System.Drawing.Size(480, 376)
        Me.pnlInspect.TabIndex = 49
        Me.ttInfo.SetToolTip(Me.pnlInspect, "Details of your selected Page.")
        Me.lblCodetoText.Location = New System.Drawing.Point(232, 331)
        Me.lblCodetoText.Name = "lblCodetoText"
        Me.lblCodetoText.Size = New System.Drawing.Size(232, 16)
        Me.lblCodetoText.TabIndex = 67
        Me.lblCodetoText.Text = "< Extracting Data>"
        Me.lblNoOfWords.Location = New System.Drawing.Point(232, 291)
        Me.lblNoOfWords.Name = "lblNoOfWords"
        Me.lblNoOfWords.Size = New System.Drawing.Size(232, 16)
        Me.lblNoOfWords.TabIndex = 66
        Me.lblNoOfWords.Text = "< Extracting Data>"
        Me.lblHeadings.Location = New System.Drawing.Point(232, 254)
        Me.lblHeadings.Name = "lblHeadings"
        Me.lblHeadings.Size = New System.Drawing.Size(232, 16)
        Me.lblHeadings.TabIndex = 63
        Me.lblHeadings.Text = "< Extracting Data>"
        Me.lblALT.Location = New System.Drawing.Point(232, 217)
        Me.lblALT.Name = "lblALT"
        Me.lblALT.Size = New System.Drawing.Size(232, 16)
        Me.lblALT.TabIndex = 62
        Me.lblALT.Text = "< Extracting Data>"
        Me.lblFrames.Location = New System.Drawing.Point(232, 180)
        Me.lblFrames.Name = "lblFrames"
        Me.lblFrames.Size = New System.Drawing.Size(232, 16)
        Me.lblFrames.TabIndex = 61
    End Sub

End Class
