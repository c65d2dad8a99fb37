Imports ElriRix

''' <summary>Saving and opening .bng files, page setup and printing.</summary>
<Collection("Program")>
Public Class DocumentTests

    <Fact>
    Public Sub SaveAsWritesTheFileAndOpenBringsItBackOnce()
        Dim objSource As CActivity = OpenFromTree("Countries and Capitals")
        Program.Run(Sub()
                        objSource.Controls.cboCardLayout.SelectedItem = "2 x 2"
                        objSource.Document.CallPageLineWidth = 3
                    End Sub)
        Dim strPath As String = Program.TempPath("Capitals.bng")
        Program.Dialogs.Enqueue(Program.AnswerFileDialog(strPath))
        ClickItem("bSaveAs")
        Assert.True(IO.File.Exists(strPath))
        Dim objSaved As CActivity = ActiveActivity()
        Assert.Equal("Capitals.bng", objSaved.ActivityTitle)
        Assert.Equal(strPath, objSaved.ActivityFilePath)

        Program.TakeSeenDialogs()
        Program.Dialogs.Enqueue(Program.AnswerFileDialog(strPath))
        ClickItem("bOpen")
        Assert.Contains("MessageBoxForm: Open", Program.TakeSeenDialogs())
        Assert.Equal(1, Program.Workspace.Activities.Cast(Of CActivity).Count(Function(a) a.ActivityTitle = "Capitals.bng"))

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
        ClickItem("bSave")
        Assert.Contains("<Answer>Atlantis</Answer>", IO.File.ReadAllText(strPath))
    End Sub

    ''' <summary>File > Page Setup, the orientation of that name, OK.</summary>
    Private Shared Sub SetUpPage(ByVal strOrientation As String)
        Program.Dialogs.Enqueue(Sub(objDialog As Form)
                                    ClickControl(objDialog.Controls.Find(strOrientation, True)(0))
                                    Program.PressButton(objDialog, "OK")
                                End Sub)
        ClickItem("bPageSetup")
    End Sub

    <Fact>
    Public Sub PageSetupIsKeptAndRegeneratesThePages()
        Dim objActivity As CActivity = OpenFromTree("Traditional Bingo")
        Dim intPortraitWidth As Integer = objActivity.Document.PageWidth
        SetUpPage("radio_landscape")
        Assert.True(Program.Workspace.AppSettings.PrinterSettings.Landscape)
        Assert.Equal("Letter", Program.Workspace.AppSettings.PrinterSettings.PaperName)
        Assert.True(objActivity.Document.PageWidth > intPortraitWidth)
        Assert.Equal(CInt(objActivity.Document.PageWidth * objActivity.Document.Zoom), objActivity.Controls.picPage.Width)

        SetUpPage("radio_portrait")
        Assert.False(Program.Workspace.AppSettings.PrinterSettings.Landscape)
    End Sub

    <Fact>
    Public Sub PrintPrintsEveryPageWithTheTrialStamp()
        Dim objActivity As CActivity = OpenFromTree("Roman Numerals")
        Dim objPreview As New Drawing.Printing.PreviewPrintController
        Program.Run(Sub()
                        With objActivity.Document
                            .CardPageFontColor = Color.Blue
                            .CardPageLineColor = Color.Blue
                            .CallPageFontColor = Color.Blue
                            .CallPageLineColor = Color.Blue
                            .PrintDoc.PrintController = objPreview
                        End With
                    End Sub)
        Program.Dialogs.Enqueue(Sub(objDialog As Form) Program.PressButton(objDialog, "OK"))
        ClickItem("bPrint")
        Dim colPages As Drawing.Printing.PreviewPageInfo() = objPreview.GetPreviewPageInfo()
        Assert.Equal(objActivity.Document.Pages.Count, colPages.Length)
        ' Everything on a page is blue but the gray trial stamp.
        For Each objPage As Drawing.Printing.PreviewPageInfo In colPages
            Dim objImage As Bitmap = CType(objPage.Image, Bitmap)
            Dim intGray As Integer = 0
            For intX As Integer = 0 To objImage.Width - 1 Step 2
                For intY As Integer = 0 To objImage.Height - 1 Step 2
                    Dim clrPixel As Color = objImage.GetPixel(intX, intY)
                    If clrPixel.A > 0 AndAlso clrPixel.R = clrPixel.G AndAlso clrPixel.G = clrPixel.B AndAlso clrPixel.R < 200 Then intGray += 1
                Next
            Next
            Assert.True(intGray > 50, "no trial stamp on a page")
        Next
    End Sub

End Class
