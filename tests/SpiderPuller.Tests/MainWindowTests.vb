''' <summary>
''' Exercises frmMain from the outside: its start-up wizard, navigator labels, Tools menu, status
''' dialog, window layout, close and exit prompts, and Help menu, asserting the visible state after
''' each action. Every test runs its body through Ui.Run, and most start from OpenExample in
''' Program, which shows the window with its start wizard cancelled and loads a fresh copy of the
''' example project. Whatever a dialog needs, a lambda for Ui.Answer or a reply for
''' Ui.AnswerMessage, is set up before the click or Show that opens it. Events are fired through
''' Raise, which calls a control's protected On... method by reflection. Opened links are read back
''' from the log named by XDG_OPEN_LOG.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' A lambda handed to Ui.Answer keeps the wizard it receives, expects the new-project tab to be
    ''' selected, and cancels it. The NotNull check after Show expects the lambda to have run before
    ''' Show returns.
    ''' </summary>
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
                   ' With the wizard cancelled no project is loaded, so the details panel stays
                   ' hidden until LoadProject runs.
                   Assert.False(Main.pnlProjectDetails.Visible)
                   Main.LoadProject(OpenExampleFile())

                   ' Hovering over the Rank Manager label shows lblBox3, and leaving it hides
                   ' lblBox3 again.
                   Raise(Main.lblRankManager, "MouseEnter")
                   Assert.True(Main.lblBox3.Visible)
                   Raise(Main.lblRankManager, "MouseLeave")
                   Assert.False(Main.lblBox3.Visible)

                   Raise(Main.lblKeywordManager, "Click")
                   ' A navigator click brings the section panel to child index 0 of
                   ' pnlProjectDetails, the front of the z-order, and selects the section's first
                   ' tab.
                   Assert.Equal(0, Main.pnlProjectDetails.Controls.GetChildIndex(Main.pnlKeywordManager))
                   Assert.Same(Main.tbpMyKeywords, Main.tbKeywordManager.SelectedTab)
                   ' The competitors tab is moved away first, so the reset to tbpMyCompetitors is
                   ' actually observed.
                   Main.tbCompetitorsManager.SelectedTab = Main.tbpCompetitorRank
                   Raise(Main.lblCompetitorsManager, "Click")
                   Assert.Equal(0, Main.pnlProjectDetails.Controls.GetChildIndex(Main.pnlCompetitorsManager))
                   Assert.Same(Main.tbpMyCompetitors, Main.tbCompetitorsManager.SelectedTab)

                   ' Each row holds a menu item, the section panel expected in front after
                   ' clicking it, and the tab page it should select.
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
                       ' The page's own TabControl is reached through Parent, so the table does
                       ' not need to name it.
                       Assert.Same(Page, CType(Page.Parent, TabControl).SelectedTab)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub StatusDialogShowsProgressAndStopDuringAPauseEndsTheRunningTask()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Dim Shown As String = ""
                   Main.mnuToolsKMKeywordPopularity.PerformClick()
                   ' Stop is pressed once the first keyword is in, while the task pauses 5 s after it.
                   Dim Stopped As Date
                   ' StopWhen polls every 100 ms. At the first tick where frmStatus is open and
                   ' the list has a row, it records both status labels and the time, then presses
                   ' Stop.
                   StopWhen(Function() Main.lstKeywordPopularity.Items.Count > 0,
                            Sub(Status)
                                Shown = Status.lblStatus.Text & " " & Status.lblProgress.Text
                                Stopped = Now
                            End Sub)
                   ' The elapsed-time check right after this call expects it to return only once
                   ' the stopped task has ended.
                   Main.cmdGetPopularity.PerformClick()
                   ' Ending within 4 s of the Stop press shows that Stop cut the 5 s pause short
                   ' rather than waiting it out.
                   Assert.InRange((Now - Stopped).TotalSeconds, 0, 4)
                   ' Shown joins the status label and the progress label with a space.
                   Assert.Equal("Getting Keyword Popularity 25%", Shown)
                   Assert.True(Main.Enabled)
                   ' Only the first keyword's row remains, with its text and one value.
                   Assert.Equal(1, Main.lstKeywordPopularity.Items.Count)
                   Assert.Equal(2, Main.lstKeywordPopularity.Items(0).SubItems.Count)
               End Sub)
    End Sub

    ''' <summary>Clicks each navigator label in turn, Rounds times.</summary>
    Private Sub ShowSections(ByVal Main As frmMain, ByVal Rounds As Integer)
        ' DoEvents after each click lets pending layout and paint messages run before the next
        ' section is shown.
        For Round As Integer = 1 To Rounds
            For Each Label As Label In {Main.lblKeywordManager, Main.lblRankManager, Main.lblBacklinksManager, Main.lblCompetitorsManager, Main.lblSiteManager}
                Raise(Label, "Click")
                Application.DoEvents()
            Next
        Next
    End Sub

    ''' <summary>Fails unless the header row of List is drawn (in the control colour, not the list's background).</summary>
    Private Sub AssertHeaderShown(ByVal List As ListView)
        ' The Ui.Await condition becomes true one second from now, giving the list time to paint
        ' before the screen is read.
        Dim Painted As Date = Now.AddSeconds(1)
        Ui.Await(Function() Now > Painted)
        ' The strip is 8 pixels high, starts 4 pixels below the list's client top, spans half the
        ' client width, and is converted to screen coordinates.
        Dim Strip As Rectangle = List.RectangleToScreen(New Rectangle(0, 4, List.ClientSize.Width \ 2, 8))
        Using Shot As New Bitmap(Strip.Width, Strip.Height), Screen As Graphics = Graphics.FromImage(Shot)
            Screen.CopyFromScreen(Strip.Location, Point.Empty, Strip.Size)
            ' Counts the pixels on the strip's middle row, 8 pixels below the client top, that
            ' exactly match the list's BackColor. At most half may match: a 400-pixel client gives
            ' a 200-pixel strip, and up to 100 matching pixels still pass.
            Dim Background As Integer = Enumerable.Range(0, Shot.Width).Count(Function(x) Shot.GetPixel(x, 4).ToArgb() = List.BackColor.ToArgb())
            Assert.InRange(Background, 0, Shot.Width \ 2)
        End Using
    End Sub

    <Fact>
    Public Sub SectionsKeepTheirSizeAndPagesTheirControlsAndListsShowTheirHeaders()
        Ui.Run(Sub()
                   ' The project folder is created first, because the lambda picks
                   ' gardenseeds.example from the wizard's project list.
                   OpenExampleFile()
                   Dim Main As New frmMain
                   Ui.Answer(Function(f)
                                 Dim Wizard As frmNew = f
                                 Wizard.tbStartPage.SelectedTab = Wizard.tbpOpenExisting
                                 Wizard.lstProjects.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "gardenseeds.example").Selected = True
                                 Wizard.cmdOpen.PerformClick()
                                 Return True
                             End Function)
                   Main.Show()
                   Raise(Main.lblRankManager, "Click")
                   AssertHeaderShown(Main.lstMSNRank)
                   ' After a row is added on the popularity tab, the view is switched away and the
                   ' project reloaded, the popularity list's header must still be drawn.
                   Main.mnuToolsKMKeywordPopularity.PerformClick()
                   Main.lstKeywordPopularity.Items.Add("seeds")
                   Main.mnuToolsKMMyKeywords.PerformClick()
                   Main.LoadProject(OpenExampleFile())
                   Main.mnuToolsKMKeywordPopularity.PerformClick()
                   AssertHeaderShown(Main.lstKeywordPopularity)

                   Dim Tabs As TabControl() = {Main.tbSiteManager, Main.tbKeywordManager, Main.tbRankManager, Main.tbBacklinksManager, Main.tbCompetitorsManager}
                   ' Sizes are set in Normal state. The sequence shrinks the window below 1030
                   ' pixels wide and then returns to 1030.
                   Main.WindowState = FormWindowState.Normal
                   For Each Size As Size In {New Size(1280, 1000), New Size(1030, 750), New Size(900, 700), New Size(1030, 750)}
                       Main.Size = Size
                       Application.DoEvents()
                       ' The tab bounds taken after resizing must be unchanged after cycling
                       ' through all sections three times.
                       Dim Shown As Rectangle() = Tabs.Select(Function(t) t.Bounds).ToArray()
                       ShowSections(Main, 3)
                       Assert.Equal(Shown, Tabs.Select(Function(t) t.Bounds).ToArray())
                       For Each Tab As TabControl In Tabs
                           ' Each section panel must span from the navigator's right edge to the
                           ' full client width of pnlProjectDetails and must contain its
                           ' TabControl.
                           Assert.Equal(Main.pnlNavigator.Right, Tab.Parent.Left)
                           Assert.Equal(Main.pnlProjectDetails.ClientSize.Width, Tab.Parent.Right)
                           Assert.True(Tab.Parent.ClientRectangle.Contains(Tab.Bounds), Tab.Name & " " & Tab.Bounds.ToString())
                           ' At the designed size and above, every control lies inside its page.
                           If Size.Width < 1030 Then Continue For
                           For Each Page As TabPage In Tab.TabPages
                               ' Each page is selected before its children's bounds are compared
                               ' with its client area.
                               Tab.SelectedTab = Page
                               For Each Item As Control In Page.Controls
                                   Assert.True(Page.ClientRectangle.Contains(Item.Bounds), Item.Name & " " & Item.Bounds.ToString() & " in " & Page.ClientRectangle.ToString())
                               Next
                           Next
                       Next
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub CloseBoxAsksToSaveAndCancelKeepsTheWindowThenYesSavesAndEnds()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Dim Project As String = Path.Combine(ProjectsDir, "gardenseeds.example", "RankManager", "GoogleRank.xml")
                   ' Cancel on the save question keeps the window open without writing
                   ' GoogleRank.xml. Yes then writes the file and disposes the window.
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
                   ' Exactly one save question is expected. With No, the window is disposed
                   ' without creating the RankManager folder.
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
                   ' The lambda reads the About labels before pressing OK, so their values can be
                   ' checked after the menu click returns.
                   Ui.Answer(Function(f)
                                 Dim About As frmAbout = f
                                 Name = About.lblNameVal.Text
                                 Version = About.lblVersionVal.Text
                                 About.cmdOK.PerformClick()
                                 Return True
                             End Function)
                   Main.mnuHelpAbout.PerformClick()
                   Assert.Equal("SpiderPuller", Name)
                   Assert.Equal("1.00", Version)

                   ' Each Help item adds one line to the opened log, in click order: the product
                   ' web page first, then the local help index.
                   Dim Mark As Integer = OpenedMark()
                   Main.mnuHelpOnWeb.PerformClick()
                   Ui.Await(Function() Opened(Mark).Length = 1)
                   Main.mnuHelpSpiderPuller.PerformClick()
                   Ui.Await(Function() Opened(Mark).Length = 2)
                   Assert.Equal("http://www.vendor.example/products/productdetails.php?ProductID=1", Opened(Mark)(0))
                   Assert.EndsWith("index.htm", Opened(Mark)(1))
                   ' The help index must exist under the application's startup folder.
                   Assert.True(File.Exists(Path.Combine(Application.StartupPath, "Help", "index.htm")))
               End Sub)
    End Sub

End Class
