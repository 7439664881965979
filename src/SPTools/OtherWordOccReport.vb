' Downloads one page and lists each word and phrase from its body with its occurrence count. In
' deep mode each row also gets counts in links, headings and bold text, plus a density figure.
' FindOccurrence stores the target list, the deep flag and the comma-separated filter words, then
' hooks DataArrival to a WebFetcher and fetches the page. DataArrival does all the work on the
' returned HTML: it builds one term list from the filtered words and phrases, then walks it once,
' adding a row for each term that is not in the filter list. Cancel sets a flag that is checked
' before each term.
Namespace SPTools
    Public Class OtherWordOccReport
        Public Event Progress(ByVal Progress As Decimal)
        Public Event Status(ByVal Status As String, ByVal Details As String)
        Private m_Words As String()
        Private m_Target As ListView
        Private m_Stop As Boolean = False
        Private m_Deep As Boolean
        Private m_FilterWords As String()
        Public Sub FindOccurrence(ByVal URL As String, ByRef TargetList As ListView, Optional ByVal DeepReport As Boolean = False, Optional ByVal FilterWords As String = "")
            Dim objFetcher As New SEOBase.WebFetcher
            objFetcher.URL = URL
            m_Target = TargetList
            TargetList.Items.Clear()
            m_Stop = False
            m_Deep = DeepReport
            ' Filter words are compared exactly, case included, against each term, so they must
            ' match the term text as the counter produces it.
            m_FilterWords = Split(FilterWords, ",")
            For cnt As Integer = 0 To m_FilterWords.Length - 1
                m_FilterWords(cnt) = m_FilterWords(cnt).Trim
            Next
            RaiseEvent Status("Fetching Page", "Downloading  " & URL)
            AddHandler objFetcher.DataArrival, AddressOf DataArrival
            objFetcher.Fetch()
            RaiseEvent Progress(2)
        End Sub
        Private Sub DataArrival(ByVal data As String)
            Dim bHeading, bBold, bLink As ArrayList
            Dim sBold As String
            Dim nOccurrence As Integer
            Dim nHeadOccurrence As Integer
            Dim nBoldOccurrence As Integer
            Dim sHead As String
            Dim objItem As ListViewItem
            Dim bFilterFound As Boolean
            Dim nCounter As Integer
            Dim objExtractor As New SEOBase.Extractor
            Dim objCounter As New SEOBase.WordCounter
            Dim sBody As String = objExtractor.GetBody(data)
            Dim nWordCount As Double = objCounter.GetWordCount(sBody)

            Dim strWords As String

            ' Links, headings and bold text are extracted only in deep mode, and they are read
            ' only inside the deep branch below.
            If m_Deep Then
                RaiseEvent Status("Extracting Data", "Extracting Links")
                bLink = objExtractor.GetLinks(data)
                RaiseEvent Status("Extracting Data", "Extracting Headings")
                bHeading = objExtractor.GetHeadingText(data)
                RaiseEvent Status("Extracting Data", "Extracting Bold Text")
                bBold = objExtractor.GetBoldText(data)
            End If

            ' Words and phrases come from the same text, the body without ALT text.
            Dim sText As String = objExtractor.GetBody(data, True, False)
            Dim objDocumentWords As ArrayList = objCounter.GetWords(sText)

            'Filtering Words 
            objDocumentWords = objCounter.Filter(objDocumentWords)

            For Each strCurWord As String In objDocumentWords
                ' Every term gets a trailing comma, so the joined string ends with one and the
                ' split below leaves an empty last element.
                strWords = strWords & strCurWord & ","
            Next


            objDocumentWords = objCounter.GetPhrases(sText)

            'Filtering phrase
            objDocumentWords = objCounter.Filter(objDocumentWords)

            For Each strCurWord As String In objDocumentWords
                strWords = strWords & strCurWord & ","
            Next

            m_Words = Split(strWords, ",")
            Dim nPer As Decimal
            ' The loop stops at Length - 2 to skip that trailing empty element. With 50 terms (51
            ' elements), nPer is 98 / 49 = 2, so progress runs from 0 to 98; one term shows 0.
            nPer = 98 / Math.Max(m_Words.Length - 2, 1)
            For cnt As Integer = 0 To m_Words.Length - 2
                RaiseEvent Progress(Math.Round(nPer * cnt))
                ' Cancel is honoured once per term, before that term is counted; rows already
                ' added stay in the list.
                If m_Stop = True Then
                    RaiseEvent Status("Done", "")
                    Exit Sub
                End If
                RaiseEvent Status("Analyzing Data", "Getting Occurrence of " & m_Words(cnt) & " in Body")
                ' Occurrences are counted in the body, the text that nWordCount covers.
                nOccurrence = objCounter.GetOccurrence(sBody, m_Words(cnt))
                objItem = New ListViewItem
                bFilterFound = False
                ' bFilterFound ends True only when a filter word equals the term exactly. A
                ' filtered term gets no row and skips the deep counts.
                For Cnt2 As Integer = 0 To m_FilterWords.Length - 1
                    bFilterFound = False
                    If m_Words(cnt) = m_FilterWords(Cnt2) Then
                        bFilterFound = True
                        Exit For
                    End If
                Next
                If bFilterFound = False Then
                    objItem.Text = m_Words(cnt)
                    objItem.SubItems.Add(nOccurrence)
                    ' Shading follows the term index cnt rather than the row position, so it
                    ' tracks m_Words even where filtered terms leave gaps.
                    If cnt Mod 2 = 0 Then
                        objItem.BackColor = Color.Linen
                    Else
                        objItem.BackColor = Color.White
                    End If
                    m_Target.Items.Add(objItem)
                End If
                ' In deep mode the row gains four more columns after the occurrence count: links,
                ' headings, bold text and density.
                If m_Deep = True AndAlso bFilterFound = False Then

                    nCounter = 0
                    RaiseEvent Status("Analyzing Data", "Getting Occurrence of " & m_Words(cnt) & " in Links")
                    For Each link As SEOBase.Link In bLink
                        ' Link matching ignores case and counts each link whose text contains the
                        ' term, not the number of hits within one link.
                        If link.LinkText.ToLower.IndexOf(m_Words(cnt).ToLower) >= 0 Then
                            nCounter += 1
                        End If
                    Next
                    objItem.SubItems.Add(nCounter)

                    nHeadOccurrence = 0
                    RaiseEvent Status("Analyzing Data", "Getting Occurrence of " & m_Words(cnt) & " in Headings")
                    For Each sHead In bHeading
                        ' Tags are stripped before the test. The test is case-sensitive and counts
                        ' each heading containing the term at least once; the bold loop below
                        ' works the same way.
                        sHead = Text.RegularExpressions.Regex.Replace(sHead, "<(.*?)>", "")
                        If sHead.IndexOf(m_Words(cnt)) >= 0 Then
                            nHeadOccurrence += 1
                        End If
                    Next
                    objItem.SubItems.Add(nHeadOccurrence)
                    nBoldOccurrence = 0
                    RaiseEvent Status("Analyzing Data", "Getting Occurrence of " & m_Words(cnt) & " in Bold Text")
                    For Each sBold In bBold
                        sBold = Text.RegularExpressions.Regex.Replace(sBold, "<(.*?)>", "")
                        If sBold.IndexOf(m_Words(cnt)) >= 0 Then
                            nBoldOccurrence += 1
                        End If
                    Next
                    objItem.SubItems.Add(nBoldOccurrence)
                    ' Density is occurrences divided by the body word count, as a percentage
                    ' rounded to three places: 5 occurrences in 400 words gives 1.25 %. Zero
                    ' occurrences or an empty body give "0 %".
                    If CInt(objItem.SubItems(1).Text) = 0 Then
                        objItem.SubItems.Add(0 & " %")
                    Else
                        If nWordCount = 0 Then
                            objItem.SubItems.Add("0 %")
                        Else
                            objItem.SubItems.Add(Math.Round((CDbl(objItem.SubItems(1).Text) / nWordCount) * 100, 3) & " %")
                        End If
                    End If
                End If
            Next
            ' Loop progress reaches at most 98; this status is what marks the analysis as
            ' finished.
            RaiseEvent Status("Done", "")
        End Sub

        Public Sub Cancel()
            m_Stop = True
        End Sub
    End Class
End Namespace
