''' <summary>
''' Exercises the main window's keyword manager tools on the example project: editing and saving the
''' keyword list, generating typos, popularity counts, and Google, Overture and competitor
''' suggestions. Most tests open a tool through its menu item, set a limit text box and click the
''' button. They then read the list back with Rows, which maps each row's keyword to its remaining
''' column texts. SetKeywords replaces the saved keyword list first, so each suggestion run starts
''' from one known keyword. Stopping is checked through StopWhen, and the two filler classes are
''' driven directly without the window.
''' </summary>
Public Class KeywordManagerTests

    ''' <summary>
    ''' Saves through the same button a user would press, so the keyword combo is refilled as in a
    ''' normal edit. The answer for the save message is set before the click.
    ''' </summary>
    Private Sub SetKeywords(ByVal Main As frmMain, ByVal Keywords As String)
        Main.mnuToolsKMMyKeywords.PerformClick()
        Main.txtKeywords.Text = Keywords
        Ui.AnswerMessage(DialogResult.OK)
        Main.cmdSaveKeywords.PerformClick()
    End Sub

    ''' <summary>Moves the focus to Target as a click does, and lets the window thread run.</summary>
    Private Sub FocusOn(ByVal Target As Control)
        Target.Focus()
        ' DoEvents processes pending window messages, so focus-change handlers run before the test
        ' types or clicks next.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub MyKeywordsSaveAndTyposGenerateAndAdd()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsKMMyKeywords.PerformClick()
                   FocusOn(Main.txtKeywords)
                   Assert.Equal("seeds, tomato", Main.txtKeywords.Text)
                   ' The text has spaces around entries and an empty entry between two commas. The
                   ' save is expected to trim the entries and drop the empty one.
                   Main.txtKeywords.Text = " seeds, ,herb seeds , tomato"
                   FocusOn(Main.cmdSaveKeywords)
                   Assert.True(Main.cmdSaveKeywords.Enabled)
                   Ui.AnswerMessage(DialogResult.OK)
                   Main.cmdSaveKeywords.PerformClick()
                   Assert.Equal("Keywords Updated", Ui.Messages.Last())
                   ' The saved text is rebuilt from the entries, joined by a comma and a space,
                   ' and the keyword combo lists the same three in the same order.
                   Assert.Equal("seeds, herb seeds, tomato", Main.txtKeywords.Text)
                   Assert.Equal(New String() {"seeds", "herb seeds", "tomato"}, Main.cboKeyword.Items.Cast(Of String).ToArray())
                   FocusOn(Main.txtKeywords)
                   ' A text made only of blanks counts as no keywords at all.
                   Main.txtKeywords.Text = "  "
                   FocusOn(Main.cmdSaveKeywords)
                   Ui.AnswerMessage(DialogResult.OK)
                   Main.cmdSaveKeywords.PerformClick()
                   Assert.Equal("No Keywords Defined", Ui.Messages.Last())

                   ' No keyword is selected in the combo yet, so generation stops at a message.
                   FocusOn(Main.cmdGenerateTypos)
                   Ui.AnswerMessage(DialogResult.OK)
                   Main.cmdGenerateTypos.PerformClick()
                   Assert.Equal("Please Select a Keyword", Ui.Messages.Last())
                   FocusOn(Main.cboKeyword)
                   Main.cboKeyword.SelectedItem = "tomato"
                   FocusOn(Main.txtTyposLimit)
                   Main.txtTyposLimit.Text = "4"
                   FocusOn(Main.cmdGenerateTypos)
                   Main.cmdGenerateTypos.PerformClick()
                   Dim Typos = Main.lstTypos.Items.Cast(Of String).ToArray()
                   Assert.Equal(4, Typos.Length)
                   ' Each typo of the six-letter keyword differs from it and is at most one letter
                   ' longer or shorter.
                   Assert.All(Typos, Sub(t) Assert.True(t <> "tomato" AndAlso Math.Abs(t.Length - 6) <= 1))
                   FocusOn(Main.lstTypos)
                   Main.lstTypos.SelectedIndex = 1
                   FocusOn(Main.cmdAddTypos)
                   Main.cmdAddTypos.PerformClick()
                   ' The typo at index 1 is appended to the keyword text with the same
                   ' comma-and-space separator.
                   Assert.Equal("seeds, herb seeds, tomato, " & Typos(1), Main.txtKeywords.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub KeywordPopularityGivesOvertureAndGoogleCounts()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsKMKeywordPopularity.PerformClick()
                   Main.cmdGetPopularity.PerformClick()
                   Dim Found = Rows(Main.lstKeywordPopularity)
                   Assert.Equal(New String() {"3200", "9"}, Found("seeds"))
                   Assert.Equal(New String() {"2000", "6"}, Found("tomato"))
               End Sub)
    End Sub

    <Fact>
    Public Sub GoogleSuggestionsComeFromTheSandboxWithPopularityAndCompetition()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   SetKeywords(Main, "herb")
                   Main.mnuToolsKMGoogle.PerformClick()
                   Main.txtLimitGoogle.Text = "2"
                   Main.cmdSuggestGoogle.PerformClick()
                   Dim Found = Rows(Main.lstGoogleKeywords)
                   ' The limit takes two direct suggestions; the similar ones follow it.
                   Assert.Equal(New String() {"herb", "herb seeds", "seeds", "home"}, Found.Keys.ToArray())
                   Assert.Equal(New String() {"400", "3"}, Found("herb seeds"))
               End Sub)
    End Sub

    <Fact>
    Public Sub GoogleSuggestionsStoppedInThePopularityPhaseAddNoMoreRowsAndTheNextTaskShowsItsDialog()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   SetKeywords(Main, "herb")
                   Main.mnuToolsKMGoogle.PerformClick()
                   Main.txtLimitGoogle.Text = "2"
                   ' Stop is pressed once the first row is in, while the popularity phase pauses after it.
                   StopWhen(Function() Main.lstGoogleKeywords.Items.Count > 0,
                            Sub(Status) Assert.Equal("Getting Keyword Popularity", Status.lblStatus.Text))
                   Main.cmdSuggestGoogle.PerformClick()
                   ' The test waits a fixed eight seconds and not for a condition, since the point
                   ' is that no further row appears later.
                   Dim Later As Date = Now.AddSeconds(8)
                   Ui.Await(Function() Now > Later)
                   ' Only the row that was present when Stop was pressed remains.
                   Assert.Equal(1, Main.lstGoogleKeywords.Items.Count)

                   Dim Shown As Boolean = False
                   ' A window timer samples the open forms every 100 ms during the next run,
                   ' because its status dialog may be shown and hidden again before the click
                   ' returns.
                   Dim Watch As New System.Windows.Forms.Timer With {.Interval = 100}
                   AddHandler Watch.Tick, Sub() Shown = Shown Or Application.OpenForms.OfType(Of frmStatus)().Any(Function(f) f.Visible)
                   Watch.Start()
                   Main.mnuToolsKMKeywordPopularity.PerformClick()
                   Main.cmdGetPopularity.PerformClick()
                   Watch.Stop()
                   ' The stopped run must not keep the next task from showing its own status
                   ' dialog.
                   Assert.True(Shown)
                   Assert.Equal(New String() {"400", "3"}, Rows(Main.lstKeywordPopularity)("herb"))
               End Sub)
    End Sub

    <Fact>
    Public Sub GoogleAndCompetitorSuggestionsForAKeywordTheWebLacksEndWithEmptyLists()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   SetKeywords(Main, "zucchini")
                   Main.mnuToolsKMGoogle.PerformClick()
                   Main.cmdSuggestGoogle.PerformClick()
                   ' For a keyword that has no results, both runs end with empty lists and leave
                   ' the window enabled.
                   Assert.Equal(0, Main.lstGoogleKeywords.Items.Count)
                   Main.mnuToolsKMCompetitors.PerformClick()
                   Main.cmdSuggestCompetitorKeywords.PerformClick()
                   Assert.Equal(0, Main.lstCompetitorKeywords.Items.Count)
                   Assert.True(Main.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub PopularityAndOvertureFillersFillAgainAfterAStopOrAFinishedRun()
        Ui.Run(Sub()
                   Dim List As New ListView
                   Dim Done As Boolean
                   ' Cancel is called before the first Fill to check that an earlier stop does not
                   ' keep the filler from filling. Done stays set once any Status event reports
                   ' "Done".
                   Dim Popularity As New SPTools.PopCompFiller
                   AddHandler Popularity.Status, Sub(s, d) Done = Done Or s = "Done"
                   Popularity.Cancel()
                   Popularity.Fill("herb", List)
                   Ui.Await(Function() Done)
                   Assert.Equal(New String() {"400", "3"}, Rows(List)("herb"))
                   Dim Overture As New SPTools.OvertureFiller
                   AddHandler Overture.Status, Sub(s, d) Done = Done Or s = "Done"
                   Overture.Cancel()
                   ' Two fills on the same filler, with Done reset before each, check that a
                   ' finished run still lets the next one fill.
                   For Each Turn As Integer In {1, 2}
                       Done = False
                       Overture.Fill("herb", List, 1)
                       Ui.Await(Function() Done)
                       Assert.Equal(New String() {"400", "3"}, Rows(List)("herb"))
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub OvertureSuggestionsWithCountsThenGoogleCompetition()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   SetKeywords(Main, "herb")
                   Main.mnuToolsKMOverture.PerformClick()
                   Main.txtLimitOverture.Text = "2"
                   Main.cmdSuggestOverture.PerformClick()
                   Dim Found = Rows(Main.lstOvertureKeywords)
                   ' The limit of 2 keeps exactly two suggestions, in this order.
                   Assert.Equal(New String() {"herb", "herb seeds"}, Found.Keys.ToArray())
                   Assert.Equal(New String() {"400", "3"}, Found("herb"))
               End Sub)
    End Sub

    <Fact>
    Public Sub CompetitorKeywordsAreTheMetaKeywordsOfGooglesTopPagesAndAddingKeepsNewOnes()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   SetKeywords(Main, "tomato")
                   Main.mnuToolsKMCompetitors.PerformClick()
                   Main.txtLimitCompetitors.Text = "2"
                   Main.cmdSuggestCompetitorKeywords.PerformClick()
                   Dim Found = Rows(Main.lstCompetitorKeywords)
                   Assert.Equal(New String() {"tomato", "tomato seeds"}, Found.Keys.ToArray())
                   Assert.Equal(New String() {"900", "6"}, Found("tomato seeds"))

                   ' Checking the second row and adding appends only that keyword to the keyword
                   ' text. Doing it again finds the keyword already there.
                   Main.lstCompetitorKeywords.Items(1).Checked = True
                   Ui.AnswerMessage(DialogResult.OK)
                   Main.cmdAddCompetitorKeywords.PerformClick()
                   Assert.Equal("Keywords Added to Keywords List", Ui.Messages.Last())
                   Assert.Equal("tomato, tomato seeds", Main.txtKeywords.Text)
                   Main.mnuToolsKMCompetitors.PerformClick()
                   Main.lstCompetitorKeywords.Items(1).Checked = True
                   Ui.AnswerMessage(DialogResult.OK)
                   Main.cmdAddCompetitorKeywords.PerformClick()
                   Assert.Equal("No New Keywords Found", Ui.Messages.Last())
               End Sub)
    End Sub

End Class
