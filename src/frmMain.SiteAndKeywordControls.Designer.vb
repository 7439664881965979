Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents lblKeywordTypos As System.Windows.Forms.Label
    Friend WithEvents lstKeywordPopularity As System.Windows.Forms.ListView
    Friend WithEvents chKeywordKPF As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPopularityKPF As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCompetingKPF As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdGetPopularity As System.Windows.Forms.Button
    Friend WithEvents pnlSiteManager As System.Windows.Forms.Panel
    Friend WithEvents tvPages As System.Windows.Forms.TreeView
    Friend WithEvents picSiteManager As System.Windows.Forms.PictureBox
    Friend WithEvents tbSiteManager As Dotnetrix.Controls.TabControlEX
    Friend WithEvents lnkPageURL As System.Windows.Forms.LinkLabel
    Friend WithEvents lblInfo0 As System.Windows.Forms.Label
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents tbpPageInspector As Dotnetrix.Controls.TabPageEX
    Friend WithEvents tbpMyStatus As Dotnetrix.Controls.TabPageEX
    Friend WithEvents tbpKeywordOccurrence As Dotnetrix.Controls.TabPageEX
    Friend WithEvents lnkTotalPages As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTotalPages As System.Windows.Forms.Label
    Friend WithEvents lblKeywordStatus As System.Windows.Forms.Label
    Friend WithEvents pnlMyRankStatus As System.Windows.Forms.Panel
    Friend WithEvents lblAvgYahooRank As System.Windows.Forms.Label
    Friend WithEvents lblAvgMSNRank As System.Windows.Forms.Label
    Friend WithEvents lblAvgGoogleRank As System.Windows.Forms.Label
    Friend WithEvents lblMyRankStatus As System.Windows.Forms.Label
    Friend WithEvents lnkAvgGoogleRank As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAvgYahooRank As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAvgMSNRank As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMyKeywords As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMyBackLinkStatus As System.Windows.Forms.Label
    Friend WithEvents pnlBacklinkStatus As System.Windows.Forms.Panel
    Friend WithEvents lnkMSNBacklinks As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkYahooBacklinks As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGoogleBacklinks As System.Windows.Forms.LinkLabel
    Friend WithEvents lblYahooBacklinks As System.Windows.Forms.Label
    Friend WithEvents lblMSNBacklinks As System.Windows.Forms.Label
    Friend WithEvents lblGoogleBacklinks As System.Windows.Forms.Label
    Friend WithEvents lstMyKeywordOccurrence As System.Windows.Forms.ListView
    Friend WithEvents lblMyKeywordOccurrence As System.Windows.Forms.Label
    Friend WithEvents lblOtherKeywordOccurrence As System.Windows.Forms.Label
    Friend WithEvents lstOtherKeywordOccurrence As System.Windows.Forms.ListView
    Friend WithEvents chKeywordOKO As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOccurrenceOKO As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDensityOKO As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKeywordKO As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOccurrenceKO As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDensityKO As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdAddCompetitorKeywords As System.Windows.Forms.Button
    Friend WithEvents cmdAddOvertureKeywords As System.Windows.Forms.Button
    Friend WithEvents cmdAddGoogleKeywords As System.Windows.Forms.Button
    Friend WithEvents cmdGenerateTypos As System.Windows.Forms.Button
    Friend WithEvents cmdAddTypos As System.Windows.Forms.Button
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.MenuItem
#End Region

End Class
