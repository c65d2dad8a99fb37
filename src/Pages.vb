''' <summary>
''' Lays out a page as a grid of rows, columns and cells, then divides document pages into tables
''' that are gridded the same way inside their own bounds. The CPage constructor stores bounds and
''' styling and builds a header. It then calls BuildPage, which subtracts the header's height from
''' the usable area and fills the Rows, Cols and Cells collections. CDocumentPage depends on that
''' order, because it reads the inherited Cells to place its tables. Each CTable repeats the same
''' row, column and cell arithmetic within the rectangle it is given. The CollectionBase subclasses
''' hold these objects by index, and their Add, Remove and Item members report exceptions through
''' HandleException with the class's module name instead of throwing to the caller.
''' </summary>
Public Class CPage

#Region "Class Level Variables"

  ''' <summary>
  ''' Passed to HandleException so reported errors identify this class; the other classes that have
  ''' such a field pass theirs the same way.
  ''' </summary>
  Private _strModuleName As String = "CPage"
  ''' <summary>
  ''' Nothing assigned to an Integer is 0, so Index, Width, Height, Top and Left start at zero until
  ''' the constructor sets them.
  ''' </summary>
  Private _intIndex As Integer = Nothing
  Private _sngScale As Single
  Private _intWidth As Integer = Nothing
  Private _intHeight As Integer = Nothing
  Private _intTop As Integer = Nothing
  Private _intLeft As Integer = Nothing
  Private _objFont As Font
  Private _objFontColor As Color = Color.Black
  Private _objLineColor As Color = Color.Black
  Private _sngLineWidth As Single = 1.0F
  ''' <summary>
  ''' No constructor argument sets this, so the tables that CDocumentPage builds during construction
  ''' always use 25 for their gaps and offsets.
  ''' </summary>
  Private _intCellPadding As Integer = 25
  Private _intNumberOfRows As Integer = 1
  Private _intNumberOfCols As Integer = 1
  ''' <summary>
  ''' BuildPage overwrites this with NumberOfRows times NumberOfCols.
  ''' </summary>
  Private _intNumberOfCells As Integer = 1
  Private _objRows As New CRowCollection
  Private _objCols As New CColCollection
  Private _objCells As New CCellCollection
  ''' <summary>
  ''' Must exist before BuildPage runs, since BuildPage reads Header.Height to size and offset the
  ''' rows.
  ''' </summary>
  Private _objHeader As CHeader

#End Region

#Region "Public Properties"

  Public Property Index() As Integer
    Get
      Return _intIndex
    End Get
    Set(ByVal Value As Integer)
      _intIndex = Value
    End Set
  End Property
  Public Property Scale() As Single
    Get
      Return _sngScale
    End Get
    Set(ByVal Value As Single)
      _sngScale = Value
    End Set
  End Property
  Public Property Width() As Integer
    Get
      Return _intWidth
    End Get
    Set(ByVal Value As Integer)
      _intWidth = Value
    End Set
  End Property
  Public Property Height() As Integer
    Get
      Return _intHeight
    End Get
    Set(ByVal Value As Integer)
      _intHeight = Value
    End Set
  End Property
  Public Property Top() As Integer
    Get
      Return _intTop
    End Get
    Set(ByVal Value As Integer)
      _intTop = Value
    End Set
  End Property
  Public Property Left() As Integer
    Get
      Return _intLeft
    End Get
    Set(ByVal Value As Integer)
      _intLeft = Value
    End Set
  End Property
  Public Property Font() As Font
    Get
      Return _objFont
    End Get
    Set(ByVal Value As Font)
      _objFont = Value
    End Set
  End Property
  Public Property FontColor() As Color
    Get
      Return _objFontColor
    End Get
    Set(ByVal Value As Color)
      _objFontColor = Value
    End Set
  End Property
  Public Property LineColor() As Color
    Get
      Return _objLineColor
    End Get
    Set(ByVal Value As Color)
      _objLineColor = Value
    End Set
  End Property
  Public Property LineWidth() As Single
    Get
      Return _sngLineWidth
    End Get
    Set(ByVal Value As Single)
      _sngLineWidth = Value
    End Set
  End Property
  Public Property CellPadding() As Integer
    Get
      Return _intCellPadding
    End Get
    Set(ByVal Value As Integer)
      _intCellPadding = Value
    End Set
  End Property
  Public Property NumberOfRows() As Integer
    Get
      Return _intNumberOfRows
    End Get
    Set(ByVal Value As Integer)
      _intNumberOfRows = Value
    End Set
  End Property
  Public Property NumberOfCols() As Integer
    Get
      Return _intNumberOfCols
    End Get
    Set(ByVal Value As Integer)
      _intNumberOfCols = Value
    End Set
  End Property
  Public Property NumberOfCells() As Integer
    Get
      Return _intNumberOfCells
    End Get
    Set(ByVal Value As Integer)
      _intNumberOfCells = Value
    End Set
  End Property
  Public Property Cells() As CCellCollection
    Get
      Return _objCells
    End Get
    Set(ByVal Value As CCellCollection)
      _objCells = Value
    End Set
  End Property
  Public Property Rows() As CRowCollection
    Get
      Return _objRows
    End Get
    Set(ByVal Value As CRowCollection)
      _objRows = Value
    End Set
  End Property
  Public Property Cols() As CColCollection
    Get
      Return _objCols
    End Get
    Set(ByVal Value As CColCollection)
      _objCols = Value
    End Set
  End Property
  Public Property Header() As CHeader
    Get
      Return _objHeader
    End Get
    Set(ByVal Value As CHeader)
      _objHeader = Value
    End Set
  End Property

#End Region

#Region "Constructor"

  ''' <summary>
  ''' Assigns every value through the properties first, so the header and BuildPage see the final
  ''' bounds and counts. A failure in header creation or layout goes to HandleException and leaves
  ''' the collections as far as they were filled.
  ''' </summary>
  Public Sub New(ByVal intIndex As Integer, ByVal intTop As Integer, ByVal intLeft As Integer, ByVal intHeight As Integer, ByVal intWidth As Integer, ByVal intRows As Integer, ByVal intCols As Integer, ByVal objFont As Font, ByVal objFontColor As Color, ByVal objLineColor As Color, ByVal sngLineWidth As Single, ByVal sngScale As Single, ByVal strHeaderText As String)

    Index = intIndex
    Top = intTop
    Left = intLeft
    Height = intHeight
    Width = intWidth
    NumberOfRows = intRows
    NumberOfCols = intCols
    Font = objFont
    FontColor = objFontColor
    LineColor = objLineColor
    LineWidth = sngLineWidth
    Scale = sngScale

    Try

      ' A missing header text compares equal to an empty string in VB, so it takes the 0 branch
      ' just like a blank one.
      If Trim(strHeaderText) <> System.String.Empty Then
        ' Non-blank text passes 30 where the blank case passes 0; BuildPage then subtracts
        ' Header.Height from the page height and pushes the row tops down by it.
        Header = New CHeader(Width, 30, Left, Top, strHeaderText)
      Else
        Header = New CHeader(Width, 0, Left, Top, strHeaderText)
      End If

      BuildPage()

    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try
  End Sub

#End Region

#Region "Public Methods"

  ''' <summary>
  ''' Splits the area below the header into equal rows and the full width into equal columns, then
  ''' creates one cell per row and column pair in row-major order. It clears the three collections
  ''' first, so they hold only the current layout.
  ''' </summary>
  Private Sub BuildPage()

    Dim intIndex As Integer
    Dim intCellTop As Integer
    Dim intCellLeft As Integer
    Dim intCount As Integer
    Dim intLeft As Integer
    Dim intCurrentRow As Integer
    Dim Cell As CCell
    Dim Row As CRow
    Dim Col As CCol

    Try
      ' clear existing objects
      Rows.Clear()
      Cols.Clear()
      Cells.Clear()

      ' determine per unit height and width   
      Dim intWorkingHeight As Integer = Height - Header.Height
      ' Dividing two Integers with / yields a Double, which is rounded on assignment rather than
      ' truncated: height 1000, header 30 and 3 rows give 970 / 3 = 323.33, stored as 323. A row
      ' count of 0 gives an infinite quotient whose conversion throws, so control reaches the
      ' Catch with empty collections.
      Dim intPageRowHeight As Integer = intWorkingHeight / NumberOfRows
      ' Uses the same rounding: a width of 800 over 3 columns is 266.67, stored as 267. The
      ' columns then start at Left, Left + 267 and Left + 534 and together span 801.
      Dim intColWidth As Integer = Width / NumberOfCols
      ' Rows begin at the header's bottom edge; this variable is reused later for each cell's top.
      Dim intTop As Integer = Top + Header.Height

      ' define and create pages
      With Me
        For intIndex = 0 To NumberOfRows - 1
          ' Row tops step by the rounded row height: with the numbers above, they are Top + 30,
          ' Top + 353 and Top + 676.
          intCellTop = intTop + intPageRowHeight * intIndex
          Row = New CRow(intIndex, intPageRowHeight, intCellTop)
          Rows.Add(Row)
        Next
        For intIndex = 0 To NumberOfCols - 1
          intCellLeft = Left + intColWidth * intIndex
          Col = New CCol(intIndex, intColWidth, intCellLeft)
          Cols.Add(Col)
        Next
        NumberOfCells = NumberOfRows * NumberOfCols
        For intIndex = 0 To NumberOfCells - 1
          ' intCount cycles through column indexes 0 to Cols.Count - 1 and wraps at the end of
          ' each row; it starts at 0 because a new Integer local is zero.
          If intCount = Cols.Count Then intCount = 0
          intLeft = Cols(intCount).Left
          ' Integer division picks the row in row-major order: with 3 columns, cell index 4 falls
          ' in row 4 \ 3 = 1 and, through intCount, column 1.
          intCurrentRow = intIndex \ Cols.Count
          intTop = Rows(intCurrentRow).Top
          ' Each cell takes its position from its row and column objects and the shared unit size.
          ' It also keeps its column and row numbers, which BuildCardPageTables switches on.
          Cell = New CCell(intIndex, intColWidth, intPageRowHeight, intLeft, intTop, intCount, intCurrentRow)
          Cells.Add(Cell)
          intCount += 1
        Next
      End With

    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try

  End Sub

#End Region

End Class

''' <summary>
''' Typed wrapper over CollectionBase for CPage objects.
''' </summary>
Public Class CPageCollection
  Inherits CollectionBase

#Region "Class Level Variables"

  Private _strModuleName As String = "CPageCollection"

#End Region

#Region "Constructor"

  Public Sub New()

  End Sub

#End Region

#Region "Public Methods"

  ' Methods that access the internal List of the CollectionBase
  Public Sub Add(ByVal Page As CPage)
    Try
      List.Add(Page)
    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try
  End Sub
  Public Sub Remove(ByVal index As Integer)
    Try
      ' An out-of-range index only shows a message box and leaves the list unchanged; on an empty
      ' list every index is rejected because Count - 1 is -1.
      If index > Count - 1 Or index < 0 Then
        MessageBox.Show("Index not valid!")
      Else
        List.RemoveAt(index)
      End If
    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try
  End Sub

  ''' <summary>
  ''' When the lookup or cast fails, HandleException runs and the getter returns Page's default of
  ''' Nothing, so callers must be ready to receive Nothing.
  ''' </summary>
  Default Public ReadOnly Property Item(ByVal index As Integer) As CPage
    Get
      Dim Page As CPage

      Try
        Page = CType(List(index), CPage)
      Catch ex As Exception
        HandleException(_strModuleName, ex, 0)
      End Try

      Return Page
    End Get
  End Property

#End Region

End Class

''' <summary>
''' The base constructor first builds a grid of cells. This page then fills Tables with either one
''' table per cell when the type is "cardpage", or a single table placed in the first cell
''' otherwise.
''' </summary>
Public Class CDocumentPage
  Inherits CPage

#Region "Class Level Variables"

  Private _strModuleName As String = "CDocumentPage"
  ''' <summary>
  ''' The constructor replaces this default with its argument, which decides which table builder
  ''' runs.
  ''' </summary>
  Private _strPageType As String = "cardpage"
  Private _objTables As New CTableCollection

#End Region

#Region "Public Properties"

  Public Property PageType() As String
    Get
      Return _strPageType
    End Get
    Set(ByVal Value As String)
      _strPageType = Value
    End Set
  End Property
  Public Property Tables() As CTableCollection
    Get
      Return _objTables
    End Get
    Set(ByVal Value As CTableCollection)
      _objTables = Value
    End Set
  End Property

#End Region

#Region "Constructor"

  Public Sub New(ByVal intIndex As Integer, ByVal strPageType As String, ByVal intDataColumnItems As Integer, ByVal intTop As Integer, ByVal intLeft As Integer, ByVal intHeight As Integer, ByVal intWidth As Integer, ByVal intPageRows As Integer, ByVal intPageCols As Integer, ByVal objFont As Font, ByVal objFontColor As Color, ByVal objLineColor As Color, ByVal sngLineWidth As Single, ByVal sngScale As Single, ByVal strHeaderText As String)

    ' The base constructor runs BuildPage first, so Cells is filled before either table builder
    ' reads it. This class's own field initializers, including the Tables collection, run after
    ' this call and before the lines below.
    MyBase.New(intIndex, intTop, intLeft, intHeight, intWidth, intPageRows, intPageCols, objFont, objFontColor, objLineColor, sngLineWidth, sngScale, strHeaderText)

    PageType = strPageType

    Try

      ' Any value other than "cardpage" builds the single call-page table, sized from
      ' intDataColumnItems.
      If PageType = "cardpage" Then
        BuildCardPageTables()
      Else
        BuildCallPageTable(intDataColumnItems)
      End If

    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try
  End Sub

#End Region

#Region "Public Methods"

  ''' <summary>
  ''' Creates one table per page cell, in cell order, so table indexes match cell indexes. Each
  ''' table is shrunk by CellPadding in height and width. Its offset inside the cell grows with the
  ''' cell's row or column number, so the gaps fall between neighbouring tables while the outer
  ''' edges stay flush with the page grid.
  ''' </summary>
  Private Sub BuildCardPageTables()

    Dim intIndex As Integer
    Dim intTop As Integer
    Dim intLeft As Integer
    Dim intRows As Integer
    Dim intCols As Integer
    Dim intHeight As Integer
    Dim intWidth As Integer
    Dim Cell As CCell
    Dim Table As CTable

    Try

      ' create page tables
      With Me
        For Each Cell In .Cells
          ' determine row structure based on page table rows and current cell row number
          Select Case .Rows.Count
            Case 1
              intTop = Cell.Top
              intHeight = Cell.Height
            ' With two rows, the upper table ends 25 short of its cell's bottom and the lower one
            ' starts 25 below its cell's top, leaving a 50-unit gap between them at the default
            ' padding.
            Case 2
              If Cell.RowNumber = 0 Then
                intTop = Cell.Top
                intHeight = Cell.Height - .CellPadding
              ElseIf Cell.RowNumber = 1 Then
                intTop = Cell.Top + .CellPadding
                intHeight = Cell.Height - .CellPadding
              End If
            Case 3
              If Cell.RowNumber = 0 Then
                intTop = Cell.Top
                intHeight = Cell.Height - .CellPadding
              ElseIf Cell.RowNumber = 1 Then
                ' Multiplying by a fraction makes the sum a Double that is rounded when stored: a
                ' cell top of 100 gives 112.5, stored as 112 because halves round to even. With
                ' three rows, each interior gap comes to about 37.5.
                intTop = Cell.Top + (.CellPadding * 0.5)
                intHeight = Cell.Height - .CellPadding
              ElseIf Cell.RowNumber = 2 Then
                intTop = Cell.Top + .CellPadding
                intHeight = Cell.Height - .CellPadding
              End If
            Case 4
              If Cell.RowNumber = 0 Then
                intTop = Cell.Top
                intHeight = Cell.Height - .CellPadding
              ElseIf Cell.RowNumber = 1 Then
                ' Four rows use thirds of the padding, 8.25 and 16.5 at the default 25, which
                ' makes each of the three interior gaps about 33 units.
                intTop = Cell.Top + (.CellPadding * 0.33)
                intHeight = Cell.Height - .CellPadding
              ElseIf Cell.RowNumber = 2 Then
                intTop = Cell.Top + (.CellPadding * 0.66)
                intHeight = Cell.Height - .CellPadding
              ElseIf Cell.RowNumber = 3 Then
                intTop = Cell.Top + .CellPadding
                intHeight = Cell.Height - .CellPadding
              End If
          End Select
          ' determine column structure based on page table cols and current cell column number
          Select Case .Cols.Count
            Case 1
              intLeft = Cell.Left
              intWidth = Cell.Width
            Case 2
              If Cell.ColNumber = 0 Then
                intLeft = Cell.Left
                intWidth = Cell.Width - .CellPadding
              ElseIf Cell.ColNumber = 1 Then
                intLeft = Cell.Left + .CellPadding
                intWidth = Cell.Width - .CellPadding
              End If
            Case 3
              If Cell.ColNumber = 0 Then
                intLeft = Cell.Left
                intWidth = Cell.Width - .CellPadding
              ElseIf Cell.ColNumber = 1 Then
                intLeft = Cell.Left + (.CellPadding * 0.5)
                intWidth = Cell.Width - .CellPadding
              ElseIf Cell.ColNumber = 2 Then
                intLeft = Cell.Left + .CellPadding
                intWidth = Cell.Width - .CellPadding
              End If
            Case 4
              If Cell.ColNumber = 0 Then
                intLeft = Cell.Left
                intWidth = Cell.Width - .CellPadding
              ElseIf Cell.ColNumber = 1 Then
                intLeft = Cell.Left + (.CellPadding * 0.33)
                intWidth = Cell.Width - .CellPadding
              ElseIf Cell.ColNumber = 2 Then
                intLeft = Cell.Left + (.CellPadding * 0.66)
                intWidth = Cell.Width - .CellPadding
              ElseIf Cell.ColNumber = 3 Then
                intLeft = Cell.Left + .CellPadding
                intWidth = Cell.Width - .CellPadding
              End If
          End Select
          ' set individual table attributes
          intCols = 6
          intRows = 5
          Table = New CTable(intIndex, intCols, intRows, intTop, intLeft, intHeight, intWidth)
          Tables.Add(Table)
          intIndex += 1
        Next
      End With

    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try
  End Sub

  ''' <summary>
  ''' Builds the only table of a non-card page from the bounds of the first page cell, so on a page
  ''' with several cells the table covers just row 0, column 0.
  ''' </summary>
  Private Sub BuildCallPageTable(ByVal intDataColumnItems As Integer)

    Dim intRows As Integer
    Dim intCols As Integer
    Dim intTop As Integer
    Dim intLeft As Integer
    Dim intHeight As Integer
    Dim intWidth As Integer
    Dim Table As CTable
    Dim Cell As CCell

    Try
      Cell = MyBase.Cells(0)
      intTop = Cell.Top
      intHeight = Cell.Height
      intLeft = Cell.Left
      intWidth = Cell.Width
      intRows = 5
      ' One more than the number of data items, so 4 items give 5; this value and the fixed 5 fill
      ' the constructor's two count arguments in that order.
      intCols = intDataColumnItems + 1
      Table = New CTable(0, intCols, intRows, intTop, intLeft, intHeight, intWidth)
      Tables.Add(Table)
    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try
  End Sub

#End Region

End Class

''' <summary>
''' Follows the same wrapper pattern as CPageCollection, typed for CDocumentPage.
''' </summary>
Public Class CDocumentPageCollection
  Inherits CollectionBase

#Region "Class Level Variables"

  Private _strModuleName As String = "CDocumentPageCollection"

#End Region

#Region "Constructor"

  Public Sub New()

  End Sub

#End Region

#Region "Public Methods"

  ' Methods that access the internal List of the CollectionBase
  Public Sub Add(ByVal Page As CDocumentPage)
    Try
      List.Add(Page)
    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try
  End Sub
  Public Sub Remove(ByVal index As Integer)
    Try
      ' Rejects out-of-range indexes with a message box instead of an exception, leaving the list
      ' unchanged.
      If index > Count - 1 Or index < 0 Then
        MessageBox.Show("Index not valid!")
      Else
        List.RemoveAt(index)
      End If
    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try
  End Sub

  ''' <summary>
  ''' Returns Nothing after HandleException when the index is out of range or the item is not a
  ''' CDocumentPage.
  ''' </summary>
  Default Public ReadOnly Property Item(ByVal index As Integer) As CDocumentPage
    Get
      Dim Page As CDocumentPage

      Try
        Page = CType(List(index), CDocumentPage)
      Catch ex As Exception
        HandleException(_strModuleName, ex, 0)
      End Try

      Return Page
    End Get
  End Property

#End Region

End Class

''' <summary>
''' Plain holder of a row's index, height and top, used by both the page and table grids; it does no
''' error handling of its own.
''' </summary>
Public Class CRow

#Region "Class Level Variables"

  Private _intIndex As Integer
  Private _intHeight As Integer
  Private _intTop As Integer

#End Region

#Region "Public Properties"

  Public Property Index() As Integer
    Get
      Return _intIndex
    End Get
    Set(ByVal Value As Integer)
      _intIndex = Value
    End Set
  End Property
  Public Property Height() As Integer
    Get
      Return _intHeight
    End Get
    Set(ByVal Value As Integer)
      _intHeight = Value
    End Set
  End Property
  Public Property Top() As Integer
    Get
      Return _intTop
    End Get
    Set(ByVal Value As Integer)
      _intTop = Value
    End Set
  End Property

#End Region

#Region "Constructor"

  Public Sub New(ByVal intIndex As Integer, ByVal intHeight As Integer, ByVal intTop As Integer)

    Index = intIndex
    Height = intHeight
    Top = intTop

  End Sub

#End Region

End Class

''' <summary>
''' Typed list of CRow; both CPage and CTable index it by row number to read each row's Top when
''' placing cells.
''' </summary>
Public Class CRowCollection
  Inherits CollectionBase

#Region "Class Level Variables"

  Private _strModuleName As String = "CRowCollection"

#End Region

#Region "Constructor"

  Public Sub New()

  End Sub

#End Region

#Region "Public Methods"

  ' Methods that access the internal List of the CollectionBase
  Public Sub Add(ByVal Row As CRow)
    Try
      List.Add(Row)
    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try
  End Sub
  Public Sub Remove(ByVal index As Integer)
    Try
      ' Same guard as in the other collections: a bad index shows a message and removes nothing.
      If index > Count - 1 Or index < 0 Then
        MessageBox.Show("Index not valid!")
      Else
        List.RemoveAt(index)
      End If
    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try
  End Sub

  ''' <summary>
  ''' Returns Nothing after HandleException when the lookup or cast fails.
  ''' </summary>
  Default Public ReadOnly Property Item(ByVal index As Integer) As CRow
    Get
      Dim Row As CRow

      Try
        Row = CType(List(index), CRow)
      Catch ex As Exception
        HandleException(_strModuleName, ex, 0)
      End Try

      Return Row
    End Get
  End Property

#End Region

End Class

''' <summary>
''' Grid inside a page cell: the constructor divides the given bounds into equal rows and columns
''' and creates a cell for each pair, the same way BuildPage does for a page.
''' </summary>
Public Class CTable

#Region "Class Level Variables"

  Private _strModuleName As String = "CTable"
  Private _intIndex As Integer
  Private _intWidth As Integer
  Private _intHeight As Integer
  Private _intTop As Integer
  Private _intLeft As Integer
  Private _objRows As New CRowCollection
  Private _objCols As New CColCollection
  Private _objCells As New CCellCollection

#End Region

#Region "Public Properties"

  Public Property Index() As Integer
    Get
      Return _intIndex
    End Get
    Set(ByVal Value As Integer)
      _intIndex = Value
    End Set
  End Property
  Public Property Width() As Integer
    Get
      Return _intWidth
    End Get
    Set(ByVal Value As Integer)
      _intWidth = Value
    End Set
  End Property
  Public Property Height() As Integer
    Get
      Return _intHeight
    End Get
    Set(ByVal Value As Integer)
      _intHeight = Value
    End Set
  End Property
  Public Property Top() As Integer
    Get
      Return _intTop
    End Get
    Set(ByVal Value As Integer)
      _intTop = Value
    End Set
  End Property
  Public Property Left() As Integer
    Get
      Return _intLeft
    End Get
    Set(ByVal Value As Integer)
      _intLeft = Value
    End Set
  End Property
  Public Property Cells() As CCellCollection
    Get
      Return _objCells
    End Get
    Set(ByVal Value As CCellCollection)
      _objCells = Value
    End Set
  End Property
  Public Property Rows() As CRowCollection
    Get
      Return _objRows
    End Get
    Set(ByVal Value As CRowCollection)
      _objRows = Value
    End Set
  End Property
  Public Property Cols() As CColCollection
    Get
      Return _objCols
    End Get
    Set(ByVal Value As CColCollection)
      _objCols = Value
    End Set
  End Property

#End Region

#Region "Constructor"

  ''' <summary>
  ''' Sets the bounds first, because the unit sizes below read them through the properties. Any
  ''' failure, including a zero row or column count, is reported through HandleException and leaves
  ''' the collections partly filled.
  ''' </summary>
  Public Sub New(ByVal intIndex As Integer, ByVal intRows As Integer, ByVal intCols As Integer, ByVal intTop As Integer, ByVal intLeft As Integer, ByVal intHeight As Integer, ByVal intWidth As Integer)

    Dim intIndex2 As Integer
    Dim intCellTop As Integer
    Dim intCellLeft As Integer
    Dim intCount As Integer
    Dim intUnitLeft As Integer
    Dim intUnitTop As Integer
    Dim intCurrentRow As Integer
    Dim Cell As CCell
    Dim Row As CRow
    Dim Col As CCol

    Try

      Index = intIndex
      Top = intTop
      Left = intLeft
      Height = intHeight
      Width = intWidth

      ' determine per unit height and width
      Dim intTableRowHeight As Integer = Height / intRows
      Dim intColWidth As Integer = Width / intCols

      ' define and create table unit attributes         
      For intIndex2 = 0 To intRows - 1
        intCellTop = Top + intTableRowHeight * intIndex2
        Row = New CRow(intIndex2, intTableRowHeight, intCellTop)
        Rows.Add(Row)
      Next
      For intIndex2 = 0 To intCols - 1
        intCellLeft = Left + intColWidth * intIndex2
        Col = New CCol(intIndex2, intColWidth, intCellLeft)
        Cols.Add(Col)
      Next

      ' define and create table unit object attributes
      Dim intNumberOfCells As Integer = intRows * intCols

      ' Creates cells in row-major order: intCount wraps to 0 at each new row and intIndex2 \
      ' Cols.Count gives the row, so with 5 columns cell 7 lands in row 1, column 2.
      For intIndex2 = 0 To intNumberOfCells - 1
        If intCount = Cols.Count Then intCount = 0
        intUnitLeft = Cols(intCount).Left
        intCurrentRow = intIndex2 \ Cols.Count
        intUnitTop = Rows(intCurrentRow).Top
        Cell = New CCell(intIndex2, intColWidth, intTableRowHeight, intUnitLeft, intUnitTop, intCount, intCurrentRow)
        Cells.Add(Cell)
        intCount += 1
      Next

    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try

  End Sub

#End Region

End Class

''' <summary>
''' Typed list of CTable; CDocumentPage adds its tables in index order, so each table's Index
''' matches its position here.
''' </summary>
Public Class CTableCollection
  Inherits CollectionBase

#Region "Class Level Variables"

  Private _strModuleName As String = "CTableCollection"

#End Region

#Region "Constructor"

  Public Sub New()

  End Sub

#End Region

#Region "Public Methods"

  ' Methods that access the internal List of the CollectionBase
  Public Sub Add(ByVal Table As CTable)
    Try
      List.Add(Table)
    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try
  End Sub
  Public Sub Remove(ByVal index As Integer)
    Try
      ' An out-of-range index shows a message box and leaves the list unchanged.
      If index > Count - 1 Or index < 0 Then
        MessageBox.Show("Index not valid!")
      Else
        List.RemoveAt(index)
      End If
    Catch ex As Exception
      HandleException(_strModuleName, ex, 0)
    End Try
  End Sub

  ''' <summary>
  ''' Returns Nothing after HandleException when the index is out of range or the item is not a
  ''' CTable.
  ''' </summary>
  Default Public ReadOnly Property Item(ByVal index As Integer) As CTable
    Get
      Dim Table As CTable

      Try
        Table = CType(List(index), CTable)
      Catch ex As Exception
        HandleException(_strModuleName, ex, 0)
      End Try

      Return Table
    End Get
  End Property

#End Region

End Class
