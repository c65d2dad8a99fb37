' Stand-in for Xceed.Grid, the commercial grid that the content editor (FDataGrid) was written
' against and that no registry serves. Only the members ElriRix calls, carried by a Windows Forms
' DataGridView: columns, data rows made from a row template, cells with values and edit events,
' and the grid's KeyDown raised for Tab, Shift+Tab and the arrows while a cell is edited.
' Licenser.LicenseKey is kept as a setting; no key is made or checked here.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Xceed.Grid

    Public Class Licenser
        Public Shared Property LicenseKey As String
    End Class

    Public Enum GridScrollBars
        None
    End Enum

    Public Enum HorizontalAlignment
        Left
        Center
        Right
    End Enum

    Public Class EnteringEditEventArgs
        Inherits EventArgs
    End Class

    Public Class LeavingEditEventArgs
        Inherits EventArgs
    End Class

    Public Class RowSelectorPane
        Private ReadOnly _objGrid As GridControl

        Friend Sub New(ByVal objGrid As GridControl)
            _objGrid = objGrid
        End Sub

        Public Property Visible As Boolean
            Get
                Return _objGrid.View.RowHeadersVisible
            End Get
            Set(ByVal value As Boolean)
                _objGrid.View.RowHeadersVisible = value
            End Set
        End Property
    End Class

    ''' <summary>The row of column titles at the top of the grid.</summary>
    Public Class ColumnManagerRow
        Implements ISupportInitialize

        Friend Grid As GridControl
        Private _intHeight As Integer = 18
        Private _blnAllowColumnReorder As Boolean
        Private _blnAllowColumnResize As Boolean

        ''' <summary>
        ''' AllowSort and AllowDrop are only stored, and Column.Apply makes every column
        ''' NotSortable. In Xceed.Grid, AllowSort lets a click on a column title sort the rows; in
        ''' this stub no sorting ever happens.
        ''' </summary>
        Public Property AllowSort As Boolean
        Public Property AllowDrop As Boolean

        Public Property Height As Integer
            Get
                Return _intHeight
            End Get
            Set(ByVal value As Integer)
                _intHeight = value
                Apply()
            End Set
        End Property

        Public Property AllowColumnReorder As Boolean
            Get
                Return _blnAllowColumnReorder
            End Get
            Set(ByVal value As Boolean)
                _blnAllowColumnReorder = value
                Apply()
            End Set
        End Property

        Public Property AllowColumnResize As Boolean
            Get
                Return _blnAllowColumnResize
            End Get
            Set(ByVal value As Boolean)
                _blnAllowColumnResize = value
                Apply()
            End Set
        End Property

        Friend Sub Apply()
            If Grid Is Nothing Then Exit Sub
            Grid.View.ColumnHeadersVisible = True
            Grid.View.ColumnHeadersHeight = Math.Max(4, _intHeight)
            Grid.View.AllowUserToOrderColumns = _blnAllowColumnReorder
            Grid.View.AllowUserToResizeColumns = _blnAllowColumnResize
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class FixedHeaderRowCollection
        Inherits System.Collections.ObjectModel.Collection(Of ColumnManagerRow)

        Private ReadOnly _objGrid As GridControl

        Friend Sub New(ByVal objGrid As GridControl)
            _objGrid = objGrid
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ColumnManagerRow)
            MyBase.InsertItem(index, item)
            item.Grid = _objGrid
            item.Apply()
        End Sub
    End Class

    Public Class Column
        Private _strTitle As String = ""
        Private _intWidth As Integer = 100
        Private _eAlignment As HorizontalAlignment
        Private _objCellEditor As Editors.GridRichTextBox
        Friend ViewColumn As DataGridViewTextBoxColumn

        Public Sub New()
            Me.New("", GetType(String))
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal dataType As Type)
            Me.FieldName = fieldName
            Me.DataType = dataType
        End Sub

        Public ReadOnly Property FieldName As String
        Public ReadOnly Property DataType As Type
        Public Property Index As Integer = -1

        Public ReadOnly Property VisibleIndex As Integer
            Get
                If ViewColumn Is Nothing Then Return Index
                Return ViewColumn.DisplayIndex
            End Get
        End Property

        Public Property Title As String
            Get
                Return _strTitle
            End Get
            Set(ByVal value As String)
                _strTitle = value
                Apply()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _intWidth
            End Get
            Set(ByVal value As Integer)
                _intWidth = value
                Apply()
            End Set
        End Property

        Public Property HorizontalAlignment As HorizontalAlignment
            Get
                Return _eAlignment
            End Get
            Set(ByVal value As HorizontalAlignment)
                _eAlignment = value
                Apply()
            End Set
        End Property

        ''' <summary>The editor the column's cells are edited in: a multi-line box of MaxLength characters.</summary>
        Public Property CellEditor As Editors.GridRichTextBox
            Get
                Return _objCellEditor
            End Get
            Set(ByVal value As Editors.GridRichTextBox)
                _objCellEditor = value
                Apply()
            End Set
        End Property

        Friend Sub Apply()
            If ViewColumn Is Nothing Then Exit Sub
            ViewColumn.HeaderText = _strTitle
            ViewColumn.Width = Math.Max(5, _intWidth)
            ViewColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Select Case _eAlignment
                Case HorizontalAlignment.Center : ViewColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case HorizontalAlignment.Right : ViewColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case Else : ViewColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End Select
            If _objCellEditor IsNot Nothing Then
                ViewColumn.MaxInputLength = _objCellEditor.MaxLength
                ViewColumn.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            End If
        End Sub
    End Class

    Public Class ColumnList
        Inherits System.Collections.ObjectModel.Collection(Of Column)

        Private ReadOnly _objGrid As GridControl

        Friend Sub New(ByVal objGrid As GridControl)
            _objGrid = objGrid
        End Sub

        Public Function GetColumnAtVisibleIndex(ByVal visibleIndex As Integer) As Column
            For Each objColumn As Column In Me
                If objColumn.VisibleIndex = visibleIndex Then Return objColumn
            Next
            Return Nothing
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Column)
            MyBase.InsertItem(index, item)
            _objGrid.ColumnAdded(item, index)
        End Sub
    End Class

    Public Class DataCell
        Private _objValue As Object
        Private _blnReadOnly As Boolean
        Private _clrBackColor As Color = Color.Empty
        Friend Row As DataRow
        Friend Index As Integer

        Public Event EnteringEdit(ByVal sender As Object, ByVal e As EnteringEditEventArgs)
        Public Event LeavingEdit(ByVal sender As Object, ByVal e As LeavingEditEventArgs)

        Public Property Value As Object
            Get
                Return _objValue
            End Get
            Set(ByVal value As Object)
                _objValue = value
                Dim objViewCell As DataGridViewCell = ViewCell
                If objViewCell IsNot Nothing Then objViewCell.Value = value
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return _blnReadOnly
            End Get
            Set(ByVal value As Boolean)
                _blnReadOnly = value
                Apply()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _clrBackColor
            End Get
            Set(ByVal value As Color)
                _clrBackColor = value
                Apply()
            End Set
        End Property

        Public ReadOnly Property IsBeingEdited As Boolean
            Get
                Dim objViewCell As DataGridViewCell = ViewCell
                Return objViewCell IsNot Nothing AndAlso objViewCell.IsInEditMode
            End Get
        End Property

        ''' <summary>Makes the cell current and opens its editor.</summary>
        Public Sub EnterEdit()
            Dim objViewCell As DataGridViewCell = ViewCell
            If objViewCell Is Nothing OrElse _blnReadOnly Then Exit Sub
            Row.Grid.CurrentCell = Me
            Row.Grid.View.BeginEdit(False)
        End Sub

        Friend ReadOnly Property ViewCell As DataGridViewCell
            Get
                If Row Is Nothing OrElse Row.Grid Is Nothing OrElse Row.Index < 0 Then Return Nothing
                Return Row.Grid.View.Rows(Row.Index).Cells(Index)
            End Get
        End Property

        ''' <summary>A cell of a new row takes the template cell's settings and edit handlers.</summary>
        Friend Sub CopyFrom(ByVal objTemplate As DataCell)
            _blnReadOnly = objTemplate._blnReadOnly
            _clrBackColor = objTemplate._clrBackColor
            EnteringEditEvent = objTemplate.EnteringEditEvent
            LeavingEditEvent = objTemplate.LeavingEditEvent
        End Sub

        Friend Sub Apply()
            Dim objViewCell As DataGridViewCell = ViewCell
            If objViewCell Is Nothing Then Exit Sub
            objViewCell.ReadOnly = _blnReadOnly
            objViewCell.Style.BackColor = _clrBackColor
            objViewCell.Value = _objValue
        End Sub

        Friend Sub OnEnteringEdit()
            RaiseEvent EnteringEdit(Me, New EnteringEditEventArgs)
        End Sub

        Friend Sub OnLeavingEdit()
            RaiseEvent LeavingEdit(Me, New LeavingEditEventArgs)
        End Sub

        Friend Sub TakeViewValue()
            Dim objViewCell As DataGridViewCell = ViewCell
            If objViewCell Is Nothing Then Exit Sub
            If TypeOf objViewCell.Value Is DBNull Then
                _objValue = Nothing
            Else
                _objValue = objViewCell.Value
            End If
        End Sub
    End Class

    Public Class DataRow
        Implements ISupportInitialize

        Friend Grid As GridControl
        Friend Index As Integer = -1

        Public ReadOnly Property Cells As New List(Of DataCell)
        Public Property Height As Integer = 18

        Friend Sub AddCell(ByVal objCell As DataCell)
            objCell.Row = Me
            objCell.Index = Cells.Count
            Cells.Add(objCell)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DataRowList
        Private ReadOnly _objGrid As GridControl
        Private ReadOnly _colRows As New List(Of DataRow)

        Friend Sub New(ByVal objGrid As GridControl)
            _objGrid = objGrid
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As DataRow
            Get
                Return _colRows(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _colRows.Count
            End Get
        End Property

        Friend ReadOnly Property Rows As List(Of DataRow)
            Get
                Return _colRows
            End Get
        End Property

        ''' <summary>Adds a row whose cells copy the grid's row template.</summary>
        Public Function AddNew() As DataRow
            Dim objRow As New DataRow
            objRow.Height = _objGrid.DataRowTemplate.Height
            For Each objTemplateCell As DataCell In _objGrid.DataRowTemplate.Cells
                Dim objCell As New DataCell
                objCell.CopyFrom(objTemplateCell)
                objRow.AddCell(objCell)
            Next
            objRow.Grid = _objGrid
            objRow.Index = _objGrid.View.Rows.Add()
            _objGrid.View.Rows(objRow.Index).Height = Math.Max(4, objRow.Height)
            _colRows.Add(objRow)
            For Each objCell As DataCell In objRow.Cells
                objCell.Apply()
            Next
            Return objRow
        End Function
    End Class

    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Private _objDataRowTemplate As New DataRow

        Public Sub New()
            View = New GridView(Me)
            View.Dock = DockStyle.Fill
            View.AllowUserToAddRows = False
            View.AllowUserToDeleteRows = False
            View.AllowUserToResizeRows = False
            View.ColumnHeadersVisible = False
            View.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            View.EditMode = DataGridViewEditMode.EditOnEnter
            View.SelectionMode = DataGridViewSelectionMode.CellSelect
            View.MultiSelect = False
            Controls.Add(View)
            Columns = New ColumnList(Me)
            DataRows = New DataRowList(Me)
            FixedHeaderRows = New FixedHeaderRowCollection(Me)
            RowSelectorPane = New RowSelectorPane(Me)
        End Sub

        Friend ReadOnly Property View As GridView
        Public ReadOnly Property Columns As ColumnList
        Public ReadOnly Property DataRows As DataRowList
        Public ReadOnly Property FixedHeaderRows As FixedHeaderRowCollection
        Public ReadOnly Property RowSelectorPane As RowSelectorPane
        ''' <summary>
        ''' ScrollBars, SelectionMode and the two inactive selection colours are stored but never
        ''' passed to the DataGridView. So, unlike Xceed.Grid, setting GridScrollBars.None does not
        ''' hide the scroll bars here.
        ''' </summary>
        Public Property ScrollBars As GridScrollBars
        Public Property SelectionMode As SelectionMode
        Public Property InactiveSelectionBackColor As Color
        Public Property InactiveSelectionForeColor As Color

        Public Property SelectionBackColor As Color
            Get
                Return View.DefaultCellStyle.SelectionBackColor
            End Get
            Set(ByVal value As Color)
                View.DefaultCellStyle.SelectionBackColor = value
            End Set
        End Property

        Public Property SelectionForeColor As Color
            Get
                Return View.DefaultCellStyle.SelectionForeColor
            End Get
            Set(ByVal value As Color)
                View.DefaultCellStyle.SelectionForeColor = value
            End Set
        End Property

        Public Shadows Property BorderStyle As BorderStyle
            Get
                Return View.BorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                View.BorderStyle = value
            End Set
        End Property

        ''' <summary>Each new data row copies the cells of this row.</summary>
        Public Property DataRowTemplate As DataRow
            Get
                Return _objDataRowTemplate
            End Get
            Set(ByVal value As DataRow)
                _objDataRowTemplate = value
                While value.Cells.Count < Columns.Count
                    value.AddCell(New DataCell)
                End While
                View.RowTemplate.Height = Math.Max(4, value.Height)
            End Set
        End Property

        ''' <summary>Setting it ends the edit of the cell that was current.</summary>
        Public Property CurrentCell As DataCell
            Get
                Dim objViewCell As DataGridViewCell = View.CurrentCell
                If objViewCell Is Nothing OrElse objViewCell.RowIndex < 0 OrElse objViewCell.RowIndex >= DataRows.Count Then Return Nothing
                Return DataRows(objViewCell.RowIndex).Cells(objViewCell.ColumnIndex)
            End Get
            Set(ByVal value As DataCell)
                If View.IsCurrentCellInEditMode Then View.EndEdit()
                View.CurrentCell = value.ViewCell
            End Set
        End Property

        Public ReadOnly Property CurrentRow As DataRow
            Get
                Dim objCell As DataCell = CurrentCell
                If objCell Is Nothing Then Return Nothing
                Return objCell.Row
            End Get
        End Property

        Public ReadOnly Property CurrentColumn As Column
            Get
                Dim objCell As DataCell = CurrentCell
                If objCell Is Nothing Then Return Nothing
                Return Columns(objCell.Index)
            End Get
        End Property

        ''' <summary>The data rows in the order they are shown, which is the order they were added in.</summary>
        Public Function GetSortedDataRows(ByVal recursive As Boolean) As Collections.ReadOnlyDataRowList
            Return New Collections.ReadOnlyDataRowList(New List(Of DataRow)(DataRows.Rows))
        End Function

        Friend Sub ColumnAdded(ByVal objColumn As Column, ByVal intIndex As Integer)
            objColumn.Index = intIndex
            objColumn.ViewColumn = New DataGridViewTextBoxColumn
            objColumn.ViewColumn.Name = objColumn.FieldName
            objColumn.ViewColumn.ValueType = objColumn.DataType
            View.Columns.Insert(intIndex, objColumn.ViewColumn)
            objColumn.Apply()
            _objDataRowTemplate.AddCell(New DataCell)
            For Each objRow As DataRow In DataRows.Rows
                objRow.AddCell(New DataCell)
            Next
        End Sub

        Friend Function CellAt(ByVal intRow As Integer, ByVal intColumn As Integer) As DataCell
            If intRow < 0 OrElse intRow >= DataRows.Count OrElse intColumn < 0 Then Return Nothing
            Return DataRows(intRow).Cells(intColumn)
        End Function

        ''' <summary>Raises the grid's KeyDown; True when a handler marked it handled.</summary>
        Friend Function RaiseEditKey(ByVal keyData As Keys) As Boolean
            Dim e As New KeyEventArgs(keyData)
            OnKeyDown(e)
            Return e.Handled
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The DataGridView that shows a GridControl and reports its edits and keys.</summary>
    Friend Class GridView
        Inherits DataGridView

        Private ReadOnly _objGrid As GridControl

        Friend Sub New(ByVal objGrid As GridControl)
            _objGrid = objGrid
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If IsCurrentCellInEditMode Then
                Select Case keyData
                    Case Keys.Tab, Keys.Shift Or Keys.Tab, Keys.Left, Keys.Right, Keys.Up, Keys.Down
                        If _objGrid.RaiseEditKey(keyData) Then Return True
                End Select
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            Dim objCell As DataCell = _objGrid.CellAt(e.RowIndex, e.ColumnIndex)
            e.Cancel = objCell IsNot Nothing AndAlso objCell.ReadOnly
            MyBase.OnCellBeginEdit(e)
            If objCell IsNot Nothing AndAlso Not e.Cancel Then objCell.OnEnteringEdit()
        End Sub

        Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            Dim objCell As DataCell = _objGrid.CellAt(e.RowIndex, e.ColumnIndex)
            If objCell Is Nothing Then Exit Sub
            objCell.TakeViewValue()
            objCell.OnLeavingEdit()
        End Sub

        Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            Dim objCell As DataCell = _objGrid.CellAt(e.RowIndex, e.ColumnIndex)
            If objCell IsNot Nothing Then objCell.TakeViewValue()
        End Sub
    End Class

End Namespace

Namespace Xceed.Grid.Editors

    ''' <summary>The editor settings of a column: a multi-line box.</summary>
    Public Class GridRichTextBox
        ''' <summary>
        ''' Only MaxLength is read, by Column.Apply; Height, Width and BorderStyle are stored and
        ''' change nothing. The cells are edited in the DataGridView's own text box, not in a rich
        ''' text editor as in Xceed.Grid.
        ''' </summary>
        Public Property Height As Integer
        Public Property Width As Integer
        Public Property MaxLength As Integer = 32767
        Public Property BorderStyle As BorderStyle
    End Class

End Namespace

Namespace Xceed.Grid.Collections

    Public Class ReadOnlyDataRowList
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of DataRow)

        Friend Sub New(ByVal colRows As IList(Of DataRow))
            MyBase.New(colRows)
        End Sub
    End Class

End Namespace
