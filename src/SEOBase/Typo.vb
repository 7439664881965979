Namespace SEOBase

''' <summary>
''' Builds misspellings of a word by replacing one letter at a time with a fixed set of replacement
''' letters.
''' </summary>
Public Class Typo

    ''' <summary>
    ''' Holds the characters of the word for the current call. The Select Case reads from it, and
    ''' the reset at the end of each pass rebuilds TempStr from it.
    ''' </summary>
    Dim m_String() As Char


    ''' <summary>
    ''' Returns one entry per replacement, working from the second-to-last character leftwards to
    ''' index 2. For "keyword" it returns 10 entries, starting "keywoed", "keywotd" and ending
    ''' "ketword", "keuword", "kehword".
    ''' </summary>
    Public Function GetTypos(ByVal Word As String) As ArrayList
        ' Working copy that each replacement edits. Strings are immutable, so every Remove and
        ' Insert makes a new String. Entries already added to the list are not changed by later
        ' edits.
        Dim TempStr As String
        ' Runs from Length - 2 down to 2. Each position yields at most three entries, so the list
        ' never holds more than 3 * (Length - 3) entries.
        Dim Index As Integer

        ' m_String is overwritten on every call, so the result depends only on Word.
        m_String = Word

        ' The first pass starts from an unmodified copy of Word. Later passes get the same
        ' starting point from the reset at the bottom of the loop.
        TempStr = New String(m_String)
        ' Assigning to the function name sets the return value. The caller gets this list even
        ' when no position matches.
        GetTypos = New ArrayList
        ' The first two characters and the last one are never changed. A word of 3 characters or
        ' fewer, including the empty string, gives an empty list.
        For Index = m_String.Length - 2 To 2 Step -1


            ' Only lowercase a to z match here. Uppercase letters, digits and other characters add
            ' nothing, so an all-uppercase word gives an empty list.
            Select Case m_String(Index)

                ' Each matching letter adds one to three entries.
                Case "a"
                    ' Remove followed by Insert at the same Index swaps exactly one character and
                    ' keeps the length. Later, smaller Index values still point at the same
                    ' letters. For "data" at Index 2, Remove gives "daa" and Insert gives "dasa".
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "s")
                    GetTypos.Add(TempStr)

                ' Three entries in the order n, h, v. "b" is one of six letters, with v, w, x, y
                ' and z, that add three entries.
                Case "b"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "n")
                    GetTypos.Add(TempStr)

                    ' TempStr is not reset between the replacements for one letter. Each
                    ' replacement rewrites the same position, so every entry still differs from
                    ' the original at exactly one place. Because of this, no two entries are ever
                    ' equal.
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "h")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "v")
                    GetTypos.Add(TempStr)


                ' From here on, each Add happens right after its Insert. Entries for one position
                ' appear in the order the replacements are written.
                Case "c"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "v")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "x")
                    GetTypos.Add(TempStr)

                Case "d"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "s")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "f")
                    GetTypos.Add(TempStr)

                ' Two entries in the order w, r.
                Case "e"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "w")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "r")
                    GetTypos.Add(TempStr)

                Case "f"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "g")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "d")
                    GetTypos.Add(TempStr)

                Case "g"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "h")
                    GetTypos.Add(TempStr)


                ' The Remove on the next replacement deletes the "n" just inserted rather than the
                ' original "h". This works only because every replacement targets the same Index.
                Case "h"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "n")
                    GetTypos.Add(TempStr)


                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "g")
                    GetTypos.Add(TempStr)

                Case "i"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "o")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "u")
                    GetTypos.Add(TempStr)

                Case "j"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "h")
                    GetTypos.Add(TempStr)


                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "k")
                    GetTypos.Add(TempStr)


                ' The first entry replaces "k" with "i" and the second with "l". In "make", Index
                ' 2 is the only position tried, so the list is "maie", "male".
                Case "k"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "i")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "l")
                    GetTypos.Add(TempStr)


                ' "l" adds a single entry. "a", "g" and "m" also add one each. For "hello", Index
                ' 3 then Index 2 give "helko" followed by "heklo".
                Case "l"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "k")
                    GetTypos.Add(TempStr)

                Case "m"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "n")
                    GetTypos.Add(TempStr)

                Case "n"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "m")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "b")
                    GetTypos.Add(TempStr)

                ' Two entries in the order i, p. For "keyword", Index 4 gives "keywird" then
                ' "keywprd", the third and fourth entries.
                Case "o"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "i")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "p")
                    GetTypos.Add(TempStr)

                Case "p"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "o")
                    GetTypos.Add(TempStr)


                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "l")
                    GetTypos.Add(TempStr)

                Case "q"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "a")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "w")
                    GetTypos.Add(TempStr)

                ' For "keyword", Index 5 is the first position visited, so these two entries lead
                ' the list.
                Case "r"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "e")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "t")
                    GetTypos.Add(TempStr)

                Case "s"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "a")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "d")
                    GetTypos.Add(TempStr)

                ' For "data", the loop covers only Index 2, the "t". The list is "dara", "daya".
                Case "t"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "r")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "y")
                    GetTypos.Add(TempStr)

                Case "u"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "i")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "y")
                    GetTypos.Add(TempStr)

                ' Three entries in the order c, b, f.
                Case "v"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "c")
                    GetTypos.Add(TempStr)


                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "b")
                    GetTypos.Add(TempStr)


                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "f")
                    GetTypos.Add(TempStr)


                ' Three entries in the order e, s, q. For "keyword", Index 3 gives "keyeord",
                ' "keysord", "keyqord", the fifth to seventh entries.
                Case "w"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "e")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "s")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "q")
                    GetTypos.Add(TempStr)

                Case "x"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "s")
                    GetTypos.Add(TempStr)


                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "c")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "z")
                    GetTypos.Add(TempStr)

                ' For "keyword", Index 2 is the last position visited, so these three entries
                ' close the list.
                Case "y"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "t")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "u")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "h")
                    GetTypos.Add(TempStr)

                ' Last of the 26 lowercase letters. Any other character leaves the Select without
                ' a match, adds nothing and raises no error.
                Case "z"
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "s")
                    GetTypos.Add(TempStr)

                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "a")
                    GetTypos.Add(TempStr)

                    ' After this third entry TempStr ends with "x" at Index. The reset below
                    ' rebuilds TempStr, so this value does not carry into the next position.
                    TempStr = TempStr.Remove(Index, 1)
                    TempStr = TempStr.Insert(Index, "x")
                    GetTypos.Add(TempStr)

            End Select
            ' Restores the original before moving one position left, so the next entries carry
            ' only their own change.
            TempStr = New String(m_String)

        Next

    End Function


End Class

End Namespace
