' Counts how often each word of a comma-separated list appears on a fetched web page, and fills a
' ListView with one row per word. FindOccurrence prepares the words, clears the target list,
' resets the stop flag and starts the fetch. DataArrival receives the page and adds the rows. The
' words, target list and stop flag are fields so that DataArrival uses what FindOccurrence set.
' Cancel ends the work between words, and Status and Progress events report each stage.
Namespace SPTools
Public Class WordOccReport
    Public Event Status(ByVal Status As String, ByVal Details As String)
    Public Event Progress(ByVal Progress As Decimal)
    Private m_Words() As String
    Private m_Target As ListView
    Private m_Stop As Boolean = False
    Private m_Obj As Object
    Public Sub FindOccurrence(ByVal WordList As String, ByVal URL As String, ByRef TargetList As ListView)
        Dim Fetcher As New SEOBase.WebFetcher
        Fetcher.URL = URL
        ' Each entry is trimmed, so "seo, web ,tools" gives "seo", "web" and "tools"; an empty
        ' list gives one empty word.
        m_Words = Split(WordList, ",")
        Dim i As Int32
        For i = 0 To m_Words.Length - 1
            m_Words(i) = m_Words(i).Trim
        Next
        m_Target = TargetList
        TargetList.Items.Clear()
        ' The flag is reset so that a Cancel from an earlier run does not end this one at once.
        m_Stop = False
        RaiseEvent Status("Fetching Page", "Downloading  " & URL)
        AddHandler Fetcher.DataArrival, AddressOf DataArrival
        Fetcher.Fetch()
        RaiseEvent Progress(CDec(2))
    End Sub

    Private Sub DataArrival(ByVal data As String)

        Dim Extractor As New SEOBase.Extractor
        Dim Counter As New SEOBase.WordCounter
        Dim Count, x, y As Int32
        Dim TextOcc, Occ As Int32
        Dim Strings, BoldText As System.Collections.ArrayList
        Dim Heading, BoldTextS As String
        Dim Link As New SEOBase.Link
        Dim Links As System.Collections.ArrayList
        Dim TotalWC As Double
        Dim item As ListViewItem

        ' The body's words are the denominator for the share column in the last step.
        Dim Body As String = Extractor.GetBody(data, True, True, 0, False)
        TotalWC = Counter.GetWordCount(Body)

        RaiseEvent Status("Extracting Data", "Extracting Links")
        Links = Extractor.GetLinks(data)
        RaiseEvent Progress(CDec(4))
        RaiseEvent Status("Extracting Data", "Extracting Headings")
        Strings = Extractor.GetHeadingText(data)
        RaiseEvent Progress(CDec(6))
        RaiseEvent Status("Extracting Data", "Extracting Bold Text")
        BoldText = Extractor.GetBoldText(data)
        RaiseEvent Progress(CDec(8))
        For y = 0 To m_Words.Length - 1
            RaiseEvent Progress(CDec(42 / (y + 8)))
            ' Cancel is checked only here, at the start of each word; rows already added stay in
            ' the list.
            If m_Stop Then
                RaiseEvent Status("Done", "")
                Exit Sub
            End If
            RaiseEvent Status("Analyzing Data", "Getting Occurrence of " & m_Words(y) & " in Body")
            TextOcc = Counter.GetOccurrence(Body, m_Words(y))
            item = New ListViewItem
            item.Text = m_Words(y)
            item.SubItems.Add(TextOcc)
            ' The row is addressed below as Items(y). That index is the row just added only
            ' because FindOccurrence cleared the list before this run.
            m_Target.Items.Add(item)
            If y Mod 2 = 0 Then m_Target.Items(y).BackColor = Color.Linen Else m_Target.Items(y).BackColor = Color.White
            Count = 0

            RaiseEvent Status("Analyzing Data", "Getting Occurrence of " & m_Words(y) & " in Links")
            For Each Link In Links
                ' Link text matches case-insensitively anywhere inside it, so "web" also counts a
                ' link reading "Webmaster". Each link counts at most once.
                If Link.LinkText.ToLower.IndexOf(m_Words(y).ToLower) >= 0 Then
                    Count += 1
                End If
            Next
            m_Target.Items(y).SubItems.Add(CType(Count, String))

            Occ = 0
            RaiseEvent Status("Analyzing Data", "Getting Occurrence of " & m_Words(y) & " in Headings")
            For Each Heading In Strings
                ' Tags are stripped with a non-greedy pattern. This match is case-sensitive,
                ' unlike the link test, and each heading counts at most once.
                Heading = System.Text.RegularExpressions.Regex.Replace(Heading, "<(.*?)>", "")
                If Heading.IndexOf(m_Words(y)) >= 0 Then Occ += 1
            Next
            m_Target.Items(y).SubItems.Add(CType(Occ, String))

            x = 0
            RaiseEvent Status("Analyzing Data", "Getting Occurrence of " & m_Words(y) & " in Bold Text")
            For Each BoldTextS In BoldText
                BoldTextS = System.Text.RegularExpressions.Regex.Replace(BoldTextS, "<(.*?)>", "")
                If BoldTextS.IndexOf(m_Words(y)) >= 0 Then x += 1
            Next
            m_Target.Items(y).SubItems.Add(CType(x, String))
            If TotalWC = 0 Then
                m_Target.Items(y).SubItems.Add("0 %")
            Else
                ' The share is the body count from column 1 divided by the body's word count,
                ' times 100, rounded to three places. For example, 4 occurrences in 250 words
                ' shows as "1.6 %".
                m_Target.Items(y).SubItems.Add(CType(Math.Round((CDbl(m_Target.Items(y).SubItems(1).Text) / TotalWC) * 100, 3), String) & " %")
            End If

        Next
        RaiseEvent Status("Done", "")

    End Sub

    Public Sub Cancel()
        m_Stop = True
    End Sub

End Class
End Namespace
