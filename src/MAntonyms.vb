''' <summary>
''' Fills the shared VocabData table with one of six fixed antonym lists. Each list writes exactly
''' 100 rows, indices 0 through 99, so VocabData must have at least 100 elements. Rows above 99, if
''' there are any, are never touched here and keep whatever they held before.
''' </summary>
Module MAntonyms
    ''' <summary>
    ''' Passed to HandleException so that errors raised in this module carry its name.
    ''' </summary>
    Private _strModuleName As String = "MAntonyms"

    ''' <summary>
    ''' Picks one list at random and loads it. Every list overwrites rows 0 to 99 in full, so a
    ''' second call replaces the previous words rather than adding to them. Nothing is cleared
    ''' first, which only shows when a fill stops part-way.
    ''' </summary>
    Public Sub GetVocabData()
        Dim i As Integer
        ' Cnt holds the list number picked below, and only the Select Case reads it. It is local,
        ' so once this Sub returns nothing records which of the six lists now fills VocabData.
        Dim Cnt As Integer

        ' Rnd is called with no argument, so each call to GetVocabData takes the next value from
        ' one generator sequence, which any other Rnd call in the program also advances. Two calls
        ' in a row can pick the same list; the second then writes the same 100 pairs again over
        ' identical values.
        Try
            i = 0
            Cnt = 0

            ' Rnd returns a value from 0 up to but not including 1. So 6 * Rnd() lies in [0, 6),
            ' adding 1 gives [1, 7), and Int drops the fraction to a whole number from 1 to 6. For
            ' example, Rnd() = 0.5 gives 3 + 1 = 4 and loads Set4, and Rnd() = 0.99 gives 5.94 + 1
            ' = 6.94, which becomes 6. Without Randomize, Rnd repeats the same sequence on every
            ' run, and this module does not call Randomize itself.
            Cnt = CInt(Int((6 * Rnd()) + 1))
            ' No Case Else is needed because the value is always 1 to 6. The multiplier above and
            ' the Case branches must change together. A seventh list needs both 7 * Rnd() and a
            ' Case 7, or it is never chosen. A multiplier larger than the number of Cases would
            ' sometimes load nothing at all.
            Select Case Cnt
                ' Chosen when Rnd() is below 1/6, about 0.1667. For example, Rnd() = 0.1 gives 6 *
                ' 0.1 + 1 = 1.6, and Int makes that 1. Set1 is the only list whose Questions are
                ' not kept in alphabetical order.
                Case 1
                    Set1()
                ' Chosen when Rnd() lies in [1/6, 2/6). For example, 0.25 gives 1.5 + 1 = 2.5,
                ' which becomes 2. Set2 holds the start of the alphabetical run that Set3 to Set6
                ' continue, so those five lists together span 500 Questions from "abrupt" to
                ' "wonderful".
                Case 2
                    Set2()
                ' Chosen when Rnd() lies in [2/6, 3/6). For example, 0.4 gives 2.4 + 1 = 3.4,
                ' which becomes 3. Each branch covers a width of 1/6 of the Rnd range, so each
                ' list is equally likely on any one call.
                Case 3
                    Set3()
                ' Chosen when Rnd() lies in [3/6, 4/6). For example, 0.6 gives 3.6 + 1 = 4.6,
                ' which becomes 4. The lower edge 0.5 lands here too, because Int rounds 4.0 down
                ' to itself and not to 3.
                Case 4
                    Set4()
                ' Chosen when Rnd() lies in [4/6, 5/6). For example, 0.75 gives 4.5 + 1 = 5.5,
                ' which becomes 5.
                Case 5
                    Set5()
                ' Chosen when Rnd() lies in [5/6, 1). For example, 0.9 gives 5.4 + 1 = 6.4, which
                ' becomes 6. Because Rnd never reaches 1, the sum stays below 7, so this is the
                ' highest branch that can be reached.
                Case 6
                    Set6()
            End Select

        Catch ex As Exception
            ' Each SetN has its own Try, so an error while writing rows is handled there first,
            ' with the same module name.
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' General list of short opposites, not sorted by Question. Writes rows 0 to 99.
    ''' </summary>
    Private Sub Set1()

        Try
            ' i is declared inside the Try, so it is not in scope in the Catch below.
            ' HandleException therefore receives no row number, and the row where a fill stopped
            ' can only be read from the exception itself. Each SetN declares its own i, so the six
            ' lists share no counter and every fill starts at row 0 whatever ran before.
            Dim i As Integer
            ' i is the next row to write. Each pair sets Question and Answer at row i and then
            ' advances it. Inserting or removing a pair shifts every later row by one. The list
            ' must keep exactly 100 pairs. With fewer, the rows after the last one keep words from
            ' whichever list was loaded before. With more, the writes go past row 99; unless
            ' VocabData is that large, the index error stops the fill and lands in the Catch
            ' below.
            i = 0

            ' Row 0. Question is assigned before Answer on every row, so a row holds a matching
            ' pair only after both lines have run. After each pair's increment, i equals the
            ' number of rows written so far: here 1.
            VocabData(i).Question = "ability"
            VocabData(i).Answer = "inability"
            i += 1

            VocabData(i).Question = "able"
            VocabData(i).Answer = "unable"
            i += 1

            VocabData(i).Question = "black"
            VocabData(i).Answer = "white"
            i += 1

            VocabData(i).Question = "up"
            VocabData(i).Answer = "down"
            i += 1

            ' Row 4. Set5 row 0 also asks "near" but expects "distant". The Answer paired with a
            ' Question therefore depends on which list the random pick loaded, not on the word
            ' alone.
            VocabData(i).Question = "near"
            VocabData(i).Answer = "far"
            i += 1

            ' Row 5. Set5 row 21 holds this same pair. Because two of the six lists carry it, it
            ' is in the table after a call with chance 2/6 rather than 1/6.
            VocabData(i).Question = "past"
            VocabData(i).Answer = "future"
            i += 1

            VocabData(i).Question = "previous"
            VocabData(i).Answer = "next"
            i += 1

            VocabData(i).Question = "backward"
            VocabData(i).Answer = "forward"
            i += 1

            VocabData(i).Question = "big"
            VocabData(i).Answer = "small"
            i += 1

            ' Row 9. Set6 row 43 repeats this pair, and "short" is also the Answer of row 58 here.
            VocabData(i).Question = "tall"
            VocabData(i).Answer = "short"
            i += 1

            ' Row 10. Set4 row 8 has the same pair. Within Set4, "grumpy", "miserable" and "glum"
            ' map to "happy" as well, so "happy" there is an Answer to several Questions.
            VocabData(i).Question = "happy"
            VocabData(i).Answer = "sad"
            i += 1

            VocabData(i).Question = "subtraction"
            VocabData(i).Answer = "addition"
            i += 1

            VocabData(i).Question = "horizontal"
            VocabData(i).Answer = "vertical"
            i += 1

            ' Row 13. Set4 row 57 asks "lack" too but expects "excess", and Set3 row 55 maps
            ' "excess" back to "lack".
            VocabData(i).Question = "lack"
            VocabData(i).Answer = "have"
            i += 1

            VocabData(i).Question = "in"
            VocabData(i).Answer = "out"
            i += 1

            VocabData(i).Question = "open"
            VocabData(i).Answer = "close"
            i += 1

            VocabData(i).Question = "day"
            VocabData(i).Answer = "night"
            i += 1

            VocabData(i).Question = "man"
            VocabData(i).Answer = "woman"
            i += 1

            VocabData(i).Question = "wife"
            VocabData(i).Answer = "husband"
            i += 1

            VocabData(i).Question = "pass"
            VocabData(i).Answer = "fail"
            i += 1

            ' Row 20. Set3 row 68 repeats this pair, and Set6 row 8 holds the reverse, "slow" to
            ' "fast". None of these rows ever shares the table with the others after a complete
            ' fill.
            VocabData(i).Question = "fast"
            VocabData(i).Answer = "slow"
            i += 1

            ' Row 21. Set6 has this pair at row 30 and its reverse at row 89.
            VocabData(i).Question = "strong"
            VocabData(i).Answer = "weak"
            i += 1

            VocabData(i).Question = "awake"
            VocabData(i).Answer = "asleep"
            i += 1

            VocabData(i).Question = "conscious"
            VocabData(i).Answer = "unconscious"
            i += 1

            VocabData(i).Question = "quiet"
            VocabData(i).Answer = "loud"
            i += 1

            VocabData(i).Question = "float"
            VocabData(i).Answer = "sink"
            i += 1

            ' Row 26. Set4 row 20 repeats it, and Set2 row 75 maps "cold" back to "hot".
            VocabData(i).Question = "hot"
            VocabData(i).Answer = "cold"
            i += 1

            ' Row 27. Set3 row 18 repeats this pair, and Set2 row 69 holds the reverse.
            VocabData(i).Question = "dirty"
            VocabData(i).Answer = "clean"
            i += 1

            VocabData(i).Question = "impure"
            VocabData(i).Answer = "pure"
            i += 1

            VocabData(i).Question = "sit"
            VocabData(i).Answer = "stand"
            i += 1

            ' Row 30. Set5 row 71 asks "run" but expects "dawdle", and Set6 row 86 maps "walk"
            ' back to "run".
            VocabData(i).Question = "run"
            VocabData(i).Answer = "walk"
            i += 1

            VocabData(i).Question = "on"
            VocabData(i).Answer = "off"
            i += 1

            VocabData(i).Question = "punish"
            VocabData(i).Answer = "reward"
            i += 1

            ' "right" is the Question here and the Answer of the next row. "short" answers both
            ' "tall" and "long", and "old" and "odd" each appear as both a Question and an Answer.
            ' Nothing in this module keeps Questions unique or keeps a word out of both columns.
            VocabData(i).Question = "right"
            VocabData(i).Answer = "wrong"
            i += 1

            ' Row 34. Set4 row 68 holds the same pair, so "left" to "right" is loaded with chance
            ' 2/6 per call.
            VocabData(i).Question = "left"
            VocabData(i).Answer = "right"
            i += 1

            VocabData(i).Question = "upper"
            VocabData(i).Answer = "lower"
            i += 1

            ' Row 36. Set3 row 57 repeats the pair, and Set2 row 45 holds "boring" to "exciting".
            VocabData(i).Question = "exciting"
            VocabData(i).Answer = "boring"
            i += 1

            VocabData(i).Question = "mine"
            VocabData(i).Answer = "yours"
            i += 1

            VocabData(i).Question = "skinny"
            VocabData(i).Answer = "fat"
            i += 1

            VocabData(i).Question = "round"
            VocabData(i).Answer = "square"
            i += 1

            VocabData(i).Question = "print"
            VocabData(i).Answer = "write"
            i += 1

            VocabData(i).Question = "moon"
            VocabData(i).Answer = "sun"
            i += 1

            VocabData(i).Question = "son"
            VocabData(i).Answer = "daughter"
            i += 1

            ' Row 43. Set5 row 11 asks "old" but expects "new". Here "old" is also the Answer of
            ' row 45, so this list holds both directions of that pair.
            VocabData(i).Question = "old"
            VocabData(i).Answer = "young"
            i += 1

            ' Row 44. Set2 row 34 asks "bad" but expects "nice", and Set4 row 0 maps "good" to
            ' "bad".
            VocabData(i).Question = "bad"
            VocabData(i).Answer = "good"
            i += 1

            ' Row 45. Set5 row 4 holds the same pair, and Set5 row 11 its reverse.
            VocabData(i).Question = "new"
            VocabData(i).Answer = "old"
            i += 1

            VocabData(i).Question = "late"
            VocabData(i).Answer = "early"
            i += 1

            VocabData(i).Question = "below"
            VocabData(i).Answer = "above"
            i += 1

            ' Row 48. Set3 row 37 repeats this pair, and Set6 row 94 holds "wet" to "dry".
            VocabData(i).Question = "dry"
            VocabData(i).Answer = "wet"
            i += 1

            VocabData(i).Question = "common"
            VocabData(i).Answer = "rare"
            i += 1

            ' Row 50, the midpoint of the 100 rows. Set2 row 79 asks "come" but expects "leave",
            ' and Set4 row 62 maps "leave" back to "come".
            VocabData(i).Question = "come"
            VocabData(i).Answer = "go"
            i += 1

            VocabData(i).Question = "rich"
            VocabData(i).Answer = "poor"
            i += 1

            ' Row 52. Set4 row 13 repeats the pair, and Set6 row 0 starts with the reverse, "sick"
            ' to "healthy".
            VocabData(i).Question = "healthy"
            VocabData(i).Answer = "sick"
            i += 1

            VocabData(i).Question = "boy"
            VocabData(i).Answer = "girl"
            i += 1

            VocabData(i).Question = "always"
            VocabData(i).Answer = "never"
            i += 1

            VocabData(i).Question = "she"
            VocabData(i).Answer = "he"
            i += 1

            ' Row 56. Set4 asks "light" twice, at rows 69 and 70; row 70 has this same Answer, so
            ' "light" to "dark" appears in two lists.
            VocabData(i).Question = "light"
            VocabData(i).Answer = "dark"
            i += 1

            ' Row 57. Set5 holds this pair at row 46 and its reverse at row 47, so after Set5
            ' loads both directions are present together.
            VocabData(i).Question = "pull"
            VocabData(i).Answer = "push"
            i += 1

            VocabData(i).Question = "long"
            VocabData(i).Answer = "short"
            i += 1

            VocabData(i).Question = "lost"
            VocabData(i).Answer = "found"
            i += 1

            VocabData(i).Question = "yes"
            VocabData(i).Answer = "no"
            i += 1

            VocabData(i).Question = "first"
            VocabData(i).Answer = "last"
            i += 1

            ' Row 62. Set3 holds the same pair at row 89 and its reverse at row 43.
            VocabData(i).Question = "full"
            VocabData(i).Answer = "empty"
            i += 1

            VocabData(i).Question = "south"
            VocabData(i).Answer = "north"
            i += 1

            VocabData(i).Question = "east"
            VocabData(i).Answer = "west"
            i += 1

            ' Row 65. Set3 row 4 carries this same pair, so it appears in two of the six lists.
            VocabData(i).Question = "dead"
            VocabData(i).Answer = "alive"
            i += 1

            ' Row 66. Set6 has this pair at row 49 and the reverse at row 50.
            VocabData(i).Question = "thick"
            VocabData(i).Answer = "thin"
            i += 1

            VocabData(i).Question = "ceiling"
            VocabData(i).Answer = "floor"
            i += 1

            ' Row 68. Set4 repeats the pair at row 77 and holds "hate" to "love" at row 12. The
            ' next row here, 69, asks "work"; Set4 row 59 maps "laze" to "work".
            VocabData(i).Question = "love"
            VocabData(i).Answer = "hate"
            i += 1

            VocabData(i).Question = "work"
            VocabData(i).Answer = "play"
            i += 1

            ' Row 70. Set2 row 54 holds the same pair, and Set5 row 86 the reverse.
            VocabData(i).Question = "buy"
            VocabData(i).Answer = "sell"
            i += 1

            ' Row 71. Set3 row 88 repeats the pair, and Set6 row 10 maps "smile" back to "frown".
            VocabData(i).Question = "frown"
            VocabData(i).Answer = "smile"
            i += 1

            VocabData(i).Question = "sunrise"
            VocabData(i).Answer = "sunset"
            i += 1

            VocabData(i).Question = "truths"
            VocabData(i).Answer = "lies"
            i += 1

            ' Row 74. Set6 row 12 repeats the pair, and Set4 row 9 holds "hard" to "soft".
            VocabData(i).Question = "soft"
            VocabData(i).Answer = "hard"
            i += 1

            VocabData(i).Question = "bride"
            VocabData(i).Answer = "groom"
            i += 1

            VocabData(i).Question = "dumb"
            VocabData(i).Answer = "smart"
            i += 1

            VocabData(i).Question = "tame"
            VocabData(i).Answer = "wild"
            i += 1

            VocabData(i).Question = "con"
            VocabData(i).Answer = "pro"
            i += 1

            ' Row 79. Set5 row 68 has the same pair, and Set6 row 11 maps "smooth" to "rough".
            VocabData(i).Question = "rough"
            VocabData(i).Answer = "smooth"
            i += 1

            VocabData(i).Question = "most"
            VocabData(i).Answer = "least"
            i += 1

            ' Row 81. Set5 row 49 repeats the pair, and Set2 row 23 holds the reverse, "answer" to
            ' "question".
            VocabData(i).Question = "question"
            VocabData(i).Answer = "answer"
            i += 1

            VocabData(i).Question = "positive"
            VocabData(i).Answer = "negative"
            i += 1

            VocabData(i).Question = "suffix"
            VocabData(i).Answer = "prefix"
            i += 1

            ' Row 84. "moving" is also the Answer of Set6 rows 22 and 23, and the Question of Set4
            ' row 95.
            VocabData(i).Question = "stationary"
            VocabData(i).Answer = "moving"
            i += 1

            ' The apostrophe is an ordinary character inside a VB string literal; only a double
            ' quote would need doubling.
            VocabData(i).Question = "do"
            VocabData(i).Answer = "don't"
            i += 1

            VocabData(i).Question = "high"
            VocabData(i).Answer = "low"
            i += 1

            ' Row 87. Set2 asks "clear" at row 70 but expects "vague", so "clear" is an Answer
            ' here and a Question there.
            VocabData(i).Question = "murky"
            VocabData(i).Answer = "clear"
            i += 1

            VocabData(i).Question = "even"
            VocabData(i).Answer = "odd"
            i += 1

            VocabData(i).Question = "odd"
            VocabData(i).Answer = "normal"
            i += 1

            VocabData(i).Question = "foul"
            VocabData(i).Answer = "fair"
            i += 1

            ' Row 91. Set5 row 74 asks "sane" but expects "mad", and Set4 row 80 maps "mad" to
            ' "sane".
            VocabData(i).Question = "sane"
            VocabData(i).Answer = "crazy"
            i += 1

            VocabData(i).Question = "summer"
            VocabData(i).Answer = "winter"
            i += 1

            VocabData(i).Question = "rise"
            VocabData(i).Answer = "fall"
            i += 1

            VocabData(i).Question = "dusk"
            VocabData(i).Answer = "dawn"
            i += 1

            ' Row 95. Set6 row 87 holds the same pair.
            VocabData(i).Question = "war"
            VocabData(i).Answer = "peace"
            i += 1

            VocabData(i).Question = "whisper"
            VocabData(i).Answer = "shout"
            i += 1

            VocabData(i).Question = "back"
            VocabData(i).Answer = "front"
            i += 1

            ' Row 98, the last pair that advances i. After its increment, i is 99, the index the
            ' final pair below writes.
            VocabData(i).Question = "mountain"
            VocabData(i).Answer = "valley"
            i += 1

            ' Row 99, the last of the 100. It has no i += 1 because nothing follows it. A pair
            ' added after it first needs an i += 1 here, or it would overwrite row 99.
            VocabData(i).Question = "break"
            VocabData(i).Answer = "fix"
        Catch ex As Exception
            ' An exception, such as an index past the upper bound of VocabData, stops the fill at
            ' that row. Rows already written hold Set1 words, and the remaining rows keep their
            ' previous contents, so the table can mix two lists.
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Questions run in alphabetical order from "abrupt" to "dangerous", and Set3 picks up at
    ''' "dark". Nothing in this module depends on that order. The row rules are the same as in Set1:
    ''' exactly 100 pairs, rows 0 to 99.
    ''' </summary>
    Private Sub Set2()

        Try
            ' Same scoping as Set1: i lives only inside this Try, so the Catch cannot report which
            ' of rows 0 to 99 failed.
            Dim i As Integer
            i = 0

            ' Row 0. Each later pair lands one row further on.
            VocabData(i).Question = "abrupt"
            VocabData(i).Answer = "polite"
            i += 1

            ' Row 1. Set4 row 46 holds the reverse, "insufficient" to "abundant", and Set3 row 68
            ' area also uses "insufficient" as the Answer to "extra".
            VocabData(i).Question = "abundant"
            VocabData(i).Answer = "insufficient"
            i += 1

            VocabData(i).Question = "accidental"
            VocabData(i).Answer = "deliberate"
            i += 1

            ' Row 3. Set3 row 63 asks "fail" and expects "succeed", and Set6 row 35 maps "succeed"
            ' back to "fail".
            VocabData(i).Question = "accomplish"
            VocabData(i).Answer = "fail"
            i += 1

            VocabData(i).Question = "accuse"
            VocabData(i).Answer = "forgive"
            i += 1

            VocabData(i).Question = "achievement"
            VocabData(i).Answer = "failure"
            i += 1

            VocabData(i).Question = "actual"
            VocabData(i).Answer = "fake"
            i += 1

            VocabData(i).Question = "add"
            VocabData(i).Answer = "remove"
            i += 1

            VocabData(i).Question = "admit"
            VocabData(i).Answer = "hide"
            i += 1

            VocabData(i).Question = "adult"
            VocabData(i).Answer = "young"
            i += 1

            VocabData(i).Question = "advance"
            VocabData(i).Answer = "leave"
            i += 1

            VocabData(i).Question = "aggressive"
            VocabData(i).Answer = "submissive"
            i += 1

            VocabData(i).Question = "agile"
            VocabData(i).Answer = "clumsy"
            i += 1

            ' Row 13. "agree" is also the Answer of row 27 ("argue") in this list and of Set3 row
            ' 19 ("disagree").
            VocabData(i).Question = "agree"
            VocabData(i).Answer = "disagree"
            i += 1

            VocabData(i).Question = "agreeable"
            VocabData(i).Answer = "unfriendly"
            i += 1

            ' Row 15. Its Answer "careless" is the Question of row 61 in this same list, so one
            ' word sits in both columns of Set2.
            VocabData(i).Question = "alert"
            VocabData(i).Answer = "careless"
            i += 1

            VocabData(i).Question = "allow"
            VocabData(i).Answer = "prevent"
            i += 1

            VocabData(i).Question = "ancestor"
            VocabData(i).Answer = "offspring"
            i += 1

            VocabData(i).Question = "anger"
            VocabData(i).Answer = "pacify"
            i += 1

            VocabData(i).Question = "angry"
            VocabData(i).Answer = "happy"
            i += 1

            VocabData(i).Question = "annoy"
            VocabData(i).Answer = "please"
            i += 1

            VocabData(i).Question = "annoyed"
            VocabData(i).Answer = "glad"
            i += 1

            VocabData(i).Question = "annoying"
            VocabData(i).Answer = "nice"
            i += 1

            ' Row 23. Row 30 here asks "ask" and expects "answer", so "answer" is both a Question
            ' and an Answer within Set2.
            VocabData(i).Question = "answer"
            VocabData(i).Answer = "question"
            i += 1

            VocabData(i).Question = "apathetic"
            VocabData(i).Answer = "enthusiastic"
            i += 1

            VocabData(i).Question = "appear"
            VocabData(i).Answer = "disappear"
            i += 1

            VocabData(i).Question = "approve"
            VocabData(i).Answer = "disapprove"
            i += 1

            VocabData(i).Question = "argue"
            VocabData(i).Answer = "agree"
            i += 1

            VocabData(i).Question = "argumentative"
            VocabData(i).Answer = "submissive"
            i += 1

            VocabData(i).Question = "arrange"
            VocabData(i).Answer = "disorganize"
            i += 1

            VocabData(i).Question = "ask"
            VocabData(i).Answer = "answer"
            i += 1

            VocabData(i).Question = "attack"
            VocabData(i).Answer = "protect"
            i += 1

            ' Row 32. "repel" is also the Answer of row 64 ("charm"), and Set5 maps "repel" to
            ' "attract".
            VocabData(i).Question = "attract"
            VocabData(i).Answer = "repel"
            i += 1

            VocabData(i).Question = "avoid"
            VocabData(i).Answer = "seek"
            i += 1

            ' Row 34. Set1 row 44 asks "bad" with the Answer "good"; which one is expected depends
            ' on the list picked.
            VocabData(i).Question = "bad"
            VocabData(i).Answer = "nice"
            i += 1

            VocabData(i).Question = "ban"
            VocabData(i).Answer = "allow"
            i += 1

            VocabData(i).Question = "beautiful"
            VocabData(i).Answer = "ugly"
            i += 1

            VocabData(i).Question = "befriend"
            VocabData(i).Answer = "help"
            i += 1

            VocabData(i).Question = "begin"
            VocabData(i).Answer = "finish"
            i += 1

            VocabData(i).Question = "believable"
            VocabData(i).Answer = "unbelievable"
            i += 1

            VocabData(i).Question = "believe"
            VocabData(i).Answer = "doubt"
            i += 1

            ' Row 41. Set1 row 8 holds the identical pair, and Set6 row 9 the reverse.
            VocabData(i).Question = "big"
            VocabData(i).Answer = "small"
            i += 1

            VocabData(i).Question = "block"
            VocabData(i).Answer = "approve"
            i += 1

            VocabData(i).Question = "bold"
            VocabData(i).Answer = "shy"
            i += 1

            ' Row 44. "excited" also answers row 57 ("calm"), and Set3 row 56 maps "excited" to
            ' "calm".
            VocabData(i).Question = "bored"
            VocabData(i).Answer = "excited"
            i += 1

            VocabData(i).Question = "boring"
            VocabData(i).Answer = "exciting"
            i += 1

            VocabData(i).Question = "bossy"
            VocabData(i).Answer = "polite"
            i += 1

            ' Row 47. Set6 row 56 holds the reverse, "top" to "bottom".
            VocabData(i).Question = "bottom"
            VocabData(i).Answer = "top"
            i += 1

            VocabData(i).Question = "brave"
            VocabData(i).Answer = "fearful"
            i += 1

            VocabData(i).Question = "brief"
            VocabData(i).Answer = "lengthy"
            i += 1

            ' Row 50. Set3 row 0 is the reverse pair, "dark" to "bright", which is where the
            ' alphabetical run resumes after this list.
            VocabData(i).Question = "bright"
            VocabData(i).Answer = "dark"
            i += 1

            ' Entries are stored exactly as written, including hyphens, spaces and lower case.
            ' This loader does not trim or normalize them.
            VocabData(i).Question = "broad-minded"
            VocabData(i).Answer = "strict"
            i += 1

            VocabData(i).Question = "broke"
            VocabData(i).Answer = "poor"
            i += 1

            VocabData(i).Question = "busy"
            VocabData(i).Answer = "lethargic"
            i += 1

            ' Row 54. Set1 row 70 holds the same pair.
            VocabData(i).Question = "buy"
            VocabData(i).Answer = "sell"
            i += 1

            VocabData(i).Question = "buyer"
            VocabData(i).Answer = "seller"
            i += 1

            VocabData(i).Question = "callous"
            VocabData(i).Answer = "kind"
            i += 1

            VocabData(i).Question = "calm"
            VocabData(i).Answer = "excited"
            i += 1

            ' Row 58. Set4 row 41 asks "initiate" and expects "finish".
            VocabData(i).Question = "cancel"
            VocabData(i).Answer = "initiate"
            i += 1

            ' Row 59, the last row before the block of paired rows that starts at row 60.
            VocabData(i).Question = "capture"
            VocabData(i).Answer = "free"
            i += 1

            ' "careful" and "careless" are each the Question of one row and the Answer of the
            ' other. The same pattern holds for "clumsy" and "agile", "country" and "civic". Both
            ' rows are stored as separate entries.
            VocabData(i).Question = "careful"
            VocabData(i).Answer = "careless"
            i += 1

            VocabData(i).Question = "careless"
            VocabData(i).Answer = "careful"
            i += 1

            ' Row 62. Set3 row 40 holds the reverse, "edge" to "center".
            VocabData(i).Question = "center"
            VocabData(i).Answer = "edge"
            i += 1

            VocabData(i).Question = "change"
            VocabData(i).Answer = "keep"
            i += 1

            VocabData(i).Question = "charm"
            VocabData(i).Answer = "repel"
            i += 1

            VocabData(i).Question = "cheap"
            VocabData(i).Answer = "expensive"
            i += 1

            VocabData(i).Question = "chic"
            VocabData(i).Answer = "old-fashioned"
            i += 1

            VocabData(i).Question = "city"
            VocabData(i).Answer = "country"
            i += 1

            VocabData(i).Question = "civic"
            VocabData(i).Answer = "country"
            i += 1

            VocabData(i).Question = "clean"
            VocabData(i).Answer = "dirty"
            i += 1

            VocabData(i).Question = "clear"
            VocabData(i).Answer = "vague"
            i += 1

            ' Row 71. "silly" is also the Answer of Set5 "sensible" and "shrewd", and the Question
            ' of Set6 row 2.
            VocabData(i).Question = "clever"
            VocabData(i).Answer = "silly"
            i += 1

            VocabData(i).Question = "climb"
            VocabData(i).Answer = "descend"
            i += 1

            VocabData(i).Question = "cloudy"
            VocabData(i).Answer = "fine"
            i += 1

            VocabData(i).Question = "clumsy"
            VocabData(i).Answer = "agile"
            i += 1

            VocabData(i).Question = "cold"
            VocabData(i).Answer = "hot"
            i += 1

            VocabData(i).Question = "colorful"
            VocabData(i).Answer = "drab"
            i += 1

            ' Row 77. Its Answer "colorful" is the Question of row 76, so "colorful" sits in both
            ' columns here.
            VocabData(i).Question = "colorless"
            VocabData(i).Answer = "colorful"
            i += 1

            VocabData(i).Question = "combine"
            VocabData(i).Answer = "separate"
            i += 1

            ' Row 79. Set1 row 50 asks "come" with the Answer "go".
            VocabData(i).Question = "come"
            VocabData(i).Answer = "leave"
            i += 1

            VocabData(i).Question = "comfort"
            VocabData(i).Answer = "upset"
            i += 1

            VocabData(i).Question = "compete"
            VocabData(i).Answer = "cooperate"
            i += 1

            VocabData(i).Question = "competent"
            VocabData(i).Answer = "incompetent"
            i += 1

            VocabData(i).Question = "complicated"
            VocabData(i).Answer = "easy"
            i += 1

            VocabData(i).Question = "conceited"
            VocabData(i).Answer = "humble"
            i += 1

            ' Row 85. Set3 row 3 holds the reverse, "daydream" to "concentrate".
            VocabData(i).Question = "concentrate"
            VocabData(i).Answer = "daydream"
            i += 1

            ' Row 86. Row 59 above also answers "free", and Set3 row 82 maps "free" back to
            ' "confine".
            VocabData(i).Question = "confine"
            VocabData(i).Answer = "free"
            i += 1

            VocabData(i).Question = "confuse"
            VocabData(i).Answer = "explain"
            i += 1

            VocabData(i).Question = "confused"
            VocabData(i).Answer = "sure"
            i += 1

            VocabData(i).Question = "confusing"
            VocabData(i).Answer = "clear"
            i += 1

            VocabData(i).Question = "continue"
            VocabData(i).Answer = "end"
            i += 1

            VocabData(i).Question = "continuous"
            VocabData(i).Answer = "temporary"
            i += 1

            ' Row 92. "cooperate" is also the Answer of row 81 ("compete"), so it appears in both
            ' columns of Set2.
            VocabData(i).Question = "cooperate"
            VocabData(i).Answer = "complete"
            i += 1

            VocabData(i).Question = "correct"
            VocabData(i).Answer = "wrong"
            i += 1

            VocabData(i).Question = "country"
            VocabData(i).Answer = "civic"
            i += 1

            VocabData(i).Question = "cruel"
            VocabData(i).Answer = "kind"
            i += 1

            ' Row 97. Set4 holds the reverse, "laugh" to "cry".
            VocabData(i).Question = "cry"
            VocabData(i).Answer = "laugh"
            i += 1

            VocabData(i).Question = "cunning"
            VocabData(i).Answer = "honest"
            i += 1

            ' Row 98, the last pair that advances i. After its increment, i is 99, the index the
            ' final pair writes. Set5 maps "repair" back to "damage".
            VocabData(i).Question = "damage"
            VocabData(i).Answer = "repair"
            i += 1

            ' Row 99, the last pair, so there is no increment after it. Adding a pair below needs
            ' an i += 1 here first.
            VocabData(i).Question = "dangerous"
            VocabData(i).Answer = "safe"
        Catch ex As Exception
            ' A failure part-way leaves rows before it with Set2 words and the rest with their
            ' previous contents.
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Questions run in alphabetical order from "dark" to "glum", continuing from the end of Set2.
    ''' Same row rules as Set1: exactly 100 pairs, rows 0 to 99.
    ''' </summary>
    Private Sub Set3()

        Try
            ' As in Set1 and Set2, this i is scoped to the Try and starts at 0 on every call,
            ' whatever list was loaded before.
            Dim i As Integer
            i = 0

            ' Row 0. Set2 row 50 holds the reverse pair, "bright" to "dark".
            VocabData(i).Question = "dark"
            VocabData(i).Answer = "bright"
            i += 1

            ' Row 1. Its Answer "dawdle" is the Question of the next row. "dawdle" is also an
            ' Answer in Set4 ("hurry"), Set5 ("run") and Set6 ("speed"), so it is an Answer in
            ' four of the six lists.
            VocabData(i).Question = "dart"
            VocabData(i).Answer = "dawdle"
            i += 1

            VocabData(i).Question = "dawdle"
            VocabData(i).Answer = "hurry"
            i += 1

            VocabData(i).Question = "daydream"
            VocabData(i).Answer = "concentrate"
            i += 1

            VocabData(i).Question = "dead"
            VocabData(i).Answer = "alive"
            i += 1

            VocabData(i).Question = "decent"
            VocabData(i).Answer = "indecent"
            i += 1

            VocabData(i).Question = "decrease"
            VocabData(i).Answer = "increase"
            i += 1

            VocabData(i).Question = "decrepit"
            VocabData(i).Answer = "strong"
            i += 1

            VocabData(i).Question = "defective"
            VocabData(i).Answer = "perfect"
            i += 1

            VocabData(i).Question = "defense"
            VocabData(i).Answer = "offence"
            i += 1

            VocabData(i).Question = "defiant"
            VocabData(i).Answer = "submissive"
            i += 1

            ' Row 11. Set2 row 2 holds the reverse, "accidental" to "deliberate".
            VocabData(i).Question = "deliberate"
            VocabData(i).Answer = "accidental"
            i += 1

            VocabData(i).Question = "delicious"
            VocabData(i).Answer = "inedible"
            i += 1

            VocabData(i).Question = "descend"
            VocabData(i).Answer = "climb"
            i += 1

            VocabData(i).Question = "destroy"
            VocabData(i).Answer = "create"
            i += 1

            VocabData(i).Question = "deteriorate"
            VocabData(i).Answer = "recover"
            i += 1

            ' Row 16. Set4 holds the reverse, "live" to "die".
            VocabData(i).Question = "die"
            VocabData(i).Answer = "live"
            i += 1

            VocabData(i).Question = "difficult"
            VocabData(i).Answer = "easy"
            i += 1

            VocabData(i).Question = "dirty"
            VocabData(i).Answer = "clean"
            i += 1

            VocabData(i).Question = "disagree"
            VocabData(i).Answer = "agree"
            i += 1

            VocabData(i).Question = "disappear"
            VocabData(i).Answer = "appear"
            i += 1

            ' Row 21. Set6 maps both "use" and "store" to "discard".
            VocabData(i).Question = "discard"
            VocabData(i).Answer = "use"
            i += 1

            VocabData(i).Question = "discourage"
            VocabData(i).Answer = "encourage"
            i += 1

            VocabData(i).Question = "disgust"
            VocabData(i).Answer = "please"
            i += 1

            VocabData(i).Question = "dishonest"
            VocabData(i).Answer = "honest"
            i += 1

            VocabData(i).Question = "dislike"
            VocabData(i).Answer = "like"
            i += 1

            VocabData(i).Question = "disobedient"
            VocabData(i).Answer = "obedient"
            i += 1

            VocabData(i).Question = "disobey"
            VocabData(i).Answer = "obey"
            i += 1

            VocabData(i).Question = "disrupt"
            VocabData(i).Answer = "arrange"
            i += 1

            VocabData(i).Question = "dissatisfied"
            VocabData(i).Answer = "satisfied"
            i += 1

            VocabData(i).Question = "distant"
            VocabData(i).Answer = "near"
            i += 1

            VocabData(i).Question = "distinguished"
            VocabData(i).Answer = "ordinary"
            i += 1

            VocabData(i).Question = "doubt"
            VocabData(i).Answer = "believe"
            i += 1

            ' Row 33. "bright" is the Answer of four rows in this list: 0, 33, 35 and 38.
            VocabData(i).Question = "drab"
            VocabData(i).Answer = "bright"
            i += 1

            VocabData(i).Question = "dreamy"
            VocabData(i).Answer = "alert"
            i += 1

            VocabData(i).Question = "dreary"
            VocabData(i).Answer = "bright"
            i += 1

            VocabData(i).Question = "drop"
            VocabData(i).Answer = "lift"
            i += 1

            VocabData(i).Question = "dry"
            VocabData(i).Answer = "wet"
            i += 1

            VocabData(i).Question = "dull"
            VocabData(i).Answer = "bright"
            i += 1

            ' Row 39. "easy" is the Answer of row 17 ("difficult") here, so it appears in both
            ' columns of Set3.
            VocabData(i).Question = "easy"
            VocabData(i).Answer = "hard"
            i += 1

            VocabData(i).Question = "edge"
            VocabData(i).Answer = "center"
            i += 1

            VocabData(i).Question = "educated"
            VocabData(i).Answer = "uneducated"
            i += 1

            VocabData(i).Question = "emphasize"
            VocabData(i).Answer = "minimize"
            i += 1

            VocabData(i).Question = "empty"
            VocabData(i).Answer = "full"
            i += 1

            VocabData(i).Question = "encourage"
            VocabData(i).Answer = "discourage"
            i += 1

            VocabData(i).Question = "end"
            VocabData(i).Answer = "start"
            i += 1

            VocabData(i).Question = "endanger"
            VocabData(i).Answer = "protect"
            i += 1

            ' Row 47. Row 83 answers "friend" with "enemy". The literals "enemies" and "enemy" are
            ' different values, and nothing here relates the two.
            VocabData(i).Question = "enemies"
            VocabData(i).Answer = "allies"
            i += 1

            VocabData(i).Question = "energetic"
            VocabData(i).Answer = "lazy"
            i += 1

            VocabData(i).Question = "enlarge"
            VocabData(i).Answer = "shrink"
            i += 1

            VocabData(i).Question = "enthusiastic"
            VocabData(i).Answer = "apathetic"
            i += 1

            VocabData(i).Question = "equal"
            VocabData(i).Answer = "uneven"
            i += 1

            ' Row 52. Set5 row 43 holds the reverse, "prisoner" to "escapee".
            VocabData(i).Question = "escapee"
            VocabData(i).Answer = "prisoner"
            i += 1

            VocabData(i).Question = "evil"
            VocabData(i).Answer = "peaceful"
            i += 1

            VocabData(i).Question = "excellent"
            VocabData(i).Answer = "poor"
            i += 1

            ' Row 55. Set4 row 57 holds the reverse, "lack" to "excess", while Set1 row 13 asks
            ' "lack" and expects "have".
            VocabData(i).Question = "excess"
            VocabData(i).Answer = "lack"
            i += 1

            VocabData(i).Question = "excited"
            VocabData(i).Answer = "calm"
            i += 1

            VocabData(i).Question = "exciting"
            VocabData(i).Answer = "boring"
            i += 1

            VocabData(i).Question = "exclude"
            VocabData(i).Answer = "include"
            i += 1

            VocabData(i).Question = "expand"
            VocabData(i).Answer = "shorten"
            i += 1

            VocabData(i).Question = "experienced"
            VocabData(i).Answer = "inexperienced"
            i += 1

            VocabData(i).Question = "explain"
            VocabData(i).Answer = "confuse"
            i += 1

            VocabData(i).Question = "extra"
            VocabData(i).Answer = "insufficient"
            i += 1

            ' Row 63. Set2 row 3 answers "accomplish" with "fail", and Set6 row 35 maps "succeed"
            ' back to "fail".
            VocabData(i).Question = "fail"
            VocabData(i).Answer = "succeed"
            i += 1

            VocabData(i).Question = "failure"
            VocabData(i).Answer = "achievement"
            i += 1

            VocabData(i).Question = "fair"
            VocabData(i).Answer = "unfair"
            i += 1

            ' Row 66. Its Answer "fickle" is the Question of row 72, forming a chain within Set3.
            ' Set5 ("reliable") and Set6 ("steadfast") also answer with "fickle".
            VocabData(i).Question = "faithful"
            VocabData(i).Answer = "fickle"
            i += 1

            VocabData(i).Question = "fake"
            VocabData(i).Answer = "genuine"
            i += 1

            VocabData(i).Question = "fast"
            VocabData(i).Answer = "slow"
            i += 1

            VocabData(i).Question = "fat"
            VocabData(i).Answer = "thin"
            i += 1

            VocabData(i).Question = "fault"
            VocabData(i).Answer = "approve"
            i += 1

            VocabData(i).Question = "fearful"
            VocabData(i).Answer = "brave"
            i += 1

            VocabData(i).Question = "fickle"
            VocabData(i).Answer = "reliable"
            i += 1

            ' Row 73. Set6 row 98 asks "wintry" and expects "hot", and Set2 answers "cloudy" with
            ' "fine".
            VocabData(i).Question = "fine"
            VocabData(i).Answer = "wintry"
            i += 1

            VocabData(i).Question = "finish"
            VocabData(i).Answer = "begin"
            i += 1

            VocabData(i).Question = "flat"
            VocabData(i).Answer = "rough"
            i += 1

            VocabData(i).Question = "flexible"
            VocabData(i).Answer = "hard"
            i += 1

            VocabData(i).Question = "fluent"
            VocabData(i).Answer = "inarticulate"
            i += 1

            VocabData(i).Question = "forgive"
            VocabData(i).Answer = "accuse"
            i += 1

            VocabData(i).Question = "formal"
            VocabData(i).Answer = "informal"
            i += 1

            VocabData(i).Question = "fragile"
            VocabData(i).Answer = "strong"
            i += 1

            VocabData(i).Question = "frank"
            VocabData(i).Answer = "dishonest"
            i += 1

            VocabData(i).Question = "free"
            VocabData(i).Answer = "confine"
            i += 1

            VocabData(i).Question = "friend"
            VocabData(i).Answer = "enemy"
            i += 1

            VocabData(i).Question = "friendly"
            VocabData(i).Answer = "unfriendly"
            i += 1

            ' Row 85. Set2 answers "anger" with "pacify", and Set5 row 20 maps "pacify" back to
            ' "anger".
            VocabData(i).Question = "frighten"
            VocabData(i).Answer = "pacify"
            i += 1

            VocabData(i).Question = "frightened"
            VocabData(i).Answer = "calm"
            i += 1

            VocabData(i).Question = "frolic"
            VocabData(i).Answer = "walk"
            i += 1

            VocabData(i).Question = "frown"
            VocabData(i).Answer = "smile"
            i += 1

            VocabData(i).Question = "full"
            VocabData(i).Answer = "empty"
            i += 1

            ' Row 90. Set4 holds the reverse at row 17, and also answers "help" with "hinder" at
            ' row 15.
            VocabData(i).Question = "further"
            VocabData(i).Answer = "hinder"
            i += 1

            VocabData(i).Question = "future"
            VocabData(i).Answer = "past"
            i += 1

            VocabData(i).Question = "gather"
            VocabData(i).Answer = "scatter"
            i += 1

            VocabData(i).Question = "gaudy"
            VocabData(i).Answer = "drab"
            i += 1

            VocabData(i).Question = "generous"
            VocabData(i).Answer = "selfish"
            i += 1

            VocabData(i).Question = "genuine"
            VocabData(i).Answer = "fake"
            i += 1

            ' Row 96. Its Answer "give" is the Question of row 97, while row 98 asks "give in";
            ' the two literals differ, so those rows are distinct entries.
            VocabData(i).Question = "get"
            VocabData(i).Answer = "give"
            i += 1

            VocabData(i).Question = "give"
            VocabData(i).Answer = "take"
            i += 1

            ' The value holds a space, which is kept as part of the word.
            VocabData(i).Question = "give in"
            VocabData(i).Answer = "resist"
            i += 1

            ' Row 99, the last pair, so there is no increment after it. Adding a pair below needs
            ' an i += 1 here first.
            VocabData(i).Question = "glum"
            VocabData(i).Answer = "happy"
        Catch ex As Exception
            ' A failure part-way leaves rows before it with Set3 words and the rest with their
            ' previous contents.
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Questions run from "good" to "naughty", mostly alphabetical, continuing from the end of
    ''' Set3; "lift" comes before "left". Nothing in this module depends on the order. Same row
    ''' rules as Set1: exactly 100 pairs, rows 0 to 99.
    ''' </summary>
    Private Sub Set4()

        Try
            ' Same local i as the other lists; it restarts at 0, so Set4 always begins at row 0.
            Dim i As Integer
            i = 0

            ' Row 0. It follows "glum", the last Question of Set3. Set1 row 44 holds the reverse,
            ' "bad" to "good".
            VocabData(i).Question = "good"
            VocabData(i).Answer = "bad"
            i += 1

            ' Row 1. "humble" is the Question of row 22 in this list, and the Answer of Set2
            ' ("conceited") and Set5 ("pompous", "proud").
            VocabData(i).Question = "grand"
            VocabData(i).Answer = "humble"
            i += 1

            VocabData(i).Question = "grateful"
            VocabData(i).Answer = "ungrateful"
            i += 1

            VocabData(i).Question = "great"
            VocabData(i).Answer = "horrible"
            i += 1

            VocabData(i).Question = "greedy"
            VocabData(i).Answer = "satisfied"
            i += 1

            VocabData(i).Question = "grieve"
            VocabData(i).Answer = "rejoice"
            i += 1

            VocabData(i).Question = "grumpy"
            VocabData(i).Answer = "happy"
            i += 1

            ' Row 7. Row 90 here holds the reverse, "misery" to "happiness", so both directions
            ' load together.
            VocabData(i).Question = "happiness"
            VocabData(i).Answer = "misery"
            i += 1

            VocabData(i).Question = "happy"
            VocabData(i).Answer = "sad"
            i += 1

            VocabData(i).Question = "hard"
            VocabData(i).Answer = "soft"
            i += 1

            VocabData(i).Question = "harden"
            VocabData(i).Answer = "soften"
            i += 1

            VocabData(i).Question = "hardy"
            VocabData(i).Answer = "weak"
            i += 1

            VocabData(i).Question = "hate"
            VocabData(i).Answer = "love"
            i += 1

            VocabData(i).Question = "healthy"
            VocabData(i).Answer = "sick"
            i += 1

            VocabData(i).Question = "heavy"
            VocabData(i).Answer = "light"
            i += 1

            VocabData(i).Question = "help"
            VocabData(i).Answer = "hinder"
            i += 1

            VocabData(i).Question = "hide"
            VocabData(i).Answer = "show"
            i += 1

            VocabData(i).Question = "hinder"
            VocabData(i).Answer = "further"
            i += 1

            VocabData(i).Question = "honest"
            VocabData(i).Answer = "dishonest"
            i += 1

            ' Row 19. "horrible" is the Answer of row 3 ("great") here and of Set6 row 99
            ' ("wonderful").
            VocabData(i).Question = "horrible"
            VocabData(i).Answer = "nice"
            i += 1

            VocabData(i).Question = "hot"
            VocabData(i).Answer = "cold"
            i += 1

            VocabData(i).Question = "huge"
            VocabData(i).Answer = "small"
            i += 1

            VocabData(i).Question = "humble"
            VocabData(i).Answer = "proud"
            i += 1

            VocabData(i).Question = "hurry"
            VocabData(i).Answer = "dawdle"
            i += 1

            ' Row 24. Set3 asks "educated" and expects "uneducated".
            VocabData(i).Question = "ignorant"
            VocabData(i).Answer = "educated"
            i += 1

            VocabData(i).Question = "illegal"
            VocabData(i).Answer = "legal"
            i += 1

            VocabData(i).Question = "imaginary"
            VocabData(i).Answer = "actual"
            i += 1

            VocabData(i).Question = "important"
            VocabData(i).Answer = "insignificant"
            i += 1

            VocabData(i).Question = "impossible"
            VocabData(i).Answer = "possible"
            i += 1

            ' Row 29. Set3 answers "deteriorate" with "recover", and Set5 maps "recover" back to
            ' "deteriorate".
            VocabData(i).Question = "improve"
            VocabData(i).Answer = "deteriorate"
            i += 1

            VocabData(i).Question = "inarticulate"
            VocabData(i).Answer = "fluent"
            i += 1

            VocabData(i).Question = "include"
            VocabData(i).Answer = "exclude"
            i += 1

            ' Row 32. Set6 asks "skillful" and expects "clumsy".
            VocabData(i).Question = "incompetent"
            VocabData(i).Answer = "skillful"
            i += 1

            VocabData(i).Question = "incomplete"
            VocabData(i).Answer = "whole"
            i += 1

            VocabData(i).Question = "incorrect"
            VocabData(i).Answer = "correct"
            i += 1

            VocabData(i).Question = "increase"
            VocabData(i).Answer = "decrease"
            i += 1

            VocabData(i).Question = "indecent"
            VocabData(i).Answer = "decent"
            i += 1

            VocabData(i).Question = "inedible"
            VocabData(i).Answer = "delicious"
            i += 1

            VocabData(i).Question = "inexperienced"
            VocabData(i).Answer = "experienced"
            i += 1

            ' Row 39. "superior" also answers row 86 ("mediocre") here, and Set6 maps "superior"
            ' back to "inferior".
            VocabData(i).Question = "inferior"
            VocabData(i).Answer = "superior"
            i += 1

            VocabData(i).Question = "informal"
            VocabData(i).Answer = "formal"
            i += 1

            VocabData(i).Question = "initiate"
            VocabData(i).Answer = "finish"
            i += 1

            VocabData(i).Question = "inquisitive"
            VocabData(i).Answer = "alert"
            i += 1

            VocabData(i).Question = "insert"
            VocabData(i).Answer = "remove"
            i += 1

            VocabData(i).Question = "inside"
            VocabData(i).Answer = "outside"
            i += 1

            VocabData(i).Question = "insignificant"
            VocabData(i).Answer = "important"
            i += 1

            VocabData(i).Question = "insufficient"
            VocabData(i).Answer = "abundant"
            i += 1

            ' Row 47. Set6 also answers "slander" with "worship".
            VocabData(i).Question = "insult"
            VocabData(i).Answer = "worship"
            i += 1

            VocabData(i).Question = "intense"
            VocabData(i).Answer = "moderate"
            i += 1

            VocabData(i).Question = "invent"
            VocabData(i).Answer = "create"
            i += 1

            VocabData(i).Question = "invisible"
            VocabData(i).Answer = "visible"
            i += 1

            VocabData(i).Question = "irrational"
            VocabData(i).Answer = "sensible"
            i += 1

            VocabData(i).Question = "irritate"
            VocabData(i).Answer = "please"
            i += 1

            ' Row 53. "separate" also answers row 91 ("mix") here and Set2 "combine", while Set5
            ' maps "separate" to "join".
            VocabData(i).Question = "join"
            VocabData(i).Answer = "separate"
            i += 1

            VocabData(i).Question = "joyful"
            VocabData(i).Answer = "glum"
            i += 1

            VocabData(i).Question = "keep"
            VocabData(i).Answer = "change"
            i += 1

            ' Row 56. Row 85 here holds the reverse, "mean" to "kind".
            VocabData(i).Question = "kind"
            VocabData(i).Answer = "mean"
            i += 1

            VocabData(i).Question = "lack"
            VocabData(i).Answer = "excess"
            i += 1

            VocabData(i).Question = "laugh"
            VocabData(i).Answer = "cry"
            i += 1

            ' Row 59. Set5 answers "rest" with "work", and Set1 row 69 asks "work" and expects
            ' "play".
            VocabData(i).Question = "laze"
            VocabData(i).Answer = "work"
            i += 1

            VocabData(i).Question = "lazy"
            VocabData(i).Answer = "busy"
            i += 1

            VocabData(i).Question = "learn"
            VocabData(i).Answer = "teach"
            i += 1

            VocabData(i).Question = "leave"
            VocabData(i).Answer = "come"
            i += 1

            VocabData(i).Question = "legal"
            VocabData(i).Answer = "illegal"
            i += 1

            VocabData(i).Question = "lengthy"
            VocabData(i).Answer = "brief"
            i += 1

            VocabData(i).Question = "lenient"
            VocabData(i).Answer = "strict"
            i += 1

            VocabData(i).Question = "lethargic"
            VocabData(i).Answer = "energetic"
            i += 1

            ' Row 67. Set3 row 36 holds the reverse, "drop" to "lift".
            VocabData(i).Question = "lift"
            VocabData(i).Answer = "drop"
            i += 1

            VocabData(i).Question = "left"
            VocabData(i).Answer = "right"
            i += 1

            ' "light" is the Question of this row and the next, with different Answers ("heavy"
            ' and "dark"). Both rows are stored, because nothing here checks for a repeated
            ' Question. "love" and "like" also share the Answer "hate".
            VocabData(i).Question = "light"
            VocabData(i).Answer = "heavy"
            i += 1

            VocabData(i).Question = "light"
            VocabData(i).Answer = "dark"
            i += 1

            VocabData(i).Question = "like"
            VocabData(i).Answer = "hate"
            i += 1

            VocabData(i).Question = "likely"
            VocabData(i).Answer = "unbelievable"
            i += 1

            ' Row 73. Its Question "limp" is the Answer of row 84 ("march"). Set3 answers "frolic"
            ' with "walk", and Set6 answers "trudge" with "frolic".
            VocabData(i).Question = "limp"
            VocabData(i).Answer = "frolic"
            i += 1

            VocabData(i).Question = "live"
            VocabData(i).Answer = "die"
            i += 1

            VocabData(i).Question = "lively"
            VocabData(i).Answer = "lethargic"
            i += 1

            VocabData(i).Question = "loud"
            VocabData(i).Answer = "quiet"
            i += 1

            VocabData(i).Question = "love"
            VocabData(i).Answer = "hate"
            i += 1

            VocabData(i).Question = "loving"
            VocabData(i).Answer = "unkind"
            i += 1

            VocabData(i).Question = "lucky"
            VocabData(i).Answer = "unlucky"
            i += 1

            VocabData(i).Question = "mad"
            VocabData(i).Answer = "sane"
            i += 1

            VocabData(i).Question = "main"
            VocabData(i).Answer = "minor"
            i += 1

            VocabData(i).Question = "make"
            VocabData(i).Answer = "destroy"
            i += 1

            VocabData(i).Question = "male"
            VocabData(i).Answer = "female"
            i += 1

            VocabData(i).Question = "march"
            VocabData(i).Answer = "limp"
            i += 1

            VocabData(i).Question = "mean"
            VocabData(i).Answer = "kind"
            i += 1

            VocabData(i).Question = "mediocre"
            VocabData(i).Answer = "superior"
            i += 1

            ' Row 87. Set3 answers "emphasize" with "minimize".
            VocabData(i).Question = "minimize"
            VocabData(i).Answer = "maximize"
            i += 1

            ' Row 88. Its Question "minor" is the Answer of row 81 ("main") in this list.
            VocabData(i).Question = "minor"
            VocabData(i).Answer = "major"
            i += 1

            VocabData(i).Question = "miserable"
            VocabData(i).Answer = "happy"
            i += 1

            VocabData(i).Question = "misery"
            VocabData(i).Answer = "happiness"
            i += 1

            VocabData(i).Question = "mix"
            VocabData(i).Answer = "separate"
            i += 1

            VocabData(i).Question = "moderate"
            VocabData(i).Answer = "intense"
            i += 1

            ' Row 93. Set5 row 12 holds the reverse, and Set2 answers "chic" with "old-fashioned".
            VocabData(i).Question = "modern"
            VocabData(i).Answer = "old-fashioned"
            i += 1

            VocabData(i).Question = "momentary"
            VocabData(i).Answer = "permanent"
            i += 1

            VocabData(i).Question = "moving"
            VocabData(i).Answer = "steady"
            i += 1

            ' Row 96. Set6 row 97 holds the reverse, "wide" to "narrow".
            VocabData(i).Question = "narrow"
            VocabData(i).Answer = "wide"
            i += 1

            VocabData(i).Question = "narrow-minded"
            VocabData(i).Answer = "broad-minded"
            i += 1

            ' Row 98, the last pair that advances i. After its increment, i is 99, the index the
            ' final pair writes. Set5 row 5 holds the reverse.
            VocabData(i).Question = "nasty"
            VocabData(i).Answer = "nice"
            i += 1

            ' Row 99, the last pair, so there is no increment after it. Adding a pair below needs
            ' an i += 1 here first.
            VocabData(i).Question = "naughty"
            VocabData(i).Answer = "well-behaved"
        Catch ex As Exception
            ' A failure part-way leaves rows before it with Set4 words and the rest with their
            ' previous contents.
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Questions run in alphabetical order from "near" to "shy", continuing from the end of Set4.
    ''' Same row rules as Set1: exactly 100 pairs, rows 0 to 99.
    ''' </summary>
    Private Sub Set5()

        Try
            ' Local to this Try like the others; each call restarts it at 0, so Set5 always fills
            ' from row 0.
            Dim i As Integer
            i = 0

            ' Row 0. Set3 row 30 holds the reverse, "distant" to "near".
            VocabData(i).Question = "near"
            VocabData(i).Answer = "distant"
            i += 1

            VocabData(i).Question = "necessary"
            VocabData(i).Answer = "extra"
            i += 1

            VocabData(i).Question = "neglect"
            VocabData(i).Answer = "remember"
            i += 1

            VocabData(i).Question = "nervous"
            VocabData(i).Answer = "calm"
            i += 1

            VocabData(i).Question = "new"
            VocabData(i).Answer = "old"
            i += 1

            VocabData(i).Question = "nice"
            VocabData(i).Answer = "nasty"
            i += 1

            VocabData(i).Question = "noise"
            VocabData(i).Answer = "whisper"
            i += 1

            ' Row 7. Row 78 here holds the reverse, "scarce" to "numerous".
            VocabData(i).Question = "numerous"
            VocabData(i).Answer = "scarce"
            i += 1

            VocabData(i).Question = "obedient"
            VocabData(i).Answer = "disobedient"
            i += 1

            VocabData(i).Question = "obey"
            VocabData(i).Answer = "disobey"
            i += 1

            VocabData(i).Question = "offspring"
            VocabData(i).Answer = "ancestor"
            i += 1

            VocabData(i).Question = "old"
            VocabData(i).Answer = "new"
            i += 1

            VocabData(i).Question = "old-fashioned"
            VocabData(i).Answer = "modern"
            i += 1

            ' Row 13. Set6 row 58 holds the reverse, "transparent" to "opaque".
            VocabData(i).Question = "opaque"
            VocabData(i).Answer = "transparent"
            i += 1

            VocabData(i).Question = "opposite"
            VocabData(i).Answer = "similar"
            i += 1

            ' Row 15. Row 29 here holds the reverse, so both directions load together with Set5.
            VocabData(i).Question = "optimistic"
            VocabData(i).Answer = "pessimistic"
            i += 1

            VocabData(i).Question = "ordinary"
            VocabData(i).Answer = "unusual"
            i += 1

            VocabData(i).Question = "outside"
            VocabData(i).Answer = "inside"
            i += 1

            VocabData(i).Question = "outskirts"
            VocabData(i).Answer = "center"
            i += 1

            VocabData(i).Question = "overturn"
            VocabData(i).Answer = "steady"
            i += 1

            VocabData(i).Question = "pacify"
            VocabData(i).Answer = "anger"
            i += 1

            VocabData(i).Question = "past"
            VocabData(i).Answer = "future"
            i += 1

            VocabData(i).Question = "pathetic"
            VocabData(i).Answer = "nice"
            i += 1

            VocabData(i).Question = "patient"
            VocabData(i).Answer = "nervous"
            i += 1

            VocabData(i).Question = "peaceful"
            VocabData(i).Answer = "violent"
            i += 1

            VocabData(i).Question = "perfect"
            VocabData(i).Answer = "defective"
            i += 1

            ' Row 26. Set6 row 48 holds the reverse, and Set2 also answers "continuous" with
            ' "temporary".
            VocabData(i).Question = "permanent"
            VocabData(i).Answer = "temporary"
            i += 1

            VocabData(i).Question = "persist"
            VocabData(i).Answer = "quit"
            i += 1

            VocabData(i).Question = "persuade"
            VocabData(i).Answer = "discourage"
            i += 1

            VocabData(i).Question = "pessimistic"
            VocabData(i).Answer = "optimistic"
            i += 1

            VocabData(i).Question = "please"
            VocabData(i).Answer = "disgust"
            i += 1

            VocabData(i).Question = "polish"
            VocabData(i).Answer = "roughen"
            i += 1

            VocabData(i).Question = "polite"
            VocabData(i).Answer = "rude"
            i += 1

            VocabData(i).Question = "pompous"
            VocabData(i).Answer = "humble"
            i += 1

            ' Row 34. Set6 row 92 asks "wealthy" and expects "broke", and Set2 answers "broke"
            ' with "poor".
            VocabData(i).Question = "poor"
            VocabData(i).Answer = "wealthy"
            i += 1

            VocabData(i).Question = "possible"
            VocabData(i).Answer = "impossible"
            i += 1

            VocabData(i).Question = "poverty"
            VocabData(i).Answer = "wealth"
            i += 1

            ' Row 37. Row 38 holds the reverse, so this list carries both directions of the pair.
            VocabData(i).Question = "powerful"
            VocabData(i).Answer = "powerless"
            i += 1

            VocabData(i).Question = "powerless"
            VocabData(i).Answer = "powerful"
            i += 1

            ' The Answer is two words separated by a space and is stored as written.
            VocabData(i).Question = "praise"
            VocabData(i).Answer = "disapprove of"
            i += 1

            ' Row 40. Set6 row 81 holds the reverse, "vague" to "precise".
            VocabData(i).Question = "precise"
            VocabData(i).Answer = "vague"
            i += 1

            VocabData(i).Question = "pretty"
            VocabData(i).Answer = "ugly"
            i += 1

            VocabData(i).Question = "prevent"
            VocabData(i).Answer = "allow"
            i += 1

            VocabData(i).Question = "prisoner"
            VocabData(i).Answer = "escapee"
            i += 1

            VocabData(i).Question = "protect"
            VocabData(i).Answer = "endanger"
            i += 1

            VocabData(i).Question = "proud"
            VocabData(i).Answer = "humble"
            i += 1

            VocabData(i).Question = "pull"
            VocabData(i).Answer = "push"
            i += 1

            VocabData(i).Question = "push"
            VocabData(i).Answer = "pull"
            i += 1

            VocabData(i).Question = "puzzle"
            VocabData(i).Answer = "explain"
            i += 1

            VocabData(i).Question = "question"
            VocabData(i).Answer = "answer"
            i += 1

            VocabData(i).Question = "quiet"
            VocabData(i).Answer = "loud"
            i += 1

            ' Row 51. Set6 row 88 holds the reverse, "wary" to "rash".
            VocabData(i).Question = "rash"
            VocabData(i).Answer = "wary"
            i += 1

            ' Row 52. Row 61 here also answers "resist" with "give in", with the same space inside
            ' the value. Set3 row 98 maps "give in" to "resist".
            VocabData(i).Question = "rebel"
            VocabData(i).Answer = "give in"
            i += 1

            VocabData(i).Question = "recover"
            VocabData(i).Answer = "deteriorate"
            i += 1

            VocabData(i).Question = "refuse"
            VocabData(i).Answer = "allow"
            i += 1

            VocabData(i).Question = "rejoice"
            VocabData(i).Answer = "grieve"
            i += 1

            VocabData(i).Question = "related"
            VocabData(i).Answer = "unrelated"
            i += 1

            VocabData(i).Question = "reliable"
            VocabData(i).Answer = "fickle"
            i += 1

            VocabData(i).Question = "remove"
            VocabData(i).Answer = "insert"
            i += 1

            VocabData(i).Question = "repair"
            VocabData(i).Answer = "damage"
            i += 1

            VocabData(i).Question = "repel"
            VocabData(i).Answer = "attract"
            i += 1

            VocabData(i).Question = "resist"
            VocabData(i).Answer = "give in"
            i += 1

            ' Row 62. Row 81 here holds the reverse, "scorn" to "respect".
            VocabData(i).Question = "respect"
            VocabData(i).Answer = "scorn"
            i += 1

            VocabData(i).Question = "rest"
            VocabData(i).Answer = "work"
            i += 1

            VocabData(i).Question = "reticent"
            VocabData(i).Answer = "talkative"
            i += 1

            VocabData(i).Question = "reveal"
            VocabData(i).Answer = "hide"
            i += 1

            VocabData(i).Question = "reverse"
            VocabData(i).Answer = "advance"
            i += 1

            VocabData(i).Question = "ridiculous"
            VocabData(i).Answer = "sane"
            i += 1

            VocabData(i).Question = "rough"
            VocabData(i).Answer = "smooth"
            i += 1

            ' Row 69. Its Question "roughen" is the Answer of row 31 ("polish") here.
            VocabData(i).Question = "roughen"
            VocabData(i).Answer = "smooth"
            i += 1

            VocabData(i).Question = "rude"
            VocabData(i).Answer = "polite"
            i += 1

            VocabData(i).Question = "run"
            VocabData(i).Answer = "dawdle"
            i += 1

            VocabData(i).Question = "sad"
            VocabData(i).Answer = "happy"
            i += 1

            VocabData(i).Question = "safe"
            VocabData(i).Answer = "vulnerable"
            i += 1

            VocabData(i).Question = "sane"
            VocabData(i).Answer = "mad"
            i += 1

            VocabData(i).Question = "satisfied"
            VocabData(i).Answer = "dissatisfied"
            i += 1

            VocabData(i).Question = "save"
            VocabData(i).Answer = "endanger"
            i += 1

            VocabData(i).Question = "scant"
            VocabData(i).Answer = "extra"
            i += 1

            VocabData(i).Question = "scarce"
            VocabData(i).Answer = "numerous"
            i += 1

            VocabData(i).Question = "scatter"
            VocabData(i).Answer = "gather"
            i += 1

            ' Row 80. Its Answer "praise" is the Question of row 39, whose Answer is the two-word
            ' "disapprove of".
            VocabData(i).Question = "scold"
            VocabData(i).Answer = "praise"
            i += 1

            VocabData(i).Question = "scorn"
            VocabData(i).Answer = "respect"
            i += 1

            VocabData(i).Question = "scruffy"
            VocabData(i).Answer = "tidy"
            i += 1

            VocabData(i).Question = "secretive"
            VocabData(i).Answer = "frank"
            i += 1

            VocabData(i).Question = "seek"
            VocabData(i).Answer = "avoid"
            i += 1

            VocabData(i).Question = "selfish"
            VocabData(i).Answer = "generous"
            i += 1

            VocabData(i).Question = "sell"
            VocabData(i).Answer = "buy"
            i += 1

            VocabData(i).Question = "seller"
            VocabData(i).Answer = "buyer"
            i += 1

            VocabData(i).Question = "send"
            VocabData(i).Answer = "get"
            i += 1

            VocabData(i).Question = "sensible"
            VocabData(i).Answer = "silly"
            i += 1

            VocabData(i).Question = "separate"
            VocabData(i).Answer = "join"
            i += 1

            ' Row 91. Row 92 ("shiny") also expects "dull", and Set3 row 38 maps "dull" to
            ' "bright".
            VocabData(i).Question = "shining"
            VocabData(i).Answer = "dull"
            i += 1

            VocabData(i).Question = "shiny"
            VocabData(i).Answer = "dull"
            i += 1

            VocabData(i).Question = "shorten"
            VocabData(i).Answer = "lengthen"
            i += 1

            ' "shout" and "shriek" answer each other in two rows, and "pull" and "push" do the
            ' same above. Each direction is its own row.
            VocabData(i).Question = "shout"
            VocabData(i).Answer = "shriek"
            i += 1

            VocabData(i).Question = "show"
            VocabData(i).Answer = "hide"
            i += 1

            VocabData(i).Question = "shrewd"
            VocabData(i).Answer = "silly"
            i += 1

            VocabData(i).Question = "shriek"
            VocabData(i).Answer = "shout"
            i += 1

            ' Row 98, the last pair that advances i. After its increment, i is 99, the index the
            ' final pair writes. Set3 row 49 holds the reverse.
            VocabData(i).Question = "shrink"
            VocabData(i).Answer = "enlarge"
            i += 1

            ' Row 99, the last pair, so there is no increment after it. Adding a pair below needs
            ' an i += 1 here first.
            VocabData(i).Question = "shy"
            VocabData(i).Answer = "bold"
        Catch ex As Exception
            ' A failure part-way leaves rows before it with Set5 words and the rest with their
            ' previous contents.
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Questions run in alphabetical order from "sick" to "wonderful", continuing from the end of
    ''' Set5. Same row rules as Set1: exactly 100 pairs, rows 0 to 99.
    ''' </summary>
    Private Sub Set6()

        Try
            ' Local to this Try and reset to 0 on each call, like every other list.
            Dim i As Integer
            i = 0

            ' Row 0. It picks up after "shy", the last Question of Set5. Set1 row 52 and Set4 row
            ' 13 hold the reverse.
            VocabData(i).Question = "sick"
            VocabData(i).Answer = "healthy"
            i += 1

            VocabData(i).Question = "significant"
            VocabData(i).Answer = "insignificant"
            i += 1

            VocabData(i).Question = "silly"
            VocabData(i).Answer = "sensible"
            i += 1

            ' Row 3. Row 71 here holds the reverse, "unlike" to "similar", and Set5 answers
            ' "opposite" with "similar".
            VocabData(i).Question = "similar"
            VocabData(i).Answer = "unlike"
            i += 1

            VocabData(i).Question = "simple"
            VocabData(i).Answer = "complex"
            i += 1

            VocabData(i).Question = "simplify"
            VocabData(i).Answer = "confuse"
            i += 1

            VocabData(i).Question = "skillful"
            VocabData(i).Answer = "clumsy"
            i += 1

            VocabData(i).Question = "slander"
            VocabData(i).Answer = "worship"
            i += 1

            VocabData(i).Question = "slow"
            VocabData(i).Answer = "fast"
            i += 1

            VocabData(i).Question = "small"
            VocabData(i).Answer = "big"
            i += 1

            VocabData(i).Question = "smile"
            VocabData(i).Answer = "frown"
            i += 1

            VocabData(i).Question = "smooth"
            VocabData(i).Answer = "rough"
            i += 1

            VocabData(i).Question = "soft"
            VocabData(i).Answer = "hard"
            i += 1

            VocabData(i).Question = "soften"
            VocabData(i).Answer = "harden"
            i += 1

            VocabData(i).Question = "solemn"
            VocabData(i).Answer = "happy"
            i += 1

            ' Row 15. Row 63 here holds the reverse, "unashamed" to "sorry".
            VocabData(i).Question = "sorry"
            VocabData(i).Answer = "unashamed"
            i += 1

            ' Row 16. Row 39 holds the reverse, "sweet" to "sour".
            VocabData(i).Question = "sour"
            VocabData(i).Answer = "sweet"
            i += 1

            VocabData(i).Question = "spacious"
            VocabData(i).Answer = "small"
            i += 1

            VocabData(i).Question = "spectacular"
            VocabData(i).Answer = "drab"
            i += 1

            VocabData(i).Question = "speed"
            VocabData(i).Answer = "dawdle"
            i += 1

            VocabData(i).Question = "start"
            VocabData(i).Answer = "end"
            i += 1

            VocabData(i).Question = "steadfast"
            VocabData(i).Answer = "fickle"
            i += 1

            ' Row 22. Row 23 ("still") shares the Answer "moving", and Set4 row 95 maps "moving"
            ' back to "steady".
            VocabData(i).Question = "steady"
            VocabData(i).Answer = "moving"
            i += 1

            VocabData(i).Question = "still"
            VocabData(i).Answer = "moving"
            i += 1

            VocabData(i).Question = "stocky"
            VocabData(i).Answer = "thin"
            i += 1

            VocabData(i).Question = "stop"
            VocabData(i).Answer = "start"
            i += 1

            VocabData(i).Question = "store"
            VocabData(i).Answer = "discard"
            i += 1

            ' Row 27. "usual" also answers row 66 ("unconventional"), and it is the Question of
            ' row 80, whose Answer "unusual" is in turn the Question of row 75.
            VocabData(i).Question = "strange"
            VocabData(i).Answer = "usual"
            i += 1

            VocabData(i).Question = "strengthen"
            VocabData(i).Answer = "weaken"
            i += 1

            VocabData(i).Question = "strict"
            VocabData(i).Answer = "lenient"
            i += 1

            VocabData(i).Question = "strong"
            VocabData(i).Answer = "weak"
            i += 1

            VocabData(i).Question = "subdue"
            VocabData(i).Answer = "free"
            i += 1

            VocabData(i).Question = "submissive"
            VocabData(i).Answer = "aggressive"
            i += 1

            VocabData(i).Question = "subordinate"
            VocabData(i).Answer = "superior"
            i += 1

            VocabData(i).Question = "subtract"
            VocabData(i).Answer = "add"
            i += 1

            VocabData(i).Question = "succeed"
            VocabData(i).Answer = "fail"
            i += 1

            VocabData(i).Question = "sufficient"
            VocabData(i).Answer = "insufficient"
            i += 1

            VocabData(i).Question = "superior"
            VocabData(i).Answer = "inferior"
            i += 1

            ' Row 38. Row 65 here answers "uncertain" with "sure", so "sure" is in both columns of
            ' Set6.
            VocabData(i).Question = "sure"
            VocabData(i).Answer = "unsure"
            i += 1

            VocabData(i).Question = "sweet"
            VocabData(i).Answer = "sour"
            i += 1

            VocabData(i).Question = "take"
            VocabData(i).Answer = "give"
            i += 1

            VocabData(i).Question = "talk"
            VocabData(i).Answer = "listen"
            i += 1

            VocabData(i).Question = "talkative"
            VocabData(i).Answer = "reticent"
            i += 1

            VocabData(i).Question = "tall"
            VocabData(i).Answer = "short"
            i += 1

            ' Row 44. Row 45 holds the reverse pair.
            VocabData(i).Question = "tasteless"
            VocabData(i).Answer = "tasty"
            i += 1

            VocabData(i).Question = "tasty"
            VocabData(i).Answer = "tasteless"
            i += 1

            VocabData(i).Question = "teach"
            VocabData(i).Answer = "learn"
            i += 1

            VocabData(i).Question = "teacher"
            VocabData(i).Answer = "student"
            i += 1

            VocabData(i).Question = "temporary"
            VocabData(i).Answer = "permanent"
            i += 1

            VocabData(i).Question = "thick"
            VocabData(i).Answer = "thin"
            i += 1

            VocabData(i).Question = "thin"
            VocabData(i).Answer = "thick"
            i += 1

            VocabData(i).Question = "thorough"
            VocabData(i).Answer = "incomplete"
            i += 1

            VocabData(i).Question = "threaten"
            VocabData(i).Answer = "comfort"
            i += 1

            VocabData(i).Question = "thrifty"
            VocabData(i).Answer = "generous"
            i += 1

            ' Row 54. Row 74 here answers "untidy" with "tidy", so "tidy" is in both columns.
            VocabData(i).Question = "tidy"
            VocabData(i).Answer = "messy"
            i += 1

            VocabData(i).Question = "tired"
            VocabData(i).Answer = "energetic"
            i += 1

            VocabData(i).Question = "top"
            VocabData(i).Answer = "bottom"
            i += 1

            VocabData(i).Question = "touchy"
            VocabData(i).Answer = "agreeable"
            i += 1

            VocabData(i).Question = "transparent"
            VocabData(i).Answer = "opaque"
            i += 1

            VocabData(i).Question = "trudge"
            VocabData(i).Answer = "frolic"
            i += 1

            VocabData(i).Question = "true"
            VocabData(i).Answer = "false"
            i += 1

            VocabData(i).Question = "tyrannical"
            VocabData(i).Answer = "peaceful"
            i += 1

            VocabData(i).Question = "ugly"
            VocabData(i).Answer = "beautiful"
            i += 1

            VocabData(i).Question = "unashamed"
            VocabData(i).Answer = "sorry"
            i += 1

            VocabData(i).Question = "unbelievable"
            VocabData(i).Answer = "believable"
            i += 1

            VocabData(i).Question = "uncertain"
            VocabData(i).Answer = "sure"
            i += 1

            VocabData(i).Question = "unconventional"
            VocabData(i).Answer = "usual"
            i += 1

            VocabData(i).Question = "uneven"
            VocabData(i).Answer = "equal"
            i += 1

            VocabData(i).Question = "unfair"
            VocabData(i).Answer = "fair"
            i += 1

            VocabData(i).Question = "unfaithful"
            VocabData(i).Answer = "faithful"
            i += 1

            VocabData(i).Question = "unfriendly"
            VocabData(i).Answer = "friendly"
            i += 1

            VocabData(i).Question = "unlike"
            VocabData(i).Answer = "similar"
            i += 1

            VocabData(i).Question = "unlucky"
            VocabData(i).Answer = "lucky"
            i += 1

            VocabData(i).Question = "unrelated"
            VocabData(i).Answer = "related"
            i += 1

            VocabData(i).Question = "untidy"
            VocabData(i).Answer = "tidy"
            i += 1

            VocabData(i).Question = "unusual"
            VocabData(i).Answer = "ordinary"
            i += 1

            VocabData(i).Question = "unwilling"
            VocabData(i).Answer = "enthusiastic"
            i += 1

            VocabData(i).Question = "upset"
            VocabData(i).Answer = "calm"
            i += 1

            VocabData(i).Question = "use"
            VocabData(i).Answer = "discard"
            i += 1

            VocabData(i).Question = "useful"
            VocabData(i).Answer = "useless"
            i += 1

            VocabData(i).Question = "usual"
            VocabData(i).Answer = "unusual"
            i += 1

            VocabData(i).Question = "vague"
            VocabData(i).Answer = "precise"
            i += 1

            ' Row 82. Row 61 here ("tyrannical") also answers "peaceful", and Set3 answers "evil"
            ' with it too.
            VocabData(i).Question = "violent"
            VocabData(i).Answer = "peaceful"
            i += 1

            VocabData(i).Question = "visible"
            VocabData(i).Answer = "invisible"
            i += 1

            VocabData(i).Question = "vulgar"
            VocabData(i).Answer = "polite"
            i += 1

            VocabData(i).Question = "vulnerable"
            VocabData(i).Answer = "safe"
            i += 1

            VocabData(i).Question = "walk"
            VocabData(i).Answer = "run"
            i += 1

            VocabData(i).Question = "war"
            VocabData(i).Answer = "peace"
            i += 1

            VocabData(i).Question = "wary"
            VocabData(i).Answer = "rash"
            i += 1

            VocabData(i).Question = "weak"
            VocabData(i).Answer = "strong"
            i += 1

            VocabData(i).Question = "weaken"
            VocabData(i).Answer = "strengthen"
            i += 1

            VocabData(i).Question = "wealth"
            VocabData(i).Answer = "poverty"
            i += 1

            ' Row 92. Row 93 next maps "well-behaved" to "naughty", the reverse of Set4 row 99.
            VocabData(i).Question = "wealthy"
            VocabData(i).Answer = "broke"
            i += 1

            VocabData(i).Question = "well-behaved"
            VocabData(i).Answer = "naughty"
            i += 1

            VocabData(i).Question = "wet"
            VocabData(i).Answer = "dry"
            i += 1

            ' Only one list is in the table after a complete fill. So a word can repeat across
            ' lists with a different Answer without both pairs being loaded together. Here
            ' "whisper" pairs with "scream", while Set1 pairs it with "shout".
            VocabData(i).Question = "whisper"
            VocabData(i).Answer = "scream"
            i += 1

            ' Row 96. Row 51 here ("thorough") shares the Answer "incomplete".
            VocabData(i).Question = "whole"
            VocabData(i).Answer = "incomplete"
            i += 1

            VocabData(i).Question = "wide"
            VocabData(i).Answer = "narrow"
            i += 1

            ' Row 98, the last pair that advances i. After its increment, i is 99, the index the
            ' final pair writes. Set3 row 73 answers "fine" with "wintry".
            VocabData(i).Question = "wintry"
            VocabData(i).Answer = "hot"
            i += 1

            ' Row 99, the last pair, so there is no increment after it. Adding a pair below needs
            ' an i += 1 here first.
            VocabData(i).Question = "wonderful"
            VocabData(i).Answer = "horrible"
        Catch ex As Exception
            ' A failure part-way leaves rows before it with Set6 words and the rest with their
            ' previous contents.
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

End Module
