Imports TreeListView


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The fields in this region are Friend WithEvents, so any method whose Handles clause names
    ''' one of them is attached when the field is assigned. Assigning a different control to the
    ''' field detaches those handlers from the old control and attaches them to the new one. Handles
    ''' clauses and designer code refer to these fields by name, so a rename has to be made in every
    ''' place that uses it.
    ''' </summary>
    Friend WithEvents lblLimitMSNBacklinks As System.Windows.Forms.Label
    Friend WithEvents txtLimitMSNBacklinks As System.Windows.Forms.TextBox
    Friend WithEvents cmdMSNBacklinks As System.Windows.Forms.Button
    ''' <summary>
    ''' Backlink tab pages use the TabPageEX type from Dotnetrix.Controls rather than the standard
    ''' TabPage. Any code that casts pages or walks a tab control's pages must expect this type.
    ''' </summary>
    Friend WithEvents tbpMSNBacklinks As Dotnetrix.Controls.TabPageEX
    Friend WithEvents lstMSNBacklinks As System.Windows.Forms.ListView
    ''' <summary>
    ''' Google, Yahoo and MSN each get a parallel set of fields in this region: a limit label, a
    ''' limit text box, a button, a tab page and a list view. Code that treats the engines alike has
    ''' to touch each set by its own field name.
    ''' </summary>
    Friend WithEvents lstGoogleBacklinks As System.Windows.Forms.ListView
    Friend WithEvents tbpYahooBacklinks As Dotnetrix.Controls.TabPageEX
    Friend WithEvents cmdGooglebacklinks As System.Windows.Forms.Button
    ''' <summary>
    ''' Declaring the ColumnHeader fields does not decide column order. A list view shows its
    ''' columns in the order they were added to its Columns collection.
    ''' </summary>
    Friend WithEvents chYahooRank As System.Windows.Forms.ColumnHeader
    Friend WithEvents chMSNPage As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' These are classic MenuItem objects, not ToolStripMenuItem. A submenu is formed by adding
    ''' items to a parent's MenuItems collection, so declaration order says nothing about where an
    ''' item appears.
    ''' </summary>
    Friend WithEvents mnuToolsCompetitorsManager As System.Windows.Forms.MenuItem
    Friend WithEvents lblLimitGoogleBacklinks As System.Windows.Forms.Label
    Friend WithEvents txtLimitYahooBacklinks As System.Windows.Forms.TextBox
    Friend WithEvents chMSNKeyword As System.Windows.Forms.ColumnHeader
    Friend WithEvents chMSNRank As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtLimitGoogleBacklinks As System.Windows.Forms.TextBox
    Friend WithEvents lblLimitYahooBacklinks As System.Windows.Forms.Label
    Friend WithEvents chYahooPage As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuToolsSiteManagerKeywordOcc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsCompetitorsManagerKeywordOcc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsCompetitorsManagerRank As System.Windows.Forms.MenuItem
    Friend WithEvents tbpGoogleBacklinks As Dotnetrix.Controls.TabPageEX
    Friend WithEvents mnuToolsCompetitorsManagerBacklinks As System.Windows.Forms.MenuItem
    Friend WithEvents lblCompareWith As System.Windows.Forms.Label
    Friend WithEvents cmdYahooBacklinks As System.Windows.Forms.Button
    ''' <summary>
    ''' The three PictureBox fields picRankManager, picBacklinksManager and picCompetitors sit
    ''' beside the matching manager panels and labels. They only raise events if a handler is
    ''' attached through Handles or AddHandler.
    ''' </summary>
    Friend WithEvents picRankManager As System.Windows.Forms.PictureBox
    Friend WithEvents mnuToolsCompetitorsManagerMyCompetitors As System.Windows.Forms.MenuItem
    Friend WithEvents cmdInspect As System.Windows.Forms.Button
    Friend WithEvents pnlInspect As System.Windows.Forms.Panel
    ''' <summary>
    ''' The page-info labels are numbered 1 to 7, then 10 and 11, and are declared in no particular
    ''' order. Code that reaches them by field name is unaffected by this, but code that builds the
    ''' names from a counter would not match these fields.
    ''' </summary>
    Friend WithEvents lblPageInfo7 As System.Windows.Forms.Label
    Friend WithEvents lblPageInfo6 As System.Windows.Forms.Label
    Friend WithEvents lblPageInfo11 As System.Windows.Forms.Label
    Friend WithEvents lblPageInfo10 As System.Windows.Forms.Label
    Friend WithEvents lblPageInfo5 As System.Windows.Forms.Label
    Friend WithEvents tbBacklinksManager As Dotnetrix.Controls.TabControlEX
    Friend WithEvents lblPageInfo4 As System.Windows.Forms.Label
    Friend WithEvents lblPageInfo3 As System.Windows.Forms.Label
    Friend WithEvents lblPageInfo2 As System.Windows.Forms.Label
    Friend WithEvents lstYahooBacklinks As System.Windows.Forms.ListView
    Friend WithEvents lblPageInfo1 As System.Windows.Forms.Label
    Friend WithEvents chGoogleKeyword As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' The InLinks, InHeadings and InBolds columns each come as a KO and an OKO header. Any list
    ''' that uses one variant needs the matching field, as the names are not interchangeable.
    ''' </summary>
    Friend WithEvents chInLinksOKO As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdFindOccurrence As System.Windows.Forms.Button
    ''' <summary>
    ''' ColumnHeader2, ColumnHeader5 and ColumnHeader6 keep generic names. Look at which list view's
    ''' Columns collection holds each one before changing it.
    ''' </summary>
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' The global and local competitor lists are separate ListView controls. Selection, sorting and
    ''' items in one do not affect the other.
    ''' </summary>
    Friend WithEvents lstGlobalCompetitors As System.Windows.Forms.ListView
    Friend WithEvents picBacklinksManager As System.Windows.Forms.PictureBox
    Friend WithEvents lstLocalCompetitors As System.Windows.Forms.ListView
    Friend WithEvents cmdRefineCompetitors As System.Windows.Forms.Button
    ''' <summary>
    ''' One ContextMenu can be attached to several controls. When it is, its SourceControl property
    ''' tells which control opened it.
    ''' </summary>
    Friend WithEvents mnuContext As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' A Click handler on one of these context items gets the MenuItem itself as sender, not the
    ''' list that was right-clicked. The control to copy from, open or export must be read from
    ''' mnuContext.SourceControl while that menu is in use.
    ''' </summary>
    Friend WithEvents mnuContextCopy As System.Windows.Forms.MenuItem
    Friend WithEvents tbpBacklinksSuggestions As Dotnetrix.Controls.TabPageEX
    Friend WithEvents mnuContextOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContextExport As System.Windows.Forms.MenuItem
    Friend WithEvents chGoogleResults As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuContextExportHTML As System.Windows.Forms.MenuItem
    Friend WithEvents chInHeadingsOKO As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlBacklinksManager As System.Windows.Forms.Panel
    Friend WithEvents chInBoldsKO As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuContextExportExcel As System.Windows.Forms.MenuItem
    Friend WithEvents lblCompetitorsManager As System.Windows.Forms.Label
    Friend WithEvents lblBox5 As System.Windows.Forms.Label
    Friend WithEvents mnuFileSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsSiteManagerPageInspector As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsSiteManagerMyStatus As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsBMSuggestions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsBMMSN As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsBMYahoo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsBMGoogle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpOnWeb As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpSpiderPuller As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsMSN As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsYahoo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsRMGoogle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsKMOverture As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsKMCompetitors As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsKMGoogle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsKMKeywordPopularity As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsKMMyKeywords As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsBacklinksManager As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsRankManager As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsSiteManager As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsKeywordManager As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContextExportXML As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContextSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContextSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContextDeSelect As System.Windows.Forms.MenuItem
    Friend WithEvents chGooglePage As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' A single ToolTip instance can hold separate text for any number of controls, set one control
    ''' at a time through SetToolTip. Only this field is needed, not one ToolTip per control.
    ''' </summary>
    Friend WithEvents ttInfo As System.Windows.Forms.ToolTip
    Friend WithEvents lblPageTitle As System.Windows.Forms.Label
    Friend WithEvents chInLinksKO As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblPageDescription As System.Windows.Forms.Label
    Friend WithEvents lblKeywordsOnPage As System.Windows.Forms.Label
    Friend WithEvents lblFlash As System.Windows.Forms.Label
    Friend WithEvents lblFrames As System.Windows.Forms.Label
    Friend WithEvents lblALT As System.Windows.Forms.Label
    Friend WithEvents lblHeadings As System.Windows.Forms.Label
    Friend WithEvents lblNoOfWords As System.Windows.Forms.Label
    Friend WithEvents lblCodetoText As System.Windows.Forms.Label
    Friend WithEvents picCompetitors As System.Windows.Forms.PictureBox
    Friend WithEvents chGoogleRank As System.Windows.Forms.ColumnHeader
    Friend WithEvents chGlobalCompetitorURL As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblMyKeywordsInfo As System.Windows.Forms.Label
    Friend WithEvents chInHeadingsKO As System.Windows.Forms.ColumnHeader
    Friend WithEvents chYahooKeyword As System.Windows.Forms.ColumnHeader
    Friend WithEvents chInBoldsOKO As System.Windows.Forms.ColumnHeader
    Friend WithEvents chMSNResults As System.Windows.Forms.ColumnHeader
    Friend WithEvents chYahooResults As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Components added to this container are disposed together with it, so they need no separate
    ''' disposal.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#End Region

    'Root element of the XML tree that stores all the information of the current project
    Private m_ProjectXML As XMLHandler
    'Indicates if the open project is saved to the disk or not
    Private m_Saved As Boolean

    'Current open project's: Keywords, site URL, project's directory on disk
    Private m_Keywords As String
    ''' <summary>
    ''' The comment above m_Keywords covers this field and also m_ProjectDir. m_ProjectDir is
    ''' declared after m_StatusForm, but it belongs to the same group of open-project state.
    ''' </summary>
    Private m_RootURL As String

    ''' <summary>
    ''' Because the status form is kept in a field, the same frmStatus instance can be reached from
    ''' methods other than the one that created it. A modeless Form that has been closed is disposed
    ''' and cannot be shown again, so check IsDisposed before reusing it.
    ''' </summary>
    Private m_StatusForm As frmStatus


    ''' <summary>
    ''' This directory belongs to the currently open project together with m_Keywords and m_RootURL.
    ''' Code that opens or creates a project has to set all three so they describe the same project.
    ''' </summary>
    Private m_ProjectDir As String

    'Current activity
    Private m_CurrentActivity As Activity

    'Form for creation of a new project
    Private m_NewForm As frmNew

    'The URL of the page currently selected in the Site Map
    Private m_CurrentPage As String

    'Filler variable, for are place where an empty value is needed
    Private m_Filler As Object


    'Custom Tip class
    Private ttCustom As CustomTip

End Class
