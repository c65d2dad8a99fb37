' Provides a modal editor for an activity's content: a one-row header grid for five column
' headers, and a ten-column question/answer grid with five pairs across and twenty numbered rows.
' The Load handler sizes and centres the form, then LoadGrid builds both grids and copies headers,
' questions and answers in from MStart.Workspace.ActiveActivity. Edits stay in the grid cells
' until OK runs SaveGrid, which writes them back to the same data items before the activity is
' regenerated, so Cancel discards them. ImportList fills empty pairs from a pipe-delimited text
' file, and the KeyDown handler moves the edit cursor between answer cells.
Imports System.ComponentModel
Imports System.IO
Imports Xceed.Grid.Editors
Public Class FDataGrid
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays True until the first Activated event, so ResizeGrids ignores panel resizes that fire
    ''' during setup, when the grid columns may not exist yet.
    ''' </summary>
    Private _blnFormLoading As Boolean = True
    Private _objActivity As Object
    Private _objDataColumns As CDataColumnCollection

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Property Activity() As Object
        Get
            Activity = _objActivity
        End Get
        Set(ByVal Value As Object)
            _objActivity = Value
        End Set
    End Property
    Public Property DataColumns() As CDataColumnCollection
        Get
            DataColumns = _objDataColumns
        End Get
        Set(ByVal Value As CDataColumnCollection)
            _objDataColumns = Value
        End Set
    End Property

    ''' <summary>
    ''' Restores the size saved by the Closing handler, then centres the form on the workspace; for
    ''' a workspace at Left 100 with Width 1000 and a form 600 wide, Left is 100 + 500 - 300 = 300.
    ''' </summary>
    Private Sub FDataGrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = MStart.Workspace.AppSettings.EditorSize.Width
        Me.Height = MStart.Workspace.AppSettings.EditorSize.Height
        Me.Left = CInt(MStart.Workspace.Left + MStart.Workspace.Width / 2 - Me.Width / 2)
        Me.Top = CInt(MStart.Workspace.Top + MStart.Workspace.Height / 2 - Me.Height / 2)
        LoadGrid()
    End Sub

    Private Sub FDataGrid_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        _blnFormLoading = False
        ResizeGrids()
    End Sub

    ''' <summary>
    ''' Builds both grids in code rather than in the designer, then loads the active activity's data
    ''' into them; any failure goes to HandleException and leaves the grids partly built.
    ''' </summary>
    Private Sub LoadGrid()
        Try
            SetToolTips()
            GridControl1.RowSelectorPane.Visible = False
            ColumnManagerRow1.AllowColumnReorder = False
            ColumnManagerRow1.AllowColumnResize = False
            ColumnManagerRow1.AllowDrop = False
            ColumnManagerRow1.Height = 18
            ColumnManagerRow2.AllowColumnReorder = False
            ColumnManagerRow2.AllowColumnResize = False
            ColumnManagerRow2.AllowDrop = False
            ColumnManagerRow2.Height = 18
            dataRowTemplate1.Height = 18
            dataRowTemplate2.Height = 18
            Dim intCount As Integer
            ' GridControl1 gets six string columns: column 0 is a read-only label column and
            ' columns 1 to 5 hold the five headers.
            For intCount = 0 To 5
                GridControl1.Columns.Add(New Xceed.Grid.Column("Column" & CStr(intCount), GetType(System.String)))
            Next intCount
            GridControl1.Columns(0).Title = ""
            dataRowTemplate1.Cells(0).ReadOnly = True
            dataRowTemplate1.Cells(0).BackColor = SystemColors.Control
            ' GridControl2 gets eleven columns: column 0 shows row numbers, and columns 1 to 10
            ' form five Question/Answer pairs, with pair k in columns 2k+1 and 2k+2.
            For intCount = 0 To 10
                GridControl2.Columns.Add(New Xceed.Grid.Column("Column" & CStr(intCount), GetType(System.String)))
            Next intCount
            dataRowTemplate2.Cells(0).ReadOnly = True
            dataRowTemplate2.Cells(0).BackColor = SystemColors.Control
            GridControl1.Columns(0).Width = 45
            For intCount = 1 To 5
                GridControl1.Columns(intCount).Title = "Column " & CStr(intCount)
                GridControl1.Columns(intCount).HorizontalAlignment = CType(1, Xceed.Grid.HorizontalAlignment)
            Next intCount
            GridControl2.Columns(0).Title = ""
            For intCount = 1 To 10 Step 2
                GridControl2.Columns(intCount).Title = "Question"
                GridControl2.Columns(intCount + 1).Title = "Answer"
            Next intCount

            gridRichTextBox.Height = 54
            gridRichTextBox.Width = 150
            gridRichTextBox.MaxLength = 100
            gridRichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            ' Every question and answer cell edits through the shared rich text box, which caps
            ' entries at 100 characters.
            For intCount = 1 To 10
                GridControl2.Columns(intCount).CellEditor = gridRichTextBox
            Next intCount
            ' The shading marks alternate headers and pairs: headers 2 and 4, and the second and
            ' fourth Question/Answer pairs.
            dataRowTemplate1.Cells(2).BackColor = Color.OldLace
            dataRowTemplate1.Cells(4).BackColor = Color.OldLace

            dataRowTemplate2.Cells(3).BackColor = Color.OldLace
            dataRowTemplate2.Cells(4).BackColor = Color.OldLace
            dataRowTemplate2.Cells(7).BackColor = Color.OldLace
            dataRowTemplate2.Cells(8).BackColor = Color.OldLace
            For intCount = 0 To 10
                GridControl2.Columns(intCount).HorizontalAlignment = CType(1, Xceed.Grid.HorizontalAlignment)
            Next intCount
            ' Only the editable columns get the highlight handlers, so the read-only row-number
            ' column never changes colour.
            For intCount = 1 To 10
                AddHandler dataRowTemplate2.Cells(intCount).EnteringEdit, AddressOf cell_EnteringEdit
                AddHandler dataRowTemplate2.Cells(intCount).LeavingEdit, AddressOf cell_LeavingEdit
            Next intCount

            ' Two header rows are created, but only row 0 is labelled and read or saved.
            For intCount = 0 To 1
                GridControl1.DataRows.AddNew()
            Next intCount
            GridControl1.DataRows(0).Cells(0).Value = "Header"

            ' Twenty-one rows are added but only the first twenty are numbered 1 to 20; items are
            ' placed by position, so item i of a data column goes to row i.
            For intCount = 0 To 20
                GridControl2.DataRows.AddNew()
            Next intCount
            For intCount = 0 To 19
                GridControl2.DataRows(intCount).Cells(0).Value = (intCount + 1).ToString
            Next intCount
            Dim intQuestionColumn As Integer = 1
            Dim objCol As CDataColumn
            Dim objItem As CDataItem
            Dim intItem As Integer

            ' Each data column fills the next pair of grid columns, moving two columns to the
            ' right per data column.
            For Each objCol In MStart.Workspace.ActiveActivity.DataColumns
                intItem = 0
                For Each objItem In objCol.DataItems
                    GridControl2.DataRows(intItem).Cells(intQuestionColumn).Value = objItem.Question
                    GridControl2.DataRows(intItem).Cells(intQuestionColumn + 1).Value = objItem.Answer
                    intItem += 1
                Next
                intQuestionColumn += 2
            Next
            ' Reads exactly five headers by index, so this relies on the active activity having at
            ' least five data columns.
            For intCount = 0 To 4
                GridControl1.DataRows(0).Cells(intCount + 1).Value = MStart.Workspace.ActiveActivity.DataColumns(intCount).ColumnHeader
            Next intCount
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub

    Private Sub SetToolTips()
        Try
            ToolTip1.SetToolTip(btnImport, "Import word lists saved as text files from Vocabulary Worksheet Factory.")
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Splits the header grid into ten equal units after the fixed 45-pixel label column; for a
    ''' width of 1045 the unit is 100, columns 1 to 4 get 200 each, and column 5 takes the
    ''' remainder, 1045 - 800 - 45 = 200.
    ''' </summary>
    Private Sub ResizeGrids()
        Try
            If _blnFormLoading = True Then Exit Sub
            Dim intWidth As Integer
            Dim intCount As Integer
            GridControl1.Columns(0).Width = 45
            intWidth = (GridControl1.Width - 45) \ 10
            For intCount = 1 To 4
                GridControl1.Columns(intCount).Width = (intWidth * 2)
            Next intCount
            Dim intLastWidth As Integer = GridControl1.Width - (intWidth * 8) - 45
            GridControl1.Columns(5).Width = intLastWidth

            ' The pair grid reuses the unit from the header grid, so each question or answer
            ' column is half a header wide; the last column absorbs what is left, e.g. 1045 - 900
            ' - 45 - 17 = 83 when both grids are 1045 wide.
            GridControl2.Columns(0).Width = 27
            For intCount = 1 To 9
                GridControl2.Columns(intCount).Width = intWidth
            Next intCount
            intLastWidth = GridControl2.Width - (intWidth * 9) - 45 - 17
            GridControl2.Columns(10).Width = intLastWidth
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Writes grid contents back into the data items in the same position order LoadGrid used, so a
    ''' data item and its cell always line up.
    ''' </summary>
    Private Sub SaveGrid()
        Try
            Dim intQuestionColumn As Integer = 1
            Dim objCol As CDataColumn
            Dim objItem As CDataItem
            Dim intItem As Integer
            For Each objCol In MStart.Workspace.ActiveActivity.DataColumns
                intItem = 0
                For Each objItem In objCol.DataItems
                    ' Empty cells are stored as empty strings so the CStr calls below give the
                    ' items "" rather than Nothing.
                    If GridControl2.DataRows(intItem).Cells(intQuestionColumn).Value = Nothing Then
                        GridControl2.DataRows(intItem).Cells(intQuestionColumn).Value = ""
                    End If
                    If GridControl2.DataRows(intItem).Cells(intQuestionColumn + 1).Value = Nothing Then
                        GridControl2.DataRows(intItem).Cells(intQuestionColumn + 1).Value = ""
                    End If
                    objItem.Question = CStr(GridControl2.DataRows(intItem).Cells(intQuestionColumn).Value)
                    objItem.Answer = CStr(GridControl2.DataRows(intItem).Cells(intQuestionColumn + 1).Value)
                    intItem += 1
                Next
                intQuestionColumn += 2
            Next
            ' Copies the five headers back from row 0 of the header grid, relying on the same
            ' five-column minimum as LoadGrid.
            For intCount As Integer = 0 To 4
                MStart.Workspace.ActiveActivity.DataColumns(intCount).ColumnHeader = (GridControl1.DataRows(0).Cells(intCount + 1).Value)
            Next intCount

        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Saving must come before Generate so the regenerated activity sees the edited questions,
    ''' answers and headers.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveGrid()
        MStart.Workspace.ActiveActivity.Generate()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub pnlGridBase_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlGridBase.Resize
        ResizeGrids()
    End Sub

    ''' <summary>
    ''' Highlights the cell being edited; the LeavingEdit handler undoes this.
    ''' </summary>
    Private Sub cell_EnteringEdit(ByVal sender As Object, ByVal e As Xceed.Grid.EnteringEditEventArgs)
        GridControl2.CurrentCell.BackColor = SystemColors.Highlight
    End Sub

    Private Sub cell_LeavingEdit(ByVal sender As Object, ByVal e As Xceed.Grid.LeavingEditEventArgs)
        ' Restores the colour from the row template for the same column, so shaded pairs go back
        ' to their shading rather than to a plain background.
        GridControl2.CurrentCell.BackColor = dataRowTemplate2.Cells(GridControl2.CurrentColumn.Index).BackColor
    End Sub

    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ImportList()
    End Sub

    ''' <summary>
    ''' Reads a pipe-delimited text file and places its entries into empty question/answer pairs of
    ''' the grid; the data items change only if the user later presses OK.
    ''' </summary>
    Private Sub ImportList()
        Try
            Dim intColumnArray As String() = Nothing
            Dim strLineArray As String() = Nothing
            Dim intPairArray As String() = Nothing
            Dim strSplit As String
            Dim intRecord As Integer
            Dim intMaxCol As Integer
            Dim objStreamReader As System.IO.StreamReader
            Dim chrDelimiter As Char
            Dim chrSearchByte As Char
            Dim strBuffer As String
            Dim intDelimiterPos As Integer
            Dim chrByteToFind As Char
            Dim strValue As String
            Dim intLoopEnd As Integer
            Dim intStartPos As Integer
            Dim intEndPos As Integer

            Dim intCell As Integer
            Dim intColumn As Integer
            Dim intCellColumn As Integer
            Dim intCellRow As Integer
            Dim intRowCount As Integer
            Dim intCount As Integer = 0
            Dim objDialog As New OpenFileDialog
            Dim intMaxRow As Integer = 0
            Dim strRecord As String = ""
            objDialog.Filter = "Text File (*.txt)|*.txt"
            If objDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim strFileName As String = objDialog.FileName

            If Not strFileName Is Nothing Then
                objStreamReader = New StreamReader(strFileName)
                ' ReadLine returns Nothing at end of file, and Nothing compares equal to "" here,
                ' so blank lines and the end marker are both skipped; each ReDim keeps one spare
                ' slot past the last line.
                Do
                    strRecord = objStreamReader.ReadLine()
                    If strRecord <> "" Then
                        ReDim Preserve strLineArray(intMaxRow + 1)
                        strLineArray(intMaxRow) = strRecord
                        intMaxRow = intMaxRow + 1
                    End If
                Loop While Not strRecord Is Nothing
                objStreamReader.Close()
            End If

            ' Only the first line's delimiter count decides the format for the whole file; an
            ' empty file leaves strLineArray Nothing, so this index fails and the Catch reports
            ' it.
            strSplit = strLineArray(0)
            intMaxCol = 0
            For Each chrDelimiter In strSplit
                If CStr(chrDelimiter) = "|" Then
                    intMaxCol = intMaxCol + 1
                End If
            Next

            ' Accepted layouts are one delimiter (two fields) or three delimiters (four fields);
            ' 0, 2 or more than 3 delimiters are rejected.
            If intMaxCol = 0 Or intMaxCol = 2 Or intMaxCol > 3 Then
                MessageBox.Show("Text file is not in a format that can be imported.", "File Import", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' For four-field lines, field 0 goes to intColumnArray and field 3 to intPairArray;
            ' for "a|b|c|d" those are "a" and "d", and the middle fields are dropped.
            If intMaxCol = 3 Then
                intCell = 0
                strBuffer = ""
                chrSearchByte = "|"c
                For intCount = 0 To intMaxRow - 1
                    intStartPos = 0
                    intEndPos = 0
                    ReDim Preserve intColumnArray(intCount + 1)
                    ReDim Preserve intPairArray(intCount + 1)
                    intCell = 0
                    Do
                        strRecord = strLineArray(intCount)
                        intEndPos = strRecord.IndexOf(chrSearchByte, intStartPos)
                        ' With no further delimiter, the field runs to the end of the line;
                        ' adjacent delimiters yield an empty field.
                        If intEndPos = -1 Then intEndPos = strRecord.Length
                        If intEndPos <> intStartPos Then
                            strBuffer = strRecord.Substring(intStartPos, (intEndPos - intStartPos))
                        Else
                            strBuffer = ""
                        End If
                        If (intCell) = 0 Then intColumnArray(intCount) = strBuffer
                        If (intCell) = 3 Then intPairArray(intCount) = strBuffer
                        intStartPos = intEndPos + 1
                        intCell = intCell + 1
                    Loop While intStartPos < strRecord.Length
                Next
            End If
            ' For two-field lines, the first field goes to intColumnArray and the second to
            ' intPairArray; a line with nothing after the pipe leaves its intPairArray slot unset.
            If intMaxCol = 1 Then
                intColumn = 0
                strValue = ""
                chrByteToFind = "|"c
                For intCount = 0 To intMaxRow - 1
                    intLoopEnd = 0
                    intDelimiterPos = 0
                    ReDim Preserve intColumnArray(intCount + 1)
                    ReDim Preserve intPairArray(intCount + 1)
                    intColumn = 0
                    Do
                        strRecord = strLineArray(intCount)
                        intDelimiterPos = strRecord.IndexOf(chrByteToFind, intLoopEnd)
                        If intDelimiterPos = -1 Then intDelimiterPos = strRecord.Length
                        If intDelimiterPos <> intLoopEnd Then
                            strValue = strRecord.Substring(intLoopEnd, (intDelimiterPos - intLoopEnd))
                        Else
                            strValue = ""
                        End If
                        If (intColumn) = 0 Then intColumnArray(intCount) = strValue
                        If (intColumn) = 1 Then intPairArray(intCount) = strValue
                        intLoopEnd = intDelimiterPos + 1
                        intColumn = intColumn + 1
                    Loop While intLoopEnd < strRecord.Length
                Next
            End If
            ' Walks the grid's pair positions left to right, five per row, and places each record
            ' in the next pair whose question and answer are both empty.
            intCellColumn = 1
            intRecord = 0
            intCellRow = 0
            intRowCount = intMaxRow
            For intCount = 0 To intRowCount - 1
                ' The second field becomes the Question and the first becomes the Answer, so
                ' "cat|a pet" yields Question "a pet" and Answer "cat".
                If (GridControl2.DataRows(intCellRow).Cells(intCellColumn).Value = "") And _
                   (GridControl2.DataRows(intCellRow).Cells(intCellColumn + 1).Value = "") Then
                    GridControl2.DataRows(intCellRow).Cells(intCellColumn).Value = intPairArray(intCount)
                    GridControl2.DataRows(intCellRow).Cells(intCellColumn + 1).Value = intColumnArray(intCount)
                Else
                    ' Stepping the counter back makes the same record retry at the next pair, so
                    ' occupied pairs are skipped without losing records.
                    intCount = intCount - 1
                End If
                intCellColumn = intCellColumn + 2
                intRecord = intRecord + 2
                If intCellColumn = 11 Then
                    intCellColumn = 1
                    intCellRow = intCellRow + 1
                End If
                ' intRecord grows by 2 for each pair position visited, so 200 stops the walk after
                ' 100 positions, which is 20 rows times 5 pairs; records beyond that are not
                ' placed.
                If intRecord >= 200 Then
                    Exit For
                End If
            Next intCount
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Overrides the grid's key handling only while a cell is being edited, keeping the user in
    ''' edit mode as the cursor moves; rows are taken in display order from GetSortedDataRows.
    ''' </summary>
    Private Sub GridControl2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridControl2.KeyDown
        If GridControl2.CurrentCell.IsBeingEdited = True Then
            If e.KeyData = Keys.Tab Or e.KeyData = Keys.Right Then
                Dim objRows As Xceed.Grid.Collections.ReadOnlyDataRowList
                Dim objCurrentRow As Xceed.Grid.DataRow
                Dim intCurrentRow As Integer
                Dim intCurrentColumn As Integer

                objRows = GridControl2.GetSortedDataRows(True)
                objCurrentRow = CType(GridControl2.CurrentRow, Xceed.Grid.DataRow)
                intCurrentRow = objRows.IndexOf(objCurrentRow)
                intCurrentColumn = GridControl2.CurrentColumn.VisibleIndex

                e.Handled = True
                ' Tab or Right moves to the next visible column; from the last column it goes to
                ' the first answer column of the next row, and from the last row it wraps to the
                ' top.
                If intCurrentColumn < GridControl2.Columns.Count - 1 Then
                    GridControl2.CurrentCell = objCurrentRow.Cells(GridControl2.Columns.GetColumnAtVisibleIndex(intCurrentColumn + 1).Index)
                    GridControl2.CurrentCell.EnterEdit()
                Else
                    If intCurrentRow < objRows.Count - 1 Then
                        GridControl2.CurrentCell = objRows(intCurrentRow + 1).Cells(GridControl2.Columns.GetColumnAtVisibleIndex(1).Index)
                        GridControl2.CurrentCell.EnterEdit()
                    Else
                        GridControl2.CurrentCell = objRows(0).Cells(GridControl2.Columns.GetColumnAtVisibleIndex(1).Index)
                        GridControl2.CurrentCell.EnterEdit()
                    End If
                End If

            ElseIf CInt(e.KeyData) = 65545 Or e.KeyData = Keys.Left Then
                Dim objRows As Xceed.Grid.Collections.ReadOnlyDataRowList
                Dim objCurrentRow As Xceed.Grid.DataRow
                Dim intCurrentRow As Integer
                Dim intCurrentColumn As Integer

                objRows = GridControl2.GetSortedDataRows(True)
                objCurrentRow = CType(GridControl2.CurrentRow, Xceed.Grid.DataRow)
                intCurrentRow = objRows.IndexOf(objCurrentRow)
                intCurrentColumn = GridControl2.CurrentColumn.VisibleIndex

                e.Handled = True
                ' Left or key code 65545 moves back one column but never into the row-number
                ' column at visible index 0; at the first cell of the top row the key is consumed
                ' and nothing moves.
                If intCurrentColumn > 1 Then
                    GridControl2.CurrentCell = objCurrentRow.Cells(GridControl2.Columns.GetColumnAtVisibleIndex(intCurrentColumn - 1).Index)
                    GridControl2.CurrentCell.EnterEdit()
                Else
                    If intCurrentRow > 0 Then
                        GridControl2.CurrentCell = objRows(intCurrentRow - 1).Cells(GridControl2.Columns.GetColumnAtVisibleIndex(GridControl2.Columns.Count - 1).Index)
                        GridControl2.CurrentCell.EnterEdit()
                    Else
                    End If
                End If
            ElseIf e.KeyData = Keys.Up Then
                Dim objRows As Xceed.Grid.Collections.ReadOnlyDataRowList
                Dim objCurrentRow As Xceed.Grid.DataRow
                Dim intCurrentRow As Integer
                Dim intCurrentColumn As Integer

                objRows = GridControl2.GetSortedDataRows(True)
                objCurrentRow = CType(GridControl2.CurrentRow, Xceed.Grid.DataRow)
                intCurrentRow = objRows.IndexOf(objCurrentRow)
                intCurrentColumn = GridControl2.CurrentColumn.VisibleIndex

                ' Up and Down use the visible index as the cell index, which holds because column
                ' reordering is turned off; the key is only marked handled when a move happens, so
                ' at the top or bottom row the grid handles it itself.
                If intCurrentRow > 0 Then
                    GridControl2.CurrentCell = objRows(intCurrentRow - 1).Cells(intCurrentColumn)
                    GridControl2.CurrentCell.EnterEdit()
                    e.Handled = True
                End If
            ElseIf e.KeyData = Keys.Down Then
                Dim objRows As Xceed.Grid.Collections.ReadOnlyDataRowList
                Dim objCurrentRow As Xceed.Grid.DataRow
                Dim intCurrentRow As Integer
                Dim intCurrentColumn As Integer

                objRows = GridControl2.GetSortedDataRows(True)
                objCurrentRow = CType(GridControl2.CurrentRow, Xceed.Grid.DataRow)
                intCurrentRow = objRows.IndexOf(objCurrentRow)
                intCurrentColumn = GridControl2.CurrentColumn.VisibleIndex

                If intCurrentRow < objRows.Count - 1 Then
                    GridControl2.CurrentCell = objRows(intCurrentRow + 1).Cells(intCurrentColumn)
                    GridControl2.CurrentCell.EnterEdit()
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the form size into the settings that the Load handler reads, so the editor reopens at
    ''' the size it was closed at.
    ''' </summary>
    Private Sub FDataGrid_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        MStart.Workspace.AppSettings.EditorSize.Width = Me.Width
        MStart.Workspace.AppSettings.EditorSize.Height = Me.Height
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try
            ShowHelpFile(Me, Application.StartupPath & "\SchoolhouseBingo.chm", HelpNavigator.Topic, "/html/Content Editor.htm")
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub

End Class
