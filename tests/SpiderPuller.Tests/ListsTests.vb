Imports System.ComponentModel

Public Class ListsTests

    ''' <summary>
    ''' Adds three rows. The first string of each row becomes the item text and the other three
    ''' become subitems, so every row has four cells. Column 1 holds 9, 10 and 1, which sort as 1,
    ''' 9, 10 by number but as 1, 10, 9 by text, so the sort test can tell the two orders apart.
    ''' </summary>
    Private Sub Fill(ByVal List As ListView)
        For Each Row As String() In {New String() {"seeds", "9", "1", "1"}, New String() {"farm", "10", "2", "14"}, New String() {"herb", "1", "0", "0"}}
            List.Items.Add(Row(0)).SubItems.AddRange(Row.Skip(1).ToArray())
        Next
    End Sub

    ''' <summary>Right click on the list, as the user opens the shared menu on it.</summary>
    Private Sub RightClick(ByVal Main As frmMain, ByVal List As Control)
        ' Raise calls the list's protected OnMouseDown with the right button at (5, 5), so the
        ' form's right-press handling for this list runs without a real mouse.
        Raise(List, "MouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        ' The menu is never actually popped up. Reflection therefore writes List into the first
        ' non-public instance field of ContextMenu whose type is Control, and the menu holds the
        ' clicked list in that field when its items are clicked.
        Dim Source = GetType(ContextMenu).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).First(Function(f) f.FieldType Is GetType(Control))
        Source.SetValue(Main.mnuContext, List)
    End Sub

    ''' <summary>Answers the save dialog with FileName, or cancels it when FileName is Nothing.</summary>
    Private Sub AnswerSave(ByVal FileName As String)
        ' The lambda returns True on both paths. When FileName is Nothing it closes f without
        ' filling anything, and the export test treats that as a cancelled dialog.
        Ui.Answer(Function(f)
                      If FileName Is Nothing Then
                          f.Close()
                          Return True
                      End If
                      Dim Controls = New List(Of Control)
                      ' Walk collects f and every nested control depth-first, because the file
                      ' name box and the Save button may sit inside containers at any depth.
                      Dim Walk As Action(Of Control) = Sub(c)
                                                           Controls.Add(c)
                                                           For Each Child As Control In c.Controls
                                                               Walk(Child)
                                                           Next
                                                       End Sub
                      Walk(f)
                      ' The first editable combo box, the one with DropDown style, is taken as the
                      ' file name field. A second box of that style would not be reached.
                      Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                      ' Ampersands are stripped so that a mnemonic caption such as &Save still
                      ' matches. First throws if no Save button exists, and that fails the test.
                      Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                      Return True
                  End Function)
    End Sub

    ''' <summary>
    ''' Covers the shared menu on a row list, a checkbox list and a tree list. RightClick is
    ''' repeated before each list, so the visibility of the menu items reflects that list.
    ''' </summary>
    <Fact>
    Public Sub RightClickMenuCopiesSelectsAndOpensRowsAndTreeListsOnlyExport()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   ' Switches to the Google rank tab before its list is filled and clicked.
                   Main.mnuToolsRMGoogle.PerformClick()
                   Fill(Main.lstGoogleRank)
                   RightClick(Main, Main.lstGoogleRank)
                   Assert.Same(Main.mnuContext, Main.lstGoogleRank.ContextMenu)
                   Assert.True(Main.mnuContextCopy.Visible)
                   Main.mnuContextSelectAll.PerformClick()
                   Assert.Equal(3, Main.lstGoogleRank.SelectedItems.Count)
                   Main.mnuContextDeSelect.PerformClick()
                   Assert.Equal(0, Main.lstGoogleRank.SelectedItems.Count)
                   Main.mnuContextCopy.PerformClick()
                   ' With no row selected, Copy is expected to leave empty text on the clipboard.
                   Assert.Equal("", Clipboard.GetText())
                   Main.lstGoogleRank.Items(1).Selected = True
                   Main.mnuContextCopy.PerformClick()
                   ' Each cell of the selected row is followed by a tab, the last cell included,
                   ' and the row ends with CRLF. The cells farm, 10, 2, 14 give farm TAB 10 TAB 2
                   ' TAB 14 TAB CRLF.
                   Assert.Equal("farm" & vbTab & "10" & vbTab & "2" & vbTab & "14" & vbTab & vbCrLf, Clipboard.GetText())
                   ' OpenedMark is the current line count of the log named by XDG_OPEN_LOG, so
                   ' Opened(Mark) returns only the lines that the Open item adds.
                   Dim Mark As Integer = OpenedMark()
                   Main.mnuContextOpen.PerformClick()
                   Ui.Await(Function() Opened(Mark).Length = 1)
                   Assert.Equal("http://www.google.co.in/search?hl=en&q=farm&start=10", Opened(Mark)(0))

                   Main.lstOvertureKeywords.Items.Add("herb").SubItems.Add("400")
                   RightClick(Main, Main.lstOvertureKeywords)
                   Main.mnuContextSelectAll.PerformClick()
                   ' On this list, Select All is expected to tick the row's checkbox.
                   Assert.True(Main.lstOvertureKeywords.Items(0).Checked)

                   RightClick(Main, Main.lstRankComparison)
                   Assert.Same(Main.mnuContext, Main.lstRankComparison.ContextMenu)
                   ' For the tree list, Copy and XML export are hidden while HTML export stays
                   ' visible.
                   Assert.False(Main.mnuContextCopy.Visible)
                   Assert.False(Main.mnuContextExportXML.Visible)
                   Assert.True(Main.mnuContextExportHTML.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' Each export calls AnswerSave before the click that opens the save dialog.
    ''' </summary>
    <Fact>
    Public Sub ExportWritesCsvXmlAndHtmlAndCancelWritesNothing()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Fill(Main.lstGoogleRank)
                   Dim Dir As String = Path.Combine(Application.StartupPath, "exports")
                   ' The folder is recreated empty, so the check after the cancelled export sees
                   ' only files this test writes.
                   If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
                   Directory.CreateDirectory(Dir)
                   RightClick(Main, Main.lstGoogleRank)
                   AnswerSave(Nothing)
                   Main.mnuContextExportExcel.PerformClick()
                   Assert.Empty(Directory.GetFiles(Dir))

                   AnswerSave(Path.Combine(Dir, "rank.csv"))
                   ' The CSV and HTML exports are given No, and only the XML export is given Yes
                   ' and then checked for an opened file.
                   Ui.AnswerMessage(DialogResult.No)
                   Main.mnuContextExportExcel.PerformClick()
                   ' The expected lines are the four column headers unquoted, then each row with
                   ' every cell quoted. Take(4) ignores any lines after the three rows.
                   Assert.Equal(New String() {"Keyword / Phrase,Total Results,Page,Rank", """seeds"",""9"",""1"",""1""", """farm"",""10"",""2"",""14""", """herb"",""1"",""0"",""0"""}, File.ReadAllLines(Path.Combine(Dir, "rank.csv")).Take(4).ToArray())

                   AnswerSave(Path.Combine(Dir, "rank.xml"))
                   Dim Mark As Integer = OpenedMark()
                   Ui.AnswerMessage(DialogResult.Yes)
                   Main.mnuContextExportXML.PerformClick()
                   Dim Doc As New Xml.XmlDocument
                   Doc.Load(Path.Combine(Dir, "rank.xml"))
                   ' The XML file has one Entry element per row of the list.
                   Assert.Equal(3, Doc.SelectNodes("/Report/Entry").Count)
                   Ui.Await(Function() Opened(Mark).Length = 1)
                   Assert.EndsWith("rank.xml", Opened(Mark)(0))

                   ' Builds one keyword node with one site child holding the single value 1. The
                   ' HTML is expected to show that value in a white cell under a Google Rank
                   ' heading.
                   Dim Node = Main.lstRankComparison.Nodes.Add("tomato")
                   Node.Nodes.Add("http://www.gardenseeds.example").Items.Add("1")
                   RightClick(Main, Main.lstRankComparison)
                   AnswerSave(Path.Combine(Dir, "compare.htm"))
                   Ui.AnswerMessage(DialogResult.No)
                   Main.mnuContextExportHTML.PerformClick()
                   Dim Html As String = File.ReadAllText(Path.Combine(Dir, "compare.htm"))
                   Assert.Contains("Keyword: tomato", Html)
                   Assert.Contains("<b>Google Rank</b>", Html)
                   Assert.Contains("<td bgcolor=white >1</td>", Html)
               End Sub)
    End Sub

    <Fact>
    Public Sub ColumnClickSortsNumbersAsNumbersThenDescendingAndRebands()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Main.mnuToolsRMGoogle.PerformClick()
                   Fill(Main.lstGoogleRank)
                   Dim Header As String = Main.lstGoogleRank.Columns(1).Text
                   ' The first click on column 1 sorts ascending by number: herb 1, seeds 9, farm
                   ' 10. A text sort would put farm's 10 before seeds' 9.
                   Raise(Main.lstGoogleRank, "ColumnClick", New ColumnClickEventArgs(1))
                   Assert.Equal(New String() {"herb", "seeds", "farm"}, Main.lstGoogleRank.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
                   ' The sorted column's header gains a > prefix for ascending order and < for
                   ' descending order. Rows are re-banded, with Linen on the first row and White
                   ' on the second.
                   Assert.Equal("> " & Header, Main.lstGoogleRank.Columns(1).Text)
                   Assert.Equal(Color.Linen, Main.lstGoogleRank.Items(0).BackColor)
                   Assert.Equal(Color.White, Main.lstGoogleRank.Items(1).BackColor)
                   ' A second click on the same column reverses the order.
                   Raise(Main.lstGoogleRank, "ColumnClick", New ColumnClickEventArgs(1))
                   Assert.Equal(New String() {"farm", "seeds", "herb"}, Main.lstGoogleRank.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
                   Assert.Equal("< " & Header, Main.lstGoogleRank.Columns(1).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub LimitBoxesTakeDigitsOnlyAndStayBetweenOneAndHundred()
        Ui.Run(Sub()
                   Dim Main As frmMain = OpenExample()
                   Dim Box As TextBox = Main.txtLimitGoogle
                   ' A letter and the minus sign are swallowed (Handled is True). A digit and
                   ' backspace, char 8, pass through.
                   For Each Key As Char In {"a"c, "-"c}
                       Dim Press As New KeyPressEventArgs(Key)
                       Raise(Box, "KeyPress", Press)
                       Assert.True(Press.Handled)
                   Next
                   For Each Key As Char In {"7"c, ChrW(8)}
                       Dim Press As New KeyPressEventArgs(Key)
                       Raise(Box, "KeyPress", Press)
                       Assert.False(Press.Handled)
                   Next
                   ' Validating repairs the text: empty, 0 and the non-number 4x become 5, 150 is
                   ' clamped to 100, and 42 is kept.
                   For Each Pair As String() In {New String() {"", "5"}, New String() {"0", "5"}, New String() {"150", "100"}, New String() {"42", "42"}, New String() {"4x", "5"}}
                       Box.Text = Pair(0)
                       Raise(Box, "Validating", New CancelEventArgs())
                       Assert.Equal(Pair(1), Box.Text)
                   Next
               End Sub)
    End Sub

End Class
