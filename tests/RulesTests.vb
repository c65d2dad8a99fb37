Imports ElriRix

''' <summary>The rules the jobs rest on: page layout, number generators, settings files.</summary>
<Collection("Program")>
Public Class RulesTests

    ''' <summary>
    ''' A card page given 3 and 2 gets one table per cell, six in all, each of 30 cells; the asserts
    ''' fix the geometry: cell 1 starts 300 right of the 80 margin, table 1 sits 25 in from its
    ''' cell's left edge, and table 0 is 25 shorter than its cell.
    ''' </summary>
    <Fact>
    Public Sub CardPagesHoldAPaddedTableACellAndCallPagesOneTable()
        Dim objFont As New Font("Arial", 20)
        Dim objCards As New CDocumentPage(0, "cardpage", 10, 80, 80, 900, 600, 3, 2, objFont, Color.Black, Color.Black, 1, 0.5F, "Header")
        Assert.Equal(6, objCards.Tables.Count)
        Assert.All(objCards.Tables.Cast(Of CTable), Sub(t) Assert.Equal(30, t.Cells.Count))
        ' Distinct keeps the order in which tops are first seen, so the three tops line up with
        ' cells 0, 2 and 4, whose tables sit 0, 12 and 25 below their cell tops.
        Dim colTops As List(Of Integer) = objCards.Tables.Cast(Of CTable).Select(Function(t) t.Top).Distinct().ToList()
        Assert.Equal({objCards.Cells(0).Top, objCards.Cells(2).Top + 12, objCards.Cells(4).Top + 25}, colTops)
        Assert.Equal(objCards.Cells(0).Height - 25, objCards.Tables(0).Height)
        Assert.Equal(objCards.Cells(1).Left + 25, objCards.Tables(1).Left)
        Assert.Equal(80 + 300, objCards.Cells(1).Left)

        ' A call page gets a single table as wide as the page, 600, holding 65 cells (written as
        ' 13 * 5) for the 12 passed.
        Dim objCalls As New CDocumentPage(1, "callpage", 12, 80, 80, 900, 600, 1, 1, objFont, Color.Black, Color.Black, 1, 0.5F, "Header")
        Assert.Equal(1, objCalls.Tables.Count)
        Assert.Equal(13 * 5, objCalls.Tables(0).Cells.Count)
        Assert.Equal(600, objCalls.Tables(0).Width)
    End Sub

    <Fact>
    Public Sub NumberGeneratorsDrawDistinctValuesInRangeAndShuffleWholly()
        Dim objNumbers As New CNumberGenerator
        ' The upper bound of 101 is left out: all 20 values are distinct and fall between 1 and
        ' 100.
        objNumbers.GetNumbers(20, 1, 101)
        Dim colValues As List(Of Long) = objNumbers.Numbers.Cast(Of CNumber).Select(Function(n) CLng(n.Number1)).ToList()
        Assert.Equal(20, colValues.Distinct().Count())
        Assert.All(colValues, Sub(v) Assert.InRange(v, 1L, 100L))

        ' Eleven slots, 0 to 10, with -7 as a marker in the last; the asserts require the first
        ' ten to come back as a reordering of 0 to 9 and the marker untouched, so the shuffle
        ' leaves the last slot alone.
        Dim intShuffled(10) As Integer
        intShuffled(10) = -7
        Call New CRandomGenerator().RandomNumbers(intShuffled)
        Assert.Equal(Enumerable.Range(0, 10), intShuffled.Take(10).OrderBy(Function(i) i))
        Assert.Equal(-7, intShuffled(10))

        ' With LimitSums on and SumLimit 10, each of the 40 pairs sums to at most 10; the floor of
        ' 2 is just the two lowest values, 1 + 1.
        Dim objPairs As New CNumberPairGenerator With {.ValuesRequested = 40, .FirstValueLowRange = 1, .FirstValueHighRange = 9,
            .SecondValueLowRange = 1, .SecondValueHighRange = 9, .LimitSums = True, .SumLimit = 10}
        objPairs.Addition()
        Assert.Equal(40, objPairs.Numbers.Count)
        Assert.All(objPairs.Numbers.Cast(Of CNumber), Sub(n) Assert.InRange(CLng(n.Number1) + CLng(n.Number2), 2L, 10L))
    End Sub

    <Fact>
    Public Sub PairGeneratorsDrawTheSecondValueFromItsOwnRange()
        ' Each of the three drawing methods runs on a fresh generator whose second range, -5 to 5,
        ' differs from the first, 1 to 99, so a second value taken from the first range fails the
        ' check.
        For Each objDraw As Action(Of CNumberPairGenerator) In {Sub(g) g.Addition(), Sub(g) g.Subtraction(), Sub(g) g.MultiplicationDivision()}
            Dim objPairs As New CNumberPairGenerator With {.ValuesRequested = 30, .FirstValueLowRange = 1, .FirstValueHighRange = 99,
                .SecondValueLowRange = -5, .SecondValueHighRange = 5}
            objDraw(objPairs)
            Assert.All(objPairs.Numbers.Cast(Of CNumber), Sub(n) Assert.InRange(n.Number2, -5L, 5L))
        Next
    End Sub

    ''' <summary>
    ''' Settings saved from one activity, once as a CActivityData and once through the activity's
    ''' own settings object, must each put the card page font name and size into the toolbar boxes
    ''' when applied.
    ''' </summary>
    <Fact>
    Public Sub AppliedSettingsShowTheirFontOnTheToolbar()
        Dim objActivity As CActivity = OpenFromTree("Traditional Bingo")
        Program.Run(Sub()
                        Dim objWorkspace As FWorkspace = Program.Workspace
                        Dim objData As New CActivityData
                        objData.SaveSettings(objActivity)
                        objActivity.ActivitySettings.SaveSettings(objActivity)
                        ' Typed as Object so that ApplySettings binds late on the two unrelated
                        ' types.
                        For Each objSettings As Object In {objData, objActivity.ActivitySettings}
                            objSettings.ApplySettings(objActivity)
                            Assert.Equal(objActivity.Document.CardPageFont.Name, objWorkspace.cboFonts.Text)
                            Assert.Equal(objActivity.Document.CardPageFont.Size.ToString, objWorkspace.cboFontSize.Text)
                        Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub UnreadableSettingsFilesAreDroppedForDefaults()
        Dim strFolder As String = Program.Workspace.ApplicationDataFolder
        Dim strActivityFile As String = IO.Path.Combine(strFolder, "number recognition.xml")
        ' An unclosed root with a non-numeric Zoom cannot be read; opening the activity must
        ' delete the file and keep the default zoom of 0.5.
        IO.File.WriteAllText(strActivityFile, "<CNumberRecognitionSettings><Zoom>big</Zoom>")
        Dim objActivity As CActivity = OpenFromTree("Number Recognition")
        Assert.False(IO.File.Exists(strActivityFile))
        Assert.Equal(0.5F, objActivity.Document.Zoom)

        Dim strAppFile As String = IO.Path.Combine(strFolder, "appsettings.xml")
        ' The same holds for the application file: text that is not XML is deleted and the
        ' defaults return, the × sign and a left margin of 80.
        IO.File.WriteAllText(strAppFile, "not xml")
        Program.Run(Sub() Program.Workspace.GetUserSettings())
        Assert.False(IO.File.Exists(strAppFile))
        Assert.Equal("×", Program.Workspace.AppSettings.Operators.Multiplication)
        Assert.Equal(80, Program.Workspace.AppSettings.PrinterSettings.Margins.Left)
    End Sub

End Class
