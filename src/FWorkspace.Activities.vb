' Keeps the workspace form's saved settings and its open activities in step with its tabs. At
' startup GetUserSettings reads appsettings.xml from ApplicationDataFolder into AppSettings and
' applies the window, header and tree state. On closing, CloseActivities closes every activity,
' and SaveUserSettings then writes the current state back to the same file. LoadActivity creates a
' CActivity of the requested kind, adds it to the shared Activities collection and makes it
' ActiveActivity. The tab selection, close and save handlers move ActiveActivity between entries
' by matching a tab's Title to an activity's ActivityTitle, and the AllowTabProcessing flag lets
' LoadActivity mute selection handling while it works.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Partial Friend Class FWorkspace
    Inherits System.Windows.Forms.Form

#Region " Configuration "

    ''' <summary>
    ''' Restores the form from the saved settings file, or from a fresh CAppSettings when the file
    ''' is absent or cannot be read. SaveUserSettings later writes back through the same AppSettings
    ''' object.
    ''' </summary>
    Public Sub GetUserSettings()
        Try
            Dim strAppSettingsFilePath As String = ApplicationDataFolder & "\appsettings.xml"

            If File.Exists(strAppSettingsFilePath) Then

                Dim xtrReader As New XmlTextReader(strAppSettingsFilePath)
                ' With no resolver, the reader does not fetch external DTDs or entities named in
                ' the file, so reading depends only on the file's own content.
                xtrReader.XmlResolver = Nothing
                Dim xmlSerializer As New XmlSerializer(GetType(CAppSettings))

                Try
                    AppSettings = CType(xmlSerializer.Deserialize(xtrReader), CAppSettings)
                    xtrReader.Close()
                Catch
                    ' A file that fails to deserialize is closed first so that it can be deleted,
                    ' and defaults are used instead; SaveUserSettings recreates the file when the
                    ' form closes.
                    xtrReader.Close()
                    File.Delete(strAppSettingsFilePath)
                    AppSettings = New CAppSettings
                End Try

            Else
                AppSettings = New CAppSettings
            End If

            ' Only Maximized is restored as such. A window saved as minimized reopens Normal, at
            ' the bounds SaveUserSettings took from RestoreBounds.
            If AppSettings.MainWindow.WindowState = FormWindowState.Maximized Then
                WindowState = FormWindowState.Maximized
            Else
                WindowState = FormWindowState.Normal
                Height = AppSettings.MainWindow.Size.Height
                Width = AppSettings.MainWindow.Size.Width
                Left = AppSettings.MainWindow.Location.Left
                Top = AppSettings.MainWindow.Location.Top
            End If

            txtHeader.Text = AppSettings.Header.Text
            ' Exactly one of the two header panels is visible at a time; SaveUserSettings reads
            ' pnlHeaderOpen.Visible to store this state back.
            If Not AppSettings.Header.PanelVisible Then
                pnlHeaderOpen.Visible = False
                pnlHeaderClosed.Visible = True
            Else
                pnlHeaderOpen.Visible = True
                pnlHeaderClosed.Visible = False
            End If

            With trviewActivities
                ' Only top-level nodes are checked, matched on their exact text; if a
                ' "Mathematics" or "Vocabulary" node is missing, its stored flag is simply not
                ' applied.
                For Each objNode As TreeNode In .Nodes
                    If objNode.Text = "Mathematics" Then
                        If AppSettings.Treeview.Folder1IsExpanded Then
                            objNode.Expand()
                        Else
                            objNode.Collapse()
                        End If
                    End If

                    If objNode.Text = "Vocabulary" Then
                        If AppSettings.Treeview.Folder2IsExpanded Then
                            objNode.Expand()
                        Else
                            objNode.Collapse()
                        End If
                    End If
                Next
            End With
        Catch oException As Exception
            MExceptionHandler.HandleException(Me.Name, oException, 0)
        End Try
    End Sub

#End Region

#Region " ToolTips "

    Private Sub SetToolTips()
        Try
            ToolTips.SetToolTip(picUpdateHeader, "Update Header")
        Catch oException As Exception
            MExceptionHandler.HandleException(Me.Name, oException, 0)
        End Try
    End Sub

#End Region

#Region " Form Closing "

    ' Before form is closed
    Private Sub FWorkspace_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Activities are closed before settings are saved. Both methods catch their own
        ' exceptions, so a failure while closing activities does not stop the settings from being
        ' written.
        CloseActivities()
        SaveUserSettings()
    End Sub

#End Region

#Region " Workspace Management: Close "

    ' Close activities and alert them (don't alert controls)
    Private Sub CloseActivities()
        Try
            Cursor.Current = Cursors.WaitCursor
            tabWorkspace.Visible = False
            pnlControlBase.Visible = False

            ' Close is called on each activity in collection order, and the collection reference
            ' is then dropped, so nothing later on the closing path may use Activities.
            For Each objActivity As CActivity In Activities
                objActivity.Close()
            Next
            Activities = Nothing
            Cursor.Current = Cursors.Default
        Catch oException As Exception
            MExceptionHandler.HandleException(Me.Name, oException, 0)
        End Try
    End Sub

    ' Save form data
    Private Sub SaveUserSettings()
        Try
            ' Main window
            AppSettings.MainWindow.WindowState = CInt(WindowState)
            ' A minimized window keeps its place on the screen in RestoreBounds.
            Dim objBounds As Rectangle = If(WindowState = FormWindowState.Minimized, RestoreBounds, Bounds)
            ' Example: a window restored at 800 by 600 and then minimized saves 800 and 600 from
            ' RestoreBounds, not the bounds of its minimized state.
            AppSettings.MainWindow.Size.Height = objBounds.Height
            AppSettings.MainWindow.Size.Width = objBounds.Width
            AppSettings.MainWindow.Location.Left = objBounds.Left
            AppSettings.MainWindow.Location.Top = objBounds.Top

            ' Header
            AppSettings.Header.Text = txtHeader.Text

            If pnlHeaderOpen.Visible Then
                AppSettings.Header.PanelVisible = True
            Else
                AppSettings.Header.PanelVisible = False
            End If

            ' Treeview
            With trviewActivities
                ' Uses the same node names and folder flags that GetUserSettings reads, so
                ' expansion state round-trips only for these two top-level nodes.
                For Each objNode As TreeNode In .Nodes
                    If objNode.Text = "Mathematics" Then
                        If objNode.IsExpanded Then
                            AppSettings.Treeview.Folder1IsExpanded = True
                        Else
                            AppSettings.Treeview.Folder1IsExpanded = False
                        End If
                    End If

                    If objNode.Text = "Vocabulary" Then
                        If objNode.IsExpanded Then
                            AppSettings.Treeview.Folder2IsExpanded = True
                        Else
                            AppSettings.Treeview.Folder2IsExpanded = False
                        End If
                    End If
                Next
            End With

            Dim strAppSettingsFilePath As String = ApplicationDataFolder & "\appsettings.xml"
            ' A StreamWriter given only a path creates the file or overwrites it, so the whole
            ' settings document is rewritten on every close.
            Dim swWriter As New StreamWriter(strAppSettingsFilePath)
            Dim xmlSerializer As New XmlSerializer(AppSettings.GetType)

            xmlSerializer.Serialize(swWriter, AppSettings)
            swWriter.Close()
        Catch oException As Exception
            MExceptionHandler.HandleException(Me.Name, oException, 0)
        End Try
    End Sub

    ' User closes current tab 
    Private Sub tabWorkspace_ClosePressed(ByVal sender As Object, ByVal e As EventArgs) Handles tabWorkspace.ClosePressed
        Try
            ' Closing the Start Page only removes its tab and disables Close once no tabs remain.
            ' Any other tab goes through UnloadActivity, which closes whichever activity is
            ' active. CloseActivity runs the same steps.
            If tabWorkspace.TabPages.Count > 0 Then
                If tabWorkspace.TabPages(tabWorkspace.SelectedIndex).Title = "Start Page" Then
                    tabWorkspace.TabPages.Remove(tabWorkspace.TabPages(tabWorkspace.SelectedIndex))

                    If tabWorkspace.TabPages.Count = 0 Then
                        btnClose.Enabled = False
                    End If
                Else
                    UnloadActivity()
                End If
            End If
        Catch oException As Exception
            MExceptionHandler.HandleException(Me.Name, oException, 0)
        End Try
    End Sub

#End Region

#Region " Workspace Management: Switch "

    Private Sub tabWorkspace_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabWorkspace.SelectionChanged
        Try
            ' LoadActivity sets AllowTabProcessing to False while it creates an activity, so
            ' selection changes during that time skip this handler entirely.
            If AllowTabProcessing = True Then
                ' When user switches between different tabs in the workspace
                ' the active activity must be deactivated and then reactivated.
                DeactivateActivity()

                If tabWorkspace.TabPages.Count > 0 Then
                    ' The Start Page has no activity, so toolbars are disabled while Close stays
                    ' enabled. Any other tab looks up its activity by the tab's Title.
                    If tabWorkspace.TabPages(tabWorkspace.SelectedIndex).Title = "Start Page" Then
                        DisableToolbars()
                        btnClose.Enabled = True
                        lblStatusPage.Text = "Start Page"
                    Else
                        ActivateActivity(tabWorkspace.TabPages(tabWorkspace.SelectedIndex).Title)
                    End If
                Else
                    ' With no tabs left the workspace is hidden; ActiveActivity is not changed
                    ' here.
                    tabWorkspace.Visible = False
                End If
            End If
        Catch oException As Exception
            MExceptionHandler.HandleException(Me.Name, oException, 0)
        End Try
    End Sub

#End Region

#Region " Activity Management "

    ' Create a new activity to be displayed in an opened tab in the workspace
    Private Sub LoadActivity(ByVal strActivityName As String, ByVal strFileName As String, Optional ByVal strFilePath As String = "")
        ' A Nothing name does nothing. A name that matches no case still hides the old activity's
        ' controls and enables the toolbars, but creates no activity and leaves ActiveActivity
        ' unchanged.
        Try
            If strActivityName IsNot Nothing Then
                AllowTabProcessing = False

                Dim objNewActivity As CActivity
                DeactivateActivity()
                EnableToolbars()

                ' A blank header is filled with the default text before the activity is created.
                If txtHeader.Text = "" Then
                    txtHeader.Text = "Schoolhouse Bingo"
                End If

                Dim strActivityFilePath As String
                Dim strActivityTitleID As String
                ' Each kind has its own counter, used both as the activity's number and as the
                ' suffix of its title ID, then incremented. Example: with _intRomanNumeralsCount
                ' at 2, the title ID is "Roman Numerals 2" and the counter moves to 3, so the next
                ' one is "Roman Numerals 3".
                Select Case strActivityName
                    Case "Basic Facts and Operations"
                        strActivityTitleID = strActivityName & " " & _intBasicFactsCount
                        objNewActivity = New CActivity(_intBasicFactsCount, strActivityName, strActivityTitleID, "")
                        _intBasicFactsCount += 1
                        Activities.Add(objNewActivity)
                        ActiveActivity = objNewActivity
                    Case "Roman Numerals"
                        strActivityTitleID = strActivityName & " " & _intRomanNumeralsCount
                        objNewActivity = New CActivity(_intRomanNumeralsCount, strActivityName, strActivityTitleID, "")
                        _intRomanNumeralsCount += 1
                        Activities.Add(objNewActivity)
                        ActiveActivity = objNewActivity
                    Case "Number Recognition"
                        strActivityTitleID = strActivityName & " " & _intNumberRecognitionCount
                        objNewActivity = New CActivity(_intNumberRecognitionCount, strActivityName, strActivityTitleID, "")
                        _intNumberRecognitionCount += 1
                        Activities.Add(objNewActivity)
                        ActiveActivity = objNewActivity
                    Case "Traditional Bingo"
                        strActivityTitleID = strActivityName & " " & _intTraditionalBingoCount
                        objNewActivity = New CActivity(_intTraditionalBingoCount, strActivityName, strActivityTitleID, "")
                        _intTraditionalBingoCount += 1
                        Activities.Add(objNewActivity)
                        ActiveActivity = objNewActivity
                    Case "Synonyms"
                        strActivityTitleID = strActivityName & " " & _intSynonymCount
                        objNewActivity = New CActivity(_intSynonymCount, strActivityName, strActivityTitleID, "")
                        _intSynonymCount += 1
                        Activities.Add(objNewActivity)
                        ActiveActivity = objNewActivity
                    Case "Antonyms"
                        strActivityTitleID = strActivityName & " " & _intAntonymCount
                        objNewActivity = New CActivity(_intAntonymCount, strActivityName, strActivityTitleID, "")
                        _intAntonymCount += 1
                        Activities.Add(objNewActivity)
                        ActiveActivity = objNewActivity
                    Case "Literary Terms"
                        strActivityTitleID = strActivityName & " " & _intLiteraryTermsCount
                        objNewActivity = New CActivity(_intLiteraryTermsCount, strActivityName, strActivityTitleID, "")
                        _intLiteraryTermsCount += 1
                        Activities.Add(objNewActivity)
                        ActiveActivity = objNewActivity
                    Case "French - English"
                        strActivityTitleID = strActivityName & " " & _intFrenchEnglishCount
                        objNewActivity = New CActivity(_intFrenchEnglishCount, strActivityName, strActivityTitleID, "")
                        _intFrenchEnglishCount += 1
                        Activities.Add(objNewActivity)
                        ActiveActivity = objNewActivity
                    Case "Countries and Capitals"
                        strActivityTitleID = strActivityName & " " & _intCountriesCapitalsCount
                        objNewActivity = New CActivity(_intCountriesCapitalsCount, strActivityName, strActivityTitleID, "")
                        _intCountriesCapitalsCount += 1
                        Activities.Add(objNewActivity)
                        ActiveActivity = objNewActivity
                    Case "Literary Terms"
                        strActivityTitleID = strActivityName & " " & _intLiteraryTermsCount
                        objNewActivity = New CActivity(_intLiteraryTermsCount, strActivityName, strActivityTitleID, "")
                        _intLiteraryTermsCount += 1
                        Activities.Add(objNewActivity)
                        ActiveActivity = objNewActivity
                    Case "Custom"
                        strActivityTitleID = strActivityName & " " & _intCustomCount
                        objNewActivity = New CActivity(_intCustomCount, strActivityName, strActivityTitleID, "")
                        _intCustomCount += 1
                        Activities.Add(objNewActivity)
                        ActiveActivity = objNewActivity
                    Case "Edit"
                        ' An Edit with no file name gets a numbered title like the other kinds.
                        ' With a file name, the title is the file name itself, such as "quiz.bng",
                        ' and strFilePath goes to the CActivity. _intEditCount advances in both
                        ' cases.
                        If strFileName = "" Then
                            strActivityTitleID = strActivityName & " " & _intEditCount
                        Else
                            strActivityTitleID = strFileName
                            strActivityFilePath = strFilePath
                        End If
                        objNewActivity = New CActivity(_intEditCount, strActivityName, strActivityTitleID, strFilePath)
                        _intEditCount += 1
                        Activities.Add(objNewActivity)
                        ActiveActivity = objNewActivity
                End Select

                ' Selection handling is turned back on only after the new activity is in
                ' Activities and set as ActiveActivity.
                AllowTabProcessing = True
            End If

        Catch oException As Exception
            MExceptionHandler.HandleException(Me.Name, oException, 0)
        End Try
    End Sub

    ' Show content of a tab in the workspace and show its user controls
    Private Sub ActivateActivity(ByVal strKey As String)
        ' Nothing happens until some activity has been active. Every activity whose ActivityTitle
        ' equals strKey becomes ActiveActivity in turn and has its controls shown, so with
        ' duplicate titles the last match ends active. With no match, ActiveActivity stays as it
        ' was, though the caller has already hidden its controls. MenuUpdate runs whether or not a
        ' match was found.
        Try
            If ActiveActivity IsNot Nothing Then
                Dim objActivity As CActivity
                ' The tab count is read through MStart.Workspace rather than through this form's
                ' own tabWorkspace.
                If MStart.Workspace.tabWorkspace.TabPages.Count = 0 Then
                    ' If there are no pages in workspace tab, do nothing
                Else
                    For Each objActivity In Activities
                        If objActivity.ActivityTitle = strKey Then
                            ActiveActivity = objActivity
                            EnableToolbars()
                            ActiveActivity.Controls.ShowControls()
                        End If
                    Next
                End If

                MenuUpdate()
            End If
        Catch oException As Exception
            MExceptionHandler.HandleException(Me.Name, oException, 0)
        End Try
    End Sub

    ' Hide content of previously active tab in workspace and hide its user controls
    Private Sub DeactivateActivity()
        Try
            ' Before any activity has been loaded there is nothing to hide.
            If ActiveActivity IsNot Nothing Then
                ActiveActivity.Controls.HideControls()
            End If
        Catch oException As Exception
            MExceptionHandler.HandleException(Me.Name, oException, 0)
        End Try
    End Sub

    ' Remove an item from the activity collection and close it. 
    Private Sub CloseActivity()
        Try
            ' Runs the same steps as the ClosePressed handler: the Start Page tab is removed
            ' directly, and any other tab unloads the active activity.
            If tabWorkspace.TabPages.Count > 0 Then
                If tabWorkspace.TabPages(tabWorkspace.SelectedIndex).Title = "Start Page" Then
                    tabWorkspace.TabPages.Remove(tabWorkspace.TabPages(tabWorkspace.SelectedIndex))

                    If tabWorkspace.TabPages.Count = 0 Then
                        btnClose.Enabled = False
                    End If
                Else
                    UnloadActivity()
                End If
            End If
        Catch oException As Exception
            MExceptionHandler.HandleException(Me.Name, oException, 0)
        End Try
    End Sub

    ' Unload tab content and user controls from the workspace
    Private Sub UnloadActivity()
        Try
            ' The title is captured before Close so that the matching entry can be found
            ' afterwards. Only the first entry with that title is removed, and Exit For stops the
            ' loop as soon as the collection has changed.
            If ActiveActivity IsNot Nothing Then
                Dim strTitle As String
                strTitle = CStr(ActiveActivity.ActivityTitle)
                ActiveActivity.Close()

                For intCounter As Integer = 0 To (Activities.Count - 1)
                    If Activities(intCounter).ActivityTitle = strTitle Then
                        Activities.Remove(intCounter)
                        Exit For
                    End If
                Next

                ' The toolbar state follows the remaining tabs: none disables the toolbars, and
                ' more than the Start Page refreshes the menus for the current activity.
                If tabWorkspace.TabPages.Count = 0 Then
                    DisableToolbars()
                ElseIf tabWorkspace.TabPages.Count = 1 And tabWorkspace.TabPages(0).Title = "Start Page" Then
                    DisableToolbars()
                    btnClose.Enabled = True
                Else
                    MenuUpdate()
                End If
            End If
        Catch oException As Exception
            MExceptionHandler.HandleException(Me.Name, oException, 0)
        End Try
    End Sub

#End Region

#Region " Activity Management "

    ''' <summary>
    ''' There is no Try here, so exceptions from SaveActivityData reach the caller. An activity with
    ''' a stored path is saved in place, and one without goes through Save As.
    ''' </summary>
    Private Sub SaveActivity()
        If ActiveActivity IsNot Nothing Then
            If ActiveActivity.ActivityFilePath <> "" Then
                ActiveActivity.SaveActivityData(ActiveActivity.ActivityFilePath)
            Else
                SaveActivityAs()
            End If
        End If
    End Sub

    Private Sub SaveActivityAs()
        Try
            If ActiveActivity IsNot Nothing Then
                Dim sfSaveDialog As New SaveFileDialog
                ' With AddExtension and the single .bng filter, a name typed without an extension
                ' gets ".bng" appended.
                sfSaveDialog.AddExtension = True
                sfSaveDialog.Filter = "Schoolhouse Bingo File (*.bng)|*.bng"

                If sfSaveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim strFilePath As String = sfSaveDialog.FileName

                    If strFilePath IsNot Nothing Then
                        ' Only the file name, not the folder, is compared with activity titles,
                        ' because an Edit activity loaded from a file takes the file name as its
                        ' title.
                        Dim strFileName As String = System.IO.Path.GetFileName(strFilePath)
                        ActiveActivity.SaveActivityData(strFilePath)

                        ' Refresh content of any other edit activity open in 
                        ' workSpace with same name.
                        Dim intPosition As Integer
                        ' objActivity is declared Object, so ActivityTitle and Close are resolved
                        ' at run time. intPosition counts the items visited and starts at 0.
                        For Each objActivity As Object In Activities
                            If objActivity.ActivityTitle = strFileName Then
                                ' If the active activity already carries this file name, it is the
                                ' open copy of this file, so the method stops without reloading.
                                If ActiveActivity.ActivityTitle = objActivity.ActivityTitle Then ' leaves if current activity is open
                                    Return
                                Else
                                    ' A different open activity with the same name holds the
                                    ' file's old content, so it is closed and removed by its
                                    ' position. The reload below then leaves one activity for this
                                    ' file name.
                                    objActivity.Close()
                                    Activities.Remove(intPosition)
                                    Exit For
                                End If
                            End If
                            intPosition += 1
                        Next

                        ' The saved file is reopened as a new Edit activity titled with its file
                        ' name, while the activity that was saved stays open in its own tab. Both
                        ' loading flags are held through the load, apply and generate steps and
                        ' are cleared before the page is shown.
                        LoadingSavedActivity = True
                        LoadingActivity = True
                        LoadActivity("Edit", strFileName, strFilePath)
                        ' BlockToolbarEvents is raised only around ApplyActivityData and is
                        ' cleared before Generate runs.
                        BlockToolbarEvents = True
                        ActiveActivity.ApplyActivityData(strFilePath)
                        BlockToolbarEvents = False
                        ActiveActivity.Generate()
                        MenuUpdate()
                        ActiveActivity.Controls.txtNumberOfPages.Focus()
                        LoadingSavedActivity = False
                        LoadingActivity = False
                        ActiveActivity.Controls.picPage.Visible = True
                        ActiveActivity.Controls.picPage.Refresh()
                    End If
                End If
            End If
        Catch oException As Exception
            MExceptionHandler.HandleException(Me.Name, oException, 0)
        End Try
    End Sub

#End Region

End Class
