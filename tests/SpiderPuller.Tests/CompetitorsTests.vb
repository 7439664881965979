''' <summary>
''' Drives the main window's competitor tools on the example project through their menu items and
''' buttons, then checks what the lists and messages show. Each test runs inside Ui.Run and opens
''' the project. It then clicks a menu item to show a tool and clicks that tool's compare button.
''' The results are read back from the list views. Tree flattens a two-level tree list into one
''' string per child node, so keyword, competitor and column values can be asserted as plain text.
''' Two tests press Stop through StopWhen, one partway through a run and one in a project stripped
''' of competitors, to check that the runs end and leave the window usable.
''' </summary>
Public Class CompetitorsTests

    ''' <summary>
    ''' Builds one row per child node: the parent's text, the child's text and the child's item
    ''' texts joined by single spaces, with " | " between the three parts. For example, parent
    ''' "seeds" with a child whose items are "1", "1" and "1" gives "seeds | &lt;child text&gt; | 1
    ''' 1 1". Top-level nodes without children add no rows, and levels below the children are not
    ''' read.
    ''' </summary>
    Private Function Tree(ByVal List As TreeListView.TreeListView) As String()
        Return List.Nodes.Cast(Of TreeListView.Node).SelectMany(Function(n) n.Nodes.Cast(Of TreeListView.Node).Select(Function(c) n.Text & " | " & c.Text & " | " & String.Join(" ", c.Items.Cast(Of TreeListView.Item).Select(Function(i) i.Text)))).ToArray()
    End Function

    <Fact>
    Public Sub MyCompetitorsListsShowGlobalAndLocalCompetitorsWithTheirKeywords()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsCompetitorsManagerMyCompetitors.PerformClick()
                   ' SubItems(1) is the keyword column for the competitor. Single fails the test
                   ' if that competitor appears zero times or more than once.
                   Assert.Equal("seeds", Main.lstGlobalCompetitors.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "http://www.seedshop.example/").SubItems(1).Text)
                   Assert.Equal("tomato", Main.lstLocalCompetitors.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "http://www.tomatofarm.example").SubItems(1).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub KeywordOccurrenceComparisonNeedsAPageThenComparesItWithEachCompetitor()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsCompetitorsManagerKeywordOcc.PerformClick()
                   ' Sets the answer for the message box that the first compare click raises,
                   ' because no page is selected yet.
                   Ui.AnswerMessage(DialogResult.OK)
                   Main.cmdCompareKeywordOccurrence.PerformClick()
                   Assert.Equal("Please Select Page to Compare", Ui.Messages.Last())
                   Main.cboOccurrenceCompareWith.SelectedIndex = 0
                   Main.cmdCompareKeywordOccurrence.PerformClick()
                   Dim Rows As String() = Tree(Main.lstKeywordOccurrenceComparison)
                   ' Four rows in all. The three checked below are the site's own page under
                   ' tomato and the two competitors under their keywords.
                   Assert.Equal(4, Rows.Length)
                   ' The site's row must read 6, then two whole numbers, then a decimal followed
                   ' by a percent sign. Only the first figure is fixed.
                   Assert.Matches("^tomato \| http://www.gardenseeds.example/tomato.htm \| 6 [0-9]+ [0-9]+ [0-9.]+ %$", Rows.Single(Function(r) r.StartsWith("tomato | http://www.gardenseeds")))
                   Assert.Contains(Rows, Function(r) r.StartsWith("seeds | http://www.seedshop.example/ | "))
                   Assert.Contains(Rows, Function(r) r.StartsWith("tomato | http://www.tomatofarm.example | "))
               End Sub)
    End Sub

    <Fact>
    Public Sub RankComparisonGivesEachKeywordTheSiteAndCompetitorRanks()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsCompetitorsManagerRank.PerformClick()
                   Main.cmdCompareRank.PerformClick()
                   Dim Rows As String() = Tree(Main.lstRankComparison)
                   Assert.Contains("seeds | http://www.gardenseeds.example | 1 1 1", Rows)
                   Assert.Contains("seeds | http://www.seedshop.example | 2 2 2", Rows)
                   Assert.Contains("tomato | http://www.tomatofarm.example | 2 2 2", Rows)
               End Sub)
    End Sub

    <Fact>
    Public Sub RankComparisonStoppedFromItsStatusDialogKeepsItsRanksAndStartsNoMore()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsCompetitorsManagerRank.PerformClick()
                   ' Entries and Started are lambdas, so each call reads the tree as it is at that
                   ' moment. Started counts the children that already have items.
                   Dim Entries = Function() Main.lstRankComparison.Nodes.Cast(Of TreeListView.Node).SelectMany(Function(n) n.Nodes.Cast(Of TreeListView.Node)).ToArray()
                   Dim Started = Function() Entries().Count(Function(c) c.Items.Count > 0)
                   Dim Status As frmStatus = Nothing
                   ' The dialog's timer ticks only while the window's thread is free during the downloads.
                   StopWhen(Function() Entries().Any(Function(c) c.Items.Cast(Of TreeListView.Item).Any(Function(i) i.Text <> "")), Sub(s) Status = s)
                   Main.cmdCompareRank.PerformClick()
                   ' This count, taken when the click returns, is compared with one taken three
                   ' seconds later, so any download begun after Stop would show up as a
                   ' difference.
                   Dim AtStop As Integer = Started()
                   Dim Later As Date = Now.AddSeconds(3)
                   Ui.Await(Function() Now > Later)
                   Assert.NotNull(Status)
                   Assert.False(Status.Visible)
                   Assert.Equal(AtStop, Started())
                   ' At least one entry started and at least one did not, which shows the run
                   ' stopped partway and not before or after all of them.
                   Assert.InRange(AtStop, 1, Entries().Length - 1)
               End Sub)
    End Sub

    <Fact>
    Public Sub ComparisonsOfAProjectWithoutCompetitorsEndOnStop()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenMain()
                   Dim Project As String = OpenExampleFile()
                   ' The saved project file is edited on disk and then reloaded, so the project
                   ' has no Competitor elements at all.
                   Dim Saved As String = Path.Combine(ProjectsDir, "gardenseeds.example", "gardenseeds.example.xml")
                   Dim Doc As New Xml.XmlDocument
                   Doc.Load(Saved)
                   For Each Competitor As Xml.XmlNode In Doc.SelectNodes("//Competitor")
                       Competitor.ParentNode.RemoveChild(Competitor)
                   Next
                   Doc.Save(Saved)
                   Main.LoadProject(Project)
                   ' A page is chosen first so the keyword occurrence run does not stop at the
                   ' missing-page message.
                   Main.cboOccurrenceCompareWith.SelectedIndex = 0
                   Dim Stopped As Integer
                   ' Each pair holds the menu item that shows a tool and the button that starts
                   ' its comparison.
                   For Each Compare As Object() In {New Object() {Main.mnuToolsCompetitorsManagerKeywordOcc, Main.cmdCompareKeywordOccurrence}, New Object() {Main.mnuToolsCompetitorsManagerRank, Main.cmdCompareRank}}
                       CType(Compare(0), MenuItem).PerformClick()
                       ' Nothing to compare: the run ends before its status dialog opens, and Stop closes it.
                       StopWhen(Function() True, Sub(Status) Stopped += 1)
                       CType(Compare(1), Button).PerformClick()
                   Next
                   ' The StopWhen callback ran once per comparison, and the window is enabled
                   ' again afterwards.
                   Assert.Equal(2, Stopped)
                   Assert.True(Main.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub BacklinksComparisonGivesTheSiteAndEachCompetitorTheirTotalsAndFeedsMyStatus()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsCompetitorsManagerBacklinks.PerformClick()
                   Main.cmdCompareBacklinks.PerformClick()
                   Dim Rows = Main.lstCompetitorBacklinks.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToArray()
                   ' The site's own row comes first. Its columns are the URL and three totals.
                   Assert.Equal("http://www.gardenseeds.example 4 4 4", Rows(0))
                   Assert.Contains("http://www.seedshop.example/ 1 1 1", Rows)
                   ' The site manager label's Click event is raised directly. The status page's
                   ' backlinks link then carries the site's total of 4 from the comparison.
                   Raise(Main.lblSiteManager, "Click")
                   Assert.Equal("4", Main.lnkYahooBacklinks.Text)
               End Sub)
    End Sub

End Class
