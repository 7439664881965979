''' <summary>
''' Tests for the rank and backlink tools, run through frmMain the way a user would. Each test runs
''' inside Ui.Run on the single window thread and opens the example project. It clicks a menu item
''' to show a section, fills in that section's fields and clicks its command, then compares the rows
''' of the result ListView. Two tests call the fillers directly, or wait with Ui.Await, because that
''' work finishes only after the click returns. The last test stops a running task from the status
''' dialog and checks that it adds no more rows.
''' </summary>
Public Class RankBacklinksTests

    <Fact>
    Public Sub GoogleYahooAndMSNRankPerKeywordWithinTheDepthFeedMyStatus()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsKMMyKeywords.PerformClick()
                   Main.txtKeywords.Text = "seeds,farm"
                   ' The OK answer is queued before the save click, because the Ui timer hands
                   ' each new visible modal form to the next queued handler in order.
                   Ui.AnswerMessage(DialogResult.OK)
                   Main.cmdSaveKeywords.PerformClick()
                   Main.mnuToolsRMGoogle.PerformClick()
                   ' Each engine's depth field is set to 1 before its rank command is clicked; the
                   ' expected rows below hold for that depth.
                   Main.txtGooglePageDepth.Text = "1"
                   Main.cmdGoogleRank.PerformClick()
                   Main.mnuToolsYahoo.PerformClick()
                   Main.txtYahooPageDepth.Text = "1"
                   Main.cmdYahooRank.PerformClick()
                   Main.mnuToolsMSN.PerformClick()
                   Main.txtMSNPageDepth.Text = "1"
                   Main.cmdMSNRank.PerformClick()
                   ' All three engines must give the same rows: seeds gives 9, 1 and 1 after its
                   ' keyword cell, and farm gives 1, 0 and 0.
                   For Each List As ListView In {Main.lstGoogleRank, Main.lstYahooRank, Main.lstMSNRank}
                       Dim Found = Rows(List)
                       Assert.Equal(New String() {"9", "1", "1"}, Found("seeds"))
                       Assert.Equal(New String() {"1", "0", "0"}, Found("farm"))
                   Next
                   Main.mnuToolsSiteManagerMyStatus.PerformClick()
                   ' Clicking lblSiteManager makes My Status read the rank lists just filled; only
                   ' the Google and MSN averages are checked here.
                   Raise(Main.lblSiteManager, "Click")
                   Assert.Equal("1", Main.lnkAvgGoogleRank.Text)
                   Assert.Equal("1", Main.lnkAvgMSNRank.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub RankFillersRankAgainWhenFilledOnceMore()
        Ui.Run(Sub()
                   Dim List As New ListView
                   Dim Done As Boolean
                   Dim Google As New SPTools.GoogleRankFiller, Yahoo As New SPTools.YahooRankFiller, MSN As New SPTools.MSNRankFiller
                   ' Done is combined with Or, so a status sent after "Done" cannot clear it; it
                   ' is reset only before each fill.
                   AddHandler Google.Status, Sub(s, d) Done = Done Or s = "Done"
                   AddHandler Yahoo.Status, Sub(s, d) Done = Done Or s = "Done"
                   AddHandler MSN.Status, Sub(s, d) Done = Done Or s = "Done"
                   ' Each filler fills the same ListView twice with the same keyword, site and
                   ' depth 1.
                   For Each Fill As Action In {Sub() Google.Fill("seeds", "www.gardenseeds.example", List, 1), Sub() Yahoo.Fill("seeds", "www.gardenseeds.example", List, 1), Sub() MSN.Fill("seeds", "www.gardenseeds.example", List, 1)}
                       For Each Turn As Integer In {1, 2}
                           Done = False
                           Fill()
                           ' Ui.Await keeps pumping messages every 20 ms, so the filler's status
                           ' reaches the handler on this thread; it fails after 60 s.
                           Ui.Await(Function() Done)
                           ' The second turn must leave the same seeds row as the first.
                           Assert.Equal(New String() {"9", "1", "1"}, Rows(List)("seeds"))
                       Next
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub BacklinksOfTheSiteWithAnchorTextOrNotFoundOneRowPerSite()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   ' Each key is a linking site, and its value holds the anchor text and the
                   ' linked page; a site without a link shows "<Not Found>" in both cells.
                   Dim Expected As New Dictionary(Of String, String()) From {
                       {"http://www.greenthumb.example/", New String() {"best tomato seeds", "http://www.gardenseeds.example/tomato.htm"}},
                       {"http://www.seedshop.example/", New String() {"Garden Seeds tomato seeds", "http://www.gardenseeds.example/"}},
                       {"http://www.tomatofarm.example/", New String() {"<Not Found>", "<Not Found>"}}}
                   Main.mnuToolsBMGoogle.PerformClick()
                   Main.cmdGooglebacklinks.PerformClick()
                   Assert.Equal(Expected, Rows(Main.lstGoogleBacklinks))
                   Main.mnuToolsBMYahoo.PerformClick()
                   Main.cmdYahooBacklinks.PerformClick()
                   Assert.Equal(Expected, Rows(Main.lstYahooBacklinks))
                   Main.mnuToolsBMMSN.PerformClick()
                   ' MSN is limited to 2 backlinks.
                   Main.txtLimitMSNBacklinks.Text = "2"
                   Main.cmdMSNBacklinks.PerformClick()
                   ' The two pages found are both of greenthumb.example, and a site gets one row.
                   Assert.Equal(Expected.Take(1).ToDictionary(Function(p) p.Key, Function(p) p.Value), Rows(Main.lstMSNBacklinks))
               End Sub)
    End Sub

    <Fact>
    Public Sub BacklinksSuggestionsAreTheBacklinksOfTheCompetitorsFoundOnGoogle()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsBMSuggestions.PerformClick()
                   Main.cmdBacklinksSuggestions.PerformClick()
                   Dim Found = Main.lstBacklinksSuggestions.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
                   Assert.NotEmpty(Found)
                   ' The count of distinct texts equals the item count, so no suggestion appears
                   ' twice.
                   Assert.Equal(Found.Length, Found.Distinct().Count())
               End Sub)
    End Sub

    <Fact>
    Public Sub BacklinksSuggestionsStoppedWhileGettingBacklinksAddNoMoreRows()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsBMSuggestions.PerformClick()
                   ' The status form is kept in a private field, so it is read by reflection
                   ' before the task starts.
                   Dim Status As frmStatus = GetType(frmMain).GetField("m_StatusForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Main)
                   Dim AtStop As Integer = -1
                   ' The task runs without a pause, so Stop is pressed as the first competitor's backlinks are asked for.
                   AddHandler Status.lblStatus.TextChanged, Sub()
                                                                ' The handler acts once only: AtStop stops being -1
                                                                ' after its first run, and it waits for the exact
                                                                ' status text of the backlink step.
                                                                If AtStop >= 0 OrElse Status.lblStatus.Text <> "Getting Google Backlinks" Then Exit Sub
                                                                AtStop = Main.lstBacklinksSuggestions.Items.Count
                                                                Status.cmdStop.PerformClick()
                                                            End Sub
                   Main.cmdBacklinksSuggestions.PerformClick()
                   ' A fixed 3 s of message pumping gives a task that was not stopped time to add
                   ' rows.
                   Dim Later As Date = Now.AddSeconds(3)
                   Ui.Await(Function() Now > Later)
                   ' Stop came before any row was added, and after the wait the list is still
                   ' empty.
                   Assert.Equal(0, AtStop)
                   Assert.Equal(0, Main.lstBacklinksSuggestions.Items.Count)
               End Sub)
    End Sub

End Class
