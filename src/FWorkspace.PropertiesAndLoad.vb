Imports System.IO
Imports Xceed.Grid
Imports System.Xml.XPath
Imports System.Xml.Serialization

Partial Friend Class FWorkspace
    Inherits System.Windows.Forms.Form


    Public Property AppSettings() As CAppSettings
        Get
            Return _objAppSettings
        End Get
        Set(ByVal Value As CAppSettings)
            _objAppSettings = Value
        End Set
    End Property

    Public Property ActiveActivity() As Object
        Get
            Return _objActiveActivity
        End Get
        Set(ByVal Value As Object)
            _objActiveActivity = Value
        End Set
    End Property

    Public Property Activities() As CActivityCollection
        Get
            Return _objActivities
        End Get
        Set(ByVal Value As CActivityCollection)
            _objActivities = Value
        End Set
    End Property

    Public Property AllowTabProcessing() As Boolean
        Get
            Return _blnAllowTabProcessing
        End Get
        Set(ByVal Value As Boolean)
            _blnAllowTabProcessing = Value
        End Set
    End Property

    Public Property ApplicationDataFolder() As String
        Get
            Return _strApplicationDataFolder
        End Get
        Set(ByVal Value As String)
            _strApplicationDataFolder = Value
        End Set
    End Property

    Public Property MyDocumentsFolder() As String
        Get
            Return _strMyDocumentsFolder
        End Get
        Set(ByVal Value As String)
            _strMyDocumentsFolder = Value
        End Set
    End Property

    Public Property LoadingActivity() As Boolean
        Get
            Return _blnLoadingActivity
        End Get
        Set(ByVal Value As Boolean)
            _blnLoadingActivity = Value
        End Set
    End Property

    Public Property LoadingSavedActivity() As Boolean
        Get
            Return _blnLoadingSavedActivity
        End Get
        Set(ByVal Value As Boolean)
            _blnLoadingSavedActivity = Value
        End Set
    End Property

    Public Property BlockToolbarEvents() As Boolean
        Get
            Return _blnBlockToolbarEvents
        End Get
        Set(ByVal Value As Boolean)
            _blnBlockToolbarEvents = Value
        End Set
    End Property

    Public Property ApplicationName() As String
        Get
            Return _strApplicationName
        End Get
        Set(ByVal Value As String)
            _strApplicationName = Value
        End Set
    End Property

    Public Property HelpFile() As String
        Get
            Return _strHelpFile
        End Get
        Set(ByVal Value As String)
            _strHelpFile = Value
        End Set
    End Property

    Private Sub FWorkspace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set up any menus, toolbars, etc and get any user settings.
        LoadRoutines()
    End Sub

    ''' <summary>
    ''' Steps run in a fixed order: folder paths are resolved first, and any exception from a step
    ''' not caught below ends the whole sequence and is reported with code 0.
    ''' </summary>
    Private Sub LoadRoutines()
        Try
            GetFolderPaths()
            SetupBars()
            GetUserSettings()
            ' The long date format follows the current culture.
            lblStatusDate.Text = DateTime.Today.ToLongDateString
            SetToolTips()
            DisableToolbars()
            ' This comes after DisableToolbars so that Close ends up enabled whatever that call
            ' sets.
            btnClose.Enabled = True
            AllowTabProcessing = True
            frmSplash.Close()
            Me.Refresh()
            ' to solve the problem with FString access violation when checking the printer
            MUtilities._controlfp(-5, 8388639)
            ' Check to see if there is a default printer installed.
            Try
                ' If this throws, the exception is reported with code 1432 and start-up carries on
                ' to the start page.
                Dim objPrintSettings As New Printing.PrinterSettings
                ' PrinterSettings reports this literal name when Windows has no default printer.
                ' The flag is only ever set to True, here and in the catch, and never cleared.
                If objPrintSettings.PrinterName = "<no default printer>" Then
                    [Global].NoPrinterInstalled = True
                End If
            Catch excError As Exception
                'Failure indicates that there is no default printer
                ' installed so remember to avoid any calls to printing
                ' that may generate an exception.
                [Global].NoPrinterInstalled = True
                HandleException(Me.Name, excError, 1432)
            End Try
            ' to solve the problem with FString access violation when checking the printer
            MUtilities._controlfp(-5, 8388639)
            ' Add routines to configure the page.
            Try
                ' An ArithmeticException from the start page is swallowed without reporting. Other
                ' errors are reported with code 1447. Either way, start-up still goes on to open
                ' the launch file.
                Dim objStartPage As CStartPage = CStartPage.Create
                objStartPage.LoadStartPage(Me)
            Catch excArith As ArithmeticException
                ' To temporarily suppress problems
                ' when running on Windows 7.
            Catch excError As Exception
                HandleException(Me.Name, excError, 1447)
            End Try
            ' to solve the problem with FString access violation when checking the printer
            MUtilities._controlfp(-5, 8388639)
            ' Open the file the program was started with.
            If [Global].OpenWithFilePath <> "" Then
                ' An empty path, or a path to a file that no longer exists, is skipped silently.
                If File.Exists([Global].OpenWithFilePath) Then
                    OpenWithFile([Global].OpenWithFilePath)
                End If
            End If
        Catch excError As Exception
            HandleException(Me.Name, excError, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This builds the per-user data folder, for example "%APPDATA%\ValriTec\Schoolhouse Bingo".
    ''' The parent folder is created before the child. On any failure both folder properties keep
    ''' their previous values.
    ''' </summary>
    Private Sub GetFolderPaths()
        Try
            Dim strTest As String
            Dim strAppDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            strTest = strAppDataFolder & "\ValriTec"
            If Not Directory.Exists(strTest) Then
                Directory.CreateDirectory(strTest)
            End If
            strTest = strAppDataFolder & "\ValriTec\Schoolhouse Bingo"
            If Not Directory.Exists(strTest) Then
                Directory.CreateDirectory(strTest)
            End If
            ' This is assigned only after both folders exist.
            ApplicationDataFolder = strTest
            MyDocumentsFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Catch excError As Exception
            HandleException(Me.Name, excError, 0)
        End Try
    End Sub

End Class
