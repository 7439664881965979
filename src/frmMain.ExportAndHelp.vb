' Exports the rows of the list control that opened the context menu to an XML or HTML report, then
' offers to open the saved file. Both exports ask for a file name first and write nothing if the
' dialog is cancelled. XML output turns column headers into element names, one Entry per row. HTML
' output is built as one string: a single table for a plain ListView, or one table per top-level
' node for a TreeListView. The Help menu shows the about box or opens help pages.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Activity Enum"
    ''' <summary>
    ''' Values are grouped by tens per category, and members without a value continue from the
    ''' previous one, so KeywordOcc is 12 and CompetitorKeywords is 23.
    ''' </summary>
    Private Enum Activity
        'check page/links
        PageInspector = 11
        KeywordOcc
        'Keyword research
        OvertureKeywords = 21
        GoogleKeywords
        CompetitorKeywords
        KeywordPopularity
        'Backlinks
        GoogleBacklinks = 31
        YahooBacklinks
        MSNBacklinks
        SuggestBacklinks
        'page rank
        GoogleRank = 41
        YahooRank
        MSNRank
        Competition
        'Competitor Metric
        CompetitorOccurrence = 51
        CompetitorRank
        CompetitorBacklinks
    End Enum
#End Region

#Region "Context Menu"

    Private Sub mnuContextExportXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContextExportXML.Click
        Dim mSFL As New SaveFileDialog
        Dim mResult As DialogResult
        Dim mLV As ListView
        Dim mItem As ListViewItem
        Dim mCh As ColumnHeader
        Dim mStr As String
        Dim mField As ArrayList
        Dim mY As Integer

        ' SourceControl is the control the menu was opened on; this export assumes it is a
        ' ListView.
        mLV = mnuContext.SourceControl
        mSFL.AddExtension = True
        mSFL.Filter = "XML Files (*.xml)|*.xml"
        mResult = mSFL.ShowDialog(Me)
        If mResult = DialogResult.Cancel Then Exit Sub

        Dim mXML As New XMLHandler
        mField = New ArrayList

        ' Header text becomes that column's element name, e.g. "Page Rank" becomes "PageRank";
        ' spaces, slashes and angle brackets are not allowed in XML names.
        For Each mCh In mLV.Columns
            mStr = mCh.Text.Replace(" ", "")
            mStr = mStr.Replace("/", "")
            mStr = mStr.Replace(">", "")
            mStr = mStr.Replace("<", "")
            mField.Add(mStr)
        Next

        mStr = ""

        mXML.CreateDoc("Report")
        For Each mItem In mLV.Items
            mXML.AddChild("Report", "Entry", "", "", "")
            ' Sub-item index mY selects the matching column's field name, so a row must not have
            ' more sub-items than there are columns.
            For mY = 0 To mItem.SubItems.Count - 1
                mXML.AddChild("Entry", CStr(mField.Item(mY)), mItem.SubItems(mY).Text, "", "")
            Next
        Next
        mXML.WriteDoc(mSFL.FileName)

        If MsgBox("Report Saved to " & mSFL.FileName & ". Open Report?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Process.Start(mSFL.FileName)
        End If
    End Sub

    Private Sub mnuContextExportHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContextExportHTML.Click
        Dim mSFL As New SaveFileDialog
        Dim mResult As DialogResult
        Dim mStream As IO.Stream
        Dim mStr As String
        Dim mY As Integer
        Dim mLV As ListView
        Dim mItem As ListViewItem
        Dim mCh As ColumnHeader
        Dim mSubStr As String
        Dim mTLI As TreeListView.Item
        Dim mTLV As TreeListView.TreeListView
        Dim mTN, mTN1 As TreeListView.Node

        mSFL.AddExtension = True
        mSFL.Filter = "HTML Files (*.htm)|*.htm"
        mResult = mSFL.ShowDialog(Me)
        If mResult = DialogResult.Cancel Then Exit Sub

        mStr += "<html>" & vbCrLf & "<head>" & vbCrLf & "<title>HTML Report</title>" & vbCrLf
        mStr += "<style>" & vbCrLf & "h1 {font-family:arial;color:gray;}" & vbCrLf & "td {font-family:verdana;font-size:x-small;color:black;}" & vbCrLf & "table {border:1px solid;}" & vbCrLf & "</style>" & vbCrLf
        mStr += "</head>" & vbCrLf & "<body>" & vbCrLf & "<center><h1>HTML Report</h1></center>"

        ' Compares the exact runtime type name, so only a plain ListView takes the single-table
        ' path; any other source control is treated as a TreeListView.
        If CType(mnuContext.SourceControl, Object).GetType.Name = "ListView" Then
            mLV = mnuContext.SourceControl
            mStr += "<table align=center cellpadding=3 cellspacing=1 bgcolor=gray>"
            mStr += "<tr>"
            For Each mCh In mLV.Columns
                ' Text is HTML-encoded so characters such as < or & appear as text instead of
                ' breaking the markup.
                mStr += "<td bgcolor=#EAEAEA align=center><b>" & System.Net.WebUtility.HtmlEncode(mCh.Text) & "</b></td>" & vbCrLf
            Next
            mStr += "</tr>"
            For Each mItem In mLV.Items
                mStr += "<tr>"
                For mY = 0 To mItem.SubItems.Count - 1
                    mStr += "<td bgcolor=white >" & System.Net.WebUtility.HtmlEncode(mItem.SubItems(mY).Text) & "</td>" & vbCrLf
                Next
                mStr += "</tr>"
            Next
            mStr += "</table>"
        Else
            mTLV = mnuContext.SourceControl
            ' The header row is built once, starting at column 1 to leave out the first column,
            ' and is repeated under each keyword heading.
            mSubStr += "<tr>"
            For mY = 1 To mTLV.Columns.Count - 1
                mSubStr += "<td bgcolor=#EAEAEA align=center><b>" & System.Net.WebUtility.HtmlEncode(mTLV.Columns(mY).Text) & "</b></td>" & vbCrLf
            Next
            mSubStr += "</tr>"
            ' Each top-level node becomes its own table titled with the node's text; each child
            ' node becomes one row of its items.
            For Each mTN In mTLV.Nodes
                mStr += "<table align=center cellpadding=3 cellspacing=1 bgcolor=gray>"
                mStr += "<tr><td colspan=4 valign=middle align=left><font color=white size=3>Keyword: " & System.Net.WebUtility.HtmlEncode(mTN.Text) & "</font></td></tr>"
                mStr += mSubStr
                For Each mTN1 In mTN.Nodes
                    mStr += "<tr>"
                    For Each mTLI In mTN1.Items
                        mStr += "<td bgcolor=white >" & System.Net.WebUtility.HtmlEncode(mTLI.Text) & "</td>" & vbCrLf
                    Next
                    mStr += "</tr>"
                Next
                mStr += "</table><br><br>"
            Next
        End If

        mStr += "</body></html>"

        mStream = New IO.FileStream(mSFL.FileName, IO.FileMode.Create)
        ' ASCII encoding yields one byte per character, so the byte count equals mStr.Length.
        mStream.Write(System.Text.ASCIIEncoding.ASCII.GetBytes(mStr.ToCharArray), 0, mStr.Length)
        mStream.Close()
        If MsgBox("Report Saved to " & mSFL.FileName & ". Open Report?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Process.Start(mSFL.FileName)
        End If
    End Sub

#End Region

#Region "Help Menu"

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        ' Shown modally and owned by this form, so the main form is blocked until the about box
        ' closes.
        Dim mAbout As New frmAbout
        mAbout.ShowDialog(Me)
    End Sub

    Private Sub mnuHelpOnWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOnWeb.Click
        Process.Start("http://www.vendor.example/products/productdetails.php?ProductID=1")
    End Sub

    Private Sub mnuHelpSpiderPuller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpSpiderPuller.Click
        ' Help pages are read from a Help folder under the executable's startup directory.
        Process.Start(Application.StartupPath & "\Help\index.htm")
    End Sub

#End Region


End Class
