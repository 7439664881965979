Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Dim ColumnHeader35 As TreeListView.Column = New TreeListView.Column
        Dim ColumnHeader36 As TreeListView.Column = New TreeListView.Column
        Dim ColumnHeader37 As TreeListView.Column = New TreeListView.Column
        Dim ColumnHeader38 As TreeListView.Column = New TreeListView.Column
        Dim ColumnHeader39 As TreeListView.Column = New TreeListView.Column
        Dim ColumnHeader40 As TreeListView.Column = New TreeListView.Column
        Dim ColumnHeader41 As TreeListView.Column = New TreeListView.Column
        Dim ColumnHeader42 As TreeListView.Column = New TreeListView.Column
        Dim ColumnHeader43 As TreeListView.Column = New TreeListView.Column
        '
        'pnlCompetitorsManager
        '
        Me.pnlCompetitorsManager.Location = New System.Drawing.Point(208, 152)
        Me.pnlCompetitorsManager.Name = "pnlCompetitorsManager"
        Me.pnlCompetitorsManager.Size = New System.Drawing.Size(808, 603)
        Me.pnlCompetitorsManager.TabIndex = 15
        '
        'picCompetitors
        '
        Me.picCompetitors.Image = CType(resources.GetObject("picCompetitors.Image"), System.Drawing.Image)
        Me.picCompetitors.Location = New System.Drawing.Point(16, 24)
        Me.picCompetitors.Name = "picCompetitors"
        Me.picCompetitors.Size = New System.Drawing.Size(272, 32)
        Me.picCompetitors.TabIndex = 3
        Me.picCompetitors.TabStop = False
        '
        'tbCompetitorsManager
        '
        Me.tbCompetitorsManager.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.tbCompetitorsManager.Appearance = Dotnetrix.Controls.TabAppearanceEX.Bevel
        Me.tbCompetitorsManager.BackColor = System.Drawing.Color.MintCream
        Me.tbCompetitorsManager.Controls.Add(Me.tbpCompetitorKeywordOccurrence)
        Me.tbCompetitorsManager.Controls.Add(Me.tbpCompetitorRank)
        Me.tbCompetitorsManager.Controls.Add(Me.tbpMyCompetitors)
        Me.tbCompetitorsManager.Controls.Add(Me.tbpCompetitorBacklinks)
        Me.tbCompetitorsManager.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCompetitorsManager.ForeColor = System.Drawing.Color.Black
        Me.tbCompetitorsManager.Location = New System.Drawing.Point(16, 72)
        Me.tbCompetitorsManager.Name = "tbCompetitorsManager"
        Me.tbCompetitorsManager.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbCompetitorsManager.SelectedIndex = 0
        Me.tbCompetitorsManager.SelectedTabColor = System.Drawing.Color.White
        Me.tbCompetitorsManager.ShowToolTips = True
        Me.tbCompetitorsManager.Size = New System.Drawing.Size(776, 519)
        Me.tbCompetitorsManager.TabColor = System.Drawing.Color.Lavender
        Me.tbCompetitorsManager.TabIndex = 2
        Me.tbCompetitorsManager.UseVisualStyles = False
        '
        'tbpCompetitorKeywordOccurrence
        '
        Me.tbpCompetitorKeywordOccurrence.AutoScroll = True
        Me.tbpCompetitorKeywordOccurrence.Controls.Add(Me.lblCompareWith)
        Me.tbpCompetitorKeywordOccurrence.Controls.Add(Me.cboOccurrenceCompareWith)
        Me.tbpCompetitorKeywordOccurrence.Controls.Add(Me.lstKeywordOccurrenceComparison)
        Me.tbpCompetitorKeywordOccurrence.Controls.Add(Me.cmdCompareKeywordOccurrence)
        Me.tbpCompetitorKeywordOccurrence.Location = New System.Drawing.Point(4, 25)
        Me.tbpCompetitorKeywordOccurrence.Name = "tbpCompetitorKeywordOccurrence"
        Me.tbpCompetitorKeywordOccurrence.Size = New System.Drawing.Size(768, 490)
        Me.tbpCompetitorKeywordOccurrence.TabIndex = 4
        Me.tbpCompetitorKeywordOccurrence.Text = "Keyword Occurrence Comparison"
        Me.tbpCompetitorKeywordOccurrence.Visible = False
        '
        'lblCompareWith
        '
        Me.lblCompareWith.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompareWith.ForeColor = System.Drawing.Color.Black
        Me.lblCompareWith.Location = New System.Drawing.Point(120, 56)
        Me.lblCompareWith.Name = "lblCompareWith"
        Me.lblCompareWith.Size = New System.Drawing.Size(120, 16)
        Me.lblCompareWith.TabIndex = 38
        Me.lblCompareWith.Text = "Compare with Page:"
        '
        'cboOccurrenceCompareWith
        '
        Me.cboOccurrenceCompareWith.BackColor = System.Drawing.Color.White
        Me.cboOccurrenceCompareWith.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOccurrenceCompareWith.ForeColor = System.Drawing.Color.Black
        Me.cboOccurrenceCompareWith.Location = New System.Drawing.Point(248, 53)
        Me.cboOccurrenceCompareWith.Name = "cboOccurrenceCompareWith"
        Me.cboOccurrenceCompareWith.Size = New System.Drawing.Size(368, 21)
        Me.cboOccurrenceCompareWith.TabIndex = 37
        Me.ttInfo.SetToolTip(Me.cboOccurrenceCompareWith, "Select Page to Compare.")
        '
        'lstKeywordOccurrenceComparison
        '
        ColumnHeader35.Text = "Keyword / Competitor"
        ColumnHeader35.Width = 260
        ColumnHeader36.Text = "Total Occurrence"
        ColumnHeader36.Width = 110
        ColumnHeader37.Text = "In Headings"
        ColumnHeader37.Width = 110
        ColumnHeader38.Text = "In Links"
        ColumnHeader38.Width = 110
        ColumnHeader39.Text = "Keyword Density"
        ColumnHeader39.Width = 110
        Me.lstKeywordOccurrenceComparison.Columns.Add(ColumnHeader35)
        Me.lstKeywordOccurrenceComparison.Columns.Add(ColumnHeader36)
        Me.lstKeywordOccurrenceComparison.Columns.Add(ColumnHeader37)
        Me.lstKeywordOccurrenceComparison.Columns.Add(ColumnHeader38)
        Me.lstKeywordOccurrenceComparison.Columns.Add(ColumnHeader39)
        Me.lstKeywordOccurrenceComparison.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstKeywordOccurrenceComparison.ForeColor = System.Drawing.Color.Black
        Me.lstKeywordOccurrenceComparison.Indent = 19
        Me.lstKeywordOccurrenceComparison.Location = New System.Drawing.Point(32, 84)
        Me.lstKeywordOccurrenceComparison.Name = "lstKeywordOccurrenceComparison"
        Me.lstKeywordOccurrenceComparison.SelectedColor = System.Drawing.Color.Transparent
        Me.lstKeywordOccurrenceComparison.Size = New System.Drawing.Size(704, 355)
        Me.lstKeywordOccurrenceComparison.SortType = TreeListView.SortType.AlphaNum
        Me.lstKeywordOccurrenceComparison.TabIndex = 36
        Me.ttInfo.SetToolTip(Me.lstKeywordOccurrenceComparison, "Right Click for Options")
        '
        'cmdCompareKeywordOccurrence
        '
        Me.cmdCompareKeywordOccurrence.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdCompareKeywordOccurrence.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCompareKeywordOccurrence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCompareKeywordOccurrence.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCompareKeywordOccurrence.ForeColor = System.Drawing.Color.White
        Me.cmdCompareKeywordOccurrence.Location = New System.Drawing.Point(632, 51)
        Me.cmdCompareKeywordOccurrence.Name = "cmdCompareKeywordOccurrence"
        Me.cmdCompareKeywordOccurrence.Size = New System.Drawing.Size(104, 24)
        Me.cmdCompareKeywordOccurrence.TabIndex = 35
        Me.cmdCompareKeywordOccurrence.Text = "Compare"
        '
        'tbpCompetitorRank
        '
        Me.tbpCompetitorRank.AutoScroll = True
        Me.tbpCompetitorRank.Controls.Add(Me.lstRankComparison)
        Me.tbpCompetitorRank.Controls.Add(Me.txtCompetitorsRankDepth)
        Me.tbpCompetitorRank.Controls.Add(Me.lblCompetitorsRankDepth)
        Me.tbpCompetitorRank.Controls.Add(Me.cmdCompareRank)
        Me.tbpCompetitorRank.Location = New System.Drawing.Point(4, 25)
        Me.tbpCompetitorRank.Name = "tbpCompetitorRank"
        Me.tbpCompetitorRank.Size = New System.Drawing.Size(768, 490)
        Me.tbpCompetitorRank.TabIndex = 5
        Me.tbpCompetitorRank.Text = "Rank Comparison"
        '
        'lstRankComparison
        '
        ColumnHeader40.Text = "Keyword / Competitor"
        ColumnHeader40.Width = 300
        ColumnHeader41.Text = "Google Rank"
        ColumnHeader41.Width = 150
        ColumnHeader42.Text = "Yahoo Rank"
        ColumnHeader42.Width = 150
        ColumnHeader43.Text = "MSN Rank"
        ColumnHeader43.Width = 100
        Me.lstRankComparison.Columns.Add(ColumnHeader40)
        Me.lstRankComparison.Columns.Add(ColumnHeader41)
        Me.lstRankComparison.Columns.Add(ColumnHeader42)
        Me.lstRankComparison.Columns.Add(ColumnHeader43)
        Me.lstRankComparison.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRankComparison.ForeColor = System.Drawing.Color.Black
        Me.lstRankComparison.Indent = 19
        Me.lstRankComparison.Location = New System.Drawing.Point(32, 84)
        Me.lstRankComparison.Name = "lstRankComparison"
        Me.lstRankComparison.SelectedColor = System.Drawing.Color.Transparent
        Me.lstRankComparison.Size = New System.Drawing.Size(704, 355)
        Me.lstRankComparison.SortType = TreeListView.SortType.AlphaNum
        Me.lstRankComparison.TabIndex = 34
        Me.ttInfo.SetToolTip(Me.lstRankComparison, "Competitor Rank Comparison in Google, Yahoo & MSN. Right Click for Options")
        '
        'txtCompetitorsRankDepth
        '
        Me.txtCompetitorsRankDepth.BackColor = System.Drawing.Color.White
        Me.txtCompetitorsRankDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCompetitorsRankDepth.ForeColor = System.Drawing.Color.Black
        Me.txtCompetitorsRankDepth.Location = New System.Drawing.Point(576, 53)
        Me.txtCompetitorsRankDepth.Name = "txtCompetitorsRankDepth"
        Me.txtCompetitorsRankDepth.Size = New System.Drawing.Size(40, 21)
        Me.txtCompetitorsRankDepth.TabIndex = 33
        Me.txtCompetitorsRankDepth.Text = "5"
        Me.txtCompetitorsRankDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ttInfo.SetToolTip(Me.txtCompetitorsRankDepth, "Limit number of pages to search.  Set it to moderate value for faster result.")
        '
        'lblCompetitorsRankDepth
        '
        Me.lblCompetitorsRankDepth.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompetitorsRankDepth.ForeColor = System.Drawing.Color.Black
        Me.lblCompetitorsRankDepth.Location = New System.Drawing.Point(488, 55)
        Me.lblCompetitorsRankDepth.Name = "lblCompetitorsRankDepth"
        Me.lblCompetitorsRankDepth.Size = New System.Drawing.Size(96, 16)
        Me.lblCompetitorsRankDepth.TabIndex = 32
        Me.lblCompetitorsRankDepth.Text = "Search Depth:"
        '
        'cmdCompareRank
        '
        Me.cmdCompareRank.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdCompareRank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCompareRank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCompareRank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCompareRank.ForeColor = System.Drawing.Color.White
        Me.cmdCompareRank.Location = New System.Drawing.Point(632, 51)
        Me.cmdCompareRank.Name = "cmdCompareRank"
        Me.cmdCompareRank.Size = New System.Drawing.Size(104, 24)
        Me.cmdCompareRank.TabIndex = 31
        Me.cmdCompareRank.Text = "Compare"
        '
        'tbpMyCompetitors
        '
        Me.tbpMyCompetitors.AutoScroll = True
        Me.tbpMyCompetitors.BackColor = System.Drawing.Color.White
        Me.tbpMyCompetitors.Controls.Add(Me.lstLocalCompetitors)
        Me.tbpMyCompetitors.Controls.Add(Me.lstGlobalCompetitors)
        Me.tbpMyCompetitors.Controls.Add(Me.cmdRefineCompetitors)
        Me.tbpMyCompetitors.ForeColor = System.Drawing.Color.Black
        Me.tbpMyCompetitors.Location = New System.Drawing.Point(4, 25)
        Me.tbpMyCompetitors.Name = "tbpMyCompetitors"
        Me.tbpMyCompetitors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbpMyCompetitors.Size = New System.Drawing.Size(768, 490)
        Me.tbpMyCompetitors.TabIndex = 3
        Me.tbpMyCompetitors.Text = "My Competitors"
        Me.tbpMyCompetitors.Visible = False
        '
        'lstLocalCompetitors
        '
        Me.lstLocalCompetitors.BackColor = System.Drawing.Color.White
        Me.lstLocalCompetitors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstLocalCompetitors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lstLocalCompetitors.ForeColor = System.Drawing.Color.Black
        Me.lstLocalCompetitors.FullRowSelect = True
        Me.lstLocalCompetitors.GridLines = True
        Me.lstLocalCompetitors.Location = New System.Drawing.Point(32, 272)
        Me.lstLocalCompetitors.Name = "lstLocalCompetitors"
        Me.lstLocalCompetitors.Size = New System.Drawing.Size(702, 178)
        Me.lstLocalCompetitors.TabIndex = 39
        Me.ttInfo.SetToolTip(Me.lstLocalCompetitors, "My Local Competitors.")
        Me.lstLocalCompetitors.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Local Competitors URL"
        Me.ColumnHeader5.Width = 385
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Keyword(s)"
        Me.ColumnHeader6.Width = 316
        '
        'lstGlobalCompetitors
        '
        Me.lstGlobalCompetitors.BackColor = System.Drawing.Color.White
        Me.lstGlobalCompetitors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstGlobalCompetitors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chGlobalCompetitorURL, Me.ColumnHeader2})
        Me.lstGlobalCompetitors.ForeColor = System.Drawing.Color.Black
        Me.lstGlobalCompetitors.FullRowSelect = True
        Me.lstGlobalCompetitors.GridLines = True
        Me.lstGlobalCompetitors.Location = New System.Drawing.Point(32, 86)
        Me.lstGlobalCompetitors.Name = "lstGlobalCompetitors"
        Me.lstGlobalCompetitors.Size = New System.Drawing.Size(702, 178)
        Me.lstGlobalCompetitors.TabIndex = 38
        Me.ttInfo.SetToolTip(Me.lstGlobalCompetitors, "My Global Competitors")
        Me.lstGlobalCompetitors.View = System.Windows.Forms.View.Details
        '
        'chGlobalCompetitorURL
        '
        Me.chGlobalCompetitorURL.Text = "Global Competitors URL"
        Me.chGlobalCompetitorURL.Width = 384
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Keyword(s)"
        Me.ColumnHeader2.Width = 317
        '
        'cmdRefineCompetitors
        '
        Me.cmdRefineCompetitors.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdRefineCompetitors.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRefineCompetitors.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefineCompetitors.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefineCompetitors.ForeColor = System.Drawing.Color.White
        Me.cmdRefineCompetitors.Location = New System.Drawing.Point(598, 49)
        Me.cmdRefineCompetitors.Name = "cmdRefineCompetitors"
        Me.cmdRefineCompetitors.Size = New System.Drawing.Size(136, 24)
        Me.cmdRefineCompetitors.TabIndex = 37
        Me.cmdRefineCompetitors.Text = "Refine Competitors"
        '
        'tbpCompetitorBacklinks
        '
        Me.tbpCompetitorBacklinks.AutoScroll = True
        Me.tbpCompetitorBacklinks.BackColor = System.Drawing.Color.White
        Me.tbpCompetitorBacklinks.Controls.Add(Me.lstCompetitorBacklinks)
        Me.tbpCompetitorBacklinks.Controls.Add(Me.cmdCompareBacklinks)
        Me.tbpCompetitorBacklinks.Location = New System.Drawing.Point(4, 25)
        Me.tbpCompetitorBacklinks.Name = "tbpCompetitorBacklinks"
        Me.tbpCompetitorBacklinks.Size = New System.Drawing.Size(768, 490)
        Me.tbpCompetitorBacklinks.TabIndex = 2
        Me.tbpCompetitorBacklinks.Text = "Backlinks Comparison"
        Me.tbpCompetitorBacklinks.Visible = False
        '
        'lstCompetitorBacklinks
        '
        Me.lstCompetitorBacklinks.BackColor = System.Drawing.Color.White
        Me.lstCompetitorBacklinks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstCompetitorBacklinks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chCompetitorURL, Me.chCompetitorGoogle, Me.chCompetitorYahoo, Me.chCompetitorMSN})
        Me.lstCompetitorBacklinks.ForeColor = System.Drawing.Color.Black
        Me.lstCompetitorBacklinks.FullRowSelect = True
        Me.lstCompetitorBacklinks.GridLines = True
        Me.lstCompetitorBacklinks.Location = New System.Drawing.Point(32, 88)
        Me.lstCompetitorBacklinks.Name = "lstCompetitorBacklinks"
        Me.lstCompetitorBacklinks.Size = New System.Drawing.Size(704, 355)
        Me.lstCompetitorBacklinks.TabIndex = 36
        Me.ttInfo.SetToolTip(Me.lstCompetitorBacklinks, "Backlinks Comparison Report. Right Click for Options")
        Me.lstCompetitorBacklinks.View = System.Windows.Forms.View.Details
        '
        'chCompetitorURL
        '
        Me.chCompetitorURL.Text = "Site URL"
        Me.chCompetitorURL.Width = 343
        '
        'chCompetitorGoogle
        '
        Me.chCompetitorGoogle.Text = "Google Backlinks"
        Me.chCompetitorGoogle.Width = 118
        '
        'chCompetitorYahoo
        '
        Me.chCompetitorYahoo.Text = "Yahoo Backlinks"
        Me.chCompetitorYahoo.Width = 121
        '
        'chCompetitorMSN
        '
        Me.chCompetitorMSN.Text = "MSN Backlinks"
        Me.chCompetitorMSN.Width = 121
        '
        'cmdCompareBacklinks
        '
        Me.cmdCompareBacklinks.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdCompareBacklinks.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCompareBacklinks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCompareBacklinks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCompareBacklinks.ForeColor = System.Drawing.Color.White
        Me.cmdCompareBacklinks.Location = New System.Drawing.Point(632, 51)
        Me.cmdCompareBacklinks.Name = "cmdCompareBacklinks"
        Me.cmdCompareBacklinks.Size = New System.Drawing.Size(104, 24)
        Me.cmdCompareBacklinks.TabIndex = 35
        Me.cmdCompareBacklinks.Text = "Compare"
        '
        'pnlRankManager
        '
        Me.pnlRankManager.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.pnlRankManager.AutoScroll = True
        Me.pnlRankManager.BackColor = System.Drawing.Color.MintCream
        Me.pnlRankManager.Controls.Add(Me.tbRankManager)
        Me.pnlRankManager.Controls.Add(Me.picRankManager)
        Me.pnlRankManager.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlRankManager.Location = New System.Drawing.Point(112, 96)
        Me.pnlRankManager.Name = "pnlRankManager"
        Me.pnlRankManager.Size = New System.Drawing.Size(808, 603)
        Me.pnlRankManager.TabIndex = 16
        '
        'tbRankManager
        '
        Me.tbRankManager.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.tbRankManager.Appearance = Dotnetrix.Controls.TabAppearanceEX.Bevel
        Me.tbRankManager.BackColor = System.Drawing.Color.MintCream
        Me.tbRankManager.Controls.Add(Me.tbpYahooRank)
        Me.tbRankManager.Controls.Add(Me.tbpGoogleRank)
        Me.tbRankManager.Controls.Add(Me.tbpMSNRank)
        Me.tbRankManager.Location = New System.Drawing.Point(16, 72)
        Me.tbRankManager.Name = "tbRankManager"
        Me.tbRankManager.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbRankManager.SelectedIndex = 2
        Me.tbRankManager.SelectedTabColor = System.Drawing.Color.White
        Me.tbRankManager.ShowToolTips = True
        Me.tbRankManager.Size = New System.Drawing.Size(776, 519)
        Me.tbRankManager.TabColor = System.Drawing.Color.Lavender
        Me.tbRankManager.TabIndex = 2
        Me.tbRankManager.UseVisualStyles = False
        '
        'tbpYahooRank
        '
        Me.tbpYahooRank.AutoScroll = True
        Me.tbpYahooRank.Controls.Add(Me.txtYahooPageDepth)
        Me.tbpYahooRank.Controls.Add(Me.lblYahooPageDepth)
        Me.tbpYahooRank.Controls.Add(Me.cmdYahooRank)
        Me.tbpYahooRank.Controls.Add(Me.lstYahooRank)
        Me.tbpYahooRank.Location = New System.Drawing.Point(4, 25)
        Me.tbpYahooRank.Name = "tbpYahooRank"
        Me.tbpYahooRank.Size = New System.Drawing.Size(768, 490)
        Me.tbpYahooRank.TabIndex = 6
        Me.tbpYahooRank.Text = "Yahoo Rank Finder"
        Me.tbpYahooRank.Visible = False
        '
        'txtYahooPageDepth
        '
        Me.txtYahooPageDepth.BackColor = System.Drawing.Color.White
        Me.txtYahooPageDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYahooPageDepth.ForeColor = System.Drawing.Color.Black
        Me.txtYahooPageDepth.Location = New System.Drawing.Point(576, 58)
        Me.txtYahooPageDepth.Name = "txtYahooPageDepth"
        Me.txtYahooPageDepth.Size = New System.Drawing.Size(40, 21)
        Me.txtYahooPageDepth.TabIndex = 19
        Me.txtYahooPageDepth.Text = "5"
        Me.txtYahooPageDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ttInfo.SetToolTip(Me.txtYahooPageDepth, "Number of result pages search for Keyword. Maximum 100")
        '
        'lblYahooPageDepth
        '
        Me.lblYahooPageDepth.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYahooPageDepth.ForeColor = System.Drawing.Color.Black
        Me.lblYahooPageDepth.Location = New System.Drawing.Point(488, 60)
        Me.lblYahooPageDepth.Name = "lblYahooPageDepth"
        Me.lblYahooPageDepth.Size = New System.Drawing.Size(96, 16)
        Me.lblYahooPageDepth.TabIndex = 18
        Me.lblYahooPageDepth.Text = "Search Depth:"
        '
        'cmdYahooRank
        '
        Me.cmdYahooRank.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdYahooRank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdYahooRank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdYahooRank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdYahooRank.ForeColor = System.Drawing.Color.White
        Me.cmdYahooRank.Location = New System.Drawing.Point(632, 56)
        Me.cmdYahooRank.Name = "cmdYahooRank"
        Me.cmdYahooRank.Size = New System.Drawing.Size(104, 24)
        Me.cmdYahooRank.TabIndex = 17
        Me.cmdYahooRank.Text = "Get Rank"
        '
        'lstYahooRank
        '
        Me.lstYahooRank.BackColor = System.Drawing.Color.White
        Me.lstYahooRank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstYahooRank.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chYahooKeyword, Me.chYahooResults, Me.chYahooPage, Me.chYahooRank})
        Me.lstYahooRank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstYahooRank.ForeColor = System.Drawing.Color.Black
        Me.lstYahooRank.FullRowSelect = True
        Me.lstYahooRank.GridLines = True
        Me.lstYahooRank.Location = New System.Drawing.Point(32, 87)
        Me.lstYahooRank.Name = "lstYahooRank"
        Me.lstYahooRank.Size = New System.Drawing.Size(704, 355)
        Me.lstYahooRank.TabIndex = 16
        Me.ttInfo.SetToolTip(Me.lstYahooRank, "Right Click for Options")
        Me.lstYahooRank.View = System.Windows.Forms.View.Details
        '
        'chYahooKeyword
        '
        Me.chYahooKeyword.Text = "Keyword / Phrase"
        Me.chYahooKeyword.Width = 295
        '
        'chYahooResults
        '
        Me.chYahooResults.Text = "Total Results"
        Me.chYahooResults.Width = 135
        '
        'chYahooPage
        '
        Me.chYahooPage.Text = "Page"
        Me.chYahooPage.Width = 138
        '
        'chYahooRank
        '
        Me.chYahooRank.Text = "Rank"
        Me.chYahooRank.Width = 135
        '
        'tbpGoogleRank
        '
        Me.tbpGoogleRank.AutoScroll = True
        Me.tbpGoogleRank.BackColor = System.Drawing.Color.White
        Me.tbpGoogleRank.Controls.Add(Me.txtGooglePageDepth)
        Me.tbpGoogleRank.Controls.Add(Me.lblGooglePageDepth)
        Me.tbpGoogleRank.Controls.Add(Me.cmdGoogleRank)
        Me.tbpGoogleRank.Controls.Add(Me.lstGoogleRank)
        Me.tbpGoogleRank.Location = New System.Drawing.Point(4, 25)
        Me.tbpGoogleRank.Name = "tbpGoogleRank"
        Me.tbpGoogleRank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbpGoogleRank.Size = New System.Drawing.Size(768, 490)
        Me.tbpGoogleRank.TabIndex = 3
        Me.tbpGoogleRank.Text = "Google Rank Finder"
        '
        'txtGooglePageDepth
        '
        Me.txtGooglePageDepth.BackColor = System.Drawing.Color.White
        Me.txtGooglePageDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGooglePageDepth.ForeColor = System.Drawing.Color.Black
        Me.txtGooglePageDepth.Location = New System.Drawing.Point(576, 58)
        Me.txtGooglePageDepth.Name = "txtGooglePageDepth"
        Me.txtGooglePageDepth.Size = New System.Drawing.Size(40, 21)
        Me.txtGooglePageDepth.TabIndex = 14
        Me.txtGooglePageDepth.Text = "5"
        Me.txtGooglePageDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ttInfo.SetToolTip(Me.txtGooglePageDepth, "Number of result pages search for Keyword.")
        '
        'lblGooglePageDepth
        '
        Me.lblGooglePageDepth.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGooglePageDepth.ForeColor = System.Drawing.Color.Black
        Me.lblGooglePageDepth.Location = New System.Drawing.Point(488, 60)
        Me.lblGooglePageDepth.Name = "lblGooglePageDepth"
        Me.lblGooglePageDepth.Size = New System.Drawing.Size(96, 16)
        Me.lblGooglePageDepth.TabIndex = 13
        Me.lblGooglePageDepth.Text = "Search Depth:"
        '
        'cmdGoogleRank
        '
        Me.cmdGoogleRank.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdGoogleRank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdGoogleRank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGoogleRank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGoogleRank.ForeColor = System.Drawing.Color.White
        Me.cmdGoogleRank.Location = New System.Drawing.Point(632, 56)
        Me.cmdGoogleRank.Name = "cmdGoogleRank"
        Me.cmdGoogleRank.Size = New System.Drawing.Size(104, 24)
        Me.cmdGoogleRank.TabIndex = 12
        Me.cmdGoogleRank.Text = "Get Rank"
        '
        'lstGoogleRank
        '
        Me.lstGoogleRank.BackColor = System.Drawing.Color.White
        Me.lstGoogleRank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstGoogleRank.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chGoogleKeyword, Me.chGoogleResults, Me.chGooglePage, Me.chGoogleRank})
        Me.lstGoogleRank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGoogleRank.ForeColor = System.Drawing.Color.Black
        Me.lstGoogleRank.FullRowSelect = True
        Me.lstGoogleRank.GridLines = True
        Me.lstGoogleRank.Location = New System.Drawing.Point(32, 88)
        Me.lstGoogleRank.Name = "lstGoogleRank"
        Me.lstGoogleRank.Size = New System.Drawing.Size(704, 355)
        Me.lstGoogleRank.TabIndex = 11
        Me.ttInfo.SetToolTip(Me.lstGoogleRank, "Right Click for Options")
        Me.lstGoogleRank.View = System.Windows.Forms.View.Details
        '
        'chGoogleKeyword
        '
        Me.chGoogleKeyword.Text = "Keyword / Phrase"
        Me.chGoogleKeyword.Width = 300
        '
        'chGoogleResults
        '
        Me.chGoogleResults.Text = "Total Results"
        Me.chGoogleResults.Width = 130
        '
        'chGooglePage
        '
        Me.chGooglePage.Text = "Page"
        Me.chGooglePage.Width = 138
        '
        'chGoogleRank
        '
        Me.chGoogleRank.Text = "Rank"
        Me.chGoogleRank.Width = 135
        '
        'tbpMSNRank
        '
        Me.tbpMSNRank.AutoScroll = True
        Me.tbpMSNRank.Controls.Add(Me.txtMSNPageDepth)
        Me.tbpMSNRank.Controls.Add(Me.lblMSNPageDepth)
        Me.tbpMSNRank.Controls.Add(Me.cmdMSNRank)
        Me.tbpMSNRank.Controls.Add(Me.lstMSNRank)
        Me.tbpMSNRank.Location = New System.Drawing.Point(4, 25)
        Me.tbpMSNRank.Name = "tbpMSNRank"
        Me.tbpMSNRank.Size = New System.Drawing.Size(768, 490)
        Me.tbpMSNRank.TabIndex = 7
        Me.tbpMSNRank.Text = "MSN Rank Finder"
        Me.tbpMSNRank.Visible = False
        '
        'txtMSNPageDepth
        '
        Me.txtMSNPageDepth.BackColor = System.Drawing.Color.White
        Me.txtMSNPageDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMSNPageDepth.ForeColor = System.Drawing.Color.Black
        Me.txtMSNPageDepth.Location = New System.Drawing.Point(576, 56)
        Me.txtMSNPageDepth.Name = "txtMSNPageDepth"
        Me.txtMSNPageDepth.Size = New System.Drawing.Size(40, 21)
        Me.txtMSNPageDepth.TabIndex = 19
        Me.txtMSNPageDepth.Text = "5"
        Me.txtMSNPageDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ttInfo.SetToolTip(Me.txtMSNPageDepth, "Number of result pages search for Keyword. Maximum 100")
        '
        'lblMSNPageDepth
        '
        Me.lblMSNPageDepth.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMSNPageDepth.ForeColor = System.Drawing.Color.Black
        Me.lblMSNPageDepth.Location = New System.Drawing.Point(488, 58)
        Me.lblMSNPageDepth.Name = "lblMSNPageDepth"
        Me.lblMSNPageDepth.Size = New System.Drawing.Size(96, 16)
        Me.lblMSNPageDepth.TabIndex = 18
        Me.lblMSNPageDepth.Text = "Search Depth:"
        '
        'cmdMSNRank
        '
        Me.cmdMSNRank.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdMSNRank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdMSNRank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMSNRank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMSNRank.ForeColor = System.Drawing.Color.White
        Me.cmdMSNRank.Location = New System.Drawing.Point(632, 54)
        Me.cmdMSNRank.Name = "cmdMSNRank"
        Me.cmdMSNRank.Size = New System.Drawing.Size(104, 24)
        Me.cmdMSNRank.TabIndex = 17
        Me.cmdMSNRank.Text = "Get Rank"
        '
        'lstMSNRank
        '
        Me.lstMSNRank.BackColor = System.Drawing.Color.White
        Me.lstMSNRank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstMSNRank.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chMSNKeyword, Me.chMSNResults, Me.chMSNPage, Me.chMSNRank})
        Me.lstMSNRank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMSNRank.ForeColor = System.Drawing.Color.Black
        Me.lstMSNRank.FullRowSelect = True
        Me.lstMSNRank.GridLines = True
        Me.lstMSNRank.Location = New System.Drawing.Point(32, 87)
        Me.lstMSNRank.Name = "lstMSNRank"
        Me.lstMSNRank.Size = New System.Drawing.Size(704, 355)
        Me.lstMSNRank.TabIndex = 16
        Me.ttInfo.SetToolTip(Me.lstMSNRank, "Right Click for Options")
        Me.lstMSNRank.View = System.Windows.Forms.View.Details
        '
        'chMSNKeyword
        '
        Me.chMSNKeyword.Text = "Keyword / Phrase"
        Me.chMSNKeyword.Width = 296
        '
        'chMSNResults
        '
        Me.chMSNResults.Text = "Total Results"
        Me.chMSNResults.Width = 135
        '
        'chMSNPage
        '
        Me.chMSNPage.Text = "Page"
        Me.chMSNPage.Width = 138
        '
        'chMSNRank
        '
        Me.chMSNRank.Text = "Rank"
        Me.chMSNRank.Width = 135
        '
        'picRankManager
        '
        Me.picRankManager.Image = CType(resources.GetObject("picRankManager.Image"), System.Drawing.Image)
        Me.picRankManager.Location = New System.Drawing.Point(16, 24)
        Me.picRankManager.Name = "picRankManager"
        Me.picRankManager.Size = New System.Drawing.Size(240, 32)
        Me.picRankManager.TabIndex = 3
        Me.picRankManager.TabStop = False
        '
        'mnuContext
        '
        Me.mnuContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuContextCopy, Me.mnuContextSelectAll, Me.mnuContextDeSelect, Me.mnuContextSep1, Me.mnuContextOpen, Me.mnuContextExport})
        '
        'mnuContextCopy
        '
        Me.mnuContextCopy.Index = 0
        Me.mnuContextCopy.Text = "Copy"
        '
        'mnuContextSelectAll
        '
        Me.mnuContextSelectAll.Index = 1
        Me.mnuContextSelectAll.Text = "Select All"
        '
        'mnuContextDeSelect
        '
        Me.mnuContextDeSelect.Index = 2
        Me.mnuContextDeSelect.Text = "De-Select All"
        '
        'mnuContextSep1
        '
        Me.mnuContextSep1.Index = 3
        Me.mnuContextSep1.Text = "-"
        '
        'mnuContextOpen
        '
        Me.mnuContextOpen.Index = 4
        Me.mnuContextOpen.Text = "Open in Browser"
        '
        'mnuContextExport
        '
        Me.mnuContextExport.Index = 5
        Me.mnuContextExport.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuContextExportHTML, Me.mnuContextExportExcel, Me.mnuContextExportXML})
        Me.mnuContextExport.Text = "Export as"
        '
        'mnuContextExportHTML
        '
        Me.mnuContextExportHTML.Index = 0
        Me.mnuContextExportHTML.Text = "HTML File"
        '
        'mnuContextExportExcel
        '
        Me.mnuContextExportExcel.Index = 1
        Me.mnuContextExportExcel.Text = "CSV File"
        '
        'mnuContextExportXML
        '
        Me.mnuContextExportXML.Index = 2
        Me.mnuContextExportXML.Text = "XML File"
        '
        'ttInfo
        '
        Me.ttInfo.AutomaticDelay = 10000
        Me.ttInfo.AutoPopDelay = 10000
        Me.ttInfo.InitialDelay = 100
        Me.ttInfo.ReshowDelay = 100
        Me.ttInfo.ShowAlways = True
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(1024, 725)
        Me.Controls.Add(Me.pnlKeywordManager)
        Me.Controls.Add(Me.pnlCompetitorsManager)
        Me.Controls.Add(Me.sbStatus)
        Me.Controls.Add(Me.picBar)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlSiteManager)
        Me.Controls.Add(Me.pnlBacklinksManager)
        Me.Controls.Add(Me.pnlRankManager)
        Me.Controls.Add(Me.pnlProjectDetails)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SpiderPuller 1.00"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        Me.pnlProjectDetails.ResumeLayout(False)
        Me.pnlNavigator.ResumeLayout(False)
        Me.pnlKeywordManager.ResumeLayout(False)
        Me.tbKeywordManager.ResumeLayout(False)
        Me.tbpKeywordPopularity.ResumeLayout(False)
        Me.tbpCompetitorKeywords.ResumeLayout(False)
        Me.tbpMyKeywords.ResumeLayout(False)
        Me.pnlTypos.ResumeLayout(False)
        Me.tbpGoogleSuggestions.ResumeLayout(False)
        Me.tbpOvertureSuggestions.ResumeLayout(False)
        Me.pnlSiteManager.ResumeLayout(False)
        Me.tbSiteManager.ResumeLayout(False)
        Me.tbpMyStatus.ResumeLayout(False)
        Me.pnlBacklinkStatus.ResumeLayout(False)
        Me.pnlMyRankStatus.ResumeLayout(False)
        Me.tbpPageInspector.ResumeLayout(False)
        Me.pnlInspect.ResumeLayout(False)
        Me.tbpKeywordOccurrence.ResumeLayout(False)
        Me.pnlBacklinksManager.ResumeLayout(False)
        Me.tbBacklinksManager.ResumeLayout(False)
        Me.tbpGoogleBacklinks.ResumeLayout(False)
        Me.tbpYahooBacklinks.ResumeLayout(False)
        Me.tbpMSNBacklinks.ResumeLayout(False)
        Me.tbpBacklinksSuggestions.ResumeLayout(False)
        Me.pnlCompetitorsManager.ResumeLayout(False)
        Me.tbCompetitorsManager.ResumeLayout(False)
        Me.tbpCompetitorKeywordOccurrence.ResumeLayout(False)
        Me.tbpCompetitorRank.ResumeLayout(False)
        Me.tbpMyCompetitors.ResumeLayout(False)
        Me.tbpCompetitorBacklinks.ResumeLayout(False)
        Me.pnlRankManager.ResumeLayout(False)
        Me.tbRankManager.ResumeLayout(False)
        Me.tbpYahooRank.ResumeLayout(False)
        Me.tbpGoogleRank.ResumeLayout(False)
        Me.tbpMSNRank.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
