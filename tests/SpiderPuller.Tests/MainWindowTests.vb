Public Class MainWindowTests

    <Fact>
    Public Sub OpensWithWizardAndNavigatorAndToolsMenuSelectSectionAndTab()
        Ui.Run(Sub()
                   Dim Wizard As frmNew = Nothing
                   Dim Main As New frmMain
                   Ui.Answer(Function(f)
                                 Wizard = f
                                 Assert.Same(Wizard.tbpNewProject, Wizard.tbStartPage.SelectedTab)
                                 Raise(Wizard.cmdCancelOpen, "Click")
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

    <Fact>
    Public Sub StatusDialogShowsProgressAndStopEndsTheRunningTask()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Dim Shown As String = ""
                   Main.mnuToolsKMKeywordPopularity.PerformClick()
                   ' The Stop press waits behind the task's first download, as a click on the dialog does.
                   Ui.Post(Sub()
                               Dim Status As frmStatus = Application.OpenForms.OfType(Of frmStatus)().Single()
                               Shown = Status.lblStatus.Text
                               Status.cmdStop.PerformClick()
                           End Sub)
                   Main.cmdGetPopularity.PerformClick()
                   Assert.Equal("Getting Keyword Popularity", Shown)
                   Assert.True(Main.Enabled)
                   Assert.Equal(1, Main.lstKeywordPopularity.Items.Count)
                   Assert.Equal(2, Main.lstKeywordPopularity.Items(0).SubItems.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub CloseBoxAsksToSaveAndCancelKeepsTheWindowThenYesSavesAndEnds()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Dim Project As String = Path.Combine(ProjectsDir, "gardenseeds.example", "RankManager", "GoogleRank.xml")
                   Ui.AnswerMessage(DialogResult.Cancel)
                   Main.Close()
                   Assert.Equal("Do you want to Save Current Results?", Ui.Messages(0))
                   Assert.True(Main.Visible)
                   Assert.False(File.Exists(Project))
                   Ui.AnswerMessage(DialogResult.Yes)
                   Main.Close()
                   Assert.True(File.Exists(Project))
                   Assert.True(Main.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub FileExitAsksToSaveOnceAndNoEndsWithoutSaving()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Ui.AnswerMessage(DialogResult.No)
                   Main.mnuFileExit.PerformClick()
                   Assert.Equal(New String() {"Do you want to Save Current Results?"}, Ui.Messages.ToArray())
                   Assert.True(Main.IsDisposed)
                   Assert.False(Directory.Exists(Path.Combine(ProjectsDir, "gardenseeds.example", "RankManager")))
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpShowsAboutAndOpensTheWebPageAndTheHelpFile()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenMain()
                   Dim Name As String = "", Version As String = ""
                   Ui.Answer(Function(f)
                                 Dim About As frmAbout = f
                                 Name = About.lblNameVal.Text
                                 Version = About.lblVersionVal.Text
                                 About.cmdOK.PerformClick()
                                 Return True
                             End Function)
                   Main.mnuHelpAbout.PerformClick()
                   Assert.Equal("SpiderPuller", Name)
                   Assert.Equal(Application.ProductVersion, Version)

                   Dim Mark As Integer = OpenedMark()
                   Main.mnuHelpOnWeb.PerformClick()
                   Main.mnuHelpSpiderPuller.PerformClick()
                   Ui.Await(Function() Opened(Mark).Length = 2)
                   Assert.Equal("http://www.vendor.example/products/productdetails.php?ProductID=1", Opened(Mark)(0))
                   Assert.EndsWith("index.htm", Opened(Mark)(1))
                   Assert.True(File.Exists(Path.Combine(Application.StartupPath, "Help", "index.htm")))
               End Sub)
    End Sub

End Class
