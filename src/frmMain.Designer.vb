Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        m_ProjectXML = New XMLHandler()
        m_StatusForm = New frmStatus()
        ttCustom = New CustomTip()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picBar As System.Windows.Forms.PictureBox
    Friend WithEvents pnlProjectDetails As System.Windows.Forms.Panel
    Friend WithEvents sbStatus As System.Windows.Forms.StatusBar
    Friend WithEvents pnlNavigator As System.Windows.Forms.Panel
    Friend WithEvents lblBox4 As System.Windows.Forms.Label
    Friend WithEvents lblBox3 As System.Windows.Forms.Label
    Friend WithEvents lblBox2 As System.Windows.Forms.Label
    Friend WithEvents lblBox1 As System.Windows.Forms.Label
    Friend WithEvents lblSiteManager As System.Windows.Forms.Label
    Friend WithEvents lblBacklinksManager As System.Windows.Forms.Label
    Friend WithEvents lblRankManager As System.Windows.Forms.Label
    Friend WithEvents lblKeywordManager As System.Windows.Forms.Label
    Friend WithEvents imgIcons As System.Windows.Forms.ImageList
    Friend WithEvents pnlKeywordManager As System.Windows.Forms.Panel
    Friend WithEvents picKeywordManager As System.Windows.Forms.PictureBox
    Friend WithEvents tbKeywordManager As Dotnetrix.Controls.TabControlEX
    Friend WithEvents tbpMyKeywords As Dotnetrix.Controls.TabPageEX
    Friend WithEvents tbpKeywordPopularity As Dotnetrix.Controls.TabPageEX
    Friend WithEvents tbpOvertureSuggestions As Dotnetrix.Controls.TabPageEX
    Friend WithEvents tbpGoogleSuggestions As Dotnetrix.Controls.TabPageEX
    Friend WithEvents tbpCompetitorKeywords As Dotnetrix.Controls.TabPageEX
    Friend WithEvents txtLimitOverture As System.Windows.Forms.TextBox
    Friend WithEvents lblLimitOverture As System.Windows.Forms.Label
    Friend WithEvents cmdSuggestOverture As System.Windows.Forms.Button
    Friend WithEvents lstOvertureKeywords As System.Windows.Forms.ListView
    Friend WithEvents chOvertureKeyword As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOverturePopularity As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOvertureCompetitors As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtLimitGoogle As System.Windows.Forms.TextBox
    Friend WithEvents lblLimitGoogle As System.Windows.Forms.Label
    Friend WithEvents cmdSuggestGoogle As System.Windows.Forms.Button
    Friend WithEvents lstGoogleKeywords As System.Windows.Forms.ListView
    Friend WithEvents txtLimitCompetitors As System.Windows.Forms.TextBox
    Friend WithEvents lblLimitCompetitors As System.Windows.Forms.Label
    Friend WithEvents cmdSuggestCompetitorKeywords As System.Windows.Forms.Button
    Friend WithEvents lstCompetitorKeywords As System.Windows.Forms.ListView
    Friend WithEvents lstTypos As System.Windows.Forms.ListBox
    Friend WithEvents chKeywordGKS As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPopularityGKS As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCompetingGKS As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKeywordCKF As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPopularityCKF As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCompetingCKF As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblMyKeywords As System.Windows.Forms.Label
    Friend WithEvents txtKeywords As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveKeywords As System.Windows.Forms.Button
    Friend WithEvents pnlTypos As System.Windows.Forms.Panel
    Friend WithEvents cboKeyword As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectKeyword As System.Windows.Forms.Label
    Friend WithEvents txtTyposLimit As System.Windows.Forms.TextBox
    Friend WithEvents lblTyposLimit As System.Windows.Forms.Label
End Class
