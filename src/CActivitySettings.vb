' Holds one activity's display settings as a serializable snapshot and moves them between that
' snapshot and the live objects. SaveSettings reads the late-bound parent's Document and Controls,
' plus the global Workspace, into the fields. ApplySettings writes the same values back in the
' reverse direction, rebuilding Font and Color objects from them. Fonts and lines are kept in the
' CFont and CLine holders as strings and singles, so the snapshot carries no GDI+ objects. Each
' method runs its steps in order inside one Try, so a failing step leaves every earlier step
' applied and skips the rest.
#Region "Settings"
<Serializable()> _
Public Class CActivitySettings
''' <summary>
''' Label passed to HandleException, so failures from either method are reported under this module
''' name.
''' </summary>
Private _strModuleName As String = "CActivitySettings"
Private _strApplicationName As String
Private _strActivityName As String
Private _strActivityTitle As String
''' <summary>
''' The four font and line holders are created by their initializers so SaveSettings can assign into
''' their members without a null check; assigning Nothing through one of their setters makes both
''' methods throw at that holder.
''' </summary>
Private _objCardPageFont As New CFont
Private _objCardPageLine As New CLine
Private _objCallPageFont As New CFont
Private _objCallPageLine As New CLine
Private _sngZoom As Single
''' <summary>
''' These two hold CheckBox CheckState values as plain integers: 0 for Unchecked, 1 for Checked and
''' 2 for Indeterminate.
''' </summary>
Private _intIncludeFree As Integer
Private _intShowAnswers As Integer
Private _intNumberOfCardPages As Integer
Private _intNumberOfCallPages As Integer
Private _strCardLayout As String
Private _intDataColumnItems As Integer


Public Property ApplicationName() As String
    Get
        Return _strApplicationName
    End Get
    Set(ByVal Value As String)
        _strApplicationName = Value
    End Set
End Property


Public Property ActivityName() As String
    Get
        Return _strActivityName
    End Get
    Set(ByVal Value As String)
        _strActivityName = Value
    End Set
End Property

Public Property ActivityTitle() As String
    Get
        Return _strActivityTitle
    End Get
    Set(ByVal Value As String)
        _strActivityTitle = Value
    End Set
End Property

Public Property CardPageFont() As CFont
    Get
        Return _objCardPageFont
    End Get
    Set(ByVal Value As CFont)
        _objCardPageFont = Value
    End Set
End Property

Public Property CallPageFont() As CFont
    Get
        Return _objCallPageFont
    End Get
    Set(ByVal Value As CFont)
        _objCallPageFont = Value
    End Set
End Property

Public Property CardPageLine() As CLine
    Get
        Return _objCardPageLine
    End Get
    Set(ByVal Value As CLine)
        _objCardPageLine = Value
    End Set
End Property

Public Property CallPageLine() As CLine
    Get
        Return _objCallPageLine
    End Get
    Set(ByVal Value As CLine)
        _objCallPageLine = Value
    End Set
End Property

Public Property Zoom() As Single
    Get
        Return _sngZoom
    End Get
    Set(ByVal Value As Single)
        _sngZoom = Value
    End Set
End Property

Public Property IncludeFree() As Integer
    Get
        Return _intIncludeFree
    End Get
    Set(ByVal Value As Integer)
        _intIncludeFree = Value
    End Set
End Property

Public Property ShowAnswers() As Integer
    Get
        Return _intShowAnswers
    End Get
    Set(ByVal Value As Integer)
        _intShowAnswers = Value
    End Set
End Property

Public Property NumberOfCardPages() As Integer
    Get
        Return _intNumberOfCardPages
    End Get
    Set(ByVal Value As Integer)
        _intNumberOfCardPages = Value
    End Set
End Property


Public Property NumberOfCallPages() As Integer
    Get
        Return _intNumberOfCallPages
    End Get
    Set(ByVal Value As Integer)
        _intNumberOfCallPages = Value
    End Set
End Property

Public Property CardLayout() As String
    Get
        Return _strCardLayout
    End Get
    Set(ByVal Value As String)
        _strCardLayout = Value
    End Set
End Property

Public Property DataColumnItems() As Integer
    Get
        Return _intDataColumnItems
    End Get
    Set(ByVal Value As Integer)
        _intDataColumnItems = Value
    End Set
End Property

''' <summary>
''' objParent is typed Object, so every member such as .Document.CardPageFont is resolved at run
''' time, and a member the parent lacks throws into the Catch.
''' </summary>
Public Sub SaveSettings(ByVal objParent As Object)
    Try
        With objParent
            ' The application name comes from the global Workspace, not from objParent.
            ApplicationName = Workspace.ApplicationName
            ActivityName = .ActivityName
            ActivityTitle = .ActivityTitle
            CardPageFont.Name = .Document.CardPageFont.Name.ToString
            CardPageFont.Size = CType(.Document.CardPageFont.Size.ToString, Single)
            ' Style is stored as the FontStyle enum's text, so Bold Or Italic gives "Bold,
            ' Italic", the exact string ApplySettings matches.
            CardPageFont.Style = .Document.CardPageFont.Style.ToString
            ' Colors are stored as the signed ARGB integer in text form; opaque red, FF FF 00 00,
            ' gives "-65536", which ApplySettings parses back.
            CardPageFont.Color = .Document.CardPageFontColor.ToArgb().ToString()
            CardPageLine.Color = .Document.CardPageLineColor.ToArgb().ToString()
            CardPageLine.Width = CType(.Document.CardPageLineWidth.ToString, Single)
            CallPageFont.Name = .Document.CallPageFont.Name.ToString
            CallPageFont.Size = CType(.Document.CallPageFont.Size.ToString, Single)
            CallPageFont.Style = .Document.CallPageFont.Style.ToString
            CallPageFont.Color = .Document.CallPageFontColor.ToArgb().ToString()
            CallPageLine.Color = .Document.CallPageLineColor.ToArgb().ToString()
            CallPageLine.Width = CType(.Document.CallPageLineWidth.ToString, Single)
            Zoom = CType(.Document.Zoom, Single)
            ' The text is converted implicitly to Integer; an empty or non-numeric box throws
            ' InvalidCastException, and the layout, call sheet, data column and checkbox values
            ' below are then not saved.
            NumberOfCardPages = .Controls.txtNumberOfPages.Text
            CardLayout = .Controls.cboCardLayout.Text
            NumberOfCallPages = .Controls.txtNumberOfCallSheets.Text
            DataColumnItems = .Controls.cboDataColumnItems.Text
            ' CheckState is stored as its underlying integer, so a checked box saves 1.
            IncludeFree = .Controls.chkIncludeFree.CheckState
            ShowAnswers = .Controls.chkShowAnswers.CheckState
        End With
    Catch excError As Exception
        ' The error is reported and swallowed, so the caller gets no sign that the snapshot may be
        ' only partly filled.
        HandleException(_strModuleName, excError, 0)
    End Try
End Sub

''' <summary>
''' Expects values produced by SaveSettings: a fresh instance holds a font Size of 0 and Nothing
''' colors, which make the Font constructor or Int32.Parse throw and stop the method at that step.
''' </summary>
Public Sub ApplySettings(ByVal objParent As Object)
    Dim intFontColor As Integer
    Dim objFont As Font
    Dim objFontStyle As FontStyle
    Try
        With objParent
            ' Only the card page font is shown in the Workspace toolbar; the call page font never
            ' reaches these controls.
            Workspace.cboFonts.Text = CardPageFont.Name
            Workspace.cboFontSize.Text = CType(CardPageFont.Size, String)
            ' Only the card page style drives the Bold and Italic buttons, which start unchecked.
            ' Any other style string, including those with Underline or Strikeout, becomes
            ' Regular.
            Workspace.btnBold.Checked = False
            Workspace.btnItalic.Checked = False
            Select Case CardPageFont.Style
                Case "Bold"
                    Workspace.btnBold.Checked = True
                    objFontStyle = FontStyle.Bold
                Case "Italic"
                    Workspace.btnItalic.Checked = True
                    objFontStyle = FontStyle.Italic
                Case "Bold, Italic"
                    Workspace.btnBold.Checked = True
                    Workspace.btnItalic.Checked = True
                    objFontStyle = FontStyle.Bold Or FontStyle.Italic
                Case Else
                    objFontStyle = FontStyle.Regular
            End Select

            ' The font is built before any Document property is set, so an invalid card size
            ' leaves the Document unchanged while the toolbar fields above have already been
            ' updated.
            objFont = New Font(CardPageFont.Name, CardPageFont.Size, objFontStyle)
            .Document.CardPageFont = objFont
            ' Reverses the ARGB text from SaveSettings, so "-65536" becomes opaque red again.
            intFontColor = System.Int32.Parse(CardPageFont.Color)
            .Document.CardPageFontColor = Color.FromArgb(intFontColor)
            intFontColor = System.Int32.Parse(CardPageLine.Color)
            .Document.CardPageLineColor = Color.FromArgb(intFontColor)
            .Document.CardPageLineWidth = CType(CardPageLine.Width, Single)
            ' Same style mapping as the card page, including the fall-back to Regular, but the
            ' Bold and Italic buttons are left alone.
            Select Case CallPageFont.Style
                Case "Bold"
                    objFontStyle = FontStyle.Bold
                Case "Italic"
                    objFontStyle = FontStyle.Italic
                Case "Bold, Italic"
                    objFontStyle = FontStyle.Bold Or FontStyle.Italic
                Case Else
                    objFontStyle = FontStyle.Regular
            End Select

            objFont = New Font(CallPageFont.Name, CallPageFont.Size, objFontStyle)
            .Document.CallPageFont = objFont
            intFontColor = System.Int32.Parse(CallPageFont.Color)
            .Document.CallPageFontColor = Color.FromArgb(intFontColor)
            intFontColor = System.Int32.Parse(CallPageLine.Color)
            .Document.CallPageLineColor = Color.FromArgb(intFontColor)
            .Document.CallPageLineWidth = CType(CallPageLine.Width, Single)
            .Document.Zoom = Zoom
            ' The integers are converted implicitly to text for the text boxes and combo box.
            .Controls.txtNumberOfPages.Text = NumberOfCardPages
            .Controls.cboCardLayout.Text = CardLayout
            .Controls.txtNumberOfCallSheets.Text = NumberOfCallPages
            .Controls.cboDataColumnItems.Text = DataColumnItems
            ' The stored integers map straight back to CheckState, so 2 restores the Indeterminate
            ' state.
            .Controls.chkIncludeFree.CheckState = IncludeFree
            .Controls.chkShowAnswers.CheckState = ShowAnswers
        End With
    Catch excError As Exception
        HandleException(_strModuleName, excError, 0)
    End Try
End Sub

End Class
<Serializable()> _
Public Class CFont
''' <summary>
''' Color holds ARGB integer text and Style holds FontStyle text, so every member stays a plain
''' string or Single in the serialized snapshot.
''' </summary>
Private _strName As String
Private _strColor As String
Private _sngSize As Single
Private _strStyle As String

Property Name() As String
    Get
        Return _strName
    End Get
    Set(ByVal Value As String)
        _strName = Value
    End Set
End Property

Property Color() As String
    Get
        Return _strColor
    End Get
    Set(ByVal Value As String)
        _strColor = Value
    End Set
End Property

Property Size() As Single
    Get
        Return _sngSize
    End Get
    Set(ByVal Value As Single)
        _sngSize = Value
    End Set
End Property

Property Style() As String
    Get
        Return _strStyle
    End Get
    Set(ByVal Value As String)
        _strStyle = Value
    End Set
End Property
End Class

<Serializable()> _
Public Class CLine
''' <summary>
''' Color uses the same ARGB text form as CFont.Color, and Width is the line width copied from the
''' Document.
''' </summary>
Private _strColor As String
Private _sngWidth As Single

Property Color() As String
    Get
        Return _strColor
    End Get
    Set(ByVal Value As String)
        _strColor = Value
    End Set
End Property

Property Width() As Single
    Get
        Return _sngWidth
    End Get
    Set(ByVal Value As Single)
        _sngWidth = Value
    End Set
End Property
End Class
#End Region
