Namespace SPTools
    ''' <summary>
    ''' Produces single-character keyboard-slip variants of a word. Each variant differs from the
    ''' input at exactly one position.
    ''' </summary>
    Public Class Typo
        ''' <summary>
        ''' Holds the characters of the most recent argument to GetTypos. Each call writes it once
        ''' at the start and afterwards only reads it, as the template that TempString is rebuilt
        ''' from after each position.
        ''' </summary>
        Private m_String() As Char

        ''' <summary>
        ''' Returns the variants working from the rightmost varied position leftwards. Only indexes
        ''' 2 through Length - 2 are varied, so the first two characters and the last one always
        ''' stay as typed. A word shorter than four characters yields an empty list. Matching is
        ''' case-sensitive and only lowercase a to z have cases, so uppercase letters, digits,
        ''' spaces and punctuation add nothing. For "house" the list is "houae", "houde", "hoise",
        ''' "hoyse".
        ''' </summary>
        Public Function GetTypos(ByVal ObjStr As String) As ArrayList
            ' Working copy of the word. At any moment it differs from the input in at most the one
            ' position being varied, which is why each Add captures a variant with exactly one
            ' change.
            Dim TempString As String
            ' Collects the variants in the order they are produced. A new list is created on every
            ' call, so a result returned earlier is not touched by later calls.
            Dim List As ArrayList

            ' The field is overwritten on every call. It holds the unchanged word that every
            ' position is reset from.
            m_String = CType(ObjStr, Char())
            ' This copy must be made before the loop because the first position's first Remove
            ' works on it. Later positions get their copy from the reset at the bottom of the
            ' loop.
            TempString = New String(m_String)
            ' The untyped ArrayList stores each variant as an Object, so callers reading it back
            ' need to treat the entries as String.
            List = New ArrayList
            ' The bounds give Length minus three positions. For a six-letter word i runs 4, 3, 2.
            ' For a four-letter word only i = 2 is tried. For three letters the start value 1 is
            ' already below 2, so the body never runs. No case makes more than three variants, so
            ' the list holds at most three times (Length - 3) entries.
            For i As Integer = m_String.Length - 2 To 2 Step -1
                ' Only the character at the current position picks the case. Letters elsewhere in
                ' the word never affect which variants are made here.
                Select Case m_String(i)
                    ' This case has a single variant. For "bread", position 3 is 'a' and gives
                    ' "bresd". The 'e' at position 2 then adds "brwad" and "brrad".
                    Case "a"c
                        ' Remove followed by Insert at the same index swaps exactly one character
                        ' and keeps the length unchanged.
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "s")
                        ' Strings are immutable, so the list keeps this exact value even though
                        ' TempString is reassigned on the next lines.
                        List.Add(TempString)

                    ' Later variants in a case overwrite the same position again. Each one
                    ' therefore replaces the original letter rather than adding a second change on
                    ' top of the first.
                    Case "b"c
                        ' Every replacement letter differs from the letter it replaces. Two
                        ' entries from different positions differ at the position where each was
                        ' changed. So no string appears twice in the list and none equals the
                        ' input. For "cabin", index 3 gives "cabon" and "cabun", and index 2 then
                        ' gives "canin", "cahin" and "cavin" in that order.
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "n")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "h")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "v")
                        List.Add(TempString)

                    Case "c"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "v")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "x")
                        List.Add(TempString)

                    Case "d"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "s")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "f")
                        List.Add(TempString)

                    Case "e"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "w")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "r")
                        List.Add(TempString)

                    Case "f"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "g")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "d")
                        List.Add(TempString)

                    ' Only 'h' is tried for 'g'. For "sugar" the list is "sugsr" from the 'a' at
                    ' index 3, followed by "suhar" from index 2.
                    Case "g"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "h")
                        List.Add(TempString)

                    Case "h"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "n")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "g")
                        List.Add(TempString)

                    Case "i"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "o")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "u")
                        List.Add(TempString)

                    Case "j"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "h")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "k")
                        List.Add(TempString)

                    Case "k"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "i")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "l")
                        List.Add(TempString)

                    ' 'l' has a single substitute. For "hello" the list is "helko" from index 3
                    ' and then "heklo" from index 2. The second entry still has the original 'l'
                    ' at index 3 because the copy was rebuilt between the two positions.
                    Case "l"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "k")
                        List.Add(TempString)

                    Case "m"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "n")
                        List.Add(TempString)

                    Case "n"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "m")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "b")
                        List.Add(TempString)

                    Case "o"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "i")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "p")
                        List.Add(TempString)

                    Case "p"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "o")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "l")
                        List.Add(TempString)

                    Case "q"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "a")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "w")
                        List.Add(TempString)

                    ' For the four-letter "card" only index 2 is tried, so the whole list is
                    ' "caed" and "catd".
                    Case "r"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "e")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "t")
                        List.Add(TempString)

                    Case "s"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "a")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "d")
                        List.Add(TempString)

                    ' For "attic" the list is "attoc" and "attuc" from the 'i' at index 3, then
                    ' "atric" and "atyic" from the 't' at index 2.
                    Case "t"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "r")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "y")
                        List.Add(TempString)

                    Case "u"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "i")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "y")
                        List.Add(TempString)

                    Case "v"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "c")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "b")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "f")
                        List.Add(TempString)

                    ' For "awake" the 'w' sits at index 1, outside the varied range, so this case
                    ' never fires for it. That list is "awaie", "awale" and "awske".
                    Case "w"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "e")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "s")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "q")
                        List.Add(TempString)

                    Case "x"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "s")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "c")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "z")
                        List.Add(TempString)

                    Case "y"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "t")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "u")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "h")
                        List.Add(TempString)

                    ' When the character matches no Case, nothing is removed or added. The reset
                    ' below then rebuilds a string equal to the one TempString already holds.
                    Case "z"c
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "s")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "a")
                        List.Add(TempString)
                        TempString = TempString.Remove(i, 1)
                        TempString = TempString.Insert(i, "x")
                        List.Add(TempString)

                End Select
                ' Resetting here makes the next position start from the original word. Without it,
                ' the next variants would also carry this position's last substitution.
                TempString = New String(m_String)
            Next
            ' Assigning to the function name sets the value returned at End Function. The caller
            ' receives the ArrayList built in this call, and nothing else keeps a reference to it.
            GetTypos = List
        End Function
    End Class
End Namespace
