' Holds one activity's page fonts, colors, line widths, zoom, page counts and data columns as a
' serializable snapshot. SaveSettings reads these through late binding from a parent object's
' Document, Controls and DataColumns into the public fields. ApplySettings pushes the same fields
' back onto that parent and onto the Workspace font toolbar. Option Strict Off permits both the
' late-bound calls on Object and the implicit conversions between numbers and control text. An
' exception in either method goes to MExceptionHandler, so a failure partway leaves the earlier
' fields or properties already changed.
Option Strict Off
<Serializable()> _
Public Class CActivityData

    Private _strModuleName As String = "CActivityData"
    Public ApplicationName As String
    Public ActivityName As String
    Public ActivityTitle As String
    Public CardPageFontName As String
    Public CardPageFontSize As Single
    Public CardPageFontStyle As String
    Public CardPageFontColor As String
    Public CardPageLineColor As String
    Public CardPageLineWidth As Single

    Public CallPageFontName As String
    Public CallPageFontSize As Single
    Public CallPageFontStyle As String
    Public CallPageFontColor As String
    Public CallPageLineColor As String
    Public CallPageLineWidth As Single

    Public Zoom As Single
    Public IncludeFree As Integer
    Public ShowAnswers As Integer
    Public NumberOfCardPages As Integer
    Public NumberOfCallSheets As Integer
    Public CardLayout As String
    Public DataColumnItems As Integer

    Public DataColumns As CDataColumnCollection


    Public Sub SaveSettings(ByVal objParent As Object)
        Try
            With objParent

                ' The application name comes from Workspace, not objParent, and ApplySettings
                ' restores neither it nor ActivityName or ActivityTitle.
                ApplicationName = Workspace.ApplicationName
                ActivityName = .ActivityName
                ActivityTitle = .ActivityTitle

                'save settings for activity
                CardPageFontName = .Document.CardPageFont.Name.ToString
                ' The size becomes text and is converted back to Single on assignment, because the
                ' field is typed Single.
                CardPageFontSize = .Document.CardPageFont.Size.ToString
                ' FontStyle.ToString gives names such as "Bold" or "Bold, Italic", and
                ' ApplySettings matches exactly these strings.
                CardPageFontStyle = .Document.CardPageFont.Style.ToString


                ' Colors are kept as the decimal text of the 32-bit ARGB value, so opaque red is
                ' stored as "-65536", and ApplySettings parses that text back with Integer.Parse.
                CardPageFontColor = .Document.CardPageFontColor.ToArgb.ToString()


                CardPageLineColor = .Document.CardPageLineColor.ToArgb.ToString()

                CardPageLineWidth = .Document.CardPageLineWidth.ToString


                CallPageFontName = .Document.CallPageFont.Name.ToString
                CallPageFontSize = .Document.CallPageFont.Size.ToString
                CallPageFontStyle = .Document.CallPageFont.Style.ToString


                CallPageFontColor = .Document.CallPageFontColor.ToArgb.ToString()


                CallPageLineColor = .Document.CallPageLineColor.ToArgb.ToString()

                CallPageLineWidth = .Document.CallPageLineWidth.ToString

                Zoom = .Document.Zoom
                ' Control text converts implicitly to Integer, so empty or non-numeric text
                ' throws, the catch reports it, and the counts, check states and DataColumns after
                ' it are not saved.
                NumberOfCardPages = .Controls.txtNumberOfPages.Text
                CardLayout = .Controls.cboCardLayout.Text
                NumberOfCallSheets = .Controls.txtNumberOfCallSheets.Text
                DataColumnItems = .Controls.cboDataColumnItems.Text
                ' CheckState is stored as its enum number: 0 for unchecked, 1 for checked and 2
                ' for indeterminate.
                IncludeFree = .Controls.chkIncludeFree.CheckState
                ShowAnswers = .Controls.chkShowAnswers.CheckState

                'save settings for datacolumns
                DataColumns = .DataColumns

            End With
        Catch ex As Exception
            MExceptionHandler.HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    Public Sub ApplySettings(ByVal objParent As Object)
        Dim intFontColor As Integer
        Dim font As Font
        Dim fntstyle As FontStyle

        Try
            With objParent


                'apply settings controls
                Workspace.cboFonts.Text = CardPageFontName
                ' The Single size converts implicitly to text for the combo box.
                Workspace.cboFontSize.Text = CardPageFontSize
                ' A style not matched here, such as one that includes Underline, is rebuilt as
                ' Regular, with both buttons unchecked.
                Workspace.btnBold.Checked = False
                Workspace.btnItalic.Checked = False
                Select Case CardPageFontStyle
                    Case "Bold"
                        Workspace.btnBold.Checked = True
                        fntstyle = FontStyle.Bold
                    Case "Italic"
                        Workspace.btnItalic.Checked = True
                        fntstyle = FontStyle.Italic
                    Case "Bold, Italic"
                        Workspace.btnBold.Checked = True
                        Workspace.btnItalic.Checked = True
                        fntstyle = FontStyle.Bold Or FontStyle.Italic
                    Case Else
                        fntstyle = FontStyle.Regular
                End Select
                font = New Font(CardPageFontName, CardPageFontSize, fntstyle)

                'create desired font, color & line width
                .Document.CardPageFont = font

                ' Integer.Parse throws on text that is not a whole number, and the catch then
                ' skips every later step, including the call page settings.
                intFontColor = Integer.Parse(CardPageFontColor)
                .Document.CardPageFontColor = Color.FromArgb(intFontColor)

                intFontColor = Integer.Parse(CardPageLineColor)
                .Document.CardPageLineColor = Color.FromArgb(intFontColor)

                .Document.CardPageLineWidth = CardPageLineWidth

                'get call page settings
                Select Case CallPageFontStyle
                    Case "Bold"
                        fntstyle = FontStyle.Bold
                    Case "Italic"
                        fntstyle = FontStyle.Italic
                    Case "Bold, Italic"
                        fntstyle = FontStyle.Bold Or FontStyle.Italic
                    Case Else
                        fntstyle = FontStyle.Regular
                End Select
                ' The call page style is mapped in the same way but leaves the Bold and Italic
                ' buttons untouched, so those buttons reflect only the card page style.
                font = New Font(CallPageFontName, CallPageFontSize, fntstyle)
                'create desired font & color
                .Document.CallPageFont = font

                intFontColor = Integer.Parse(CallPageFontColor)
                .Document.CallPageFontColor = Color.FromArgb(intFontColor)

                intFontColor = Integer.Parse(CallPageLineColor)
                .Document.CallPageLineColor = Color.FromArgb(intFontColor)

                .Document.CallPageLineWidth = CallPageLineWidth

                'get zoom and page number settings
                .Document.Zoom = Zoom
                ' The numbers are written back as text by implicit conversion, into the same
                ' controls that SaveSettings read them from.
                .Controls.txtNumberOfPages.Text = NumberOfCardPages
                .Controls.cboCardLayout.Text = CardLayout
                .Controls.txtNumberOfCallSheets.Text = NumberOfCallSheets
                .Controls.cboDataColumnItems.Text = DataColumnItems
                ' The stored integers convert back to CheckState values, so 1 checks the box
                ' again.
                .Controls.chkIncludeFree.CheckState = IncludeFree
                .Controls.chkShowAnswers.CheckState = ShowAnswers

                'set datacolumn collection for activity
                .DataColumns = DataColumns
            End With
        Catch ex As Exception
            MExceptionHandler.HandleException(_strModuleName, ex, 0)
        End Try
    End Sub
End Class
