''' <summary>
''' Builds, lays out and prints the pages of an activity held by Parent. CreateDocumentPages fills
''' Pages with card pages followed by call pages, then CardCaptions and CallCaptions write column
''' headers and randomly picked items into their table cells. DrawPage renders one page to the
''' screen and Print renders all of them to the printer. Style settings such as fonts, colours, line
''' widths and Zoom are stored here and pushed to every existing page of the matching type when set,
''' and pages created later receive the current values. The constructor loads printer, paper,
''' orientation and margins from Workspace.AppSettings into PrintDoc, and PageSetup writes the
''' chosen values back and asks the parent to regenerate. Print attaches PrintPages to
''' PrintDoc.PrintPage for a single job, and PrintPages walks Pages using _intPageNumber and
''' _intPagesToPrint as counters shared across its calls.
''' </summary>
Public Class CDocument

#Region " PRIVATE VARIABLES "

    'Module name
    Private _strModuleName As String = "CDocument"

    ''' <summary>
    ''' Typed as Object, so every member used through it (Index, ActivityName, DataColumns,
    ''' SubDataColumns, Generate, MyGraphics, Controls) is resolved at run time, and a parent
    ''' lacking one fails only when that call is reached.
    ''' </summary>
    Private _objParent As Object
    ''' <summary>
    ''' Pages are stored in creation order, card pages first and call pages after them, and are
    ''' addressed by position through CurrentPage when drawing and through _intPageNumber when
    ''' printing.
    ''' </summary>
    Private _objPages As New CDocumentPageCollection, _objPrintDoc As New Printing.PrintDocument, _objPrintDialog As New PrintDialog
    ''' <summary>
    ''' Print-job counters: Print sets them before printing, and each PrintPage event handled by
    ''' PrintPages reads and advances them.
    ''' </summary>
    Private _objPageSetupDialog As New PageSetupDialog, _intPageNumber As Integer, _intPagesToPrint As Integer
    ''' <summary>
    ''' Both fonts stay Nothing until the constructor assigns Arial 20 and Arial 14, so pages
    ''' created before that would receive no font.
    ''' </summary>
    Private _objCardPageFont As Font, _objCallPageFont As Font
    ''' <summary>
    ''' Despite the str prefix these hold Color values; all colours start black and both line widths
    ''' start at 1.
    ''' </summary>
    Private _strCardPageFontColor As Color = Color.Black, _strCardPageLineColor As Color = Color.Black, _sngCardPageLineWidth As Single = 1.0F, _strCallPageFontColor As Color = Color.Black, _strCallPageLineColor As Color = Color.Black, _sngCallPageLineWidth As Single = 1.0F
    ''' <summary>
    ''' Zoom starts at 0.5 and is handed to each page as its Scale; FreeCell starts True, which
    ''' makes the centre card cell read FREE.
    ''' </summary>
    Private _sngZoom As Single = 0.5, _intCurrentPage As Integer = 0, _strCurrentPageType As String = "cardpage", _blnFreeCell As Boolean = True
    ''' <summary>
    ''' Page width and height stay 0 until the constructor fills them from the printer or from the
    ''' fallback values.
    ''' </summary>
    Private _intIndex As Integer = 0, _blnShowAnswersOnCards As Boolean = True, _strHeaderText As String = "", _intPageWidth As Integer = 0, _intPageHeight As Integer = 0

#End Region

#Region " PUBLIC VARIABLES "

#Region " PROPERTIES "

    ''' <summary>
    ''' Copied from Parent.Index in the constructor.
    ''' </summary>
    Public Property Index() As Integer
        Get
            Return _intIndex
        End Get
        Set(ByVal Value As Integer)
            _intIndex = Value
        End Set
    End Property

    Public Property Parent() As Object
        Get
            Return _objParent
        End Get
        Set(ByVal Value As Object)
            _objParent = Value
        End Set
    End Property

    ''' <summary>
    ''' Every style setter below walks this collection, so a replaced collection is the one that
    ''' later receives style changes.
    ''' </summary>
    Public Property Pages() As CDocumentPageCollection
        Get
            Return _objPages
        End Get
        Set(ByVal Value As CDocumentPageCollection)
            _objPages = Value
        End Set
    End Property

    Public Property PrintDoc() As Printing.PrintDocument
        Get
            Return _objPrintDoc
        End Get
        Set(ByVal Value As Printing.PrintDocument)
            _objPrintDoc = Value
        End Set
    End Property

    Public Property CardPageFont() As Font
        Get
            Return _objCardPageFont
        End Get
        Set(ByVal Value As Font)
            ' The stored font is also passed to pages created later by CreateDocumentPages; the
            ' loop only updates pages that already exist.
            _objCardPageFont = Value
            Dim objDocumentPage As CDocumentPage
            ' Pages are chosen by their PageType string, so a page whose type is anything other
            ' than "cardpage" keeps its font.
            For Each objDocumentPage In Pages
                If objDocumentPage.PageType = "cardpage" Then
                    objDocumentPage.Font = _objCardPageFont
                End If
            Next
        End Set
    End Property

    Public Property CallPageFont() As Font
        Get
            Return _objCallPageFont
        End Get
        Set(ByVal Value As Font)
            ' Same propagation as CardPageFont, applied only to pages whose PageType is
            ' "callpage".
            _objCallPageFont = Value
            Dim objDocumentPage As CDocumentPage
            For Each objDocumentPage In Pages
                If objDocumentPage.PageType = "callpage" Then
                    objDocumentPage.Font = _objCallPageFont
                End If
            Next
        End Set
    End Property

    Public Property CardPageFontColor() As Color
        Get
            Return _strCardPageFontColor
        End Get
        Set(ByVal Value As Color)
            ' Stored for future pages and copied at once to every existing card page.
            _strCardPageFontColor = Value
            Dim objDocumentPage As CDocumentPage
            For Each objDocumentPage In Pages
                If objDocumentPage.PageType = "cardpage" Then
                    objDocumentPage.FontColor = Value
                End If
            Next
        End Set
    End Property

    Public Property CardPageLineColor() As Color
        Get
            Return _strCardPageLineColor
        End Get
        Set(ByVal Value As Color)
            ' Card-page lines are drawn with this colour both on existing pages and, through
            ' PrintPages, on paper.
            _strCardPageLineColor = Value
            Dim objDocumentPage As CDocumentPage
            For Each objDocumentPage In Pages
                If objDocumentPage.PageType = "cardpage" Then
                    objDocumentPage.LineColor = Value
                End If
            Next
        End Set
    End Property

    Public Property CardPageLineWidth() As Single
        Get
            Return _sngCardPageLineWidth
        End Get
        Set(ByVal Value As Single)
            ' PrintPages builds its card-page pen from this width, so the printed grid follows it
            ' directly.
            _sngCardPageLineWidth = Value
            Dim objDocumentPage As CDocumentPage
            For Each objDocumentPage In Pages
                If objDocumentPage.PageType = "cardpage" Then
                    objDocumentPage.LineWidth = Value
                End If
            Next
        End Set
    End Property

    Public Property CallPageFontColor() As Color
        Get
            Return _strCallPageFontColor
        End Get
        Set(ByVal Value As Color)
            ' Stored for future pages and copied at once to every existing call page.
            _strCallPageFontColor = Value
            Dim objDocumentPage As CDocumentPage
            For Each objDocumentPage In Pages
                If objDocumentPage.PageType = "callpage" Then
                    objDocumentPage.FontColor = Value
                End If
            Next
        End Set
    End Property

    Public Property CallPageLineColor() As Color
        Get
            Return _strCallPageLineColor
        End Get
        Set(ByVal Value As Color)
            ' Call-page lines are drawn with this colour on existing pages and in PrintPages.
            _strCallPageLineColor = Value
            Dim objDocumentPage As CDocumentPage
            For Each objDocumentPage In Pages
                If objDocumentPage.PageType = "callpage" Then
                    objDocumentPage.LineColor = Value
                End If
            Next
        End Set
    End Property

    Public Property CallPageLineWidth() As Single
        Get
            Return _sngCallPageLineWidth
        End Get
        Set(ByVal Value As Single)
            ' PrintPages builds its call-page pen from this width.
            _sngCallPageLineWidth = Value
            Dim objDocumentPage As CDocumentPage
            For Each objDocumentPage In Pages
                If objDocumentPage.PageType = "callpage" Then
                    objDocumentPage.LineWidth = Value
                End If
            Next
        End Set
    End Property

    Public Property Zoom() As Single
        Get
            Return _sngZoom
        End Get
        Set(ByVal Value As Single)
            ' Unlike the style setters this one applies to every page regardless of type;
            ' PrintPages also scales the header and watermark font sizes by it, so a Zoom of 0.5
            ' prints the header at 16 * 0.5 = 8.
            _sngZoom = Value
            Dim objDocumentPage As CDocumentPage
            For Each objDocumentPage In Pages
                objDocumentPage.Scale = Value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Used by DrawPage as a position in Pages; no range check is made here, so the value must lie
    ''' within the current page count.
    ''' </summary>
    Public Property CurrentPage() As Integer
        Get
            Return _intCurrentPage
        End Get
        Set(ByVal Value As Integer)
            _intCurrentPage = Value
        End Set
    End Property

    Public Property CurrentPageType() As String
        Get
            Return _strCurrentPageType
        End Get
        Set(ByVal Value As String)
            ' Setting the type also moves CurrentPage: "cardpage" jumps to position 0, and
            ' "callpage" jumps to the Index of the first call page. With two card pages and one
            ' call page numbered 0, 1 and 2 that gives 2. Any other value, or "callpage" with no
            ' call page, leaves CurrentPage unchanged.
            _strCurrentPageType = Value
            Dim objDocumentPage As CDocumentPage
            Select Case _strCurrentPageType
                Case "cardpage"
                    CurrentPage = 0
                Case "callpage"
                    For Each objDocumentPage In Pages
                        If objDocumentPage.PageType = "callpage" Then
                            CurrentPage = objDocumentPage.Index
                            Exit For
                        End If
                    Next
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Read by CardCaptions: when True, cell 17 of each card table gets the text FREE instead of a
    ''' random item.
    ''' </summary>
    Public Property FreeCell() As Boolean
        Get
            Return _blnFreeCell
        End Get
        Set(ByVal Value As Boolean)
            _blnFreeCell = Value
        End Set
    End Property

    ''' <summary>
    ''' Chooses whether card cells show each item's Answer or its Question, and which of the two
    ''' leads the call-page caption.
    ''' </summary>
    Public Property ShowAnswersOnCards() As Boolean
        Get
            Return _blnShowAnswersOnCards
        End Get
        Set(ByVal Value As Boolean)
            _blnShowAnswersOnCards = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by CreateDocumentPages from its argument and passed to each new page as its header.
    ''' </summary>
    Public Property HeaderText() As String
        Get
            Return _strHeaderText
        End Get
        Set(ByVal Value As String)
            _strHeaderText = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from DefaultPageSettings.Bounds, from the paper size on Unix, or from the fallback
    ''' values; CreateDocumentPages subtracts the margins from it.
    ''' </summary>
    Public Property PageWidth() As Integer
        Get
            Return _intPageWidth
        End Get
        Set(ByVal Value As Integer)
            _intPageWidth = Value
        End Set
    End Property

    Public Property PageHeight() As Integer
        Get
            Return _intPageHeight
        End Get
        Set(ByVal Value As Integer)
            _intPageHeight = Value
        End Set
    End Property

#End Region

#End Region

#Region " DEFAULT PUBLIC CLASS CONSTRUCTOR "

    ''' <summary>
    ''' The parent must be assigned first, because Index and ActivityName are read from it further
    ''' down.
    ''' </summary>
    Public Sub New(ByVal objParent As Object)
        Try
            Me.Parent = objParent
            Me.Index = Me.Parent.Index
            _controlfp(-5, 8388639)
            ' StandardPrintController prints without the status dialog that a PrintDocument shows
            ' by default.
            PrintDoc.PrintController = New Printing.StandardPrintController

            'Compare the current default printer name to the recorded printer name and restore if different
            If Not [Global].NoPrinterInstalled Then
                ' The printer in use before the change is remembered so it can be put back if the
                ' saved name turns out to be unusable.
                Dim strDefaultPrinterName As String = PrintDoc.PrinterSettings.PrinterName
                ' Assigning a name that matches no installed printer is not an error here; it
                ' makes PrinterSettings.IsValid return False, which the next check relies on.
                PrintDoc.PrinterSettings.PrinterName = Workspace.AppSettings.PrinterSettings.PrinterName
                'Check whether PrinterName range is acceptable and if not revert to default
                If Not PrintDoc.PrinterSettings.IsValid Then
                    PrintDoc.PrinterSettings.PrinterName = strDefaultPrinterName
                End If
            End If

            _controlfp(-5, 8388639)
            'Need to look for the proper paper name in order to restore the paper size
            If Not [Global].NoPrinterInstalled Then
                Dim objPaperSize As Printing.PaperSize
                ' Paper sizes are matched by name only. If several match, the last one wins; if
                ' none matches, the printer's default paper stays.
                For Each objPaperSize In PrintDoc.PrinterSettings.PaperSizes
                    If objPaperSize.PaperName = Workspace.AppSettings.PrinterSettings.PaperName Then
                        PrintDoc.DefaultPageSettings.PaperSize = objPaperSize
                    End If
                Next
            End If
            _controlfp(-5, 8388639)
            ' Orientation and margins are restored even when no printer is installed, so
            ' CreateDocumentPages still has margins to use as page offsets.
            PrintDoc.DefaultPageSettings.Landscape = Workspace.AppSettings.PrinterSettings.Landscape
            PrintDoc.DefaultPageSettings.Margins.Left = Workspace.AppSettings.PrinterSettings.Margins.Left
            PrintDoc.DefaultPageSettings.Margins.Top = Workspace.AppSettings.PrinterSettings.Margins.Top
            PrintDoc.DefaultPageSettings.Margins.Right = Workspace.AppSettings.PrinterSettings.Margins.Right
            PrintDoc.DefaultPageSettings.Margins.Bottom = Workspace.AppSettings.PrinterSettings.Margins.Bottom
            ' The print job is named after the parent's ActivityName.
            PrintDoc.DocumentName = Me.Parent.ActivityName
            If Not [Global].NoPrinterInstalled Then
                ' PageSettings.Bounds already reflects the Landscape setting applied above, so
                ' width and height come out in the page's orientation.
                PageWidth = PrintDoc.DefaultPageSettings.Bounds.Width
                PageHeight = PrintDoc.DefaultPageSettings.Bounds.Height
                ' On Unix the size taken from Bounds is replaced by the paper size, turned as the
                ' page is.
                PaperSizeOnUnix()
            Else
                ' Without a printer a fixed page size is used so the layout can still be built.
                PageWidth = 850
                PageHeight = 1100
            End If
            'Create default fonts and surplus call - use multiple tries in case of failure
            Try
                ' The font is created twice: a failure on the first try is ignored, and only a
                ' failure on the second try is reported.
                CardPageFont = New Font("Arial", 20)
            Catch ex As Exception
            End Try
            Try
                CardPageFont = New Font("Arial", 20)
            Catch ex As Exception
                HandleException(_strModuleName, ex, 329)
            End Try
            Try
                ' Same two-try pattern for the call-page font.
                CallPageFont = New Font("Arial", 14)
            Catch ex As Exception
            End Try
            Try
                CallPageFont = New Font("Arial", 14)
            Catch ex As Exception
                HandleException(_strModuleName, ex, 342)
            End Try
        Catch ex As Exception
            ' Any error before this point is reported and skips the remaining steps, leaving the
            ' object only partly set up, for example without fonts.
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

#End Region

#Region " PUBLIC CLASS METHODS "

    ''' <summary>
    ''' Rebuilds Pages from scratch. Card pages use the given rows and columns, while call pages get
    ''' one row and one column. Every page receives the current fonts, colours, line widths, Zoom
    ''' and header text.
    ''' </summary>
    Public Sub CreateDocumentPages(ByVal intCardPages As Integer, ByVal intCallPages As Integer, ByVal intPageRows As Integer, ByVal intPageCols As Integer, ByVal intDataColumnItems As Integer, ByVal strHeaderText As String)
        Try
            ' intPageNumber starts at 0 and keeps counting across both loops, so call pages are
            ' numbered after the card pages. For example, two card pages and one call page give
            ' numbers 0, 1 and 2.
            Dim intPageIndex As Integer, intPageNumber As Integer, intPageHeight As Integer, intPageWidth As Integer, intPageLeft As Integer, intPageTop As Integer, objDocumentPage1 As CDocumentPage, objDocumentPage2 As CDocumentPage

            'Select the proper header text
            HeaderText = strHeaderText

            'Calculate page output variables 
            _controlfp(-5, 8388639)
            ' Pages are placed at the top-left margin, and their height and width are the page
            ' size minus both opposing margins. For example, a width of 850 with left and right
            ' margins of 100 leaves 650.
            With PrintDoc.DefaultPageSettings
                intPageTop = .Margins.Top
                intPageLeft = .Margins.Left
                If Not [Global].NoPrinterInstalled Then
                    intPageHeight = PageHeight - .Margins.Top - .Margins.Bottom
                    intPageWidth = PageWidth - .Margins.Left - .Margins.Right
                Else
                    ' Without a printer, fixed inner dimensions are used in place of page size
                    ' minus margins.
                    intPageHeight = 950
                    intPageWidth = 750
                End If
            End With
            ' The same _controlfp call is repeated around each block that touches printer settings
            ' throughout this class.
            _controlfp(-5, 8388639)

            'Create document pages
            Pages.Clear()
            ' A count of zero or less makes the loop run no times, so no card pages are created.
            For intPageIndex = 0 To intCardPages - 1
                objDocumentPage1 = New CDocumentPage(intPageNumber, "cardpage", intDataColumnItems, intPageTop, intPageLeft, intPageHeight, intPageWidth, intPageRows, intPageCols, CardPageFont, CardPageFontColor, CardPageLineColor, CardPageLineWidth, Zoom, HeaderText)
                ' Pages was cleared just above, so calling this again replaces the old pages
                ' rather than appending to them.
                Pages.Add(objDocumentPage1)
                intPageNumber += 1
            Next

            'Reinitialze row/col for surplus call page
            intPageRows = 1
            ' The row and column parameters are ByVal, so reassigning them here has no effect on
            ' the caller's values.
            intPageCols = 1

            'Add call pages
            For intPageIndex = 0 To intCallPages - 1
                ' Call pages are given the call-page style settings, while the card pages above
                ' were given the card-page ones.
                objDocumentPage2 = New CDocumentPage(intPageNumber, "callpage", intDataColumnItems, intPageTop, intPageLeft, intPageHeight, intPageWidth, intPageRows, intPageCols, CallPageFont, CallPageFontColor, CallPageLineColor, CallPageLineWidth, Zoom, HeaderText)
                Pages.Add(objDocumentPage2)
                intPageNumber += 1
            Next
            ' Resets the view to position 0: the first card page, or the first call page when no
            ' card pages were asked for. CurrentPageType is not changed.
            CurrentPage = 0
        Catch ex As Exception
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Fills every table on every card page as a five-column grid. Cells 0 to 4 hold the headers of
    ''' the first five data columns. Body cell r belongs to column r Mod 5 and draws its text from
    ''' SubDataColumns(r Mod 5), so cells 5, 10, 15, 20 and 25 form the first column. Each column
    ''' gets a fresh random ordering, and its first five entries are used as item positions.
    ''' </summary>
    Public Sub CardCaptions(ByVal intDataColumnItems As Integer)
        Try
            ' New Integer(intDataColumnItems) {} has an upper bound of intDataColumnItems, so the
            ' array holds intDataColumnItems + 1 entries.
            Dim intRow As Integer = 0, intDataColumnItem As Integer = 0, intCol As Integer = 0, objTable As CTable, objDataColumns As CDataColumnCollection, objDocumentPage As CDocumentPage, objSubDataColumns As CDataColumnCollection, objRandomGenerator As New CRandomGenerator, intRandomNumbers() As Integer = New Integer(intDataColumnItems) {}

            ' Both collections are read from the parent. The code assumes at least five entries in
            ' each, and that every sub column holds an item at each random position used.
            objDataColumns = Me.Parent.DataColumns
            objSubDataColumns = Me.Parent.SubDataColumns
            For Each objDocumentPage In Pages
                If objDocumentPage.PageType = "cardpage" Then
                    intCol = 0
                    ' Each table on a card page is filled on its own, with new random orderings,
                    ' so two cards on one page get different items.
                    For Each objTable In objDocumentPage.Tables
                        With objTable
                            'Create column captions
                            For intRow = 0 To 4
                                .Cells(intRow).Text = objDataColumns(intRow).ColumnHeader
                            Next
                            ' Cards show answers when this is True and questions otherwise;
                            ' CallCaptions shows the other field first.
                            If ShowAnswersOnCards Then
                                ' RandomNumbers is called on the array before each column so that
                                ' every column draws its own ordering.
                                objRandomGenerator.RandomNumbers(intRandomNumbers)
                                intDataColumnItem = 0
                                'Random questions and answers
                                For intRow = 5 To 25 Step 5
                                    .Cells(intRow).Text = objSubDataColumns(0).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                    intDataColumnItem += 1
                                Next
                                objRandomGenerator.RandomNumbers(intRandomNumbers)
                                intDataColumnItem = 0
                                For intRow = 6 To 26 Step 5
                                    .Cells(intRow).Text = objSubDataColumns(1).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                    intDataColumnItem += 1
                                Next
                                objRandomGenerator.RandomNumbers(intRandomNumbers)
                                intDataColumnItem = 0
                                For intRow = 7 To 27 Step 5
                                    ' Cell 17 is column 17 Mod 5 = 2, the middle column, and its
                                    ' third body row since (17 - 7) / 5 = 2, which makes it the
                                    ' centre of the 5 by 5 body.
                                    If FreeCell And intRow = 17 Then
                                        .Cells(intRow).Text = "FREE"
                                    Else
                                        ' The counter advances only for cells that are not FREE,
                                        ' so with FreeCell on this column uses just four random
                                        ' entries.
                                        .Cells(intRow).Text = objSubDataColumns(2).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                        intDataColumnItem += 1
                                    End If
                                Next
                                objRandomGenerator.RandomNumbers(intRandomNumbers)
                                intDataColumnItem = 0
                                For intRow = 8 To 28 Step 5
                                    .Cells(intRow).Text = objSubDataColumns(3).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                    intDataColumnItem += 1
                                Next
                                objRandomGenerator.RandomNumbers(intRandomNumbers)
                                intDataColumnItem = 0
                                For intRow = 9 To 29 Step 5
                                    .Cells(intRow).Text = objSubDataColumns(4).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                    intDataColumnItem += 1
                                Next
                            Else
                                ' Same layout as the answer branch, filling each cell with the
                                ' item's Question instead.
                                objRandomGenerator.RandomNumbers(intRandomNumbers)
                                intDataColumnItem = 0
                                'Random questions and answers
                                For intRow = 5 To 25 Step 5
                                    .Cells(intRow).Text = objSubDataColumns(0).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                    intDataColumnItem += 1
                                Next
                                objRandomGenerator.RandomNumbers(intRandomNumbers)
                                intDataColumnItem = 0
                                For intRow = 6 To 26 Step 5
                                    .Cells(intRow).Text = objSubDataColumns(1).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                    intDataColumnItem += 1
                                Next
                                objRandomGenerator.RandomNumbers(intRandomNumbers)
                                intDataColumnItem = 0
                                For intRow = 7 To 27 Step 5
                                    ' The FREE cell rule applies whether questions or answers are
                                    ' shown.
                                    If FreeCell And intRow = 17 Then
                                        .Cells(intRow).Text = "FREE"
                                    Else
                                        .Cells(intRow).Text = objSubDataColumns(2).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                        intDataColumnItem += 1
                                    End If
                                Next
                                objRandomGenerator.RandomNumbers(intRandomNumbers)
                                intDataColumnItem = 0
                                For intRow = 8 To 28 Step 5
                                    .Cells(intRow).Text = objSubDataColumns(3).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                    intDataColumnItem += 1
                                Next
                                objRandomGenerator.RandomNumbers(intRandomNumbers)
                                intDataColumnItem = 0
                                For intRow = 9 To 29 Step 5
                                    .Cells(intRow).Text = objSubDataColumns(4).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                    intDataColumnItem += 1
                                Next
                            End If
                        End With

                    Next
                End If
            Next
        Catch ex As Exception
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the first table of each call page. Column c receives cells 5 + c, 10 + c and so on up
    ''' to intTotalDataColumnItems + c. Each caption combines the question and answer of one
    ''' randomly chosen item from SubDataColumns(c).
    ''' </summary>
    Public Sub CallCaptions(ByVal intDataColumnItems As Integer, ByVal intTotalDataColumnItems As Integer)
        Try
            ' The array has intDataColumnItems + 1 entries and one is consumed per row. For
            ' example, intTotalDataColumnItems = 75 gives rows at 5, 10, up to 75, which is 15
            ' rows, so intDataColumnItems must be at least 14.
            Dim intRow As Integer = 0, intCol As Integer = 0, intDataColumnItem As Integer = 0, intRandomNumbers() As Integer = New Integer(intDataColumnItems) {}, objDataColumns As CDataColumnCollection, objDocumentPage As CDocumentPage
            Dim objSubDataColumns As CDataColumnCollection, strCaption As String = "", strQuestion As String = "", strAnswer As String = "", objRandomGenerator As New CRandomGenerator, objTable As CTable

            'Create pointers to data column collection and set
            'objects and message string
            objSubDataColumns = Me.Parent.SubDataColumns
            ' Header cells use DataColumns, while every body caption comes from SubDataColumns.
            objDataColumns = Me.Parent.DataColumns
            For Each objDocumentPage In Pages
                If objDocumentPage.PageType = "callpage" Then
                    intCol = 0
                    ' Only the first table of a call page is filled, matching the single table
                    ' PrintPages draws for call pages.
                    objTable = objDocumentPage.Tables(0)
                    With objTable
                        'Create column captions
                        For intRow = 0 To 4
                            ' The first five cells hold column headers, just as on the cards.
                            .Cells(intRow).Text = objDataColumns(intRow).ColumnHeader
                        Next
                        If ShowAnswersOnCards Then
                            objRandomGenerator.RandomNumbers(intRandomNumbers)
                            intDataColumnItem = 0
                            ' The loop's upper bound sets the number of rows: column 0 stops at
                            ' intTotalDataColumnItems and each later column ends one cell further
                            ' on, so all five columns get the same number of rows.
                            For intRow = 5 To intTotalDataColumnItems Step 5
                                'Create caption for row cell: 
                                strQuestion = objSubDataColumns(0).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                strAnswer = objSubDataColumns(0).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                ' With answers on the cards, the caption reads question first with
                                ' the answer in parentheses, for example "Q (A)".
                                strCaption = strQuestion & " (" & strAnswer & ")"
                                'Assign the randomly generated text value:
                                .Cells(intRow).Text = strCaption
                                intDataColumnItem += 1
                            Next
                            ' Each column draws a new random ordering, so its rows are shuffled
                            ' independently of the other columns.
                            objRandomGenerator.RandomNumbers(intRandomNumbers)
                            intDataColumnItem = 0
                            For intRow = 6 To intTotalDataColumnItems + 1 Step 5
                                'Create caption for row cell: 
                                strQuestion = objSubDataColumns(1).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                strAnswer = objSubDataColumns(1).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                strCaption = strQuestion & " (" & strAnswer & ")"
                                'Assign the randomly generated text value:
                                .Cells(intRow).Text = strCaption
                                intDataColumnItem += 1
                            Next
                            objRandomGenerator.RandomNumbers(intRandomNumbers)
                            intDataColumnItem = 0
                            ' No FREE cell is skipped on call pages; column 2 receives a caption
                            ' in every row.
                            For intRow = 7 To intTotalDataColumnItems + 2 Step 5
                                'Create caption for row cell: 
                                strQuestion = objSubDataColumns(2).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                strAnswer = objSubDataColumns(2).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                strCaption = strQuestion & " (" & strAnswer & ")"
                                'Assign the randomly generated text value:
                                .Cells(intRow).Text = strCaption
                                intDataColumnItem += 1
                            Next
                            objRandomGenerator.RandomNumbers(intRandomNumbers)
                            intDataColumnItem = 0
                            For intRow = 8 To intTotalDataColumnItems + 3 Step 5
                                'Create caption for row cell: 
                                strQuestion = objSubDataColumns(3).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                strAnswer = objSubDataColumns(3).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                strCaption = strQuestion & " (" & strAnswer & ")"
                                'Assign the randomly generated text value:
                                .Cells(intRow).Text = strCaption
                                intDataColumnItem += 1
                            Next
                            objRandomGenerator.RandomNumbers(intRandomNumbers)
                            intDataColumnItem = 0
                            For intRow = 9 To intTotalDataColumnItems + 4 Step 5
                                'Create caption for row cell: 
                                strQuestion = objSubDataColumns(4).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                strAnswer = objSubDataColumns(4).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                strCaption = strQuestion & " (" & strAnswer & ")"
                                'Assign the randomly generated text value:
                                .Cells(intRow).Text = strCaption
                                intDataColumnItem += 1
                            Next
                        Else
                            ' Questions are on the cards in this branch, so the caption puts the
                            ' answer first with the question in parentheses.
                            objRandomGenerator.RandomNumbers(intRandomNumbers)
                            intDataColumnItem = 0
                            For intRow = 5 To intTotalDataColumnItems Step 5
                                'Create caption for row cell: 
                                strQuestion = objSubDataColumns(0).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                strAnswer = objSubDataColumns(0).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                ' The caption is "A (Q)", the reverse of the answer branch.
                                strCaption = strAnswer & " (" & strQuestion & ")"
                                'Assign the randomly generated text value:
                                .Cells(intRow).Text = strCaption
                                intDataColumnItem += 1
                            Next
                            objRandomGenerator.RandomNumbers(intRandomNumbers)
                            intDataColumnItem = 0
                            For intRow = 6 To intTotalDataColumnItems + 1 Step 5
                                'Create caption for row cell: 
                                strQuestion = objSubDataColumns(1).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                strAnswer = objSubDataColumns(1).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                strCaption = strAnswer & " (" & strQuestion & ")"
                                'Assign the randomly generated text value:
                                .Cells(intRow).Text = strCaption
                                intDataColumnItem += 1
                            Next
                            objRandomGenerator.RandomNumbers(intRandomNumbers)
                            intDataColumnItem = 0
                            For intRow = 7 To intTotalDataColumnItems + 2 Step 5
                                'Create caption for row cell: 
                                strQuestion = objSubDataColumns(2).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                strAnswer = objSubDataColumns(2).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                strCaption = strAnswer & " (" & strQuestion & ")"
                                'Assign the randomly generated text value:
                                .Cells(intRow).Text = strCaption
                                intDataColumnItem += 1
                            Next
                            objRandomGenerator.RandomNumbers(intRandomNumbers)
                            intDataColumnItem = 0
                            For intRow = 8 To intTotalDataColumnItems + 3 Step 5
                                'Create caption for row cell: 
                                strQuestion = objSubDataColumns(3).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                strAnswer = objSubDataColumns(3).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                strCaption = strAnswer & " (" & strQuestion & ")"
                                'Assign the randomly generated text value:
                                .Cells(intRow).Text = strCaption
                                intDataColumnItem += 1
                            Next
                            objRandomGenerator.RandomNumbers(intRandomNumbers)
                            intDataColumnItem = 0
                            For intRow = 9 To intTotalDataColumnItems + 4 Step 5
                                'Create caption for row cell: 
                                strQuestion = objSubDataColumns(4).DataItems(intRandomNumbers(intDataColumnItem)).Question
                                strAnswer = objSubDataColumns(4).DataItems(intRandomNumbers(intDataColumnItem)).Answer
                                strCaption = strAnswer & " (" & strQuestion & ")"
                                'Assign the randomly generated text value:
                                .Cells(intRow).Text = strCaption
                                intDataColumnItem += 1
                            Next
                        End If
                    End With
                End If
            Next
        Catch ex As Exception
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the page setup dialog on PrintDoc, then either rejects custom paper or saves the
    ''' chosen printer, paper, orientation and margins to AppSettings. After saving it recomputes
    ''' the page size and asks the parent to regenerate.
    ''' </summary>
    Public Sub PageSetup()
        Try
            Dim strPaperSizeName As String

            _controlfp(-5, 8388639)
            ' Binding the document makes the dialog edit PrintDoc.DefaultPageSettings itself, so
            ' the margin changes below act on the document's own margins.
            _objPageSetupDialog.Document = PrintDoc

            ' Margins are Integer, so each product is rounded. For example, 100 becomes 254 before
            ' the dialog is shown.
            If System.Globalization.RegionInfo.CurrentRegion.IsMetric Then
                'Convert the margins from inches to centimeters (approximately), i.e., multiply by 2.54
                _objPageSetupDialog.PageSettings.Margins.Top *= 2.54
                _objPageSetupDialog.PageSettings.Margins.Bottom *= 2.54
                _objPageSetupDialog.PageSettings.Margins.Left *= 2.54
                _objPageSetupDialog.PageSettings.Margins.Right *= 2.54
            End If
            ' The dialog is shown in every case because it is the first operand; the division runs
            ' only when the dialog was not confirmed and the region is metric.
            If _objPageSetupDialog.ShowDialog() <> DialogResult.OK And System.Globalization.RegionInfo.CurrentRegion.IsMetric Then
                'The dialog converts the margin settings back to inches, so to display in cm, we have to reverse the conversion
                '(i.e., divide by 2.54) but only when the dialog is cancelled.
                _objPageSetupDialog.PageSettings.Margins.Top /= 2.54
                _objPageSetupDialog.PageSettings.Margins.Bottom /= 2.54
                _objPageSetupDialog.PageSettings.Margins.Left /= 2.54
                _objPageSetupDialog.PageSettings.Margins.Right /= 2.54
            End If
            ' A custom paper size is rejected before anything is saved, and the parent is not
            ' asked to regenerate.
            If _objPageSetupDialog.PageSettings.PaperSize.Kind = Printing.PaperKind.Custom Then
                'If we come here the user probably selected custom paper using what is known as an print file and sasving it as a .ps file (Postscript)
                strPaperSizeName = _objPageSetupDialog.PageSettings.PaperSize.PaperName
                MessageBox.Show("The selected paper size is not supported.", "Page Setup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                ' These saved values are what the constructor restores the next time a document is
                ' created.
                Workspace.AppSettings.PrinterSettings.PrinterName = PrintDoc.DefaultPageSettings.PrinterSettings.PrinterName
                Workspace.AppSettings.PrinterSettings.PaperName = PrintDoc.DefaultPageSettings.PaperSize.PaperName
                Workspace.AppSettings.PrinterSettings.Landscape = PrintDoc.DefaultPageSettings.Landscape
                Workspace.AppSettings.PrinterSettings.Margins.Top = PrintDoc.DefaultPageSettings.Margins.Top
                Workspace.AppSettings.PrinterSettings.Margins.Bottom = PrintDoc.DefaultPageSettings.Margins.Bottom
                Workspace.AppSettings.PrinterSettings.Margins.Left = PrintDoc.DefaultPageSettings.Margins.Left
                Workspace.AppSettings.PrinterSettings.Margins.Right = PrintDoc.DefaultPageSettings.Margins.Right
                'Update page height and width for later printing
                PageWidth = PrintDoc.DefaultPageSettings.Bounds.Width
                PageHeight = PrintDoc.DefaultPageSettings.Bounds.Height
                PaperSizeOnUnix()
            End If
            _controlfp(-5, 8388639)
            ' The wait cursor is shown while the parent regenerates and restored once Generate
            ' returns.
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.Parent.Generate()
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the page at CurrentPage onto the parent's graphics surface, chosen by its type. The
    ''' parent's picPage control is then refreshed whatever the type, so a page of another type
    ''' draws nothing but still triggers a repaint.
    ''' </summary>
    Public Sub DrawPage()
        Try
            Select Case Pages.Item(CurrentPage).PageType
                Case "cardpage"
                    DrawCardPage(Me.Parent.MyGraphics, Pages.Item(CurrentPage))
                Case "callpage"
                    DrawCallPage(Me.Parent.MyGraphics, Pages.Item(CurrentPage))
            End Select
            Me.Parent.Controls.picPage.Refresh()
        Catch ex As Exception
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the print dialog and, when confirmed, prints every page through PrintPages. If another
    ''' printer was chosen, the user is asked before printing, because the layout was built for the
    ''' earlier one.
    ''' </summary>
    Public Sub Print()
        Try
            ' The printer is captured before the dialog, so the check after it can tell whether
            ' the user switched printers.
            Dim dlgResult As DialogResult, strDefaultPrinterName As String = PrintDoc.PrinterSettings.PrinterName
            _objPrintDialog.AllowPrintToFile = False
            _objPrintDialog.AllowSelection = False
            ' With selection and page ranges disabled, every page in Pages is printed.
            _objPrintDialog.AllowSomePages = False
            _objPrintDialog.Document = PrintDoc

            dlgResult = _objPrintDialog.ShowDialog
            _controlfp(-5, 8388639)
            If dlgResult = DialogResult.OK Then
                If PrintDoc.PrinterSettings.PrinterName <> strDefaultPrinterName Then
                    Dim result As DialogResult = MessageBox.Show("The printer selected is not the printer the document layout was based on which may affect the size and positioning of the document margins. It is recommended that you make your printer selection in the Page Setup dialog prior to sending the document to the printer. Do you want to send this document to the selected printer anyway?", "Printer Selection", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    ' Answering No leaves before the handler is attached, so nothing needs
                    ' undoing.
                    If result = DialogResult.No Then Exit Sub
                End If
                ' The handler is attached only for this job and removed afterwards, so repeated
                ' calls do not stack duplicate handlers that would each draw the pages.
                AddHandler PrintDoc.PrintPage, AddressOf PrintPages
                _intPageNumber = 0
                ' One PrintPage event is expected per page, starting from position 0.
                _intPagesToPrint = Pages.Count
                ' The graphics origin becomes the margin corner, which is why PrintPages subtracts
                ' the margins from page coordinates that were laid out from the paper corner.
                PrintDoc.OriginAtMargins = True
                ' Mono hands a landscape page to CUPS with its landscape option, which turns every
                ' page after the first: there the page goes as portrait on the paper turned.
                If Environment.OSVersion.Platform = PlatformID.Unix AndAlso PrintDoc.DefaultPageSettings.Landscape Then
                    Dim objPaperSize As Printing.PaperSize = PrintDoc.DefaultPageSettings.PaperSize
                    ' The paper's height and width are swapped and orientation is set to portrait,
                    ' so the page keeps its landscape shape.
                    PrintDoc.DefaultPageSettings.PaperSize = New Printing.PaperSize(objPaperSize.PaperName, objPaperSize.Height, objPaperSize.Width)
                    PrintDoc.DefaultPageSettings.Landscape = False
                    Try
                        PrintDoc.Print()
                    Finally
                        ' The Finally block puts the original paper and orientation back even if
                        ' printing fails, so the saved layout is not left turned.
                        PrintDoc.DefaultPageSettings.PaperSize = objPaperSize
                        PrintDoc.DefaultPageSettings.Landscape = True
                    End Try
                Else
                    PrintDoc.Print()
                End If
                RemoveHandler PrintDoc.PrintPage, AddressOf PrintPages
            End If
            _controlfp(-5, 8388639)
        Catch ex As Exception
            ' Removing a handler that is not attached does nothing, so this is harmless when the
            ' error came before AddHandler.
            RemoveHandler PrintDoc.PrintPage, AddressOf PrintPages
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Mono's page Bounds leave the margins out, where Windows' are the whole paper, which the
    ''' pages are laid out on: there the page is the paper, turned as the page is.
    ''' </summary>
    Private Sub PaperSizeOnUnix()
        ' Bounds are left as they are on every other platform.
        If Environment.OSVersion.Platform <> PlatformID.Unix Then Exit Sub
        With PrintDoc.DefaultPageSettings
            If .Landscape Then
                ' In landscape the paper's sides are swapped. For example, a paper 850 wide and
                ' 1100 high gives PageWidth 1100 and PageHeight 850.
                PageWidth = .PaperSize.Height
                PageHeight = .PaperSize.Width
            Else
                PageWidth = .PaperSize.Width
                PageHeight = .PaperSize.Height
            End If
        End With
    End Sub

    ''' <summary>
    ''' Handles one PrintPage event by drawing the page at _intPageNumber, with its header, the
    ''' watermark text, grid lines, an optional table number and the cell text. It then advances the
    ''' counters and sets HasMorePages.
    ''' </summary>
    Private Sub PrintPages(ByVal obj As Object, ByVal e As Printing.PrintPageEventArgs)
        Try
            _controlfp(-5, 8388639)
            ' On a printer the Display unit is hundredths of an inch, the same unit as the page
            ' settings' margins.
            e.Graphics.PageUnit = GraphicsUnit.Display
            Dim objTextFont As Font, intHorizontalMargin As Integer = 0, intVerticalMargin As Integer = 0, intX1 As Integer, intY1 As Integer, intX2 As Integer, intY2 As Integer, intWidth As Integer, intHeight As Integer, sngFontSize As Single

            ' Page coordinates are measured from the paper corner, while the origin sits at the
            ' margin corner. For example, a cell at Left 150 with a left margin of 100 is drawn at
            ' x 50.
            intHorizontalMargin = e.PageSettings.Margins.Left
            intVerticalMargin = e.PageSettings.Margins.Top
            ' Mono applies no OriginAtMargins, so there the page is drawn from the paper's corner,
            ' where its coordinates start. It places text drawn in Display units at 100/72 of its
            ' place, so there the page is drawn in points scaled to hundredths of an inch.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                intHorizontalMargin = 0
                intVerticalMargin = 0
                e.Graphics.PageUnit = GraphicsUnit.Point
                ' Scaling by 0.72 turns hundredths of an inch into points. For example, 100
                ' becomes 72 points, which is one inch.
                e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
            End If

            ' Format 1 centres text both ways and is used for cells, the watermark and table
            ' numbers.
            Dim objStringFormat1 As New StringFormat()
            objStringFormat1.Alignment = StringAlignment.Center
            objStringFormat1.LineAlignment = StringAlignment.Center

            ' Format 2 centres horizontally and aligns to the top, and is used for the header.
            Dim objStringFormat2 As New StringFormat()
            objStringFormat2.Alignment = StringAlignment.Center
            objStringFormat2.LineAlignment = StringAlignment.Near
            Dim strValue As String, objRectangleF As RectangleF, objFont As Font, objBrush As SolidBrush, objTrialBrush As SolidBrush, objPen As Pen, objCell As CCell

            ' The page is chosen by the print counter, not CurrentPage, so printing always runs
            ' from the first page regardless of which one is on screen.
            With Pages.Item(_intPageNumber)
                If .PageType = "cardpage" Then
                    Try
                        ' As in the constructor, the font copy is tried twice and only a second
                        ' failure is reported; cell text uses this copy at its set size, not
                        ' scaled by Zoom.
                        objTextFont = New Font(CardPageFont.Name, CardPageFont.Size, CardPageFont.Style)
                    Catch ex As Exception

                    End Try
                    'When zoom is set to 100% the following check is not necessary- so far only 50% has had problems
                    Try
                        objTextFont = New Font(CardPageFont.Name, CardPageFont.Size, CardPageFont.Style)
                    Catch ex As Exception
                        HandleException(_strModuleName, ex, "LoadFont1")
                    End Try
                    objPen = New Pen(CardPageLineColor, CardPageLineWidth)
                    objBrush = New SolidBrush(CardPageFontColor)
                    'Draw the Header
                    strValue = .Header.Text
                    intX1 = .Header.Left - intHorizontalMargin
                    intY1 = .Header.Top - intVerticalMargin
                    intWidth = .Header.Width
                    intHeight = .Header.Height
                    objRectangleF = New RectangleF(intX1, intY1, intWidth, intHeight)
                    ' The header font takes its name and style from the page's own Font and its
                    ' size from Zoom. For example, a Zoom of 0.5 gives size 8.
                    sngFontSize = (16 * Zoom)
                    objFont = New Font(.Font.Name, sngFontSize, .Font.Style)
                    e.Graphics.DrawString(strValue, objFont, objBrush, objRectangleF, objStringFormat2)
                    ' Every table on a card page is drawn, each with its own border, watermark,
                    ' grid and text.
                    For Each objTable As CTable In .Tables
                        'Draw table border
                        e.Graphics.DrawRectangle(objPen, objTable.Left - intHorizontalMargin, objTable.Top - intVerticalMargin, objTable.Width, objTable.Height)
                        'Draw the "Unlicensed Trial version" text
                        objTrialBrush = New SolidBrush(Color.Gray)
                        ' The gray text is drawn before the grid and cell text, so those are
                        ' painted over it.
                        sngFontSize = (36 * Zoom)
                        objFont = New Font(.Font.Name, sngFontSize, .Font.Style)
                        strValue = "Unlicensed Trial Version"
                        intX1 = objTable.Left - intHorizontalMargin
                        intY1 = objTable.Top - intVerticalMargin
                        intWidth = objTable.Width
                        intHeight = objTable.Height
                        objRectangleF = New RectangleF(intX1, intY1, intWidth, intHeight)
                        e.Graphics.DrawString(strValue, objFont, objTrialBrush, objRectangleF, objStringFormat1)
                        'Draw row lines
                        For intIndex As Integer = 1 To objTable.Rows.Count - 1
                            intX1 = objTable.Left - intHorizontalMargin
                            intY1 = objTable.Rows(intIndex).Top - intVerticalMargin
                            intX2 = objTable.Left + objTable.Width - intHorizontalMargin
                            intY2 = objTable.Rows(intIndex).Top - intVerticalMargin
                            e.Graphics.DrawLine(objPen, intX1, intY1, intX2, intY2)
                        Next
                        'Draw col lines
                        For intIndex As Integer = 1 To objTable.Cols.Count - 1
                            intX1 = objTable.Cols(intIndex).Left - intHorizontalMargin
                            ' Vertical lines begin at the top of the second row, leaving the first
                            ' row undivided; this needs at least two rows.
                            intY1 = objTable.Rows(1).Top - intVerticalMargin
                            intX2 = objTable.Cols(intIndex).Left - intHorizontalMargin
                            intY2 = objTable.Top + objTable.Height - intVerticalMargin
                            e.Graphics.DrawLine(objPen, intX1, intY1, intX2, intY2)
                        Next
                        ' A table number is drawn only when the page holds more than one table.
                        If .Tables.Count > 1 Then
                            objCell = objTable.Cells(0)
                            intX1 = objTable.Left - intHorizontalMargin
                            intY1 = objTable.Top - intVerticalMargin
                            ' The number's square is 35% of the cell's smaller side, with a font
                            ' 60% of that. For example, a cell 120 wide and 100 high gives a 35 by
                            ' 35 square and a font size of 21.
                            If objCell.Width <= objCell.Height Then
                                intWidth = objCell.Width * 0.35
                                intHeight = objCell.Width * 0.35
                            Else
                                intWidth = objCell.Height * 0.35
                                intHeight = objCell.Height * 0.35
                            End If
                            ' Table indexes start at 0, so the printed numbers start at 1.
                            strValue = (objTable.Index + 1).ToString
                            objRectangleF = New RectangleF(intX1, intY1, intWidth, intHeight)
                            sngFontSize = intWidth * 0.6
                            objFont = New Font(CardPageFont.Name, sngFontSize, CardPageFont.Style)
                            e.Graphics.DrawString(strValue, objFont, objBrush, objRectangleF, objStringFormat1)
                        End If
                        'Draw text
                        For Each objCell In objTable.Cells
                            strValue = objCell.Text
                            intX1 = objCell.Left - intHorizontalMargin
                            intY1 = objCell.Top - intVerticalMargin
                            intWidth = objCell.Width
                            intHeight = objCell.Height
                            objRectangleF = New RectangleF(intX1, intY1, intWidth, intHeight)
                            ' Text is centred in its cell's rectangle and wraps within the cell's
                            ' width.
                            e.Graphics.DrawString(strValue, objTextFont, objBrush, objRectangleF, objStringFormat1)
                        Next
                    Next
                Else
                    ' Any page whose type is not "cardpage" is printed with the call-page style.
                    Try
                        objTextFont = New Font(CallPageFont.Name, CallPageFont.Size, CallPageFont.Style)
                    Catch ex As Exception

                    End Try
                    'When zoom is set to 100% the following check is not necessary- so far only 50% has had problems
                    Try
                        objTextFont = New Font(CallPageFont.Name, CallPageFont.Size, CallPageFont.Style)
                    Catch ex As Exception
                        HandleException(_strModuleName, ex, "LoadFont2")
                    End Try
                    objPen = New Pen(CallPageLineColor, CallPageLineWidth)
                    objBrush = New SolidBrush(CallPageFontColor)
                    'Draw the Header
                    strValue = .Header.Text
                    intX1 = .Header.Left - intHorizontalMargin
                    intY1 = .Header.Top - intVerticalMargin
                    intWidth = .Header.Width
                    intHeight = .Header.Height
                    objRectangleF = New RectangleF(intX1, intY1, intWidth, intHeight)
                    sngFontSize = (16 * Zoom)
                    objFont = New Font(.Font.Name, sngFontSize, .Font.Style)
                    e.Graphics.DrawString(strValue, objFont, objBrush, objRectangleF, objStringFormat2)
                    ' Only the first table of a call page is drawn, the one CallCaptions fills.
                    For intIndex As Integer = 0 To 0
                        Dim objTable As CTable = .Tables(intIndex)
                        'Draw table border
                        e.Graphics.DrawRectangle(objPen, objTable.Left - intHorizontalMargin, objTable.Top - intVerticalMargin, objTable.Width, objTable.Height)
                        'Draw the "Unlicensed Trial version" text
                        objTrialBrush = New SolidBrush(Color.Gray)
                        ' The call-page watermark uses 48 * Zoom, which is larger than the card
                        ' size of 36 * Zoom.
                        sngFontSize = (48 * Zoom)
                        objFont = New Font(.Font.Name, sngFontSize, .Font.Style)
                        strValue = "Unlicensed Trial Version"
                        intX1 = objTable.Left - intHorizontalMargin
                        intY1 = objTable.Top - intVerticalMargin
                        intWidth = objTable.Width
                        intHeight = objTable.Height
                        objRectangleF = New RectangleF(intX1, intY1, intWidth, intHeight)
                        e.Graphics.DrawString(strValue, objFont, objTrialBrush, objRectangleF, objStringFormat1)
                        'Draw row lines
                        For intInnerIndex As Integer = 1 To objTable.Rows.Count - 1
                            intX1 = objTable.Left - intHorizontalMargin
                            intY1 = objTable.Rows(intInnerIndex).Top - intVerticalMargin
                            intX2 = objTable.Left + objTable.Width - intHorizontalMargin
                            intY2 = objTable.Rows(intInnerIndex).Top - intVerticalMargin
                            e.Graphics.DrawLine(objPen, intX1, intY1, intX2, intY2)
                        Next
                        'Draw col lines
                        For intInnerIndex As Integer = 1 To objTable.Cols.Count - 1
                            intX1 = objTable.Cols(intInnerIndex).Left - intHorizontalMargin
                            ' As on card pages, the vertical lines leave the first row undivided.
                            intY1 = objTable.Rows(1).Top - intVerticalMargin
                            intX2 = objTable.Cols(intInnerIndex).Left - intHorizontalMargin
                            intY2 = objTable.Top + objTable.Height - intVerticalMargin
                            e.Graphics.DrawLine(objPen, intX1, intY1, intX2, intY2)
                        Next
                        'Draw text
                        For Each objCell In objTable.Cells
                            strValue = objCell.Text
                            intX1 = objCell.Left - intHorizontalMargin
                            intY1 = objCell.Top - intVerticalMargin
                            intWidth = objCell.Width
                            intHeight = objCell.Height
                            objRectangleF = New RectangleF(intX1, intY1, intWidth, intHeight)
                            e.Graphics.DrawString(strValue, objTextFont, objBrush, objRectangleF, objStringFormat1)
                        Next
                    Next intIndex
                End If
            End With
            ' Counting pages down means the job ends after Pages.Count events. For example, with
            ' three pages the count goes 3, 2, 1, 0, and the third event sets HasMorePages to
            ' False.
            _intPageNumber += 1
            _intPagesToPrint -= 1
            ' On the last page the position goes back to 0 as well; this whole line is one
            ' single-line If, so both statements after Else run only then.
            If _intPagesToPrint > 0 Then e.HasMorePages = True Else _intPageNumber = 0 : e.HasMorePages = False
        Catch ex As Exception
            ' After an error HasMorePages keeps its default of False, which ends the job at this
            ' page; Print resets the counters before the next job.
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

#End Region

End Class
