''' <summary>
''' Tests for the Site Manager sections of frmMain on the example site: page inspector, keyword
''' occurrence, My Status and the page tree. The page tree is driven through SelectPage, which picks
''' a page node by its exact text. Each section is shown with its menu item and run with its
''' command, then its labels or list rows are checked. Counts that depend on page text are checked
''' with a pattern instead of a value. One test runs SPTools.OtherWordOccReport directly, twice on
''' one ListView with a Cancel in between.
''' </summary>
Public Class SiteManagerTests

    ''' <summary>
    ''' Only the direct children of the first root node are searched; First throws when no node's
    ''' text equals Page.
    ''' </summary>
    Private Function SelectPage(ByVal Main As frmMain, ByVal Page As String) As TreeNode
        Dim Node As TreeNode = Main.tvPages.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = Page)
        Main.tvPages.SelectedNode = Node
        Return Node
    End Function

    <Fact>
    Public Sub PageInspectorShowsWhatThePageHolds()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsSiteManagerPageInspector.PerformClick()
                   SelectPage(Main, "/tomato.htm")
                   Main.cmdInspect.PerformClick()
                   ' No visible status form is left, so the inspection has finished by the time
                   ' the click returns.
                   Assert.DoesNotContain(Application.OpenForms.OfType(Of frmStatus)(), Function(f) f.Visible)
                   Assert.Equal("Tomato Seeds from Garden Seeds", Main.lblPageTitle.Text)
                   Assert.Equal("Heirloom tomato seeds, cherry tomato seeds and beefsteak tomato seeds.", Main.lblPageDescription.Text)
                   Assert.Equal("tomato,tomato seeds,heirloom tomato", Main.lblKeywordsOnPage.Text)
                   Assert.Equal("1 Item(s) Found", Main.lblFlash.Text)
                   Assert.Equal("< No Frames Found >", Main.lblFrames.Text)
                   Assert.Equal("< OK >", Main.lblALT.Text)
                   Assert.Equal("2 Heading(s) Found", Main.lblHeadings.Text)
                   ' The word count must be a positive integer and the ratio a number of digits
                   ' and dots, so only their form is checked.
                   Assert.Matches("^[1-9][0-9]* Words Found$", Main.lblNoOfWords.Text)
                   Assert.Matches("^Data is [0-9.]+% of Total Code$", Main.lblCodetoText.Text)

                   ' Selecting the root node makes the site itself current, and its link shows the
                   ' site address with no path.
                   Main.tvPages.SelectedNode = Main.tvPages.Nodes(0)
                   Assert.Equal("http://www.gardenseeds.example", Main.lnkPageURL.Text)
                   Main.cmdInspect.PerformClick()
                   Assert.Equal("Garden Seeds - Tomato Seeds and Herb Seeds", Main.lblPageTitle.Text)
                   Assert.Equal("1 Items do not have ALT Defined", Main.lblALT.Text)
                   ' herbs.htm has no title and no description but holds one frame.
                   SelectPage(Main, "/herbs.htm")
                   Main.cmdInspect.PerformClick()
                   Assert.Equal("< No Title Found >", Main.lblPageTitle.Text)
                   Assert.Equal("< No Description Found >", Main.lblPageDescription.Text)
                   Assert.Equal("1 Item(s) Found", Main.lblFrames.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub KeywordOccurrenceCountsOwnKeywordsAndOtherWordsOfThePage()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsSiteManagerKeywordOcc.PerformClick()
                   Main.cmdFindOccurrence.PerformClick()
                   ' The rows arrive after the click returns, so the test waits until there are
                   ' two, one for each own keyword.
                   Ui.Await(Function() Main.lstMyKeywordOccurrence.Items.Count = 2)
                   Dim Mine = Main.lstMyKeywordOccurrence.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text)
                   ' Only the body counts: the title and meta tags hold tomato four times more.
                   Assert.Equal("4", Mine("tomato").SubItems(1).Text)
                   Dim Others = Main.lstOtherKeywordOccurrence.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text)
                   ' The own keywords are left out of the list of other words.
                   Assert.False(Others.ContainsKey("seeds"))
                   Assert.False(Others.ContainsKey("tomato"))
                   ' The first five cells of the garden row are the word, 3 and three zeros.
                   Assert.Equal(New String() {"garden", "3", "0", "0", "0"}, Others("garden").SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(5).Select(Function(c) c.Text).ToArray())
                   Assert.Equal("1", Others("herb").SubItems(2).Text)
                   Assert.EndsWith(" %", Others("garden").SubItems(5).Text)
                   ' Two-word phrases such as "garden seeds" are listed too.
                   Assert.Contains("garden seeds", Others.Keys)
               End Sub)
    End Sub

    <Fact>
    Public Sub OtherWordsReportListsAPageOfOneWordAndRunsAgainAfterAStop()
        Ui.Run(Sub()
                   Dim Report As New SPTools.OtherWordOccReport
                   Dim List As New ListView
                   Dim Done As Boolean
                   AddHandler Report.Status, Sub(s, d) Done = Done Or s = "Done"
                   For Each Turn As Integer In {1, 2}
                       Done = False
                       ' The same report is run again after its Cancel on the same ListView.
                       Report.FindOccurrence("http://www.comingsoon.example/", List, True)
                       Ui.Await(Function() Done)
                       ' Single throws unless exactly one row is left, so the first turn's row
                       ' must not remain beside the second turn's.
                       Assert.Equal("welcome", List.Items.Cast(Of ListViewItem).Single().Text)
                       Report.Cancel()
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub MyStatusCountsAndAveragesAndItsLinksJumpToTheirSections()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   ' Before any tool has run, the example shows 3 pages and 2 keywords, and both
                   ' Google values are not available.
                   Assert.Equal("3", Main.lnkTotalPages.Text)
                   Assert.Equal("2", Main.lnkMyKeywords.Text)
                   Assert.Equal("<Not Available>", Main.lnkGoogleBacklinks.Text)
                   Assert.Equal("<Not Available>", Main.lnkAvgGoogleRank.Text)
                   ' Each added row holds the rank in its last cell; for ranks 3, 4 and 6 the test
                   ' expects the Yahoo average to read 5.
                   For Each Rank As String In {"3", "4", "6"}
                       Main.lstYahooRank.Items.Add("k").SubItems.AddRange(New String() {"10", "1", Rank})
                   Next
                   ' This row for the site holds the counts 3, 2 and 1; Google backlinks must show
                   ' the first count and MSN backlinks the third.
                   Main.lstCompetitorBacklinks.Items.Add("http://www.gardenseeds.example").SubItems.AddRange(New String() {"3", "2", "1"})
                   Raise(Main.lblSiteManager, "Click")
                   Assert.Equal("5", Main.lnkAvgYahooRank.Text)
                   Assert.Equal("<Not Available>", Main.lnkAvgMSNRank.Text)
                   Assert.Equal("3", Main.lnkGoogleBacklinks.Text)
                   Assert.Equal("1", Main.lnkMSNBacklinks.Text)

                   Raise(Main.lnkAvgYahooRank, "LinkClicked", New LinkLabelLinkClickedEventArgs(Main.lnkAvgYahooRank.Links(0)))
                   ' Following the link brings the Rank Manager panel to the front (child index 0)
                   ' and selects the Yahoo tab.
                   Assert.Equal(0, Main.pnlProjectDetails.Controls.GetChildIndex(Main.pnlRankManager))
                   Assert.Same(Main.tbpYahooRank, Main.tbRankManager.SelectedTab)
                   Raise(Main.lnkGoogleBacklinks, "LinkClicked", New LinkLabelLinkClickedEventArgs(Main.lnkGoogleBacklinks.Links(0)))
                   Assert.Same(Main.tbpCompetitorBacklinks, Main.tbCompetitorsManager.SelectedTab)
                   Raise(Main.lnkMyKeywords, "LinkClicked", New LinkLabelLinkClickedEventArgs(Main.lnkMyKeywords.Links(0)))
                   Assert.Same(Main.tbpMyKeywords, Main.tbKeywordManager.SelectedTab)
               End Sub)
    End Sub

    <Fact>
    Public Sub PickingAPageMakesItCurrentAndItsLinkOpensIt()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   SelectPage(Main, "/about.htm")
                   Assert.Equal("http://www.gardenseeds.example/about.htm", Main.lnkPageURL.Text)
                   ' The mark is taken before the click, so only addresses opened after it count,
                   ' and exactly one is expected.
                   Dim Mark As Integer = OpenedMark()
                   Raise(Main.lnkPageURL, "LinkClicked", New LinkLabelLinkClickedEventArgs(Main.lnkPageURL.Links(0)))
                   Ui.Await(Function() Opened(Mark).Length = 1)
                   Assert.Equal("http://www.gardenseeds.example/about.htm", Opened(Mark)(0))
               End Sub)
    End Sub

End Class
