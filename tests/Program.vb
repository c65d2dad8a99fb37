Imports System.Threading
Imports ElriRix

''' <summary>
''' Runs the program on one STA thread as MStart.Main does (splash, then Application.Run of the
''' workspace), with NoPrinterInstalled set, and lets the tests work on that thread. Any FExceptions
''' report that opens is closed and fails the step that raised it; other modal dialogs are closed
''' by the handler a test sets, or else at once.
''' </summary>
Friend NotInheritable Class Program
    Private Shared _objReady As ManualResetEvent
    Private Shared _objTimer As System.Windows.Forms.Timer
    Private Shared _objThread As Thread
    Private Shared ReadOnly _colReports As New List(Of String)
    Private Shared ReadOnly _colSeenDialogs As New List(Of String)

    ''' <summary>Called with each modal dialog other than an error report; it must close it.</summary>
    Public Shared DialogHandler As Action(Of Form)

    Public Shared ReadOnly Property Workspace As FWorkspace
        Get
            Start()
            Return MStart.Workspace
        End Get
    End Property

    Private Shared Sub Start()
        If _objReady IsNot Nothing Then
            _objReady.WaitOne()
            Exit Sub
        End If
        _objReady = New ManualResetEvent(False)
        _objThread = New Thread(AddressOf RunProgram)
        _objThread.SetApartmentState(ApartmentState.STA)
        _objThread.IsBackground = True
        _objThread.Start()
        _objReady.WaitOne()
    End Sub

    Private Shared Sub RunProgram()
        MGlobalVariables.[Global].NoPrinterInstalled = True
        MStart.frmSplash = New FSplash()
        MStart.frmSplash.Show()
        _objTimer = New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler _objTimer.Tick, AddressOf CloseDialogs
        _objTimer.Start()
        AddHandler MStart.Workspace.Shown, Sub(sender As Object, e As EventArgs) _objReady.Set()
        Application.Run(MStart.Workspace)
    End Sub

    Private Shared Sub CloseDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not objForm.Modal OrElse Not objForm.Visible Then Continue For
            Dim objReport As FExceptions = TryCast(objForm, FExceptions)
            If objReport IsNot Nothing Then
                _colReports.Add(objReport.txtException.Text)
                objReport.Close()
            Else
                _colSeenDialogs.Add(objForm.GetType().Name & ": " & objForm.Text)
                Dim objHandler As Action(Of Form) = DialogHandler
                DialogHandler = Nothing
                If objHandler IsNot Nothing Then objHandler(objForm) Else objForm.Close()
            End If
        Next
    End Sub

    ''' <summary>Runs a step on the program's thread; fails when an error report opened during it.</summary>
    Public Shared Sub Run(ByVal objStep As Action)
        Dim objWorkspace As FWorkspace = Workspace
        _colReports.Clear()
        objWorkspace.Invoke(Sub()
                                objStep()
                                Application.DoEvents()
                            End Sub)
        If _colReports.Count > 0 Then Throw New Xunit.Sdk.XunitException("Error report: " & String.Join(vbLf, _colReports))
    End Sub

    Public Shared Function Run(Of T)(ByVal objStep As Func(Of T)) As T
        Dim objResult As T
        Run(Sub() objResult = objStep())
        Return objResult
    End Function

    Friend Shared Sub [Exit]()
        If _objReady Is Nothing Then Exit Sub
        Run(Sub() CallWorkspace("DotNetBarManager_ItemClick", MStart.Workspace.DotNetBarManager.Items("bExit"), EventArgs.Empty))
        _objThread.Join(10000)
    End Sub

    ''' <summary>The dialogs closed since the last call, by type and caption.</summary>
    Public Shared Function TakeSeenDialogs() As List(Of String)
        Dim colSeen As New List(Of String)(_colSeenDialogs)
        _colSeenDialogs.Clear()
        Return colSeen
    End Function

    ''' <summary>Calls a private member of the workspace, as its own menus and handlers do.</summary>
    Public Shared Function CallWorkspace(ByVal strName As String, ParamArray args() As Object) As Object
        Return GetType(FWorkspace).GetMethod(strName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(Workspace, args)
    End Function
End Class

<CollectionDefinition("Program", DisableParallelization:=True)>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramExit)
End Class

''' <summary>After the last test, File > Exit ends the program as a user would.</summary>
Public Class ProgramExit
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Program.Exit()
    End Sub
End Class
