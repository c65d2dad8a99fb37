Imports ElriRix

''' <summary>The workspace's tabs, views, formats, header, panels, dialogs, help and links.</summary>
<Collection("Program")>
Public Class WorkspaceTests

    ''' <summary>
    ''' The tab strip is the first ToolStrip among the tab control's children; items are found by
    ''' name, which for an activity tab is its title, as the close test uses it.
    ''' </summary>
    Private Shared Function TabButton(ByVal strName As String) As ToolStripItem
        Return Program.Workspace.tabWorkspace.Controls.OfType(Of ToolStrip)().First().Items(strName)
    End Function

    ''' <summary>
    ''' The status strip is the first control of the bottom dock site.
    ''' </summary>
    Private Shared Function StatusText(ByVal strName As String) As String
        Return CType(Program.Workspace.barBottomDockSite.Controls(0), StatusStrip).Items(strName).Text
    End Function

    ''' <summary>
    ''' After the first of two tabs is selected and closed, the selected tab must match the active
    ''' activity, or be the start page when none is active.
    ''' </summary>
    <Fact>
    Public Sub ClosingTabsFollowsTheSelectionAndStartPageComesBack()
        Dim objFirst As CActivity = OpenFromTree("Synonyms")
        Dim objSecond As CActivity = OpenFromTree("French - English")
        Program.Run(Sub() ClickToolItem(TabButton(objFirst.ActivityTitle)))
        Assert.Same(objFirst, ActiveActivity())
        Program.Run(Sub() ClickToolItem(TabButton("Close")))
        Assert.DoesNotContain(objFirst, Program.Workspace.Activities.Cast(Of CActivity))
        Assert.Equal(Program.Workspace.tabWorkspace.SelectedTab.Title, If(ActiveActivity() Is Nothing, "Start Page", ActiveActivity().ActivityTitle))

        ' Each bClose click must close one tab, or this loop never ends.
        While Program.Workspace.tabWorkspace.TabPages.Count > 0
            ClickItem("bClose")
        End While
        ' With no tabs left, the tab control hides and Generate and Close grey out; bStartPage
        ' brings the control back with the start page selected and named in the status bar.
        Assert.False(Program.Workspace.tabWorkspace.Visible)
        Assert.False(FindItem("bGenerate").Enabled)
        Assert.False(FindItem("bClose").Enabled)
        ClickItem("bStartPage")
        Assert.True(Program.Workspace.tabWorkspace.Visible)
        Assert.Equal("Start Page", Program.Workspace.tabWorkspace.SelectedTab.Title)
        Assert.Equal("Start Page", StatusText("bPageNumber"))
    End Sub

    ''' <summary>
    ''' With eight activities open, every tab item must stay on the main strip rather than in an
    ''' overflow and lie inside the strip, and the selected page must start below the strip.
    ''' </summary>
    <Fact>
    Public Sub ManyTabsWrapOntoRowsAboveThePage()
        For Each strNode As String In {"Traditional Bingo", "Basic Facts and Operations", "Roman Numerals", "Number Recognition", "Antonyms", "Synonyms", "French - English", "Countries and Capitals"}
            OpenFromTree(strNode)
        Next
        Program.Run(Sub()
                        Dim objStrip As ToolStrip = Program.Workspace.tabWorkspace.Controls.OfType(Of ToolStrip)().First()
                        Assert.All(objStrip.Items.Cast(Of ToolStripItem), Sub(i)
                                                                               Assert.True(i.Visible AndAlso i.Placement = ToolStripItemPlacement.Main, i.Text)
                                                                               Assert.True(objStrip.ClientRectangle.Contains(i.Bounds), i.Text)
                                                                           End Sub)
                        Assert.True(Program.Workspace.tabWorkspace.SelectedTab.Top >= objStrip.Bottom)
                    End Sub)
    End Sub

    ''' <summary>
    ''' A freshly opened activity shows page 0, so Previous starts disabled, while the status text
    ''' counts from 1.
    ''' </summary>
    <Fact>
    Public Sub PagesTurnBetweenCardAndCallSheetsAtTheChosenZoom()
        Dim objActivity As CActivity = OpenFromTree("Number Recognition")
        Assert.False(FindItem("bPreviousPage").Enabled)
        ClickItem("bNextPage")
        Assert.Equal(1, objActivity.Document.CurrentPage)
        Assert.Equal("Page 2", StatusText("bPageNumber"))
        ' bCardSheets jumps to page 0 and bCallSheets to a page of type callpage; on the last page
        ' Next is disabled.
        ClickItem("bCardSheets")
        Assert.Equal(0, objActivity.Document.CurrentPage)
        ClickItem("bCallSheets")
        Assert.Equal("callpage", objActivity.Document.Pages(objActivity.Document.CurrentPage).PageType)
        ClickItem("bLastPage")
        Assert.Equal(objActivity.Document.Pages.Count - 1, objActivity.Document.CurrentPage)
        Assert.False(FindItem("bNextPage").Enabled)
        ClickItem("bFirstPage")
        Assert.Equal("Page 1", StatusText("bPageNumber"))

        ' The picture box width is the page width times the zoom, rounded by CInt; zoom in and out
        ' step by ten percent, so 80% goes to 90% and then down twice to 70%, compared to three
        ' decimals because float steps need not land exactly.
        PickInList("bZoom", "80%")
        Assert.Equal(0.8F, objActivity.Document.Zoom)
        Assert.Equal(CInt(objActivity.Document.PageWidth * 0.8F), objActivity.Controls.picPage.Width)
        ClickItem("bZoomIn")
        Assert.Equal("90%", CType(FindItem("bZoom"), ToolStripComboBox).Text)
        ClickItem("bZoomOut")
        ClickItem("bZoomOut")
        Assert.Equal(0.7F, objActivity.Document.Zoom, 3)
    End Sub

    ''' <summary>
    ''' Formats reach only the page type on show: the font size and bold go to card pages while call
    ''' pages keep 14, and the line colour picked on call sheets leaves card lines black.
    ''' </summary>
    <Fact>
    Public Sub FormatsApplyToThePageTypeShown()
        Dim objActivity As CActivity = OpenFromTree("Traditional Bingo")
        PickInList("bFontSize", "28")
        Assert.Equal(28.0F, objActivity.Document.CardPageFont.Size)
        Assert.Equal(14.0F, objActivity.Document.CallPageFont.Size)
        ClickItem("bBold")
        Assert.True(objActivity.Document.Pages(0).Font.Bold)
        ClickItem("b3Point")
        Assert.Equal(3.0F, objActivity.Document.CardPageLineWidth)
        ClickItem("bCallSheets")
        ' The dialog is modal, so its handler is queued before the click that opens it; this
        ' handler turns the dialog's last Panel red and presses OK.
        Program.Dialogs.Enqueue(Sub(objDialog As Form)
                                    objDialog.Controls.OfType(Of Panel).Last().BackColor = Color.Red
                                    Program.PressButton(objDialog, "OK")
                                End Sub)
        ClickItem("bLineColorDialog")
        Assert.Equal(Color.Red.ToArgb, objActivity.Document.CallPageLineColor.ToArgb)
        Assert.Equal(Color.Black.ToArgb, objActivity.Document.CardPageLineColor.ToArgb)
        ' A size that makes no font is reported once, and the page keeps its font.
        Dim colReports As List(Of String) = Program.RunForReports(Sub()
                                                                       ' CallPrivate invokes the protected OnKeyDown with
                                                                       ' Enter, committing the typed size as a key press
                                                                       ' would.
                                                                       Dim objCombo As ComboBox = CType(FindItem("bFontSize"), ToolStripComboBox).ComboBox
                                                                       objCombo.Text = "0"
                                                                       Program.CallPrivate(objCombo, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                                                   End Sub)
        Assert.Single(colReports)
        Assert.Equal(14.0F, objActivity.Document.CallPageFont.Size)
    End Sub

    ''' <summary>
    ''' Enter in the header box commits the text to every page of the open activity; after that,
    ''' each fold picture toggles its panel.
    ''' </summary>
    <Fact>
    Public Sub HeaderIsRedrawnOnEveryPageAndPanelsFold()
        Dim objActivity As CActivity = OpenFromTree("Antonyms")
        Program.Run(Sub()
                        Program.Workspace.txtHeader.Text = "Spelling Bee Week 3"
                        Program.CallPrivate(Program.Workspace.txtHeader, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                    End Sub)
        Assert.All(objActivity.Document.Pages.Cast(Of CDocumentPage), Sub(p) Assert.Equal("Spelling Bee Week 3", p.Header.Text))
        Program.Run(Sub()
                        ' Hiding the activities panel shows pnlHideRight, and the two header
                        ' pictures swap the open and closed header panels.
                        ClickControl(Program.Workspace.picHideActivities)
                        Assert.False(Program.Workspace.pnlActivities.Visible)
                        Assert.True(Program.Workspace.pnlHideRight.Visible)
                        ClickControl(Program.Workspace.picShowActivities)
                        Assert.True(Program.Workspace.pnlActivities.Visible)
                        ClickControl(Program.Workspace.picHeaderOpen)
                        Assert.True(Program.Workspace.pnlHeaderClosed.Visible)
                        ClickControl(Program.Workspace.picHeaderClosed)
                        Assert.True(Program.Workspace.pnlHeaderOpen.Visible)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The calendar must open on today both from the Tools item and from the status bar date.
    ''' </summary>
    <Fact>
    Public Sub CalendarOpensOnTodayFromToolsAndFromTheStatusBarDate()
        Dim colDates As New List(Of Date)
        For Each objOpen As Action In New Action() {Sub() ClickItem("bCalendar"), Sub() Program.Run(Sub() ClickToolItem(CType(Program.Workspace.barBottomDockSite.Controls(0), StatusStrip).Items("bDate")))}
            ' Queued again before each opening: the handler records the selected start date and
            ' closes the dialog.
            Program.Dialogs.Enqueue(Sub(objDialog As Form)
                                        colDates.Add(CType(objDialog, FCalendar).calMonth.SelectionStart)
                                        Program.PressButton(objDialog, "Close")
                                    End Sub)
            objOpen()
        Next
        Assert.Equal({DateTime.Today, DateTime.Today}, colDates)
    End Sub

    ''' <summary>Tools > Options, the multiplication sign of that option, then the button named.</summary>
    Private Shared Sub ChooseMultiplicationSign(ByVal strOption As String, ByVal strButton As String)
        ' Queued first because bOptions opens the dialog modally; Find searches nested containers
        ' for the option by name.
        Program.Dialogs.Enqueue(Sub(objDialog As Form)
                                    ClickControl(objDialog.Controls.Find(strOption, True)(0))
                                    Program.PressButton(objDialog, strButton)
                                End Sub)
        ClickItem("bOptions")
    End Sub

    ''' <summary>
    ''' OK keeps the chosen sign, and with addition off and multiplication on, Basic Facts writes
    ''' that sign into every call line, as a · b (c) or a (b · c); pressing Cancel after picking the
    ''' other option leaves the sign unchanged.
    ''' </summary>
    <Fact>
    Public Sub OptionsSignsAreUsedByBasicFacts()
        ChooseMultiplicationSign("optMultiplication2", "OK")
        Assert.Equal("·", Program.Workspace.AppSettings.Operators.Multiplication)
        Dim objActivity As CActivity = OpenFromTree("Basic Facts and Operations")
        Program.Run(Sub()
                        ' Clicking toggles a box, so each box is clicked only when it is not
                        ' already in the wanted state.
                        If objActivity.Controls.chkAddition.Checked Then ClickControl(objActivity.Controls.chkAddition)
                        If Not objActivity.Controls.chkMultiplication.Checked Then ClickControl(objActivity.Controls.chkMultiplication)
                    End Sub)
        Dim colLines As List(Of String) = CallLines(objActivity)
        Assert.NotEmpty(colLines)
        Assert.All(colLines, Sub(l) Assert.Matches("^\d+ · \d+ \(\d+\)$|^\d+ \(\d+ · \d+\)$", l))
        ChooseMultiplicationSign("optMultiplication1", "Cancel")
        Assert.Equal("·", Program.Workspace.AppSettings.Operators.Multiplication)
    End Sub

    <Fact>
    Public Sub HelpOpensTheHelpFileInTheViewer()
        ' The log path, with its extension dropped, is set as the help viewer, so the help launch
        ' can be read back through WaitForFile.
        Dim strLog As String = Program.RecordCommand("xchm")
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", IO.Path.ChangeExtension(strLog, Nothing))
        ClickItem("bHelpContents")
        Assert.Contains("SchoolhouseBingo.chm", Program.WaitForFile(strLog))
        ' Deleting the log makes the second wait see only what the Options dialog's Help button
        ' writes; Cancel then closes the dialog.
        IO.File.Delete(strLog)
        Program.Dialogs.Enqueue(Sub(objDialog As Form)
                                    Program.PressButton(objDialog, "Help")
                                    Program.PressButton(objDialog, "Cancel")
                                End Sub)
        ClickItem("bOptions")
        ' The second launch must end with the help file's path and a newline.
        Assert.EndsWith("/SchoolhouseBingo.chm" & vbLf, Program.WaitForFile(strLog))
    End Sub

    ''' <summary>
    ''' The About dialog shows the name and the assembly version as Major.Minor.Build, leaving out
    ''' the revision.
    ''' </summary>
    <Fact>
    Public Sub AboutShowsNameAndVersion()
        Dim colTexts As New List(Of String)
        Program.Dialogs.Enqueue(Sub(objDialog As Form)
                                    colTexts.Add(CType(objDialog, FAbout).lblName.Text)
                                    colTexts.Add(CType(objDialog, FAbout).lblVersion.Text)
                                    Program.PressButton(objDialog, "OK")
                                End Sub)
        ClickItem("bAbout")
        Dim objVersion As Version = GetType(FWorkspace).Assembly.GetName().Version
        Assert.Equal({"ElriRix", "Version " & objVersion.Major & "." & objVersion.Minor & "." & objVersion.Build}, colTexts)
    End Sub

    ''' <summary>
    ''' Web and mail links both go through the recorded opener; deleting the log between them keeps
    ''' the two checks apart.
    ''' </summary>
    <Fact>
    Public Sub WebAndMailLinksGoToTheSystemsOpener()
        Dim strLog As String = Program.RecordCommand("xdg-open")
        ClickItem("bForums")
        Assert.Contains("http://www.vendor.example/forums", Program.WaitForFile(strLog))
        IO.File.Delete(strLog)
        ClickItem("bStartPage")
        ' The mail link is on the start page, so that page is opened first.
        Program.Run(Sub() ClickControl(CStartPage.Create().lnklblSupportEmail))
        Assert.Contains("mailto:support@northwindlearning.example", Program.WaitForFile(strLog))
    End Sub

    ''' <summary>
    ''' Zoom text that is not a number, committed with Enter, must produce exactly one handled error
    ''' report naming the FWorkspace module and the application.
    ''' </summary>
    <Fact>
    Public Sub AHandledErrorShowsTheReport()
        OpenFromTree("Traditional Bingo")
        Dim colReports As List(Of String) = Program.RunForReports(Sub()
                                                                      Dim objCombo As ComboBox = CType(FindItem("bZoom"), ToolStripComboBox).ComboBox
                                                                      objCombo.Text = "big"
                                                                      Program.CallPrivate(objCombo, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                                                  End Sub)
        Assert.Single(colReports)
        Assert.Contains("MODULE:  FWorkspace", colReports(0))
        Assert.Contains("APPLICATION:  ElriRix", colReports(0))
    End Sub

End Class
