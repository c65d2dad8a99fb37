' Defines the application-wide settings tree, with CAppSettings owning one holder each for the
' main window, editor size, header, printer, operators and treeview folders. Its constructor seeds
' defaults into those holders rather than into its own fields. Each holder is created by a field
' initializer, which runs before the constructor body, so the constructor can assign through them
' without null checks. CSize and CLocation store whatever they are given but report negatives as 0
' when read.
#Region "Settings"
<Serializable()> _
Public Class CAppSettings
    Private _strModuleName As String = "CApprSettings"
    ''' <summary>
    ''' Holders are created here so nested reads such as PrinterSettings.Margins.Top work on a new
    ''' instance; replacing one with Nothing through its setter makes those reads throw.
    ''' </summary>
    Private _objMainWindow As New CWindow
    Private _objEditorSize As New CSize
    Private _objHeader As New CHeaderSettings
    Private _objPrinterSettings As New CPrinterSettings
    Private _objOperators As New COperators
    Private _objTreeview As New CTreeviewFolders
    ' This file will save settings for application only.  
    Public Sub New()
        ' Overrides CWindow's own default of Normal, so a new settings object describes a
        ' maximized window.
        MainWindow.WindowState = FormWindowState.Maximized
        ' Margins start at 80 on all four sides, while CMargins itself defaults each to 0.
        PrinterSettings.Margins.Top = 80
        PrinterSettings.Margins.Bottom = 80
        PrinterSettings.Margins.Left = 80
        PrinterSettings.Margins.Right = 80
        PrinterSettings.PaperName = "Letter"
        ' The string "False" converts implicitly to the Boolean False, matching CPrinterSettings'
        ' own default.
        PrinterSettings.Landscape = "False"
        EditorSize.Height = 400
        EditorSize.Width = 600
        ' COperators starts all four symbols empty, so only instances built through this
        ' constructor carry these symbols.
        Operators.Addition = "+"
        Operators.Subtraction = "-"
        Operators.Multiplication = "×"
        Operators.Division = "÷"
        Header.PanelVisible = True
        ' Both folders start expanded, while CTreeviewFolders defaults each flag to False.
        Treeview.Folder1IsExpanded = True
        Treeview.Folder2IsExpanded = True

    End Sub

    Property MainWindow() As CWindow
        Get
            Return _objMainWindow
        End Get
        Set(ByVal Value As CWindow)
            _objMainWindow = Value
        End Set
    End Property

    Property EditorSize() As CSize
        Get
            Return _objEditorSize
        End Get
        Set(ByVal Value As CSize)
            _objEditorSize = Value
        End Set
    End Property

    Property PrinterSettings() As CPrinterSettings
        Get
            Return _objPrinterSettings
        End Get
        Set(ByVal Value As CPrinterSettings)
            _objPrinterSettings = Value
        End Set
    End Property
    Property Header() As CHeaderSettings
        Get
            Return _objHeader
        End Get
        Set(ByVal Value As CHeaderSettings)
            _objHeader = Value
        End Set
    End Property
    Property Operators() As COperators
        Get
            Return _objOperators
        End Get
        Set(ByVal Value As COperators)
            _objOperators = Value
        End Set
    End Property
    Property Treeview() As CTreeviewFolders
        Get
            Return _objTreeview
        End Get
        Set(ByVal Value As CTreeviewFolders)
            _objTreeview = Value
        End Set
    End Property
End Class
<Serializable()> _
Public Class CWindow
Private _objLocation As New CLocation
Private _objSize As New CSize
''' <summary>
''' Kept as an Integer; FormWindowState.Normal is 0 and Maximized is 2.
''' </summary>
Private _intWindowState As Integer = FormWindowState.Normal

Property Size() As CSize
    Get
        Return _objSize
    End Get
    Set(ByVal Value As CSize)
        _objSize = Value
    End Set
End Property

Property Location() As CLocation
    Get
        Return _objLocation
    End Get
    Set(ByVal Value As CLocation)
        _objLocation = Value
    End Set
End Property

Property WindowState() As Integer
    Get
        Return _intWindowState
    End Get
    Set(ByVal Value As Integer)
        _intWindowState = Value
    End Set
End Property
End Class
<Serializable()> _
Public Class CSize
Private _intWidth As Integer = 0
Private _intHeight As Integer = 0

Property Width() As Integer
    Get
        ' Negative values are stored as given but read back as 0, so setting -8 and reading it
        ' returns 0.
        If _intWidth < 0 Then
            Return 0
        End If
        Return _intWidth
    End Get
    Set(ByVal Value As Integer)
        _intWidth = Value
    End Set
End Property

Property Height() As Integer
    Get
        If _intHeight < 0 Then
            Return 0
        End If
        Return _intHeight
    End Get
    Set(ByVal Value As Integer)
        _intHeight = Value
    End Set
End Property

End Class
<Serializable()> _
Public Class CLocation
Private _intLeft As Integer = 0
Private _intTop As Integer = 0

Property Left() As Integer
    Get
        ' Same clamp as CSize: a stored Left or Top of -8 reads back as 0, so the value read can
        ' differ from the value saved.
        If _intLeft < 0 Then
            Return 0
        End If
        Return _intLeft
    End Get
    Set(ByVal Value As Integer)
        _intLeft = Value
    End Set
End Property

Property Top() As Integer
    Get
        If _intTop < 0 Then
            Return 0
        End If
        Return _intTop
    End Get
    Set(ByVal Value As Integer)
        _intTop = Value
    End Set
End Property

End Class
<Serializable()> _
Public Class CHeaderSettings
''' <summary>
''' Text starts as an empty string rather than Nothing, and PanelVisible stays False until
''' CAppSettings' constructor sets it.
''' </summary>
Private _strText As String = ""
Private _blnPanelVisible As Boolean

Property Text() As String
    Get
        Return _strText
    End Get
    Set(ByVal Value As String)
        _strText = Value
    End Set
End Property

Property PanelVisible() As Boolean
    Get
        Return _blnPanelVisible
    End Get
    Set(ByVal Value As Boolean)
        _blnPanelVisible = Value
    End Set
End Property
End Class
<Serializable()> _
Public Class CMargins
''' <summary>
''' All margins default to 0; CAppSettings' constructor raises each one to 80.
''' </summary>
Private _intTop As Integer = 0
Private _intBottom As Integer = 0
Private _intLeft As Integer = 0
Private _intRight As Integer = 0

Property Top() As Integer
    Get
        Return _intTop
    End Get
    Set(ByVal Value As Integer)
        _intTop = Value
    End Set
End Property

Property Bottom() As Integer
    Get
        Return _intBottom
    End Get
    Set(ByVal Value As Integer)
        _intBottom = Value
    End Set
End Property

Property Left() As Integer
    Get
        Return _intLeft
    End Get
    Set(ByVal Value As Integer)
        _intLeft = Value
    End Set
End Property

Property Right() As Integer
    Get
        Return _intRight
    End Get
    Set(ByVal Value As Integer)
        _intRight = Value
    End Set
End Property
End Class
<Serializable()> _
Public Class COperators
Private _strAddition As String = ""
Private _strSubtraction As String = ""
Private _strMultiplication As String = ""
Private _strDivision As String = ""

Property Addition() As String
    Get
        Return _strAddition
    End Get
    Set(ByVal Value As String)
        _strAddition = Value
    End Set
End Property

Property Subtraction() As String
    Get
        Return _strSubtraction
    End Get
    Set(ByVal Value As String)
        _strSubtraction = Value
    End Set
End Property

Property Multiplication() As String
    Get
        Return _strMultiplication
    End Get
    Set(ByVal Value As String)
        _strMultiplication = Value
    End Set
End Property

Property Division() As String
    Get
        Return _strDivision
    End Get
    Set(ByVal Value As String)
        _strDivision = Value
    End Set
End Property
End Class
<Serializable()> _
Public Class CPrinterSettings
''' <summary>
''' PrinterName has no initializer and stays Nothing until set, unlike PaperName, which starts as an
''' empty string.
''' </summary>
Private _strPrinterName As String
Private _objMargins As New CMargins
Private _strPaperName As String = ""
Private _blnLandscape As Boolean = False

Property PrinterName() As String
    Get
        Return _strPrinterName
    End Get
    Set(ByVal Value As String)
        _strPrinterName = Value
    End Set
End Property

Property Margins() As CMargins
    Get
        Return _objMargins
    End Get
    Set(ByVal Value As CMargins)
        _objMargins = Value
    End Set
End Property

Property PaperName() As String
    Get
        Return _strPaperName
    End Get
    Set(ByVal Value As String)
        _strPaperName = Value
    End Set
End Property

Property Landscape() As Boolean
    Get
        Return _blnLandscape
    End Get
    Set(ByVal Value As Boolean)
        _blnLandscape = Value
    End Set
End Property
End Class

Public Class CTreeviewFolders
''' <summary>
''' Both flags default to False until CAppSettings' constructor sets them to True.
''' </summary>
Private _blnFolder1IsExpanded As Boolean
Private _blnFolder2IsExpanded As Boolean

Property Folder1IsExpanded() As Boolean
    Get
        Return _blnFolder1IsExpanded
    End Get
    Set(ByVal Value As Boolean)
        _blnFolder1IsExpanded = Value
    End Set
End Property

Property Folder2IsExpanded() As Boolean
    Get
        Return _blnFolder2IsExpanded
    End Get
    Set(ByVal Value As Boolean)
        _blnFolder2IsExpanded = Value
    End Set
End Property
End Class
#End Region
