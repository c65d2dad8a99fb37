Imports ElriRix

''' <summary>Saving and opening .bng files, page setup and printing.</summary>
<Collection("Program")>
Public Class DocumentTests

    <Fact>
    Public Sub SaveAsWritesTheFileAndOpenBringsItBackOnce()
        Dim objSource As CActivity = OpenFromTree("Countries and Capitals")
        ' Changed on the program's thread so that the reopened file can be checked for both
        ' values.
        Program.Run(Sub()
                        objSource.Controls.cboCardLayout.SelectedItem = "2 x 2"
                        objSource.Document.CallPageLineWidth = 3
                    End Sub)
        Dim strPath As String = Program.TempPath("Capitals.bng")
        ' Save As opens a file dialog, so its answer is queued before the click.
        Program.Dialogs.Enqueue(Program.AnswerFileDialog(strPath))
        ClickItem("bSaveAs")
        Assert.True(IO.File.Exists(strPath))
        ' After saving, the active activity takes the file's name as its title and keeps the full
        ' path.
        Dim objSaved As CActivity = ActiveActivity()
        Assert.Equal("Capitals.bng", objSaved.ActivityTitle)
        Assert.Equal(strPath, objSaved.ActivityFilePath)

        ' Clears the dialogs seen so far, so the next check sees only those of this Open.
        Program.TakeSeenDialogs()
        Program.Dialogs.Enqueue(Program.AnswerFileDialog(strPath))
        ClickItem("bOpen")
        ' Opening a file that is already open shows a message box captioned Open and adds no
        ' second activity.
        Assert.Contains("MessageBoxForm: Open", Program.TakeSeenDialogs())
        Assert.Equal(1, Program.Workspace.Activities.Cast(Of CActivity).Count(Function(a) a.ActivityTitle = "Capitals.bng"))

        ' Closing first makes the next Open read the activity back from the saved file.
        ClickItem("bClose")
        Program.Dialogs.Enqueue(Program.AnswerFileDialog(strPath))
        ClickItem("bOpen")
        Dim objOpened As CActivity = ActiveActivity()
        Assert.Equal("Capitals.bng", objOpened.ActivityTitle)
        Assert.Equal("Edit", objOpened.ActivityName)
        Assert.Equal("2 x 2", objOpened.Controls.cboCardLayout.Text)
        Assert.Equal(3.0F, objOpened.Document.CallPageLineWidth)
        Assert.Equal(objSource.DataColumns(4).DataItems(7).Question, objOpened.DataColumns(4).DataItems(7).Question)
        Assert.Equal(4, objOpened.Document.Pages(0).Tables.Count)

        Program.Run(Sub() objOpened.DataColumns(0).DataItems(0).Answer = "Atlantis")
        ' With a file path set, Save writes to it without a dialog; the file holds the answer as
        ' an Answer element.
        ClickItem("bSave")
        Assert.Contains("<Answer>Atlantis</Answer>", IO.File.ReadAllText(strPath))
    End Sub

    ''' <summary>File > Page Setup, the orientation of that name, OK.</summary>
    Private Shared Sub SetUpPage(ByVal strOrientation As String)
        ' The handler finds the radio button by control name anywhere in the dialog, clicks it and
        ' presses OK.
        Program.Dialogs.Enqueue(Sub(objDialog As Form)
                                    ClickControl(objDialog.Controls.Find(strOrientation, True)(0))
                                    Program.PressButton(objDialog, "OK")
                                End Sub)
        ClickItem("bPageSetup")
    End Sub

    <Fact>
    Public Sub PageSetupIsKeptAndRegeneratesThePages()
        Dim objActivity As CActivity = OpenFromTree("Traditional Bingo")
        ' Read before the change, so the landscape width can be compared with it.
        Dim intPortraitWidth As Integer = objActivity.Document.PageWidth
        SetUpPage("radio_landscape")
        Assert.True(Program.Workspace.AppSettings.PrinterSettings.Landscape)
        Assert.Equal("Letter", Program.Workspace.AppSettings.PrinterSettings.PaperName)
        Assert.True(objActivity.Document.PageWidth > intPortraitWidth)
        ' Rounded by CInt: a page width of 850 at zoom 0.5 gives a preview 425 wide.
        Assert.Equal(CInt(objActivity.Document.PageWidth * objActivity.Document.Zoom), objActivity.Controls.picPage.Width)

        ' The program runs once for all tests, so the printer settings are put back to portrait
        ' for the ones after.
        SetUpPage("radio_portrait")
        Assert.False(Program.Workspace.AppSettings.PrinterSettings.Landscape)
    End Sub

    ''' <summary>A word of a printed page and its box, in points from the paper's top left corner.</summary>
    Private Structure PrintedWord
        Public Text As String
        Public Box As RectangleF
    End Structure

    ''' <summary>File > Print, OK; the words of each page of the PDF that the printer writes to ~/PDF.</summary>
    Private Shared Function PrintToPdf() As List(Of List(Of PrintedWord))
        Dim strFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        IO.Directory.CreateDirectory(strFolder)
        ' Files present before printing are listed, so the first new file is taken as the printed
        ' one.
        Dim colBefore As String() = IO.Directory.GetFiles(strFolder)
        Program.Dialogs.Enqueue(Sub(objDialog As Form) Program.PressButton(objDialog, "OK"))
        ClickItem("bPrint")
        ' Polls up to 100 times at 300 ms, about 30 seconds, before giving up with a
        ' TimeoutException.
        For intTry As Integer = 1 To 100
            Threading.Thread.Sleep(300)
            Dim strPdf As String = IO.Directory.GetFiles(strFolder).FirstOrDefault(Function(f) Not colBefore.Contains(f))
            If strPdf Is Nothing Then Continue For
            ' pdftotext -bbox writes each page and each word with its box to standard output.
            Dim objProcess As Process = Process.Start(New ProcessStartInfo("pdftotext", "-bbox """ & strPdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim strText As String = objProcess.StandardOutput.ReadToEnd()
            objProcess.WaitForExit()
            ' A failed run, or output without the closing doc tag, waits for the next try, as the
            ' PDF may still be being written.
            If objProcess.ExitCode <> 0 OrElse Not strText.Contains("</doc>") Then Continue For
            Dim colPages As New List(Of List(Of PrintedWord))
            ' Each page tag starts a new list, and each word that follows goes into the last one.
            For Each objMatch As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(strText, "<page |<word xMin=""([\d.]+)"" yMin=""([\d.]+)"" xMax=""([\d.]+)"" yMax=""([\d.]+)"">([^<]*)<")
                If objMatch.Value = "<page " Then
                    colPages.Add(New List(Of PrintedWord))
                Else
                    ' Parsed with the invariant culture so that the decimal point reads the same
                    ' under any locale.
                    Dim sngValues As Single() = Enumerable.Range(1, 4).Select(Function(g) Single.Parse(objMatch.Groups(g).Value, Globalization.CultureInfo.InvariantCulture)).ToArray()
                    colPages.Last().Add(New PrintedWord With {.Text = objMatch.Groups(5).Value, .Box = RectangleF.FromLTRB(sngValues(0), sngValues(1), sngValues(2), sngValues(3))})
                End If
            Next
            Return colPages
        Next
        Throw New TimeoutException("The printer wrote no PDF.")
    End Function

    <Fact>
    Public Sub PrintPrintsEveryPageAsPreviewedWithTheTrialStamp()
        Dim objActivity As CActivity = OpenFromTree("Traditional Bingo")
        For Each strOrientation As String In {"radio_portrait", "radio_landscape"}
            SetUpPage(strOrientation)
            Dim colPages As List(Of List(Of PrintedWord)) = PrintToPdf()
            Assert.Equal(objActivity.Document.Pages.Count, colPages.Count)
            For intPage As Integer = 0 To colPages.Count - 1
                Dim objPage As CDocumentPage = objActivity.Document.Pages(intPage)
                Dim colWords As List(Of PrintedWord) = colPages(intPage)
                Assert.Equal(objPage.Tables.Count, colWords.Where(Function(w) w.Text = "Unlicensed").Count())
                ' Each cell's text prints in its cell, at the page's font size: one hundredth of an
                ' inch of the preview is 0.72 points.
                For Each objCell As CCell In objPage.Tables.Cast(Of CTable).SelectMany(Function(t) t.Cells.Cast(Of CCell))
                    ' Hundredths of an inch times 0.72 gives points: a Left of 100 becomes 72.
                    Dim objBox As New RectangleF(objCell.Left * 0.72F, objCell.Top * 0.72F, objCell.Width * 0.72F, objCell.Height * 0.72F)
                    ' Only the first word is sought, since pdftotext splits text into words; with
                    ' a 12 point font the word's box must be between 9.6 and 13.2 high.
                    Assert.True(colWords.Any(Function(w) w.Text = objCell.Text.Split(" "c)(0) AndAlso objBox.Contains(w.Box) AndAlso w.Box.Height > objPage.Font.Size * 0.8F AndAlso w.Box.Height < objPage.Font.Size * 1.1F),
                                strOrientation & ", page " & (intPage + 1) & ": " & objCell.Text)
                Next
            Next
        Next
        SetUpPage("radio_portrait")
    End Sub

End Class
