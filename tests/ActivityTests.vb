Imports ElriRix

''' <summary>The activities of the Activities tree, their panels and the layout settings.</summary>
<Collection("Program")>
Public Class ActivityTests

    ''' <summary>
    ''' Reads a Roman numeral with the subtractive rule: a letter worth less than the one after it
    ''' is subtracted. For example, MCMXCVIII gives 1000 - 100 + 1000 - 10 + 100 + 5 + 1 + 1 + 1 =
    ''' 1998. An empty string gives 0, and a letter outside the map throws.
    ''' </summary>
    Private Shared Function RomanValue(ByVal strRoman As String) As Integer
        Dim colValues As New Dictionary(Of Char, Integer) From {{"I"c, 1}, {"V"c, 5}, {"X"c, 10}, {"L"c, 50}, {"C"c, 100}, {"D"c, 500}, {"M"c, 1000}}
        Dim intTotal As Integer = 0
        For intIndex As Integer = 0 To strRoman.Length - 1
            Dim intValue As Integer = colValues(strRoman(intIndex))
            If intIndex < strRoman.Length - 1 AndAlso colValues(strRoman(intIndex + 1)) > intValue Then intTotal -= intValue Else intTotal += intValue
        Next
        Return intTotal
    End Function

    ''' <summary>
    ''' Each call line is expected to read "a + b (sum)", so splitting on spaces gives the operands
    ''' at 0 and 2, the operator at 1, and the bracketed result at 3.
    ''' </summary>
    <Fact>
    Public Sub BasicFactsMakesFactsFromItsPanelAndRegeneratesOnAChange()
        Dim objActivity As CActivity = OpenFromTree("Basic Facts and Operations")
        For Each strLine As String In CallLines(objActivity)
            Dim colParts As String() = strLine.Split(" "c)
            Assert.Equal("+", colParts(1))
            Assert.Equal(CInt(colParts(0)) + CInt(colParts(2)), CInt(colParts(3).Trim("("c, ")"c)))
        Next
        ' After both check boxes are clicked, the test expects regenerated lines that are all
        ' subtractions, and at least one of them.
        Program.Run(Sub()
                        ClickControl(objActivity.Controls.chkAddition)
                        ClickControl(objActivity.Controls.chkSubtraction)
                    End Sub)
        Dim colLines As List(Of String) = CallLines(objActivity)
        Assert.NotEmpty(colLines)
        For Each strLine As String In colLines
            Dim colParts As String() = strLine.Split(" "c)
            Assert.Equal("-", colParts(1))
            Assert.Equal(CInt(colParts(0)) - CInt(colParts(2)), CInt(colParts(3).Trim("("c, ")"c)))
        Next
    End Sub

    <Fact>
    Public Sub RomanNumeralsComeFromThePanelsRange()
        Dim objActivity As CActivity = OpenFromTree("Roman Numerals")
        Program.Run(Sub()
                        objActivity.Controls.txtLow.Text = "1998"
                        objActivity.Controls.txtHigh.Text = "2003"
                    End Sub)
        ' The range is set before Ctrl+G is pressed, so the call lines checked below come from
        ' 1998 to 2003.
        PressKeys(Keys.Control Or Keys.G)
        Dim colNumbers As New List(Of Integer)
        For Each strLine As String In CallLines(objActivity)
            Dim colParts As String() = strLine.Split(" "c)
            ' AllowThousands with the current culture accepts a number written with the culture's
            ' group separator, such as "1,998".
            Dim intNumber As Integer = Integer.Parse(colParts(0), Globalization.NumberStyles.AllowThousands, Globalization.CultureInfo.CurrentCulture)
            Assert.InRange(intNumber, 1998, 2003)
            Assert.Equal(intNumber, RomanValue(colParts(1).Trim("("c, ")"c)))
            colNumbers.Add(intNumber)
        Next
        ' The call sheets hold the whole range, the High value with it.
        Assert.Contains(2003, colNumbers)
    End Sub

    <Fact>
    Public Sub NumberRecognitionCallsNumbersInWordsFromThePanelsRange()
        Dim objActivity As CActivity = OpenFromTree("Number Recognition")
        Program.Run(Sub()
                        objActivity.Controls.txtLow.Text = "20"
                        objActivity.Controls.txtHigh.Text = "29"
                    End Sub)
        ClickItem("bGenerate")
        Dim colLines As List(Of String) = CallLines(objActivity)
        Assert.NotEmpty(colLines)
        For Each strLine As String In colLines
            ' Numbers 20 to 29 all begin with "twenty", and the digits in brackets come after the
            ' first "(" with the closing one trimmed.
            Assert.StartsWith("twenty", strLine)
            Assert.InRange(CInt(strLine.Split("("c)(1).TrimEnd(")"c)), 20, 29)
        Next
        ' The High value 29 must be among the calls, so the range is inclusive at the top.
        Assert.Contains(colLines, Function(l) l.EndsWith("(29)"))
    End Sub

    <Fact>
    Public Sub TraditionalBingoColumnsHoldTheirRanges()
        Dim objActivity As CActivity = OpenFromTree("Traditional Bingo")
        Dim colCells As List(Of String) = CardCells(objActivity)
        ' Cells are read row by row on a five-wide card, so index Mod 5 is the column, and column
        ' c holds c*15+1 to c*15+15. For example, cell 7 is in column 2 and must lie in 31 to 45.
        For intCell As Integer = 0 To colCells.Count - 1
            If colCells(intCell) = "FREE" Then Continue For
            Dim intColumn As Integer = intCell Mod 5
            Assert.InRange(CInt(colCells(intCell)), intColumn * 15 + 1, intColumn * 15 + 15)
        Next
        ' Index 12 is row 2, column 2 of the first 5 x 5 card, which is the centre square.
        Assert.Equal("FREE", colCells(12))
    End Sub

    <Fact>
    Public Sub VocabularyActivitiesTakeTheirPairsFromTheirModule()
        ' A pair each that a list holds, where the word lists had a wrong answer.
        Dim colKnownPairs As New Dictionary(Of String, String) From {{"French - English", "noir (black)"}, {"Synonyms", "panicky (frightened)"}}
        Dim colModules As New Dictionary(Of String, Action) From {
            {"Antonyms", AddressOf MAntonyms.GetVocabData}, {"Synonyms", AddressOf MSynonyms.GetVocabData},
            {"French - English", AddressOf MFrench.GetVocabData}, {"Countries and Capitals", AddressOf MCountriesCapitals.GetVocabData},
            {"Literary Terms", AddressOf MLiteraryTerms.GetVocabData}}
        For Each objModule In colModules
            Dim objActivity As CActivity = OpenFromTree(objModule.Key)
            Dim colPairs As New HashSet(Of String)
            ' Each module is loaded 150 times and the pairs are pooled, so the set covers whatever
            ' the repeated loads put into MVocabData.VocabData.
            Program.Run(Sub()
                            For intRun As Integer = 1 To 150
                                objModule.Value.Invoke()
                                For Each objItem In MVocabData.VocabData
                                    colPairs.Add(objItem.Question & " (" & objItem.Answer & ")")
                                Next
                            Next
                        End Sub)
            If colKnownPairs.ContainsKey(objModule.Key) Then Assert.Contains(colKnownPairs(objModule.Key), colPairs)
            ' The answer is the text after the last " (" with the closing bracket trimmed, so
            ' "noir (black)" gives "black" even if the question holds brackets itself.
            Dim colAnswers As HashSet(Of String) = New HashSet(Of String)(colPairs.Select(Function(p) p.Substring(p.LastIndexOf(" (") + 2).TrimEnd(")"c)))
            ' Call lines show "question (answer)" pairs, while card cells show the answers alone,
            ' as the next loop checks.
            For Each strLine As String In CallLines(objActivity)
                Assert.Contains(strLine, colPairs)
            Next
            For Each strCell As String In CardCells(objActivity).Where(Function(c) c <> "FREE")
                Assert.Contains(strCell, colAnswers)
            Next
        Next
    End Sub

    <Fact>
    Public Sub LiteraryTermsCaptionsReadWholeInTheirCallCells()
        Dim objActivity As CActivity = OpenFromTree("Literary Terms")
        Dim colCaptions As New List(Of String)
        ' Takes the first 100 items, so the module must yield at least 100 of them, all with
        ' different captions.
        Program.Run(Sub()
                        MLiteraryTerms.GetVocabData()
                        For intItem As Integer = 0 To 99
                            colCaptions.Add(MVocabData.VocabData(intItem).Question & " (" & MVocabData.VocabData(intItem).Answer & ")")
                        Next
                    End Sub)
        Assert.Equal(100, colCaptions.Distinct().Count())
        Dim intFirstCall As Integer = objActivity.Document.Pages.Cast(Of CDocumentPage).ToList().FindIndex(Function(p) p.PageType = "callpage")
        ' The sixth cell of the first table on the first call page gives the cell size that every
        ' caption must fit.
        Dim objCell As CCell = objActivity.Document.Pages(intFirstCall).Tables(0).Cells(5)
        Dim objFormat As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
        ' A 1 x 1 bitmap only supplies a Graphics object to measure with; the cell width is the
        ' wrap width, and any caption whose wrapped height exceeds the cell height fails the test.
        Using objBitmap As New Bitmap(1, 1), objGraphics As Graphics = Graphics.FromImage(objBitmap)
            Assert.Empty(colCaptions.Where(Function(c) objGraphics.MeasureString(c, objActivity.Document.CallPageFont, objCell.Width, objFormat).Height > objCell.Height))
        End Using
    End Sub

    <Fact>
    Public Sub LayoutSettingsEachRegenerateThePages()
        Dim objActivity As CActivity = OpenFromTree("Traditional Bingo")
        ' A 3 x 2 layout puts six cards on a page, sets the call sheets to six, and so gives one
        ' card page plus six call pages.
        Program.Run(Sub() objActivity.Controls.cboCardLayout.SelectedItem = "3 x 2")
        Assert.Equal(6, objActivity.Document.Pages(0).Tables.Count)
        Assert.Equal("6", objActivity.Controls.txtNumberOfCallSheets.Text)
        Assert.Equal(1 + 6, objActivity.Document.Pages.Count)

        Program.Run(Sub()
                        objActivity.Controls.txtNumberOfPages.Text = "2"
                        objActivity.Controls.cboDataColumnItems.SelectedItem = "15"
                    End Sub)
        ' Two card pages plus the six call pages give 8 pages. Page index 2 is therefore the first
        ' call page, expected to hold 5 * 16 = 80 texts, while the call lines number 5 * 15 = 75.
        Assert.Equal(2 + 6, objActivity.Document.Pages.Count)
        Assert.Equal(5 * 16, PageTexts(objActivity, 2).Count)
        Assert.Equal(75, CallLines(objActivity).Count)

        Program.Run(Sub() ClickControl(objActivity.Controls.chkIncludeFree))
        Assert.DoesNotContain("FREE", CardCells(objActivity))


        Dim objFacts As CActivity = OpenFromTree("Basic Facts and Operations")
        Assert.DoesNotContain(CardCells(objFacts), Function(c) c.Contains("+"))
        ' By default the card cells hold results without "+"; after Show Answers is clicked, the
        ' cells hold "a + b" and the call lines read "sum (a + b)".
        Program.Run(Sub() ClickControl(objFacts.Controls.chkShowAnswers))
        Assert.All(CardCells(objFacts).Where(Function(c) c <> "FREE"), Sub(c) Assert.Matches("^\d+ \+ \d+$", c))
        Assert.All(CallLines(objFacts), Sub(l) Assert.Matches("^\d+ \(\d+ \+ \d+\)$", l))
    End Sub

    <Fact>
    Public Sub GenerateDealsNewCards()
        Dim objActivity As CActivity = OpenFromTree("Traditional Bingo")
        Dim colBefore As List(Of String) = CardCells(objActivity)
        Dim blnChanged As Boolean = False
        ' A new deal could match the old one by chance, so the test passes if any of three presses
        ' changes the cells.
        For intTry As Integer = 1 To 3
            PressKeys(Keys.Control Or Keys.G)
            If Not CardCells(objActivity).SequenceEqual(colBefore) Then blnChanged = True
        Next
        Assert.True(blnChanged)
    End Sub

    <Fact>
    Public Sub OpenInEditModeCopiesTheActivityIntoAnEditTab()
        Dim objSource As CActivity = OpenFromTree("Antonyms")
        ClickItem("bEditMode")
        Dim objEdit As CActivity = ActiveActivity()
        Assert.Equal("Edit", objEdit.ActivityName)
        Assert.StartsWith("Edit ", Program.Workspace.tabWorkspace.SelectedTab.Title)
        ' Comparing one answer deep in the data shows that the edit tab holds a copy of the source
        ' activity's data, not a fresh set.
        Assert.Equal(objSource.DataColumns(2).DataItems(3).Answer, objEdit.DataColumns(2).DataItems(3).Answer)
        Assert.IsType(Of CEditModeUI)(objEdit.Controls)
    End Sub

    <Fact>
    Public Sub ClosingAnActivityKeepsItsSettingsForTheNextOne()
        Dim objActivity As CActivity = OpenFromTree("Roman Numerals")
        Program.Run(Sub()
                        objActivity.Controls.txtHigh.Text = "3999"
                        objActivity.Controls.cboCardLayout.SelectedItem = "1 x 2"
                    End Sub)
        ' Closing writes the settings to a file named after the activity in lower case, and the
        ' next activity opened reads the saved High value and layout back from it.
        ClickItem("bClose")
        Assert.True(IO.File.Exists(IO.Path.Combine(Program.Workspace.ApplicationDataFolder, "roman numerals.xml")))
        Dim objNext As CActivity = OpenFromTree("Roman Numerals")
        Assert.NotSame(objActivity, objNext)
        Assert.Equal("3999", objNext.Controls.txtHigh.Text)
        Assert.Equal("1 x 2", objNext.Controls.cboCardLayout.Text)
    End Sub

End Class
