' Counts keyword occurrences and splits text into candidate keywords using regular expressions.
' GetWords and GetPhrases pull single words and two-word runs from padded text and use
' checkRedundancy to drop repeats that differ only in case, keeping the casing seen first. Filter
' then removes stop words and short entries from such a list, and GetOccurrence counts how often
' one keyword appears. GetWordCount stands apart and counts every run of word characters. The
' class holds no fields, so its methods can be called in any order.
Imports System.Text.RegularExpressions

Namespace SEOBase

Public Class WordCounter


    Function GetOccurrence(ByVal Source As String, ByVal Key As String) As Integer
        Source = " " & Source & " "

        ' Regex.Escape makes a key such as "C++" or "a.b" match literally rather than as pattern
        ' syntax, and the count is of non-overlapping, case-insensitive matches.
        Key = "(\s|[\.,;:()])*" & Regex.Escape(Key) & "(\s|[\.,;:()])*"


        Dim MCount As MatchCollection
        MCount = Regex.Matches(Source, Key, RegexOptions.IgnoreCase)

        Return MCount.Count
    End Function

    Function Filter(ByVal WordList As ArrayList) As ArrayList
        'Purely locale specific as it removes English
        Dim Words() As String = New String() {"I", "a", "about", "after", "also", "an", "and", "are", "as", "at", "be", "because", "before", "between", "but", "by", "com", "de", "en", "for", _
                                "from", "how", "however", "if", "In", "into", "is", "it", "la", "of", "on", "or", "other", "out", "since", "such", "than", "that", "the", "there", "these", _
                                "this", "those", "to", "und", "unde", "upon", "was", "what", "when", "where", "whether", "which", "who", "why", "will", "with", "within", "without", "www", _
                                "get", "can", "you", "should", "yourself", "all", "your", "only", "could", "would", "says", "said", "its", "too", "try", "see", "saw", "may", "might", _
                                "have", "had", "has", "tell", "told", "been", "talking", "saying", "back", "doing", "other", "upto", "want", "till", "here", "there"}

        Dim HaveWord As Boolean
        Dim Temp As String
        Dim Index As Integer

        Array.Sort(Words)

        Filter = New ArrayList

        ' Each entry is trimmed, then dropped if it equals a stop word or has two characters or
        ' fewer, so "of" goes and "seo" stays; duplicates in WordList are kept.
        For Each Temp In WordList
            Temp = Temp.Trim
            HaveWord = False

            For Index = 0 To Words.Length - 1
                If Temp = Words(Index) Then HaveWord = True
            Next

            If Not HaveWord And Temp.Length > 2 Then Filter.Add(Temp)

        Next

        Return Filter

    End Function

    Function GetWords(ByVal Data As String) As ArrayList
        Dim Pattern As String
        Dim Matched As Match
        Dim MatchedCollection As MatchCollection
        Dim Word As String

        GetWords = New ArrayList

        ' Takes runs of at least four characters outside the excluded set, so "web" is skipped
        ' while "promotion" is kept.
        Pattern = "\s*(?:(?<Word>[^ ,;.:-?'&#@()]{4,}))"

        Data = " " & Data & " "
        MatchedCollection = Regex.Matches(Data, Pattern, RegexOptions.IgnoreCase)

        For Each Matched In MatchedCollection
            Word = Matched.Value.Trim

            If Word.Length <> 0 Then
                ' Through checkRedundancy, "SEO" and "seo" become one entry, keeping whichever
                ' came first.
                If Not checkRedundancy(GetWords, Word) Then GetWords.Add(Word)
            End If
        Next
    End Function

    Function GetPhrases(ByVal Data As String) As ArrayList
        'Gets word after word ... e.g. Will give two word phrases, if you want three word phrase you remove a space from the end of word
        'E.G. GetPhrases will seperate the phrase "SEO Web Promotion Lauded By High And Mighty"
        'To 
        'SEO Web
        'Web Promotion
        'Promotion Lauded
        'Lauded By
        'By High
        'High and
        'And Mighty
        'Great to use after word filtering to find out more useful keyword densities

        Dim Pattern As String
        Dim Matched As Match
        Dim MatchedCollection As MatchCollection
        Dim Phrase As String

        GetPhrases = New ArrayList

        ' A match is two runs of four or more characters, each followed by whitespace, and matches
        ' do not overlap. So "alpha bravo charlie delta" gives "alpha bravo" and "charlie delta",
        ' and the space added below lets the last word close a pair.
        Pattern = "\s*(?:(?<Word>([^ ,;:-?'&#@().]{4,}\s){2}))"


        Data = " " & Data & " "
        MatchedCollection = Regex.Matches(Data, Pattern, RegexOptions.IgnoreCase)

        For Each Matched In MatchedCollection
            Phrase = Matched.Value.Trim

            If Phrase.Length <> 0 Then
                If Not checkRedundancy(GetPhrases, Phrase) Then GetPhrases.Add(Phrase)
            End If
        Next
    End Function

    Function GetWordCount(ByVal Data As String) As Long
        Dim Pattern As String
        Dim MatchedCollection As MatchCollection


        ' The tail group can match nothing, so every run of word characters counts once; "don't
        ' stop" counts as three: "don", "t" and "stop".
        Pattern = "\s*(?:(?<Word>[\w]+))(\s|[,;:]*\s*)"

        Data = " " & Data & " "
        MatchedCollection = Regex.Matches(Data, Pattern, RegexOptions.IgnoreCase)

        GetWordCount = MatchedCollection.Count

    End Function

    ''' <summary>
    ''' Does a linear lookup that ignores case by comparing lowered strings; Arr is only read.
    ''' </summary>
    Private Function checkRedundancy(ByRef Arr As ArrayList, ByVal Word As String) As Boolean
        For Each str As String In Arr
            If str.ToLower = Word.ToLower Then Return True

        Next

        Return False
    End Function

End Class

End Namespace
