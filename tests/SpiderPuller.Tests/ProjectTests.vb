Public Class ProjectTests

    ''' <summary>
    ''' This is the same path that OpenExampleFile in Program copies the example project to.
    ''' </summary>
    Private ReadOnly ProjectFile As String = Path.Combine(ProjectsDir, "gardenseeds.example", "gardenseeds.example.xml")

    ''' <summary>
    ''' Deletes the whole project folder, result subfolders included, when it exists.
    ''' </summary>
    Private Sub Clear()
        If Directory.Exists(Path.GetDirectoryName(ProjectFile)) Then Directory.Delete(Path.GetDirectoryName(ProjectFile), True)
    End Sub

    ''' <summary>
    ''' Clicks Next and passes Ui.Await the condition that Next is enabled again, so later
    ''' assertions see the lists that step filled.
    ''' </summary>
    Private Sub NextStep(ByVal Wizard As frmNew)
        Wizard.cmdNext.PerformClick()
        Ui.Await(Function() Wizard.cmdNext.Enabled)
    End Sub

    <Fact>
    Public Sub NewProjectWizardRefusesBadInputThenWritesTheProjectAndOpensIt()
        Clear()
        Ui.Run(Sub()
                   Dim Main As New frmMain
                   Ui.Answer(Function(f)
                                 Dim Wizard As frmNew = f
                                 ' With both fields empty, the first Next gives Please Enter URL &
                                 ' Keywords. A bare word as the URL then gives the URL format
                                 ' message.
                                 Ui.AnswerMessage(DialogResult.OK)
                                 Wizard.cmdNext.PerformClick()
                                 Wizard.txtURL.Text = "gardenseeds"
                                 Wizard.txtKeywords.Text = "seeds,tomato"
                                 Ui.AnswerMessage(DialogResult.OK)
                                 Wizard.cmdNext.PerformClick()
                                 Assert.Equal(New String() {"Please Enter URL & Keywords", "URL is not in Proper Format"}, Ui.Messages.ToArray())

                                 Wizard.txtURL.Text = "www.gardenseeds.example"
                                 NextStep(Wizard)
                                 ' Reads the second column of each found link, expected as three
                                 ' site-relative pages followed by one external site.
                                 Dim Links = Wizard.lstLinks.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
                                 Assert.Equal(New String() {"/tomato.htm", "/herbs.htm", "/about.htm", "http://www.seedshop.example/"}, Links)
                                 ' Only the external link is unticked and the three pages are
                                 ' ticked. These three are the Pages later found in the file.
                                 Wizard.lstLinks.Items(3).Checked = False
                                 For i As Integer = 0 To 2
                                     Wizard.lstLinks.Items(i).Checked = True
                                 Next
                                 NextStep(Wizard)
                                 ' The word analysis step is expected to list garden.
                                 Assert.Contains("garden", Wizard.lstKeywords.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                                 ' Back puts the outgoing-links panel at child index 0, in front.
                                 ' Two NextSteps then return to the global competitors step.
                                 Wizard.cmdBack.PerformClick()
                                 Assert.Equal(0, Wizard.tbpNewProject.Controls.GetChildIndex(Wizard.pnlOutgoingLinks))
                                 NextStep(Wizard)
                                 NextStep(Wizard)
                                 ' Maps each competitor URL to its keyword cell. ToDictionary
                                 ' throws if a URL appears twice, so duplicates fail the test, and
                                 ' the project's own site must not appear at all.
                                 Dim Competitors = Wizard.lstGlobalCompetitors.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text, Function(i) i.SubItems(1).Text)
                                 Assert.Equal("seeds,tomato", Competitors("http://www.seedshop.example/"))
                                 Assert.Equal("seeds,tomato", Competitors("http://www.tomatofarm.example/"))
                                 Assert.DoesNotContain(Competitors.Keys, Function(k) k.Contains("gardenseeds"))
                                 ' Only the seedshop entry is ticked, and it alone is expected
                                 ' under GlobalCompetitors in the file.
                                 Wizard.lstGlobalCompetitors.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "http://www.seedshop.example/").Checked = True
                                 NextStep(Wizard)
                                 Wizard.txtCompetitorAddress.Text = "www.tomatofarm.example"
                                 ' Adds two local competitors using combo indexes 2 and 0, giving
                                 ' two keyword nodes. Removing the second node, then the second
                                 ' child of the first node, leaves tomato with tomatofarm only.
                                 Wizard.cboCompetitorKeyword.SelectedIndex = 2
                                 Wizard.cmdAdd.PerformClick()
                                 Wizard.txtCompetitorAddress.Text = "www.greenthumb.example"
                                 Wizard.cboCompetitorKeyword.SelectedIndex = 0
                                 Wizard.cmdAdd.PerformClick()
                                 Assert.Equal(2, Wizard.tvLocalCompetitors.Nodes.Count)
                                 Wizard.tvLocalCompetitors.SelectedNode = Wizard.tvLocalCompetitors.Nodes(1)
                                 Wizard.cmdRemove.PerformClick()
                                 Wizard.tvLocalCompetitors.SelectedNode = Wizard.tvLocalCompetitors.Nodes(0).Nodes(1)
                                 Wizard.cmdRemove.PerformClick()
                                 Assert.Equal("tomato", Wizard.tvLocalCompetitors.Nodes.Cast(Of TreeNode).Single().Text)
                                 Assert.Equal("http://www.tomatofarm.example", Wizard.tvLocalCompetitors.Nodes(0).Nodes.Cast(Of TreeNode).Single().Text)
                                 ' On the last step Next reads Finish. The checks after Show
                                 ' expect clicking it to have written the file and opened the
                                 ' project.
                                 Assert.Equal("Finish", Wizard.cmdNext.Text)
                                 Wizard.cmdNext.PerformClick()
                                 Return True
                             End Function)
                   Main.Show()

                   Dim Doc As New Xml.XmlDocument
                   Doc.Load(ProjectFile)
                   ' The file keeps the keywords comma-joined without spaces, while txtKeywords
                   ' shows them with a space after the comma. The local competitor's keywords
                   ' attribute holds tomato.
                   Assert.Equal("www.gardenseeds.example", Doc.SelectSingleNode("/Project/@url").Value)
                   Assert.Equal(New String() {"/tomato.htm", "/herbs.htm", "/about.htm"}, Doc.SelectNodes("/Project/Pages/Page/@url").Cast(Of Xml.XmlNode).Select(Function(n) n.Value).ToArray())
                   Assert.StartsWith("seeds,tomato", Doc.SelectSingleNode("/Project/Keywords").InnerText)
                   Assert.Equal("http://www.seedshop.example/", Doc.SelectSingleNode("/Project/GlobalCompetitors/Competitor/@url").Value)
                   Assert.Equal("tomato", Doc.SelectSingleNode("/Project/LocalCompetitors/Competitor[@url='http://www.tomatofarm.example']/@keywords").Value)

                   Assert.True(Main.pnlProjectDetails.Visible)
                   Assert.Equal("http://www.gardenseeds.example", Main.tvPages.Nodes(0).Text)
                   Assert.Equal(3, Main.tvPages.Nodes(0).Nodes.Count)
                   Assert.Equal("http://www.gardenseeds.example/tomato.htm", Main.cboOccurrenceCompareWith.Items(0))
                   Assert.StartsWith("seeds, tomato", Main.txtKeywords.Text)
                   Assert.Equal("http://www.seedshop.example/", Main.lstGlobalCompetitors.Items(0).Text)
                   Assert.Equal("http://www.tomatofarm.example", Main.lstLocalCompetitors.Items.Cast(Of ListViewItem).Single().Text)

                   ' A second project for the same domain is refused on the first step.
                   Ui.AnswerMessage(DialogResult.No)
                   ' A second wizard for the same domain, typed with scheme and trailing slash,
                   ' stays on the site details panel with no links found and is then cancelled.
                   ' The refusal message is checked after mnuFileNew returns.
                   Ui.Answer(Function(f)
                                 Dim Wizard As frmNew = f
                                 Wizard.txtURL.Text = "http://www.gardenseeds.example/"
                                 Wizard.txtKeywords.Text = "seeds"
                                 Ui.AnswerMessage(DialogResult.OK)
                                 Wizard.cmdNext.PerformClick()
                                 Assert.Equal(0, Wizard.tbpNewProject.Controls.GetChildIndex(Wizard.pnlSiteDetails))
                                 Assert.Equal(0, Wizard.lstLinks.Items.Count)
                                 Raise(Wizard.cmdCancelOpen, "Click")
                                 Return True
                             End Function)
                   Main.mnuFileNew.PerformClick()
                   Assert.Equal("You already have a Project for http://www.gardenseeds.example/", Ui.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub WizardButtonsStayOnTheirPageAndAfterBackNewKeywordsGiveNewGlobalCompetitors()
        Clear()
        Ui.Run(Sub()
                   Dim Main As New frmMain
                   Dim Found As Dictionary(Of String, String) = Nothing
                   Ui.Answer(Function(f)
                                 Dim Wizard As frmNew = f
                                 ' The Next button must lie inside the visible height of the
                                 ' new-project page.
                                 Assert.InRange(Wizard.cmdNext.Bottom, 0, Wizard.tbpNewProject.ClientSize.Height)
                                 Wizard.txtURL.Text = "www.gardenseeds.example"
                                 Wizard.txtKeywords.Text = "seeds"
                                 For i As Integer = 1 To 3
                                     NextStep(Wizard)
                                 Next
                                 ' With keyword seeds, the seedshop offers page is found and tied
                                 ' to seeds.
                                 Assert.Equal("seeds", Wizard.lstGlobalCompetitors.Items.Cast(Of ListViewItem).First(Function(c) c.Text = "http://www.seedshop.example/offers.htm").SubItems(1).Text)
                                 ' Three Backs return to the first step, where the keyword is
                                 ' replaced with tomato.
                                 For i As Integer = 1 To 3
                                     Wizard.cmdBack.PerformClick()
                                 Next
                                 Wizard.txtKeywords.Text = "tomato"
                                 NextStep(Wizard)
                                 NextStep(Wizard)
                                 ' The word analysis leaves out the keywords, so it runs again for the new ones.
                                 Assert.DoesNotContain("tomato", Wizard.lstKeywords.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                                 NextStep(Wizard)
                                 ' Results are copied out before the wizard is cancelled and
                                 ' checked once Show returns. Tomatofarm must be found and every
                                 ' competitor tied to tomato alone, so no seeds results survive
                                 ' the keyword change.
                                 Found = Wizard.lstGlobalCompetitors.Items.Cast(Of ListViewItem).ToDictionary(Function(c) c.Text, Function(c) c.SubItems(1).Text)
                                 Raise(Wizard.cmdCancelOpen, "Click")
                                 Return True
                             End Function)
                   Main.Show()
                   Assert.Contains("http://www.tomatofarm.example/", Found.Keys)
                   Assert.All(Found.Values, Sub(k) Assert.Equal("tomato", k))
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesEveryListAndOpenBringsThemBackAfterCloseAsks()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   ' One rank row with four cells, whose cell 3 holds 2 when it is read back after
                   ' reopening.
                   Main.lstGoogleRank.Items.Add("seeds").SubItems.AddRange(New String() {"7", "1", "2"})
                   ' A keyword node without children must come back without children.
                   Main.lstRankComparison.Nodes.Add("herb")
                   Dim Node = Main.lstRankComparison.Nodes.Add("tomato")
                   ' A row that a stopped comparison did not reach has no values yet.
                   Node.Nodes.Add("http://www.tomatofarm.example")
                   Dim Child = Node.Nodes.Add("http://www.gardenseeds.example")
                   ' Three values in the order 3, 1, 0, expected back in the same order.
                   Child.Items.Add("3") : Child.Items.Add("1") : Child.Items.Add("0")
                   ' Cancel on the Close question keeps the project open.
                   Ui.AnswerMessage(DialogResult.Cancel)
                   Main.mnuFileClose.PerformClick()
                   Assert.True(Main.pnlProjectDetails.Visible)
                   Main.mnuFileSave.PerformClick()
                   Dim Dir As String = Path.GetDirectoryName(ProjectFile)
                   ' Each result list gets its own file under the project folder, including lists
                   ' this test did not fill.
                   For Each Saved As String In {"RankManager/GoogleRank.xml", "RankManager/MSNRank.xml", "KeywordManager/KeywordPopularity.xml", "BacklinksManager/GoogleBacklinks.xml", "CompetitorManager/RankComparison.xml", "CompetitorManager/KeywordOccurrenceComparison.xml"}
                       Assert.True(File.Exists(Path.Combine(Dir, Saved)), Saved)
                   Next

                   ' After a further change, Close unloads the project: the details panel hides
                   ' and the pages tree empties.
                   Main.lstGoogleRank.Items.Add("tomato")
                   Main.mnuFileClose.PerformClick()
                   Assert.Equal(1, Ui.Messages.Count)
                   Assert.False(Main.pnlProjectDetails.Visible)
                   Assert.Equal(0, Main.tvPages.Nodes.Count)

                   ' Open shows the wizard on the open-existing tab. Open with nothing selected
                   ' gives Please Select a Project, and the second Open, after selecting the
                   ' project, loads it.
                   Ui.Answer(Function(f)
                                 Dim Wizard As frmNew = f
                                 Assert.Same(Wizard.tbpOpenExisting, Wizard.tbStartPage.SelectedTab)
                                 Assert.Contains("gardenseeds.example", Wizard.lstProjects.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                                 Ui.AnswerMessage(DialogResult.OK)
                                 Wizard.cmdOpen.PerformClick()
                                 Wizard.lstProjects.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "gardenseeds.example").Selected = True
                                 Wizard.cmdOpen.PerformClick()
                                 Return True
                             End Function)
                   Main.mnuFileOpen.PerformClick()
                   Assert.Equal("Please Select a Project", Ui.Messages.Last())
                   ' Only the saved row returns, so the tomato row added after saving was not
                   ' kept.
                   Assert.Equal("seeds", Main.lstGoogleRank.Items.Cast(Of ListViewItem).Single().Text)
                   Assert.Equal("2", Main.lstGoogleRank.Items(0).SubItems(3).Text)
                   Assert.Equal(0, Main.lstRankComparison.Nodes(0).Nodes.Count)
                   ' The tomato node keeps both children in their order, with the unreached one
                   ' still holding no items.
                   Dim Tomato = Main.lstRankComparison.Nodes(1)
                   Assert.Equal(New String() {"http://www.tomatofarm.example", "http://www.gardenseeds.example"}, Tomato.Nodes.Cast(Of TreeListView.Node).Select(Function(n) n.Text).ToArray())
                   Assert.Equal(0, Tomato.Nodes(0).Items.Count)
                   Assert.Equal(New String() {"3", "1", "0"}, Tomato.Nodes(1).Items.Cast(Of TreeListView.Item).Select(Function(i) i.Text).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub RefineCompetitorsKeepsTheSavedChoicesAndReopensTheProject()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsCompetitorsManagerMyCompetitors.PerformClick()
                   Dim Checked As String() = Nothing
                   Ui.Answer(Function(f)
                                 Dim Wizard As frmNew = f
                                 ' The wizard's first page is titled Refine Competitors, and Next
                                 ' must be enabled before the global list is read.
                                 Assert.Equal("Refine Competitors", Wizard.tbpNewProject.Text)
                                 Ui.Await(Function() Wizard.cmdNext.Enabled)
                                 ' Records the ticks loaded from the saved project before
                                 ' tomatofarm is ticked.
                                 Checked = Wizard.lstGlobalCompetitors.Items.Cast(Of ListViewItem).Where(Function(i) i.Checked).Select(Function(i) i.Text).ToArray()
                                 Wizard.lstGlobalCompetitors.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "http://www.tomatofarm.example/").Checked = True
                                 Wizard.cmdNext.PerformClick()
                                 ' The newly ticked competitor appears without its trailing slash
                                 ' under the first keyword node of the local competitors tree.
                                 Assert.Equal("http://www.tomatofarm.example", Wizard.tvLocalCompetitors.Nodes(0).Nodes(0).Text)
                                 Wizard.cmdNext.PerformClick()
                                 Return True
                             End Function)
                   Main.cmdRefineCompetitors.PerformClick()
                   Assert.Equal(New String() {"http://www.seedshop.example/"}, Checked)
                   ' After Finish the main window lists both global competitors in order, and the
                   ' local list starts with tomatofarm. The file on disk holds two global
                   ' competitors.
                   Assert.Equal(New String() {"http://www.seedshop.example/", "http://www.tomatofarm.example/"}, Main.lstGlobalCompetitors.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
                   Assert.Equal("http://www.tomatofarm.example", Main.lstLocalCompetitors.Items(0).Text)
                   Dim Doc As New Xml.XmlDocument
                   Doc.Load(ProjectFile)
                   Assert.Equal(2, Doc.SelectNodes("/Project/GlobalCompetitors/Competitor").Count)
               End Sub)
    End Sub

End Class
