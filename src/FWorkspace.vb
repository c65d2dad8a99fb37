Imports System
Imports System.IO
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Windows.Forms
Imports System.Windows.Forms.Control
Imports System.Windows.Forms.ControlPaint
Imports DevComponents.DotNetBar


Partial Friend Class FWorkspace
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent has to run before any code that touches the designer controls, because
    ''' those fields stay Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Sets Licenced version
        Xceed.Grid.Licenser.LicenseKey = "YOUR-XCEED-GRID-LICENSE-KEY"

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on the explicit Dispose path; when disposing is
        ' False the call comes from finalization, so only the base class cleanup runs.
        If disposing Then
            ' components stays Nothing when the designer created no container, so it is checked
            ' before disposing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the form's own window handle and child controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are assigned in InitializeComponent; WithEvents lets handlers bind to them with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents imglstOperands As System.Windows.Forms.ImageList
    Friend WithEvents pnlControlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlTabBase As System.Windows.Forms.Panel
    Friend WithEvents tabWorkspace As Crownwood.Magic.Controls.TabControl
    Friend WithEvents pnlActivities As System.Windows.Forms.Panel
    Friend WithEvents pnlActivitiesTreeView As System.Windows.Forms.Panel
    Friend WithEvents pnlActivitiesTitle As System.Windows.Forms.Panel
    Friend WithEvents trviewActivities As System.Windows.Forms.TreeView
    Friend WithEvents splActivities As System.Windows.Forms.Splitter
    Friend WithEvents pnlHideRight As System.Windows.Forms.Panel
    Friend WithEvents imglstHidePanel As System.Windows.Forms.ImageList
    Friend WithEvents pnlHideRightTitleBorder As System.Windows.Forms.Panel
    Friend WithEvents pnlHideRightTitle As System.Windows.Forms.Panel
    Friend WithEvents lblActivitiesTitle As System.Windows.Forms.Label
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents picHideActivities As System.Windows.Forms.PictureBox
    Friend WithEvents picShowActivities As System.Windows.Forms.PictureBox
    Friend WithEvents pnlHeaderClosed As System.Windows.Forms.Panel
    Friend WithEvents pnlHeaderClosedTitle As System.Windows.Forms.Panel
    Friend WithEvents lblHeaderClosed As System.Windows.Forms.Label
    Friend WithEvents picHeaderClosed As System.Windows.Forms.PictureBox
    Friend WithEvents pnlHeaderOpen As System.Windows.Forms.Panel
    Friend WithEvents pnlHeaderOpenTitle As System.Windows.Forms.Panel
    Friend WithEvents lblHeaderOpen As System.Windows.Forms.Label
    Friend WithEvents picHeaderOpen As System.Windows.Forms.PictureBox
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents pnlActivitiesTitleSpacer As System.Windows.Forms.Panel
    Friend WithEvents imglstButtons As System.Windows.Forms.ImageList
    Friend WithEvents picStartPageImage As System.Windows.Forms.PictureBox
    Friend WithEvents picUpdateHeader As System.Windows.Forms.PictureBox
    Friend WithEvents txtHeader As System.Windows.Forms.TextBox
    Friend WithEvents imglstTreeView As System.Windows.Forms.ImageList
    Friend WithEvents DotNetBarManager As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents barLeftDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barRightDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barTopDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barBottomDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents imglstToolBar As System.Windows.Forms.ImageList
#End Region

#Region " Form level declarations "

    '****************************************************************
    '*  Procedure: Form Level Declarations                          *
    '*  Purpose: The declarations below were set up to to define    *
    '*           data type and trace variable usage throughout the  *
    '*           application.                                        *
    '****************************************************************

    'Has DotNetBar controls for Code Department programs
    Private tbMenu As New DevComponents.DotNetBar.Bar
    Private tbStandard As New DevComponents.DotNetBar.Bar
    ''' <summary>
    ''' Field initializers run right after MyBase.New, so these items already exist when
    ''' InitializeComponent and later setup code use them. They are Public so code outside the form
    ''' can read and change the toolbar state.
    ''' </summary>
    Public cboFonts As New DevComponents.DotNetBar.ComboBoxItem
    Public cboFontSize As New DevComponents.DotNetBar.ComboBoxItem
    Public cboZoom As New DevComponents.DotNetBar.ComboBoxItem
    Public btnBold As New DevComponents.DotNetBar.ButtonItem
    Public btnItalic As New DevComponents.DotNetBar.ButtonItem
    Public btnClose As New DevComponents.DotNetBar.ButtonItem
    Private lblStatusPage As New DevComponents.DotNetBar.LabelItem
    ''' <summary>
    ''' Among the toolbar items, only this label is declared WithEvents, so it is the only one whose
    ''' events can be bound with a Handles clause.
    ''' </summary>
    Private WithEvents lblStatusDate As New DevComponents.DotNetBar.LabelItem

    'Declare AppSettings object
    Private _objAppSettings As CAppSettings
    'Declare valueobject that represents the active Activity
    Private _objActiveActivity As Object
    'Declare a collection that represents the Activities creeated by the teacher
    Private _objActivities As New CActivityCollection
    'COLLECTION to represent activities used in teh activity creation models.
    Private _objActivityCollection As New Collection
    'Delare GDI for drawing on the spread controls.(model does not build and run without this)
    Private _objMyGraphics As Drawing.Graphics
    'Numbering for Activity names.
    Private _intBasicFactsCount As Int32 = 1
    ''' <summary>
    ''' Each activity type keeps its own counter, and every counter starts at 1, so the first
    ''' activity of any type is numbered 1 no matter how many activities of other types exist.
    ''' </summary>
    Private _intRomanNumeralsCount As Int32 = 1
    Private _intNumberRecognitionCount As Int32 = 1
    Private _intSynonymCount As Int32 = 1
    Private _intAntonymCount As Int32 = 1
    Private _intLiteraryTermsCount As Int32 = 1
    Private _intTraditionalBingoCount As Int32 = 1
    Private _intFrenchEnglishCount As Int32 = 1
    Private _intCountriesCapitalsCount As Int32 = 1
    Private _intVocabularyCount As Int32 = 1
    Private _intCustomCount As Int32 = 1
    Private _intEditCount As Int32 = 1

    'Boolean flags to help process keys and flags to block toolbar events.
    Private _blnAllowTabProcessing As Boolean = False
    Private _blnBlockToolbarEvents As Boolean = False

    'Path to application data folder
    Private _strApplicationDataFolder As String
    Private _strMyDocumentsFolder As String
    'Flags to helep activity loading procedures more efficiently
    Private _blnLoadingActivity As Boolean = False
    Private _blnLoadingSavedActivity As Boolean = False
    'Application Name
    Private _strApplicationName As String = "ElriRix"
    'Help file
    Private _strHelpFile As String = "\SchoolhouseBingo.chm"
#End Region

End Class
