Imports ElriRix

''' <summary>The custom activity and its content editor.</summary>
<Collection("Program")>
Public Class ContentEditorTests

    ''' <summary>
    ''' Writes the lines into a new folder of its own and returns the path for a file dialog handler
    ''' to type.
    ''' </summary>
    Private Shared Function WordList(ByVal ParamArray colLines() As String) As String
        Dim strPath As String = Program.TempPath("words.txt")
        IO.File.WriteAllLines(strPath, colLines)
        Return strPath
    End Function

    ''' <summary>File > New Custom, then Edit Content with the editor handled by objEdit.</summary>
    Private Shared Function EditNewCustom(ByVal objEdit As Action(Of FDataGrid)) As CActivity
        ClickItem("bNew")
        Dim objActivity As CActivity = ActiveActivity()
        ' Queued before the click, because the editor is modal: the dialog timer hands it the
        ' editor on the program's thread, and Run returns only after the handler closes it.
        Program.Dialogs.Enqueue(Sub(objDialog As Form) objEdit(CType(objDialog, FDataGrid)))
        Program.Run(Sub() ClickControl(objActivity.Controls.btnEditData))
        Return objActivity
    End Function

    <Fact>
    Public Sub ImportedAndTypedContentMakesTheCards()
        Dim colHeadings As New List(Of String)
        ' The assertions expect the line after the blank one to start the second column: cat fills
        ' the first column's first item, oak the second's.
        Dim strList As String = WordList("cat|a small pet", "", "oak|a tree with acorns")
        Dim objActivity As CActivity = EditNewCustom(Sub(objEditor As FDataGrid)
                                                         For intColumn As Integer = 1 To 5
                                                             ' Read inside the handler while the editor is still
                                                             ' open; the assertion expects B, I, N, G, O from
                                                             ' cells 1 to 5 and 20 from the second grid's row 19.
                                                             colHeadings.Add(CStr(objEditor.GridControl1.DataRows(0).Cells(intColumn).Value))
                                                         Next
                                                         colHeadings.Add(CStr(objEditor.GridControl2.DataRows(19).Cells(0).Value))
                                                         ' The import opens a file dialog, so its handler is
                                                         ' queued before the click.
                                                         Program.Dialogs.Enqueue(Program.AnswerFileDialog(strList))
                                                         ClickControl(objEditor.btnImport)
                                                         objEditor.GridControl1.DataRows(0).Cells(1).Value = "Pets"
                                                         ' Cell 10 of row 0 is the fifth column's first
                                                         ' answer, as the assertion on DataColumns(4)
                                                         ' expects.
                                                         objEditor.GridControl2.DataRows(0).Cells(10).Value = "seven"
                                                         objEditor.GridControl2.DataRows(0).Cells(9).Value = "3 + 4"
                                                         ClickControl(objEditor.btnOK)
                                                     End Sub)
        Assert.Equal({"B", "I", "N", "G", "O", "20"}, colHeadings)
        Assert.Equal("a small pet", objActivity.DataColumns(0).DataItems(0).Question)
        Assert.Equal("cat", objActivity.DataColumns(0).DataItems(0).Answer)
        Assert.Equal("oak", objActivity.DataColumns(1).DataItems(0).Answer)
        Assert.Equal("seven", objActivity.DataColumns(4).DataItems(0).Answer)
        Assert.Equal("Pets", objActivity.DataColumns(0).ColumnHeader)
        Assert.Equal("Pets", PageTexts(objActivity, 0)(0))
        Assert.Contains("a small pet (cat)", CallLines(objActivity))
    End Sub

    <Fact>
    Public Sub ImportTakesFourFieldLinesAndRefusesOtherLayouts()
        ' The assertions expect the four-field line's first field as the answer and its last as
        ' the question of the second column's first item.
        Dim strFour As String = WordList("tall|x|y|high up")
        Dim strBad As String = WordList("a|b|c")
        Dim objActivity As CActivity = EditNewCustom(Sub(objEditor As FDataGrid)
                                                         objEditor.GridControl2.DataRows(0).Cells(1).Value = "kept"
                                                         ' The three-field file comes first: it must be
                                                         ' refused with a File Import message box and leave
                                                         ' the typed cell alone.
                                                         Program.Dialogs.Enqueue(Program.AnswerFileDialog(strBad))
                                                         ClickControl(objEditor.btnImport)
                                                         Program.Dialogs.Enqueue(Program.AnswerFileDialog(strFour))
                                                         ClickControl(objEditor.btnImport)
                                                         ClickControl(objEditor.btnOK)
                                                     End Sub)
        ' The seen dialogs also include the editor and the file dialogs, so only containment is
        ' checked.
        Assert.Contains("MessageBoxForm: File Import", Program.TakeSeenDialogs())
        Assert.Equal("kept", objActivity.DataColumns(0).DataItems(0).Question)
        Assert.Equal("high up", objActivity.DataColumns(1).DataItems(0).Question)
        Assert.Equal("tall", objActivity.DataColumns(1).DataItems(0).Answer)
    End Sub

    <Fact>
    Public Sub TabMovesTheEditorAlongTheRowAndCancelKeepsTheContent()
        Dim colCells As New List(Of String)
        Dim objActivity As CActivity = EditNewCustom(Sub(objEditor As FDataGrid)
                                                         Dim objGrid As Xceed.Grid.GridControl = objEditor.GridControl2
                                                         ' Editing starts in cell 10, the row's last; traced:
                                                         ' Tab wraps to row 1 cell 1, Tab goes to cell 2,
                                                         ' Shift+Tab back to cell 1, Down to row 2 cell 1,
                                                         ' each still in edit.
                                                         objGrid.DataRows(0).Cells(10).EnterEdit()
                                                         For Each eKey As Keys In {Keys.Tab, Keys.Tab, Keys.Shift Or Keys.Tab, Keys.Down}
                                                             Program.CallPrivate(objEditor, "GridControl2_KeyDown", objGrid, New KeyEventArgs(eKey))
                                                             colCells.Add(objGrid.GetSortedDataRows(True).IndexOf(objGrid.CurrentRow) & "," & objGrid.CurrentColumn.Index & "," & objGrid.CurrentCell.IsBeingEdited)
                                                         Next
                                                         objGrid.CurrentCell.Value = "typed"
                                                         ' The text typed in row 2's cell 1 is dropped by
                                                         ' Cancel, so every question of the first column
                                                         ' stays empty.
                                                         ClickControl(objEditor.btnCancel)
                                                     End Sub)
        Assert.Equal({"1,1,True", "1,2,True", "1,1,True", "2,1,True"}, colCells)
        Assert.All(objActivity.DataColumns(0).DataItems.Cast(Of CDataItem), Sub(i) Assert.Equal("", i.Question))
    End Sub

End Class
