Partial Class frmNew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tbpNewProject As Dotnetrix.Controls.TabPageEX
    Friend WithEvents tbpOpenExisting As Dotnetrix.Controls.TabPageEX
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    Friend WithEvents lblStatusDetails As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblStatus5 As System.Windows.Forms.Label
    Friend WithEvents lblStatus4 As System.Windows.Forms.Label
    Friend WithEvents lblStatus3 As System.Windows.Forms.Label
    Friend WithEvents lblStatus2 As System.Windows.Forms.Label
    Friend WithEvents lblStatus1 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlSiteDetails As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtKeywords As System.Windows.Forms.TextBox
    Friend WithEvents lblKeywords As System.Windows.Forms.Label
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents lblWebsiteAddress As System.Windows.Forms.Label
    Friend WithEvents pnlLocalCompetitors As System.Windows.Forms.Panel
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents lblLocalCompetitorsInfo As System.Windows.Forms.Label
    Friend WithEvents pnlAddCompetitor As System.Windows.Forms.Panel
    Friend WithEvents cboCompetitorKeyword As System.Windows.Forms.ComboBox
    Friend WithEvents txtCompetitorAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblCompWebAddress As System.Windows.Forms.Label
    Friend WithEvents lblCompetingKeyword As System.Windows.Forms.Label
    Friend WithEvents lblLocalCompetitors As System.Windows.Forms.Label
    Friend WithEvents pnlCompetitors As System.Windows.Forms.Panel
    Friend WithEvents lblMyCompetitorsInfo As System.Windows.Forms.Label
    Friend WithEvents pnlCompetitorInclusion As System.Windows.Forms.Panel
    Friend WithEvents rbAddAllCompetitors As System.Windows.Forms.RadioButton
    Friend WithEvents rbDoNotIncludeCompetitors As System.Windows.Forms.RadioButton
    Friend WithEvents lblMyCompetitors As System.Windows.Forms.Label
    Friend WithEvents pnlKeywordOccurrence As System.Windows.Forms.Panel
    Friend WithEvents lstKeywords As System.Windows.Forms.ListView
    Friend WithEvents lblKeywordOccInfo As System.Windows.Forms.Label
    Friend WithEvents pnlKeywordInclusion As System.Windows.Forms.Panel
    Friend WithEvents rbIncludeAllKeyword As System.Windows.Forms.RadioButton
    Friend WithEvents rbDoNotIncludeKeywords As System.Windows.Forms.RadioButton
    Friend WithEvents rbIncludeSelectedKeywords As System.Windows.Forms.RadioButton
    Friend WithEvents lblKeywordOccurrence As System.Windows.Forms.Label
    Friend WithEvents pnlOutgoingLinks As System.Windows.Forms.Panel
    Friend WithEvents lstLinks As System.Windows.Forms.ListView
    Friend WithEvents lnlOutgoingLinksInfo As System.Windows.Forms.Label
    Friend WithEvents pnlLinksInclusion As System.Windows.Forms.Panel
    Friend WithEvents rbIncludeAllLinks As System.Windows.Forms.RadioButton
    Friend WithEvents rbDoNotIncludeLinks As System.Windows.Forms.RadioButton
    Friend WithEvents rbIncludeSelectedLinks As System.Windows.Forms.RadioButton
    Friend WithEvents lblOutgoingLinks As System.Windows.Forms.Label
    Friend WithEvents cmdCancelOpen As System.Windows.Forms.Button
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents imgIcons As System.Windows.Forms.ImageList
    Friend WithEvents tbStartPage As Dotnetrix.Controls.TabControlEX
    Friend WithEvents lstProjects As System.Windows.Forms.ListView
    Friend WithEvents lblHTTP As System.Windows.Forms.Label
    Friend WithEvents rbAddSelectedCompetitors As System.Windows.Forms.RadioButton
    Friend WithEvents tvLocalCompetitors As System.Windows.Forms.TreeView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstGlobalCompetitors As System.Windows.Forms.ListView
    Friend WithEvents cmdRemove As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmNew))
        Me.tbStartPage = New Dotnetrix.Controls.TabControlEX
        Me.tbpOpenExisting = New Dotnetrix.Controls.TabPageEX
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.cmdCancelOpen = New System.Windows.Forms.Button
        Me.lstProjects = New System.Windows.Forms.ListView
        Me.imgIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.tbpNewProject = New Dotnetrix.Controls.TabPageEX
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.pnlStatus = New System.Windows.Forms.Panel
        Me.lblStatusDetails = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblStatus5 = New System.Windows.Forms.Label
        Me.lblStatus4 = New System.Windows.Forms.Label
        Me.lblStatus3 = New System.Windows.Forms.Label
        Me.lblStatus2 = New System.Windows.Forms.Label
        Me.lblStatus1 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdBack = New System.Windows.Forms.Button
        Me.pnlOutgoingLinks = New System.Windows.Forms.Panel
        Me.lstLinks = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.lnlOutgoingLinksInfo = New System.Windows.Forms.Label
        Me.pnlLinksInclusion = New System.Windows.Forms.Panel
        Me.rbIncludeAllLinks = New System.Windows.Forms.RadioButton
        Me.rbDoNotIncludeLinks = New System.Windows.Forms.RadioButton
        Me.rbIncludeSelectedLinks = New System.Windows.Forms.RadioButton
        Me.lblOutgoingLinks = New System.Windows.Forms.Label
        Me.pnlLocalCompetitors = New System.Windows.Forms.Panel
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.tvLocalCompetitors = New System.Windows.Forms.TreeView
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.lblLocalCompetitorsInfo = New System.Windows.Forms.Label
        Me.pnlAddCompetitor = New System.Windows.Forms.Panel
        Me.cboCompetitorKeyword = New System.Windows.Forms.ComboBox
        Me.txtCompetitorAddress = New System.Windows.Forms.TextBox
        Me.lblCompWebAddress = New System.Windows.Forms.Label
        Me.lblCompetingKeyword = New System.Windows.Forms.Label
        Me.lblLocalCompetitors = New System.Windows.Forms.Label
        Me.pnlCompetitors = New System.Windows.Forms.Panel
        Me.lblMyCompetitorsInfo = New System.Windows.Forms.Label
        Me.pnlCompetitorInclusion = New System.Windows.Forms.Panel
        Me.rbAddSelectedCompetitors = New System.Windows.Forms.RadioButton
        Me.rbAddAllCompetitors = New System.Windows.Forms.RadioButton
        Me.rbDoNotIncludeCompetitors = New System.Windows.Forms.RadioButton
        Me.lblMyCompetitors = New System.Windows.Forms.Label
        Me.lstGlobalCompetitors = New System.Windows.Forms.ListView
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.pnlKeywordOccurrence = New System.Windows.Forms.Panel
        Me.lstKeywords = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.lblKeywordOccInfo = New System.Windows.Forms.Label
        Me.pnlKeywordInclusion = New System.Windows.Forms.Panel
        Me.rbIncludeAllKeyword = New System.Windows.Forms.RadioButton
        Me.rbDoNotIncludeKeywords = New System.Windows.Forms.RadioButton
        Me.rbIncludeSelectedKeywords = New System.Windows.Forms.RadioButton
        Me.lblKeywordOccurrence = New System.Windows.Forms.Label
        Me.pnlSiteDetails = New System.Windows.Forms.Panel
        Me.lblHTTP = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtKeywords = New System.Windows.Forms.TextBox
        Me.lblKeywords = New System.Windows.Forms.Label
        Me.txtURL = New System.Windows.Forms.TextBox
        Me.lblWebsiteAddress = New System.Windows.Forms.Label
        Me.tbStartPage.SuspendLayout()
        Me.tbpOpenExisting.SuspendLayout()
        Me.tbpNewProject.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.pnlOutgoingLinks.SuspendLayout()
        Me.pnlLinksInclusion.SuspendLayout()
        Me.pnlLocalCompetitors.SuspendLayout()
        Me.pnlAddCompetitor.SuspendLayout()
        Me.pnlCompetitors.SuspendLayout()
        Me.pnlCompetitorInclusion.SuspendLayout()
        Me.pnlKeywordOccurrence.SuspendLayout()
        Me.pnlKeywordInclusion.SuspendLayout()
        Me.pnlSiteDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbStartPage
        '
        Me.tbStartPage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tbStartPage.Appearance = Dotnetrix.Controls.TabAppearanceEX.TabItem
        Me.tbStartPage.Controls.Add(Me.tbpOpenExisting)
        Me.tbStartPage.Controls.Add(Me.tbpNewProject)
        Me.tbStartPage.Location = New System.Drawing.Point(8, 8)
        Me.tbStartPage.Name = "tbStartPage"
        Me.tbStartPage.SelectedIndex = 1
        Me.tbStartPage.SelectedTabColor = System.Drawing.Color.White
        Me.tbStartPage.Size = New System.Drawing.Size(624, 488)
        Me.tbStartPage.TabColor = System.Drawing.Color.Lavender
        Me.tbStartPage.TabIndex = 0
        Me.tbStartPage.UseVisualStyles = False
        '
        'tbpOpenExisting
        '
        Me.tbpOpenExisting.Controls.Add(Me.cmdOpen)
        Me.tbpOpenExisting.Controls.Add(Me.cmdCancelOpen)
        Me.tbpOpenExisting.Controls.Add(Me.lstProjects)
        Me.tbpOpenExisting.Location = New System.Drawing.Point(4, 25)
        Me.tbpOpenExisting.Name = "tbpOpenExisting"
        Me.tbpOpenExisting.Size = New System.Drawing.Size(616, 459)
        Me.tbpOpenExisting.TabIndex = 1
        Me.tbpOpenExisting.Text = "Open Existing"
        '
        'cmdOpen
        '
        Me.cmdOpen.BackColor = System.Drawing.Color.LavenderBlush
        Me.cmdOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpen.ForeColor = System.Drawing.Color.Black
        Me.cmdOpen.Location = New System.Drawing.Point(416, 424)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(80, 24)
        Me.cmdOpen.TabIndex = 22
        Me.cmdOpen.Text = "&Open"
        '
        'cmdCancelOpen
        '
        Me.cmdCancelOpen.BackColor = System.Drawing.Color.LavenderBlush
        Me.cmdCancelOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelOpen.ForeColor = System.Drawing.Color.Black
        Me.cmdCancelOpen.Location = New System.Drawing.Point(512, 424)
        Me.cmdCancelOpen.Name = "cmdCancelOpen"
        Me.cmdCancelOpen.Size = New System.Drawing.Size(80, 24)
        Me.cmdCancelOpen.TabIndex = 21
        Me.cmdCancelOpen.Text = "Cancel"
        '
        'lstProjects
        '
        Me.lstProjects.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lstProjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstProjects.BackColor = System.Drawing.Color.White
        Me.lstProjects.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstProjects.ForeColor = System.Drawing.Color.Black
        Me.lstProjects.LabelWrap = False
        Me.lstProjects.LargeImageList = Me.imgIcons
        Me.lstProjects.Location = New System.Drawing.Point(24, 16)
        Me.lstProjects.Name = "lstProjects"
        Me.lstProjects.Size = New System.Drawing.Size(568, 392)
        Me.lstProjects.SmallImageList = Me.imgIcons
        Me.lstProjects.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstProjects.TabIndex = 0
        '
        'imgIcons
        '
        Me.imgIcons.ImageSize = New System.Drawing.Size(32, 32)
        Me.imgIcons.ImageStream = CType(resources.GetObject("imgIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'tbpNewProject
        '
        Me.tbpNewProject.Controls.Add(Me.pnlLeft)
        Me.tbpNewProject.Controls.Add(Me.cmdCancel)
        Me.tbpNewProject.Controls.Add(Me.cmdNext)
        Me.tbpNewProject.Controls.Add(Me.cmdBack)
        Me.tbpNewProject.Controls.Add(Me.pnlSiteDetails)
        Me.tbpNewProject.Controls.Add(Me.pnlOutgoingLinks)
        Me.tbpNewProject.Controls.Add(Me.pnlLocalCompetitors)
        Me.tbpNewProject.Controls.Add(Me.pnlCompetitors)
        Me.tbpNewProject.Controls.Add(Me.pnlKeywordOccurrence)
        Me.tbpNewProject.Location = New System.Drawing.Point(4, 25)
        Me.tbpNewProject.Name = "tbpNewProject"
        Me.tbpNewProject.Size = New System.Drawing.Size(616, 459)
        Me.tbpNewProject.TabIndex = 0
        Me.tbpNewProject.Text = "New Project"
        '
        'pnlLeft
        '
        Me.pnlLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlLeft.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlLeft.Controls.Add(Me.pnlStatus)
        Me.pnlLeft.Controls.Add(Me.lblStatus5)
        Me.pnlLeft.Controls.Add(Me.lblStatus4)
        Me.pnlLeft.Controls.Add(Me.lblStatus3)
        Me.pnlLeft.Controls.Add(Me.lblStatus2)
        Me.pnlLeft.Controls.Add(Me.lblStatus1)
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(184, 466)
        Me.pnlLeft.TabIndex = 16
        '
        'pnlStatus
        '
        Me.pnlStatus.BackColor = System.Drawing.Color.White
        Me.pnlStatus.Controls.Add(Me.lblStatusDetails)
        Me.pnlStatus.Controls.Add(Me.lblStatus)
        Me.pnlStatus.Location = New System.Drawing.Point(16, 376)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(152, 80)
        Me.pnlStatus.TabIndex = 5
        Me.pnlStatus.Visible = False
        '
        'lblStatusDetails
        '
        Me.lblStatusDetails.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusDetails.Location = New System.Drawing.Point(8, 32)
        Me.lblStatusDetails.Name = "lblStatusDetails"
        Me.lblStatusDetails.Size = New System.Drawing.Size(136, 40)
        Me.lblStatusDetails.TabIndex = 12
        Me.lblStatusDetails.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(32, 8)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(83, 16)
        Me.lblStatus.TabIndex = 11
        Me.lblStatus.Text = "Current Status"
        '
        'lblStatus5
        '
        Me.lblStatus5.AutoSize = True
        Me.lblStatus5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus5.ForeColor = System.Drawing.Color.White
        Me.lblStatus5.Location = New System.Drawing.Point(16, 184)
        Me.lblStatus5.Name = "lblStatus5"
        Me.lblStatus5.Size = New System.Drawing.Size(140, 17)
        Me.lblStatus5.TabIndex = 4
        Me.lblStatus5.Text = "Add Local Competitors"
        '
        'lblStatus4
        '
        Me.lblStatus4.AutoSize = True
        Me.lblStatus4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus4.ForeColor = System.Drawing.Color.White
        Me.lblStatus4.Location = New System.Drawing.Point(16, 152)
        Me.lblStatus4.Name = "lblStatus4"
        Me.lblStatus4.Size = New System.Drawing.Size(150, 17)
        Me.lblStatus4.TabIndex = 3
        Me.lblStatus4.Text = "Add  Global Competitors"
        '
        'lblStatus3
        '
        Me.lblStatus3.AutoSize = True
        Me.lblStatus3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus3.ForeColor = System.Drawing.Color.White
        Me.lblStatus3.Location = New System.Drawing.Point(16, 120)
        Me.lblStatus3.Name = "lblStatus3"
        Me.lblStatus3.Size = New System.Drawing.Size(114, 17)
        Me.lblStatus3.TabIndex = 2
        Me.lblStatus3.Text = "Analyze Keywords"
        '
        'lblStatus2
        '
        Me.lblStatus2.AutoSize = True
        Me.lblStatus2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus2.ForeColor = System.Drawing.Color.White
        Me.lblStatus2.Location = New System.Drawing.Point(16, 88)
        Me.lblStatus2.Name = "lblStatus2"
        Me.lblStatus2.Size = New System.Drawing.Size(138, 17)
        Me.lblStatus2.TabIndex = 1
        Me.lblStatus2.Text = "Gather Outgoing Links"
        '
        'lblStatus1
        '
        Me.lblStatus1.AutoSize = True
        Me.lblStatus1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus1.ForeColor = System.Drawing.Color.White
        Me.lblStatus1.Location = New System.Drawing.Point(16, 56)
        Me.lblStatus1.Name = "lblStatus1"
        Me.lblStatus1.Size = New System.Drawing.Size(116, 17)
        Me.lblStatus1.TabIndex = 0
        Me.lblStatus1.Text = "Collect Site Details"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.LavenderBlush
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.Black
        Me.cmdCancel.Location = New System.Drawing.Point(496, 424)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 24)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.Color.LavenderBlush
        Me.cmdNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.Color.Black
        Me.cmdNext.Location = New System.Drawing.Point(400, 424)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(80, 24)
        Me.cmdNext.TabIndex = 4
        Me.cmdNext.Text = "Next >>"
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.Color.LavenderBlush
        Me.cmdBack.Enabled = False
        Me.cmdBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBack.ForeColor = System.Drawing.Color.Black
        Me.cmdBack.Location = New System.Drawing.Point(304, 424)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(80, 24)
        Me.cmdBack.TabIndex = 5
        Me.cmdBack.Text = "<< Back"
        '
        'pnlOutgoingLinks
        '
        Me.pnlOutgoingLinks.BackColor = System.Drawing.Color.White
        Me.pnlOutgoingLinks.Controls.Add(Me.lstLinks)
        Me.pnlOutgoingLinks.Controls.Add(Me.lnlOutgoingLinksInfo)
        Me.pnlOutgoingLinks.Controls.Add(Me.pnlLinksInclusion)
        Me.pnlOutgoingLinks.Controls.Add(Me.lblOutgoingLinks)
        Me.pnlOutgoingLinks.ForeColor = System.Drawing.Color.Black
        Me.pnlOutgoingLinks.Location = New System.Drawing.Point(192, 16)
        Me.pnlOutgoingLinks.Name = "pnlOutgoingLinks"
        Me.pnlOutgoingLinks.Size = New System.Drawing.Size(384, 392)
        Me.pnlOutgoingLinks.TabIndex = 21
        '
        'lstLinks
        '
        Me.lstLinks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstLinks.CheckBoxes = True
        Me.lstLinks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lstLinks.FullRowSelect = True
        Me.lstLinks.GridLines = True
        Me.lstLinks.Location = New System.Drawing.Point(16, 80)
        Me.lstLinks.Name = "lstLinks"
        Me.lstLinks.Size = New System.Drawing.Size(352, 192)
        Me.lstLinks.TabIndex = 7
        Me.lstLinks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Link Text"
        Me.ColumnHeader3.Width = 139
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Link URL"
        Me.ColumnHeader4.Width = 213
        '
        'lnlOutgoingLinksInfo
        '
        Me.lnlOutgoingLinksInfo.Location = New System.Drawing.Point(16, 40)
        Me.lnlOutgoingLinksInfo.Name = "lnlOutgoingLinksInfo"
        Me.lnlOutgoingLinksInfo.Size = New System.Drawing.Size(352, 32)
        Me.lnlOutgoingLinksInfo.TabIndex = 9
        Me.lnlOutgoingLinksInfo.Text = "List of Outgoing Links from your Home Page. You can include these Pages for Colle" & _
            "ctive Analysis"
        '
        'pnlLinksInclusion
        '
        Me.pnlLinksInclusion.BackColor = System.Drawing.Color.LavenderBlush
        Me.pnlLinksInclusion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLinksInclusion.Controls.Add(Me.rbIncludeAllLinks)
        Me.pnlLinksInclusion.Controls.Add(Me.rbDoNotIncludeLinks)
        Me.pnlLinksInclusion.Controls.Add(Me.rbIncludeSelectedLinks)
        Me.pnlLinksInclusion.Location = New System.Drawing.Point(16, 280)
        Me.pnlLinksInclusion.Name = "pnlLinksInclusion"
        Me.pnlLinksInclusion.Size = New System.Drawing.Size(352, 96)
        Me.pnlLinksInclusion.TabIndex = 7
        '
        'rbIncludeAllLinks
        '
        Me.rbIncludeAllLinks.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rbIncludeAllLinks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbIncludeAllLinks.ForeColor = System.Drawing.Color.Black
        Me.rbIncludeAllLinks.Location = New System.Drawing.Point(16, 16)
        Me.rbIncludeAllLinks.Name = "rbIncludeAllLinks"
        Me.rbIncludeAllLinks.Size = New System.Drawing.Size(192, 16)
        Me.rbIncludeAllLinks.TabIndex = 8
        Me.rbIncludeAllLinks.Text = "Include All Links in Analysis"
        '
        'rbDoNotIncludeLinks
        '
        Me.rbDoNotIncludeLinks.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rbDoNotIncludeLinks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDoNotIncludeLinks.ForeColor = System.Drawing.Color.Black
        Me.rbDoNotIncludeLinks.Location = New System.Drawing.Point(16, 64)
        Me.rbDoNotIncludeLinks.Name = "rbDoNotIncludeLinks"
        Me.rbDoNotIncludeLinks.Size = New System.Drawing.Size(192, 16)
        Me.rbDoNotIncludeLinks.TabIndex = 10
        Me.rbDoNotIncludeLinks.Text = "Do Not Analyze Linked Pages"
        '
        'rbIncludeSelectedLinks
        '
        Me.rbIncludeSelectedLinks.Checked = True
        Me.rbIncludeSelectedLinks.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rbIncludeSelectedLinks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbIncludeSelectedLinks.ForeColor = System.Drawing.Color.Black
        Me.rbIncludeSelectedLinks.Location = New System.Drawing.Point(16, 40)
        Me.rbIncludeSelectedLinks.Name = "rbIncludeSelectedLinks"
        Me.rbIncludeSelectedLinks.Size = New System.Drawing.Size(216, 16)
        Me.rbIncludeSelectedLinks.TabIndex = 9
        Me.rbIncludeSelectedLinks.TabStop = True
        Me.rbIncludeSelectedLinks.Text = "Include Selected Links in Analysis"
        '
        'lblOutgoingLinks
        '
        Me.lblOutgoingLinks.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutgoingLinks.ForeColor = System.Drawing.Color.Black
        Me.lblOutgoingLinks.Location = New System.Drawing.Point(16, 16)
        Me.lblOutgoingLinks.Name = "lblOutgoingLinks"
        Me.lblOutgoingLinks.Size = New System.Drawing.Size(192, 16)
        Me.lblOutgoingLinks.TabIndex = 5
        Me.lblOutgoingLinks.Text = "Outgoing Links from Home Page"
        '
        'pnlLocalCompetitors
        '
        Me.pnlLocalCompetitors.BackColor = System.Drawing.Color.White
        Me.pnlLocalCompetitors.Controls.Add(Me.cmdRemove)
        Me.pnlLocalCompetitors.Controls.Add(Me.tvLocalCompetitors)
        Me.pnlLocalCompetitors.Controls.Add(Me.cmdAdd)
        Me.pnlLocalCompetitors.Controls.Add(Me.lblLocalCompetitorsInfo)
        Me.pnlLocalCompetitors.Controls.Add(Me.pnlAddCompetitor)
        Me.pnlLocalCompetitors.Controls.Add(Me.lblLocalCompetitors)
        Me.pnlLocalCompetitors.ForeColor = System.Drawing.Color.Black
        Me.pnlLocalCompetitors.Location = New System.Drawing.Point(192, 16)
        Me.pnlLocalCompetitors.Name = "pnlLocalCompetitors"
        Me.pnlLocalCompetitors.Size = New System.Drawing.Size(384, 392)
        Me.pnlLocalCompetitors.TabIndex = 24
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.Color.LemonChiffon
        Me.cmdRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.Color.Black
        Me.cmdRemove.Location = New System.Drawing.Point(304, 360)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(64, 24)
        Me.cmdRemove.TabIndex = 23
        Me.cmdRemove.Text = "Remove"
        '
        'tvLocalCompetitors
        '
        Me.tvLocalCompetitors.BackColor = System.Drawing.Color.White
        Me.tvLocalCompetitors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvLocalCompetitors.ForeColor = System.Drawing.Color.Black
        Me.tvLocalCompetitors.ImageIndex = -1
        Me.tvLocalCompetitors.Location = New System.Drawing.Point(16, 200)
        Me.tvLocalCompetitors.Name = "tvLocalCompetitors"
        Me.tvLocalCompetitors.SelectedImageIndex = -1
        Me.tvLocalCompetitors.Size = New System.Drawing.Size(352, 152)
        Me.tvLocalCompetitors.TabIndex = 22
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.Color.LemonChiffon
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.Color.Black
        Me.cmdAdd.Location = New System.Drawing.Point(304, 168)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 24)
        Me.cmdAdd.TabIndex = 21
        Me.cmdAdd.Text = "Add"
        '
        'lblLocalCompetitorsInfo
        '
        Me.lblLocalCompetitorsInfo.Location = New System.Drawing.Point(16, 40)
        Me.lblLocalCompetitorsInfo.Name = "lblLocalCompetitorsInfo"
        Me.lblLocalCompetitorsInfo.Size = New System.Drawing.Size(352, 32)
        Me.lblLocalCompetitorsInfo.TabIndex = 8
        Me.lblLocalCompetitorsInfo.Text = "You can Add your Local Competitors here. i.e. Website Addresses of Local Competing" & _
            " Companies"
        '
        'pnlAddCompetitor
        '
        Me.pnlAddCompetitor.BackColor = System.Drawing.Color.LavenderBlush
        Me.pnlAddCompetitor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAddCompetitor.Controls.Add(Me.cboCompetitorKeyword)
        Me.pnlAddCompetitor.Controls.Add(Me.txtCompetitorAddress)
        Me.pnlAddCompetitor.Controls.Add(Me.lblCompWebAddress)
        Me.pnlAddCompetitor.Controls.Add(Me.lblCompetingKeyword)
        Me.pnlAddCompetitor.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlAddCompetitor.ForeColor = System.Drawing.Color.Black
        Me.pnlAddCompetitor.Location = New System.Drawing.Point(16, 80)
        Me.pnlAddCompetitor.Name = "pnlAddCompetitor"
        Me.pnlAddCompetitor.Size = New System.Drawing.Size(352, 80)
        Me.pnlAddCompetitor.TabIndex = 7
        '
        'cboCompetitorKeyword
        '
        Me.cboCompetitorKeyword.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompetitorKeyword.Location = New System.Drawing.Point(128, 16)
        Me.cboCompetitorKeyword.Name = "cboCompetitorKeyword"
        Me.cboCompetitorKeyword.Size = New System.Drawing.Size(208, 22)
        Me.cboCompetitorKeyword.TabIndex = 19
        '
        'txtCompetitorAddress
        '
        Me.txtCompetitorAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCompetitorAddress.Location = New System.Drawing.Point(128, 48)
        Me.txtCompetitorAddress.Name = "txtCompetitorAddress"
        Me.txtCompetitorAddress.Size = New System.Drawing.Size(208, 20)
        Me.txtCompetitorAddress.TabIndex = 20
        Me.txtCompetitorAddress.Text = ""
        '
        'lblCompWebAddress
        '
        Me.lblCompWebAddress.AutoSize = True
        Me.lblCompWebAddress.Location = New System.Drawing.Point(16, 48)
        Me.lblCompWebAddress.Name = "lblCompWebAddress"
        Me.lblCompWebAddress.Size = New System.Drawing.Size(93, 16)
        Me.lblCompWebAddress.TabIndex = 11
        Me.lblCompWebAddress.Text = "Website Address:"
        '
        'lblCompetingKeyword
        '
        Me.lblCompetingKeyword.AutoSize = True
        Me.lblCompetingKeyword.Location = New System.Drawing.Point(16, 16)
        Me.lblCompetingKeyword.Name = "lblCompetingKeyword"
        Me.lblCompetingKeyword.Size = New System.Drawing.Size(109, 16)
        Me.lblCompetingKeyword.TabIndex = 9
        Me.lblCompetingKeyword.Text = "Competing Keyword:"
        '
        'lblLocalCompetitors
        '
        Me.lblLocalCompetitors.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocalCompetitors.ForeColor = System.Drawing.Color.Black
        Me.lblLocalCompetitors.Location = New System.Drawing.Point(16, 16)
        Me.lblLocalCompetitors.Name = "lblLocalCompetitors"
        Me.lblLocalCompetitors.Size = New System.Drawing.Size(192, 16)
        Me.lblLocalCompetitors.TabIndex = 5
        Me.lblLocalCompetitors.Text = "Local Competitors"
        '
        'pnlCompetitors
        '
        Me.pnlCompetitors.BackColor = System.Drawing.Color.White
        Me.pnlCompetitors.Controls.Add(Me.lblMyCompetitorsInfo)
        Me.pnlCompetitors.Controls.Add(Me.pnlCompetitorInclusion)
        Me.pnlCompetitors.Controls.Add(Me.lblMyCompetitors)
        Me.pnlCompetitors.Controls.Add(Me.lstGlobalCompetitors)
        Me.pnlCompetitors.ForeColor = System.Drawing.Color.Black
        Me.pnlCompetitors.Location = New System.Drawing.Point(192, 16)
        Me.pnlCompetitors.Name = "pnlCompetitors"
        Me.pnlCompetitors.Size = New System.Drawing.Size(384, 392)
        Me.pnlCompetitors.TabIndex = 23
        '
        'lblMyCompetitorsInfo
        '
        Me.lblMyCompetitorsInfo.Location = New System.Drawing.Point(16, 40)
        Me.lblMyCompetitorsInfo.Name = "lblMyCompetitorsInfo"
        Me.lblMyCompetitorsInfo.Size = New System.Drawing.Size(352, 32)
        Me.lblMyCompetitorsInfo.TabIndex = 8
        Me.lblMyCompetitorsInfo.Text = "Below is the List of Top 10 Websites for Your Keywords. You can Add them as your " & _
            "Competitors."
        '
        'pnlCompetitorInclusion
        '
        Me.pnlCompetitorInclusion.BackColor = System.Drawing.Color.LavenderBlush
        Me.pnlCompetitorInclusion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompetitorInclusion.Controls.Add(Me.rbAddSelectedCompetitors)
        Me.pnlCompetitorInclusion.Controls.Add(Me.rbAddAllCompetitors)
        Me.pnlCompetitorInclusion.Controls.Add(Me.rbDoNotIncludeCompetitors)
        Me.pnlCompetitorInclusion.Location = New System.Drawing.Point(16, 288)
        Me.pnlCompetitorInclusion.Name = "pnlCompetitorInclusion"
        Me.pnlCompetitorInclusion.Size = New System.Drawing.Size(352, 96)
        Me.pnlCompetitorInclusion.TabIndex = 7
        '
        'rbAddSelectedCompetitors
        '
        Me.rbAddSelectedCompetitors.Checked = True
        Me.rbAddSelectedCompetitors.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rbAddSelectedCompetitors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAddSelectedCompetitors.ForeColor = System.Drawing.Color.Black
        Me.rbAddSelectedCompetitors.Location = New System.Drawing.Point(16, 40)
        Me.rbAddSelectedCompetitors.Name = "rbAddSelectedCompetitors"
        Me.rbAddSelectedCompetitors.Size = New System.Drawing.Size(264, 16)
        Me.rbAddSelectedCompetitors.TabIndex = 17
        Me.rbAddSelectedCompetitors.TabStop = True
        Me.rbAddSelectedCompetitors.Text = "Add Selected Sites as My Competitors"
        '
        'rbAddAllCompetitors
        '
        Me.rbAddAllCompetitors.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rbAddAllCompetitors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAddAllCompetitors.ForeColor = System.Drawing.Color.Black
        Me.rbAddAllCompetitors.Location = New System.Drawing.Point(16, 16)
        Me.rbAddAllCompetitors.Name = "rbAddAllCompetitors"
        Me.rbAddAllCompetitors.Size = New System.Drawing.Size(264, 16)
        Me.rbAddAllCompetitors.TabIndex = 16
        Me.rbAddAllCompetitors.Text = "Add All Sites as My Competitors"
        '
        'rbDoNotIncludeCompetitors
        '
        Me.rbDoNotIncludeCompetitors.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rbDoNotIncludeCompetitors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDoNotIncludeCompetitors.ForeColor = System.Drawing.Color.Black
        Me.rbDoNotIncludeCompetitors.Location = New System.Drawing.Point(16, 64)
        Me.rbDoNotIncludeCompetitors.Name = "rbDoNotIncludeCompetitors"
        Me.rbDoNotIncludeCompetitors.Size = New System.Drawing.Size(344, 16)
        Me.rbDoNotIncludeCompetitors.TabIndex = 18
        Me.rbDoNotIncludeCompetitors.Text = "No, I don't want to Compete with these sites."
        '
        'lblMyCompetitors
        '
        Me.lblMyCompetitors.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMyCompetitors.ForeColor = System.Drawing.Color.Black
        Me.lblMyCompetitors.Location = New System.Drawing.Point(16, 16)
        Me.lblMyCompetitors.Name = "lblMyCompetitors"
        Me.lblMyCompetitors.Size = New System.Drawing.Size(192, 16)
        Me.lblMyCompetitors.TabIndex = 5
        Me.lblMyCompetitors.Text = "Global Competitors"
        '
        'lstGlobalCompetitors
        '
        Me.lstGlobalCompetitors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstGlobalCompetitors.CheckBoxes = True
        Me.lstGlobalCompetitors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lstGlobalCompetitors.FullRowSelect = True
        Me.lstGlobalCompetitors.GridLines = True
        Me.lstGlobalCompetitors.Location = New System.Drawing.Point(16, 80)
        Me.lstGlobalCompetitors.Name = "lstGlobalCompetitors"
        Me.lstGlobalCompetitors.Size = New System.Drawing.Size(352, 192)
        Me.lstGlobalCompetitors.TabIndex = 15
        Me.lstGlobalCompetitors.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Competitor"
        Me.ColumnHeader5.Width = 210
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Keyword(s)"
        Me.ColumnHeader6.Width = 141
        '
        'pnlKeywordOccurrence
        '
        Me.pnlKeywordOccurrence.BackColor = System.Drawing.Color.White
        Me.pnlKeywordOccurrence.Controls.Add(Me.lstKeywords)
        Me.pnlKeywordOccurrence.Controls.Add(Me.lblKeywordOccInfo)
        Me.pnlKeywordOccurrence.Controls.Add(Me.pnlKeywordInclusion)
        Me.pnlKeywordOccurrence.Controls.Add(Me.lblKeywordOccurrence)
        Me.pnlKeywordOccurrence.ForeColor = System.Drawing.Color.Black
        Me.pnlKeywordOccurrence.Location = New System.Drawing.Point(192, 16)
        Me.pnlKeywordOccurrence.Name = "pnlKeywordOccurrence"
        Me.pnlKeywordOccurrence.Size = New System.Drawing.Size(384, 392)
        Me.pnlKeywordOccurrence.TabIndex = 22
        '
        'lstKeywords
        '
        Me.lstKeywords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstKeywords.CheckBoxes = True
        Me.lstKeywords.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lstKeywords.FullRowSelect = True
        Me.lstKeywords.GridLines = True
        Me.lstKeywords.Location = New System.Drawing.Point(16, 80)
        Me.lstKeywords.Name = "lstKeywords"
        Me.lstKeywords.Size = New System.Drawing.Size(352, 192)
        Me.lstKeywords.TabIndex = 11
        Me.lstKeywords.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Keyword"
        Me.ColumnHeader1.Width = 210
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Occurrence"
        Me.ColumnHeader2.Width = 141
        '
        'lblKeywordOccInfo
        '
        Me.lblKeywordOccInfo.Location = New System.Drawing.Point(16, 40)
        Me.lblKeywordOccInfo.Name = "lblKeywordOccInfo"
        Me.lblKeywordOccInfo.Size = New System.Drawing.Size(352, 32)
        Me.lblKeywordOccInfo.TabIndex = 8
        Me.lblKeywordOccInfo.Text = "Following is the List of Keywords that Occurred in your Home Page. These Keywords" & _
            " are Currently not present in the Keyword List."
        '
        'pnlKeywordInclusion
        '
        Me.pnlKeywordInclusion.BackColor = System.Drawing.Color.LavenderBlush
        Me.pnlKeywordInclusion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlKeywordInclusion.Controls.Add(Me.rbIncludeAllKeyword)
        Me.pnlKeywordInclusion.Controls.Add(Me.rbDoNotIncludeKeywords)
        Me.pnlKeywordInclusion.Controls.Add(Me.rbIncludeSelectedKeywords)
        Me.pnlKeywordInclusion.Location = New System.Drawing.Point(16, 280)
        Me.pnlKeywordInclusion.Name = "pnlKeywordInclusion"
        Me.pnlKeywordInclusion.Size = New System.Drawing.Size(352, 96)
        Me.pnlKeywordInclusion.TabIndex = 7
        '
        'rbIncludeAllKeyword
        '
        Me.rbIncludeAllKeyword.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rbIncludeAllKeyword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbIncludeAllKeyword.ForeColor = System.Drawing.Color.Black
        Me.rbIncludeAllKeyword.Location = New System.Drawing.Point(16, 16)
        Me.rbIncludeAllKeyword.Name = "rbIncludeAllKeyword"
        Me.rbIncludeAllKeyword.Size = New System.Drawing.Size(192, 16)
        Me.rbIncludeAllKeyword.TabIndex = 12
        Me.rbIncludeAllKeyword.Text = "Add all Keywords in Keyword List"
        '
        'rbDoNotIncludeKeywords
        '
        Me.rbDoNotIncludeKeywords.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rbDoNotIncludeKeywords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDoNotIncludeKeywords.ForeColor = System.Drawing.Color.Black
        Me.rbDoNotIncludeKeywords.Location = New System.Drawing.Point(16, 64)
        Me.rbDoNotIncludeKeywords.Name = "rbDoNotIncludeKeywords"
        Me.rbDoNotIncludeKeywords.Size = New System.Drawing.Size(344, 16)
        Me.rbDoNotIncludeKeywords.TabIndex = 14
        Me.rbDoNotIncludeKeywords.Text = "No, I have Sufficient Keywords. Do Not Include these Keywords"
        '
        'rbIncludeSelectedKeywords
        '
        Me.rbIncludeSelectedKeywords.Checked = True
        Me.rbIncludeSelectedKeywords.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rbIncludeSelectedKeywords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbIncludeSelectedKeywords.ForeColor = System.Drawing.Color.Black
        Me.rbIncludeSelectedKeywords.Location = New System.Drawing.Point(16, 40)
        Me.rbIncludeSelectedKeywords.Name = "rbIncludeSelectedKeywords"
        Me.rbIncludeSelectedKeywords.Size = New System.Drawing.Size(264, 16)
        Me.rbIncludeSelectedKeywords.TabIndex = 13
        Me.rbIncludeSelectedKeywords.TabStop = True
        Me.rbIncludeSelectedKeywords.Text = "Include Selected Keywords in Keywords List"
        '
        'lblKeywordOccurrence
        '
        Me.lblKeywordOccurrence.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeywordOccurrence.ForeColor = System.Drawing.Color.Black
        Me.lblKeywordOccurrence.Location = New System.Drawing.Point(16, 16)
        Me.lblKeywordOccurrence.Name = "lblKeywordOccurrence"
        Me.lblKeywordOccurrence.Size = New System.Drawing.Size(192, 16)
        Me.lblKeywordOccurrence.TabIndex = 5
        Me.lblKeywordOccurrence.Text = "Keyword Occurrence"
        '
        'pnlSiteDetails
        '
        Me.pnlSiteDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlSiteDetails.BackColor = System.Drawing.Color.White
        Me.pnlSiteDetails.Controls.Add(Me.lblHTTP)
        Me.pnlSiteDetails.Controls.Add(Me.Label1)
        Me.pnlSiteDetails.Controls.Add(Me.Label2)
        Me.pnlSiteDetails.Controls.Add(Me.txtKeywords)
        Me.pnlSiteDetails.Controls.Add(Me.lblKeywords)
        Me.pnlSiteDetails.Controls.Add(Me.txtURL)
        Me.pnlSiteDetails.Controls.Add(Me.lblWebsiteAddress)
        Me.pnlSiteDetails.Location = New System.Drawing.Point(192, 16)
        Me.pnlSiteDetails.Name = "pnlSiteDetails"
        Me.pnlSiteDetails.Size = New System.Drawing.Size(384, 392)
        Me.pnlSiteDetails.TabIndex = 19
        '
        'lblHTTP
        '
        Me.lblHTTP.AutoSize = True
        Me.lblHTTP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHTTP.ForeColor = System.Drawing.Color.Black
        Me.lblHTTP.Location = New System.Drawing.Point(16, 112)
        Me.lblHTTP.Name = "lblHTTP"
        Me.lblHTTP.Size = New System.Drawing.Size(36, 16)
        Me.lblHTTP.TabIndex = 14
        Me.lblHTTP.Text = "http://"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(269, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Please enter Preliminary Details about your Website."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Site Details"
        '
        'txtKeywords
        '
        Me.txtKeywords.BackColor = System.Drawing.Color.White
        Me.txtKeywords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKeywords.Location = New System.Drawing.Point(16, 176)
        Me.txtKeywords.Multiline = True
        Me.txtKeywords.Name = "txtKeywords"
        Me.txtKeywords.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtKeywords.Size = New System.Drawing.Size(352, 200)
        Me.txtKeywords.TabIndex = 2
        Me.txtKeywords.Text = ""
        '
        'lblKeywords
        '
        Me.lblKeywords.ForeColor = System.Drawing.Color.Black
        Me.lblKeywords.Location = New System.Drawing.Point(16, 152)
        Me.lblKeywords.Name = "lblKeywords"
        Me.lblKeywords.Size = New System.Drawing.Size(64, 16)
        Me.lblKeywords.TabIndex = 7
        Me.lblKeywords.Text = "Keywords (Separated by Comma):"
        '
        'txtURL
        '
        Me.txtURL.BackColor = System.Drawing.Color.White
        Me.txtURL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtURL.Location = New System.Drawing.Point(56, 112)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(312, 20)
        Me.txtURL.TabIndex = 1
        Me.txtURL.Text = ""
        '
        'lblWebsiteAddress
        '
        Me.lblWebsiteAddress.AutoSize = True
        Me.lblWebsiteAddress.ForeColor = System.Drawing.Color.Black
        Me.lblWebsiteAddress.Location = New System.Drawing.Point(16, 88)
        Me.lblWebsiteAddress.Name = "lblWebsiteAddress"
        Me.lblWebsiteAddress.Size = New System.Drawing.Size(214, 16)
        Me.lblWebsiteAddress.TabIndex = 5
        Me.lblWebsiteAddress.Text = "Website Address (e.g. www.yoursite.com)"
        '
        'frmNew
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(642, 504)
        Me.Controls.Add(Me.tbStartPage)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "  Start Page"
        Me.tbStartPage.ResumeLayout(False)
        Me.tbpOpenExisting.ResumeLayout(False)
        Me.tbpNewProject.ResumeLayout(False)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlOutgoingLinks.ResumeLayout(False)
        Me.pnlLinksInclusion.ResumeLayout(False)
        Me.pnlLocalCompetitors.ResumeLayout(False)
        Me.pnlAddCompetitor.ResumeLayout(False)
        Me.pnlCompetitors.ResumeLayout(False)
        Me.pnlCompetitorInclusion.ResumeLayout(False)
        Me.pnlKeywordOccurrence.ResumeLayout(False)
        Me.pnlKeywordInclusion.ResumeLayout(False)
        Me.pnlSiteDetails.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
