Imports System.Threading
Imports ElriRix

''' <summary>
''' Starts the program once a test run through its own MStart.Main, on one STA thread, and lets the
''' tests work on that thread. Any FExceptions report that opens is closed and fails the step that
''' raised it; other modal dialogs go to the handlers a test queued, in turn, or are closed.
''' </summary>
Friend NotInheritable Class Program
    Private Shared _objReady As ManualResetEvent
    Private Shared _objThread As Thread
    Private Shared _objTimer As System.Windows.Forms.Timer
    Private Shared ReadOnly _colReports As New List(Of String)
    Private Shared ReadOnly _colSeenDialogs As New List(Of String)
    Private Shared ReadOnly _colHandled As New HashSet(Of Form)

    ''' <summary>The command line the program is started with, when a test sets it first.</summary>
    Public Shared Arguments As String() = {}

    ''' <summary>Called in turn with each modal dialog other than an error report; each must close it.</summary>
    Public Shared ReadOnly Dialogs As New Queue(Of Action(Of Form))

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
        _objTimer = New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler _objTimer.Tick, AddressOf CloseDialogs
        _objTimer.Start()
        AddHandler MStart.Workspace.Shown, Sub(sender As Object, e As EventArgs) _objReady.Set()
        MStart.Main(Arguments)
    End Sub

    Private Shared Sub CloseDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not objForm.Modal OrElse Not objForm.Visible OrElse _colHandled.Contains(objForm) Then Continue For
            _colHandled.Add(objForm)
            ' A common dialog shows the same form each time it opens.
            AddHandler objForm.FormClosed, Sub(s As Object, ev As FormClosedEventArgs) _colHandled.Remove(CType(s, Form))
            Dim objReport As FExceptions = TryCast(objForm, FExceptions)
            If objReport IsNot Nothing Then
                _colReports.Add(objReport.txtException.Text)
                objReport.Close()
            Else
                _colSeenDialogs.Add(objForm.GetType().Name & ": " & objForm.Text)
                Dim objHandler As Action(Of Form) = If(Dialogs.Count > 0, Dialogs.Dequeue(), Sub(f As Form) f.Close())
                ' Posted rather than run here, so that the timer serves the dialogs the handler opens.
                objForm.BeginInvoke(New Action(Sub()
                                                   Try
                                                       objHandler(objForm)
                                                   Catch ex As Exception
                                                       _colReports.Add("The test's dialog handler failed: " & ex.ToString())
                                                       objForm.Close()
                                                   End Try
                                               End Sub))
            End If
        Next
    End Sub

    ''' <summary>Runs a step on the program's thread and returns the error reports it raised.</summary>
    Public Shared Function RunForReports(ByVal objStep As Action) As List(Of String)
        Dim objWorkspace As FWorkspace = Workspace
        _colReports.Clear()
        Dim objResult As IAsyncResult = objWorkspace.BeginInvoke(Sub()
                                                                     objStep()
                                                                     Application.DoEvents()
                                                                 End Sub)
        If Not objResult.AsyncWaitHandle.WaitOne(60000) Then Throw New TimeoutException("The step did not end; a dialog may still be open: " & String.Join(", ", _colSeenDialogs))
        objWorkspace.EndInvoke(objResult)
        Return New List(Of String)(_colReports)
    End Function

    ''' <summary>Runs a step on the program's thread; fails when an error report opened during it.</summary>
    Public Shared Sub Run(ByVal objStep As Action)
        Dim colReports As List(Of String) = RunForReports(objStep)
        If colReports.Count > 0 Then Throw New Xunit.Sdk.XunitException("Error report: " & String.Join(vbLf, colReports))
    End Sub

    ''' <summary>The dialogs shown since the last call, by type and caption.</summary>
    Public Shared Function TakeSeenDialogs() As List(Of String)
        Dim colSeen As New List(Of String)(_colSeenDialogs)
        _colSeenDialogs.Clear()
        Return colSeen
    End Function

    ''' <summary>Calls a private member of the workspace, as its own menus and handlers do.</summary>
    Public Shared Function CallWorkspace(ByVal strName As String, ParamArray args() As Object) As Object
        Return CallPrivate(Workspace, strName, args)
    End Function

    Public Shared Function CallPrivate(ByVal objTarget As Object, ByVal strName As String, ParamArray args() As Object) As Object
        Return objTarget.GetType().GetMethod(strName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(objTarget, args)
    End Function

    ''' <summary>File > Exit, then waits for the program to end; no DoEvents may take the quit message.</summary>
    Public Shared Sub [Exit]()
        If _objReady Is Nothing OrElse Not _objThread.IsAlive Then Exit Sub
        MStart.Workspace.BeginInvoke(New Action(Sub() CallPrivate(FindItem("bExit"), "OnClick", EventArgs.Empty)))
        _objThread.Join(10000)
    End Sub

    ''' <summary>A dialog handler that types a path into a file dialog and presses its Open or Save button.</summary>
    Public Shared Function AnswerFileDialog(ByVal strPath As String) As Action(Of Form)
        Return Sub(objForm As Form)
                   For Each objCombo As ComboBox In objForm.Controls.OfType(Of ComboBox)()
                       If objCombo.GetType() Is GetType(ComboBox) AndAlso Not objCombo.Text.Contains("(*.") Then objCombo.Text = strPath
                   Next
                   objForm.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    Public Shared Sub PressButton(ByVal objForm As Form, ByVal strText As String)
        objForm.Controls.OfType(Of Button)().Concat(objForm.Controls.OfType(Of Control)().SelectMany(Function(c) c.Controls.OfType(Of Button)())).First(Function(b) b.Text.Replace("&", "") = strText).PerformClick()
    End Sub

    ''' <summary>
    ''' Puts a program of that name first on the PATH that only writes its arguments to a log, and
    ''' returns the log's path: it stands in for the browser opener or the help viewer.
    ''' </summary>
    Public Shared Function RecordCommand(ByVal strCommand As String) As String
        Dim strProgram As String = TempPath(strCommand)
        Dim strLog As String = strProgram & ".log"
        Dim strFolder As String = IO.Path.GetDirectoryName(strProgram)
        IO.File.WriteAllText(strProgram, "#!/bin/sh" & vbLf & "echo ""$@"" >> '" & strLog & "'" & vbLf)
        Process.Start("chmod", "+x """ & strProgram & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", strFolder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return strLog
    End Function

    ''' <summary>A path of that name in a new folder of its own.</summary>
    Public Shared Function TempPath(ByVal strName As String) As String
        Dim strFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "elririx-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(strFolder)
        Return IO.Path.Combine(strFolder, strName)
    End Function

    Public Shared Function WaitForFile(ByVal strPath As String) As String
        For intTry As Integer = 1 To 100
            If IO.File.Exists(strPath) AndAlso New IO.FileInfo(strPath).Length > 0 Then Return IO.File.ReadAllText(strPath)
            Thread.Sleep(100)
        Next
        Return ""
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

''' <summary>What a user does with the mouse and keyboard, done on the program's own controls.</summary>
Friend Module UserActions

    ''' <summary>Selects the Activities tree node and presses Enter on it.</summary>
    Public Function OpenFromTree(ByVal strNode As String) As CActivity
        Program.Run(Sub()
                        Dim objTree As TreeView = Program.Workspace.trviewActivities
                        objTree.SelectedNode = FindNode(objTree.Nodes, strNode)
                        Program.CallWorkspace("trviewActivities_KeyPress", objTree, New KeyPressEventArgs(ChrW(Keys.Enter)))
                    End Sub)
        Return ActiveActivity()
    End Function

    Private Function FindNode(ByVal colNodes As TreeNodeCollection, ByVal strText As String) As TreeNode
        For Each objNode As TreeNode In colNodes
            If objNode.Text = strText Then Return objNode
            Dim objFound As TreeNode = FindNode(objNode.Nodes, strText)
            If objFound IsNot Nothing Then Return objFound
        Next
        Return Nothing
    End Function

    Public Function ActiveActivity() As CActivity
        Return CType(Program.Workspace.ActiveActivity, CActivity)
    End Function

    ''' <summary>Clicks the toolbar button, or else the menu entry, of that name, which must be enabled.</summary>
    Public Sub ClickItem(ByVal strName As String)
        Program.Run(Sub()
                        Dim objItem As ToolStripItem = FindItem(strName)
                        Assert.True(objItem.Enabled, strName & " is disabled")
                        Program.CallPrivate(objItem, "OnClick", EventArgs.Empty)
                    End Sub)
    End Sub

    ''' <summary>Clicks a tab, status bar field or toolbar item.</summary>
    Public Sub ClickToolItem(ByVal objItem As ToolStripItem)
        Program.CallPrivate(objItem, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Clicks a button, check box or link of a panel or dialog.</summary>
    Public Sub ClickControl(ByVal objControl As Control)
        Program.CallPrivate(objControl, "OnClick", EventArgs.Empty)
    End Sub

    Public Function FindItem(ByVal strName As String) As ToolStripItem
        For Each objStrip As ToolStrip In Program.Workspace.barTopDockSite.Controls.OfType(Of ToolStrip)().Reverse()
            Dim objFound As ToolStripItem = FindIn(objStrip.Items, strName)
            If objFound IsNot Nothing Then Return objFound
        Next
        Return Nothing
    End Function

    Private Function FindIn(ByVal colItems As ToolStripItemCollection, ByVal strName As String) As ToolStripItem
        For Each objItem As ToolStripItem In colItems
            If objItem.Name = strName Then Return objItem
            Dim objDropDown As ToolStripDropDownItem = TryCast(objItem, ToolStripDropDownItem)
            If objDropDown IsNot Nothing Then
                Dim objFound As ToolStripItem = FindIn(objDropDown.DropDownItems, strName)
                If objFound IsNot Nothing Then Return objFound
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>Presses keys in the main window.</summary>
    Public Sub PressKeys(ByVal eKeys As Keys)
        Program.Run(Sub() Program.CallPrivate(Program.Workspace, "OnKeyDown", New KeyEventArgs(eKeys)))
    End Sub

    ''' <summary>Picks a value in a toolbar list as a user does.</summary>
    Public Sub PickInList(ByVal strName As String, ByVal strValue As String)
        Program.Run(Sub()
                        Dim objCombo As ComboBox = CType(FindItem(strName), ToolStripComboBox).ComboBox
                        objCombo.SelectedItem = strValue
                        Program.CallPrivate(objCombo, "OnSelectionChangeCommitted", EventArgs.Empty)
                    End Sub)
    End Sub

    ''' <summary>The texts of the cells of one page's first table.</summary>
    Public Function PageTexts(ByVal objActivity As CActivity, ByVal intPage As Integer, Optional ByVal intTable As Integer = 0) As List(Of String)
        Dim colCells As New List(Of String)
        For Each objCell As CCell In objActivity.Document.Pages(intPage).Tables(intTable).Cells
            colCells.Add(objCell.Text)
        Next
        Return colCells
    End Function

    ''' <summary>The cells of a card below the B I N G O captions.</summary>
    Public Function CardCells(ByVal objActivity As CActivity, Optional ByVal intPage As Integer = 0) As List(Of String)
        Return PageTexts(objActivity, intPage).Skip(5).ToList()
    End Function

    ''' <summary>The call sheet's lines below the captions, the first call sheet after the cards.</summary>
    Public Function CallLines(ByVal objActivity As CActivity) As List(Of String)
        Dim intFirstCall As Integer = 0
        While objActivity.Document.Pages(intFirstCall).PageType <> "callpage"
            intFirstCall += 1
        End While
        Return PageTexts(objActivity, intFirstCall).Skip(5).Where(Function(s) s <> "").ToList()
    End Function

End Module
