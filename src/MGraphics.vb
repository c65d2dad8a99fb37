' Paints a document page onto a graphics surface: it clears the surface to white, draws the
' header, then draws each table's border, row and column dividers and cell texts. Every stored
' coordinate, the font size and the line width are multiplied by the page's Scale, and CInt rounds
' the scaled coordinates, so the same page can be drawn at any size. DrawCardPage draws every
' table on the page and numbers them when there are several; DrawCallPage draws only the first
' table. Any exception ends the drawing and goes to MExceptionHandler with this module's name.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Module MGraphics
    Private _strModuleName As String = "MGraphics"

#Region "Document Drawing Code"
    ''' <summary>
    ''' objGraphics is typed Object, so Clear, DrawString, DrawLine and DrawRectangle are bound at
    ''' run time. A surface lacking them fails inside the Try and reaches the handler.
    ''' </summary>
    Friend Sub DrawCardPage(ByVal objGraphics As Object, ByVal objPage As CDocumentPage)
        Try
            Dim i As Integer
            Dim j As Integer
            Dim intWidth As Integer
            Dim intHeight As Integer
            Dim intLeft As Integer
            Dim intTop As Integer
            Dim intRight As Integer
            Dim intBottom As Integer
            Dim objTable As CTable
            Dim objCell As CCell
            Dim sngFontSize As Single
            Dim sngLineWidth As Single
            Dim sngScale As Single
            Dim strText As String
            Dim objSolidBrush As SolidBrush
            Dim objFont As Font
            Dim objCellFont As Font
            Dim objCellFormat As StringFormat
            Dim objLinePen As Pen
            Dim objRectF As RectangleF
            Dim objFontNumber As Font
            Dim objCellFormatNumber As StringFormat

            ' Font size and pen width scale with the page; for example, a 10-point font at scale
            ' 1.5 becomes 15 points.
            sngScale = objPage.Scale
            sngFontSize = objPage.Font.Size * sngScale
            objCellFont = New Font(objPage.Font.Name, sngFontSize, objPage.Font.Style)
            sngLineWidth = objPage.LineWidth * sngScale
            objLinePen = New Pen(objPage.LineColor, sngLineWidth)
            objSolidBrush = New SolidBrush(objPage.FontColor)

            ' Centered both ways; used for the table number and, further down, for every cell
            ' text.
            objCellFormatNumber = New StringFormat()
            objCellFormatNumber.Alignment = StringAlignment.Center
            objCellFormatNumber.LineAlignment = StringAlignment.Center

            objGraphics.Clear(Color.White)
            ' Top-aligned and horizontally centered, used only for the header.
            objCellFormat = New StringFormat
            objCellFormat.Alignment = StringAlignment.Center
            objCellFormat.LineAlignment = StringAlignment.Near

            strText = objPage.Header.Text
            intLeft = CInt(objPage.Header.Left * sngScale)
            intTop = CInt(objPage.Header.Top * sngScale)
            intWidth = CInt(objPage.Header.Width * sngScale)
            intHeight = CInt(objPage.Header.Height * sngScale)
            objRectF = New RectangleF(intLeft, intTop, intWidth, intHeight)
            ' The header size is fixed at 16 before scaling, independent of the page font.
            sngFontSize = 16 * sngScale
            objFont = New Font(objPage.Font.Name, sngFontSize, objPage.Font.Style)
            objGraphics.DrawString(strText, objFont, objSolidBrush, objRectF, objCellFormat)

            For Each objTable In objPage.Tables
                ' CInt rounds scaled values to the nearest integer, ties to even: Left 51 at scale
                ' 1.5 gives 76.5, drawn at 76.
                intLeft = CInt(CSng(objTable.Left) * sngScale)
                intTop = CInt(CSng(objTable.Top) * sngScale)
                intWidth = CInt(CSng(objTable.Width) * sngScale)
                intHeight = CInt(CSng(objTable.Height) * sngScale)
                objGraphics.DrawRectangle(objLinePen, intLeft, intTop, intWidth, intHeight)
                'draw horizontal table lines
                For i = 1 To objTable.Rows.Count - 1
                    ' Row 0 is skipped because its top lies on the table border already drawn;
                    ' each later row gets a full-width line at its top edge.
                    intLeft = CInt(CSng(objTable.Left) * sngScale)
                    intRight = CInt(CSng(objTable.Left + objTable.Width) * sngScale)
                    intTop = CInt(CSng(objTable.Rows.Item(i).Top) * sngScale)
                    intBottom = CInt(CSng(objTable.Rows.Item(i).Top) * sngScale)
                    objGraphics.DrawLine(objLinePen, intLeft, intTop, intRight, intBottom)

                Next
                'draw vertical table lines
                For j = 1 To objTable.Cols.Count - 1
                    ' Vertical dividers start at the top of row 1, so row 0 forms an undivided
                    ' band across the table. Column 0 is skipped because its edge is the border.
                    intLeft = CInt(CSng(objTable.Cols.Item(j).Left) * sngScale)
                    intRight = CInt(CSng(objTable.Cols.Item(j).Left) * sngScale)
                    intTop = CInt(CSng(objTable.Rows.Item(1).Top) * sngScale)
                    intBottom = CInt(CSng(objTable.Top + objTable.Height) * sngScale)
                    objGraphics.DrawLine(objLinePen, intLeft, intTop, intRight, intBottom)

                Next

                ' Tables are numbered only when the page holds more than one.
                If objPage.Tables.Count > 1 Then
                    objCell = objTable.Cells(0)
                    intLeft = CInt(CSng(objTable.Left) * sngScale)
                    intTop = CInt(CSng(objTable.Top) * sngScale)
                    ' The number box is a square at the table's top-left corner with a side of 35%
                    ' of the first cell's smaller side. For example, a 100 by 60 cell at scale 1
                    ' gives CInt(21.0) = 21.
                    If objCell.Width <= objCell.Height Then
                        intWidth = CInt(objCell.Width * 0.35 * sngScale)
                        intHeight = CInt(objCell.Width * 0.35 * sngScale)
                    Else
                        intWidth = CInt(objCell.Height * 0.35 * sngScale)
                        intHeight = CInt(objCell.Height * 0.35 * sngScale)
                    End If
                    ' Index is zero-based, so the first table shows 1.
                    strText = CStr(objTable.Index + 1)
                    objRectF = New RectangleF(intLeft, intTop, intWidth, intHeight)

                    'The font size for the table number follows the width of its box
                    sngFontSize = CSng(intWidth * 0.6)
                    ' With a 21 pixel box the number font is 21 * 0.6 = 12.6; the box is already
                    ' scaled, so the page scale is not applied again.
                    objFontNumber = New Font(objPage.Font.Name, sngFontSize, objPage.Font.Style)
                    objGraphics.DrawString(strText, objFontNumber, objSolidBrush, objRectF, objCellFormatNumber)
                End If

                ' i was last used as a row or column counter and must be reset. The loop reads
                ' each cell by position, which matches the enumeration order of the list behind
                ' CollectionBase.
                i = 0
                For Each objCell In objTable.Cells
                    objCell = objTable.Cells(i)
                    i += 1
                    strText = objCell.Text
                    intLeft = CInt(CSng(objCell.Left) * sngScale)
                    intTop = CInt(CSng(objCell.Top) * sngScale)
                    intWidth = CInt(CSng(objCell.Width) * sngScale)
                    intHeight = CInt(CSng(objCell.Height) * sngScale)
                    objRectF = New RectangleF(intLeft, intTop, intWidth, intHeight)

                    ' Cell text uses the scaled page font and the centered-both-ways format, laid
                    ' out within the cell's scaled box.
                    objGraphics.DrawString(strText, objCellFont, objSolidBrush, objRectF, objCellFormatNumber)
                Next
            Next
        Catch exn As Exception
            MExceptionHandler.HandleException(_strModuleName, exn, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Draws a page with a single table using the same header, border and divider rules as
    ''' DrawCardPage. Only Tables item 0 is drawn, and no table number appears.
    ''' </summary>
    Friend Sub DrawCallPage(ByVal objGraphics As Object, ByVal objPage As CDocumentPage)
        Try
            Dim objTable As CTable
            Dim objCell As CCell
            Dim objFontHeader As Font
            Dim objFont As Font
            Dim objFormatHeader As StringFormat
            Dim objFormat As StringFormat
            Dim sngFontSize As Single
            Dim sngLineWidth As Single
            Dim sngScale As Single
            Dim strText As String
            Dim objSolidBrush As SolidBrush
            Dim intWidth As Integer
            Dim intHeight As Integer
            Dim intLeft As Integer
            Dim intTop As Integer
            Dim intRight As Integer
            Dim intBottom As Integer
            Dim intIndex As Integer = 0
            Dim i As Integer
            Dim objPen As Pen
            Dim objRectF As RectangleF

            sngScale = objPage.Scale
            ' Font and pen are scaled as in DrawCardPage; objFont is the page font used for cell
            ' text.
            sngFontSize = objPage.Font.Size * sngScale
            objFont = New Font(objPage.Font.Name, sngFontSize, objPage.Font.Style)
            sngLineWidth = objPage.LineWidth * sngScale
            objPen = New Pen(objPage.LineColor, sngLineWidth)
            objSolidBrush = New SolidBrush(objPage.FontColor)

            objFormatHeader = New StringFormat()
            objFormatHeader.Alignment = StringAlignment.Center
            objFormatHeader.LineAlignment = StringAlignment.Center

            objGraphics.Clear(Color.White)
            objFormat = New StringFormat
            objFormat.Alignment = StringAlignment.Center
            objFormat.LineAlignment = StringAlignment.Near

            ' The header is drawn exactly as in DrawCardPage: top-aligned, centered, at 16 times
            ' the scale.
            strText = objPage.Header.Text
            intLeft = CInt(objPage.Header.Left * sngScale)
            intTop = CInt(objPage.Header.Top * sngScale)
            intWidth = CInt(objPage.Header.Width * sngScale)
            intHeight = CInt(objPage.Header.Height * sngScale)
            objRectF = New RectangleF(intLeft, intTop, intWidth, intHeight)
            sngFontSize = 16 * sngScale
            objFontHeader = New Font(objPage.Font.Name, sngFontSize, objPage.Font.Style)
            objGraphics.DrawString(strText, objFontHeader, objSolidBrush, objRectF, objFormat)

            ' Only the first table is used; any further tables on the page are ignored here.
            objTable = objPage.Tables.Item(0)
            With objTable
                intLeft = CInt(CSng(.Left) * sngScale)
                intTop = CInt(CSng(.Top) * sngScale)
                intWidth = CInt(CSng(.Width) * sngScale)
                intHeight = CInt(CSng(.Height) * sngScale)
                objGraphics.DrawRectangle(objPen, intLeft, intTop, intWidth, intHeight)
                'draw horizontal table lines
                For i = 1 To .Rows.Count - 1
                    intLeft = CInt(CSng(.Left) * sngScale)
                    intRight = CInt(CSng(.Left + .Width) * sngScale)
                    ' Horizontal dividers go at the top of rows 1 onward and span the full table
                    ' width.
                    intTop = CInt(CSng(.Rows.Item(i).Top) * sngScale)
                    intBottom = CInt(CSng(.Rows.Item(i).Top) * sngScale)
                    objGraphics.DrawLine(objPen, intLeft, intTop, intRight, intBottom)

                Next
                If .Rows.Count > 1 Then objGraphics.DrawLine(objPen, intLeft, intTop, intRight, intBottom)
                'draw vertical table lines
                For i = 1 To .Cols.Count - 1
                    intLeft = CInt(CSng(.Cols.Item(i).Left) * sngScale)
                    intRight = CInt(CSng(.Cols.Item(i).Left) * sngScale)
                    ' Vertical dividers run from the top of row 1 to the table bottom, leaving row
                    ' 0 undivided as in DrawCardPage.
                    intTop = CInt(CSng(.Rows.Item(1).Top) * sngScale)
                    intBottom = CInt(CSng(.Top + .Height) * sngScale)
                    objGraphics.DrawLine(objPen, intLeft, intTop, intRight, intBottom)
                Next
                ' Cells are read by position in step with the For Each, starting from 0.
                intIndex = 0
                For Each objCell In .Cells
                    objCell = .Cells.Item(intIndex)
                    intIndex += 1
                    strText = objCell.Text
                    intLeft = CInt(CSng(objCell.Left) * sngScale)
                    intTop = CInt(CSng(objCell.Top) * sngScale)
                    intWidth = CInt(CSng(objCell.Width) * sngScale)
                    intHeight = CInt(CSng(objCell.Height) * sngScale)
                    objRectF = New RectangleF(intLeft, intTop, intWidth, intHeight)
                    ' Cell text is centered both horizontally and vertically in its scaled box.
                    objGraphics.DrawString(strText, objFont, objSolidBrush, objRectF, objFormatHeader)
                Next

            End With
        Catch exn As Exception
            MExceptionHandler.HandleException(_strModuleName, exn, 0)
        End Try
    End Sub
#End Region
End Module
