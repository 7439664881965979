Public Class MainWindowTests

    <Fact>
    Public Sub OpensWithWizardAndNavigatorAndToolsMenuSelectSectionAndTab()
        Ui.Run(Sub()
                   Dim Wizard As frmNew = Nothing
                   Dim Main As New frmMain
                   Ui.Answer(Function(f)
                                 Wizard = f
                                 Assert.Same(Wizard.tbpNewProject, Wizard.tbStartPage.SelectedTab)
                                 f.Dispose()
                                 Return True
                             End Function)
                   Main.Show()
                   Assert.NotNull(Wizard)
                   Assert.False(Main.pnlProjectDetails.Visible)
                   Main.LoadProject(OpenExampleFile())

                   Raise(Main.lblRankManager, "MouseEnter")
                   Assert.True(Main.lblBox3.Visible)
                   Raise(Main.lblRankManager, "MouseLeave")
                   Assert.False(Main.lblBox3.Visible)

                   Raise(Main.lblKeywordManager, "Click")
                   Assert.Equal(0, Main.pnlProjectDetails.Controls.GetChildIndex(Main.pnlKeywordManager))
                   Assert.Same(Main.tbpMyKeywords, Main.tbKeywordManager.SelectedTab)
                   Main.tbCompetitorsManager.SelectedTab = Main.tbpCompetitorRank
                   Raise(Main.lblCompetitorsManager, "Click")
                   Assert.Equal(0, Main.pnlProjectDetails.Controls.GetChildIndex(Main.pnlCompetitorsManager))
                   Assert.Same(Main.tbpMyCompetitors, Main.tbCompetitorsManager.SelectedTab)

                   Dim Items = New Object()() {
                       New Object() {Main.mnuToolsKMMyKeywords, Main.pnlKeywordManager, Main.tbpMyKeywords},
                       New Object() {Main.mnuToolsKMKeywordPopularity, Main.pnlKeywordManager, Main.tbpKeywordPopularity},
                       New Object() {Main.mnuToolsKMGoogle, Main.pnlKeywordManager, Main.tbpGoogleSuggestions},
                       New Object() {Main.mnuToolsKMOverture, Main.pnlKeywordManager, Main.tbpOvertureSuggestions},
                       New Object() {Main.mnuToolsKMCompetitors, Main.pnlKeywordManager, Main.tbpCompetitorKeywords},
                       New Object() {Main.mnuToolsRMGoogle, Main.pnlRankManager, Main.tbpGoogleRank},
                       New Object() {Main.mnuToolsYahoo, Main.pnlRankManager, Main.tbpYahooRank},
                       New Object() {Main.mnuToolsMSN, Main.pnlRankManager, Main.tbpMSNRank},
                       New Object() {Main.mnuToolsBMGoogle, Main.pnlBacklinksManager, Main.tbpGoogleBacklinks},
                       New Object() {Main.mnuToolsBMYahoo, Main.pnlBacklinksManager, Main.tbpYahooBacklinks},
                       New Object() {Main.mnuToolsBMMSN, Main.pnlBacklinksManager, Main.tbpMSNBacklinks},
                       New Object() {Main.mnuToolsBMSuggestions, Main.pnlBacklinksManager, Main.tbpBacklinksSuggestions},
                       New Object() {Main.mnuToolsCompetitorsManagerMyCompetitors, Main.pnlCompetitorsManager, Main.tbpMyCompetitors},
                       New Object() {Main.mnuToolsCompetitorsManagerKeywordOcc, Main.pnlCompetitorsManager, Main.tbpCompetitorKeywordOccurrence},
                       New Object() {Main.mnuToolsCompetitorsManagerRank, Main.pnlCompetitorsManager, Main.tbpCompetitorRank},
                       New Object() {Main.mnuToolsCompetitorsManagerBacklinks, Main.pnlCompetitorsManager, Main.tbpCompetitorBacklinks},
                       New Object() {Main.mnuToolsSiteManagerMyStatus, Main.pnlSiteManager, Main.tbpMyStatus},
                       New Object() {Main.mnuToolsSiteManagerPageInspector, Main.pnlSiteManager, Main.tbpPageInspector},
                       New Object() {Main.mnuToolsSiteManagerKeywordOcc, Main.pnlSiteManager, Main.tbpKeywordOccurrence}}
                   For Each Item In Items
                       CType(Item(0), MenuItem).PerformClick()
                       Dim Page As TabPage = Item(2)
                       Assert.Equal(0, Main.pnlProjectDetails.Controls.GetChildIndex(Item(1)))
                       Assert.Same(Page, CType(Page.Parent, TabControl).SelectedTab)
                   Next
               End Sub)
    End Sub

End Class
