' Handles the workspace form's toolbar and menu commands. One click handler dispatches on the
' clicked item's name to private routines that act on ActiveActivity and its Document: creating an
' activity, page setup, printing, switching page type, zooming and moving between pages. Most
' routines change document state and then call MenuUpdate and redraw, so the toolbar reflects the
' change. The shared BlockToolbarEvents flag stops ChangeFont and RefreshPage from running while
' code, not the user, is changing toolbar values. Each routine catches its own exceptions and
' passes them to HandleException with the form's name.
Imports DevComponents.DotNetBar
Imports System.Drawing.Printing

Partial Friend Class FWorkspace
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The sender is cast to BaseItem and matched by Name. Names not listed do nothing. A failed
    ''' cast is caught and passed to HandleException.
    ''' </summary>
    Private Sub DotNetBarManager_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager.ItemClick
        Try
            Dim bi As BaseItem
            bi = CType(sender, BaseItem)
            Select Case bi.Name
                Case "bNew" : CreateNewActivity()
                Case "bOpen" : OpenActivity()
                Case "bClose" : CloseActivity()
                Case "bSave" : SaveActivity()
                Case "bSaveAs" : SaveActivityAs()
                Case "bPageSetup" : PageSetup()
                Case "bPrint" : Print()
                Case "bExit" : Me.Close()
                Case "bCardSheets" : CardPage()
                Case "bCallSheets" : CallPage()
                Case "bZoomIn" : ZoomIn()
                Case "bZoomOut" : ZoomOut()
                Case "bZoom" : Zoom()
                Case "bFirstPage" : FirstPage()
                Case "bPreviousPage" : PreviousPage()
                Case "bNextPage" : NextPage()
                Case "bLastPage" : LastPage()
                Case "bFontDialog" : FontDialog()
                Case "bFontColorDialog" : FontColorDialog()
                ' Font and size changes are skipped while BlockToolbarEvents is set, so filling
                ' these boxes from code does not reapply the font.
                Case "bFont" : If BlockToolbarEvents = False Then ChangeFont()
                Case "bFontSize" : If BlockToolbarEvents = False Then ChangeFont()
                ' The checked state is flipped here before ChangeFont reads it. The flip happens
                ' even while events are blocked.
                Case "bBold"
                    If btnBold.Checked = True Then
                        btnBold.Checked = False
                    Else
                        btnBold.Checked = True
                    End If
                    If BlockToolbarEvents = False Then ChangeFont()
                Case "bItalic"
                    If btnItalic.Checked = True Then
                        btnItalic.Checked = False
                    Else
                        btnItalic.Checked = True
                    End If
                    If BlockToolbarEvents = False Then ChangeFont()
                Case "bLineColorDialog" : LineColorDialog()
                ' Line widths are limited to the four fixed values 1 to 4.
                Case "b1Point" : ChangeLineWidth(1)
                Case "b2Point" : ChangeLineWidth(2)
                Case "b3Point" : ChangeLineWidth(3)
                Case "b4Point" : ChangeLineWidth(4)
                Case "bGenerate" : Generate()
                Case "bEditMode" : ChangeToEditMode()
                Case "bCalendar" : Calendar()
                Case "bOptions" : OptionsDialog()
                ' HelpFile is appended directly to the startup folder path, and no separator is
                ' added here.
                Case "bHelpContents" : ShowHelpFile(Me, System.Windows.Forms.Application.StartupPath + HelpFile, HelpNavigator.TableOfContents)
                Case "bHelpIndex" : ShowHelpFile(Me, System.Windows.Forms.Application.StartupPath + HelpFile, HelpNavigator.Index)
                Case "bHelpSearch" : ShowHelpFile(Me, System.Windows.Forms.Application.StartupPath + HelpFile, HelpNavigator.Find, "")
                Case "bStartPage" : ShowStartPage()
                Case "bOnline" : OpenLink("http://www.vendor.example")
                Case "bForums" : OpenLink("http://www.vendor.example/forums")
                Case "bAbout" : ShowAbout()
            End Select
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub
    ''' <summary>
    ''' LoadingActivity and the wait cursor are reset in both the normal path and the Catch path, so
    ''' a failed load does not leave either one set.
    ''' </summary>
    Private Sub CreateNewActivity()
        Try
            Cursor.Current = Cursors.WaitCursor

            LoadingActivity = True

            ' Loads a "Custom" activity with empty arguments, generates it, then puts focus on its
            ' page-count box.
            LoadActivity("Custom", "", "")
            ActiveActivity.Generate()
            MenuUpdate()
            ActiveActivity.Controls.txtNumberOfPages.Focus()

            LoadingActivity = False

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            LoadingActivity = False
            Cursor.Current = Cursors.Default
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub
    Private Sub PageSetup()
        Try
            ' Page setup needs a printer driver, so the NoPrinterInstalled flag is checked before
            ' the document is touched.
            If [Global].NoPrinterInstalled = False Then
                ActiveActivity.Document.PageSetup()
                MenuUpdate()
            Else
                MessageBox.Show("A printer driver must be installed to modify page settings.", "Page Setup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub
    Private Sub Print()
        Try
            If [Global].NoPrinterInstalled = False Then
                ActiveActivity.Document.Print()
            Else
                MessageBox.Show("No printer is installed.", "Print", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub
    Private Sub CardPage()
        Try
            ' The page type is set before MenuUpdate so the menu shows the new type, and DrawPage
            ' then renders it.
            ActiveActivity.Document.CurrentPageType = "cardpage"
            MenuUpdate()
            ActiveActivity.Document.DrawPage()
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub
    Private Sub CallPage()
        Try
            ActiveActivity.Document.CurrentPageType = "callpage"
            MenuUpdate()
            ActiveActivity.Document.DrawPage()
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Parses combo text such as "75%": TrimEnd removes the '%', CInt gives 75, and 75 * 0.01 gives
    ''' a zoom of 0.75. Text that is not numeric throws in CInt and goes to HandleException.
    ''' </summary>
    Private Sub Zoom()
        Try
            If Not ActiveActivity Is Nothing Then
                Dim zoomstring As String
                zoomstring = cboZoom.ComboBoxEx.Text
                Dim x As Integer = CInt(zoomstring.TrimEnd("%"c))
                Dim y As Single
                y = CSng(x * 0.01)
                ActiveActivity.Document.Zoom = y
                ' If ZoomIn or ZoomOut setting the combo text raises this handler, the refresh is
                ' skipped here because those routines call RefreshPage themselves.
                If BlockToolbarEvents = False Then ActiveActivity.RefreshPage()
            End If
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub
    Private Sub ZoomIn()
        Try
            ' The limit is checked before the 0.1 step is added, so a zoom of 0.95 becomes 1.05.
            ' The combo then shows CInt(1.05 * 100) = 105, as "105%".
            If ActiveActivity.Document.Zoom < 1 Then
                ActiveActivity.Document.Zoom = ActiveActivity.Document.Zoom + 0.1
                ' The flag is raised around the programmatic text change so any resulting bZoom
                ' handling does not refresh a second time.
                BlockToolbarEvents = True
                cboZoom.ComboBoxEx.Text = CInt(ActiveActivity.Document.Zoom * 100) & "%"
                BlockToolbarEvents = False
                ActiveActivity.RefreshPage()
            End If
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub
    Private Sub ZoomOut()
        Try
            ' The lower limit is checked before subtracting, so a zoom of 0.35 becomes 0.25 and
            ' stops there.
            If ActiveActivity.Document.Zoom > 0.3F Then
                ActiveActivity.Document.Zoom = ActiveActivity.Document.Zoom - 0.1
                BlockToolbarEvents = True
                cboZoom.ComboBoxEx.Text = CInt(ActiveActivity.Document.Zoom * 100) & "%"
                BlockToolbarEvents = False
                ActiveActivity.RefreshPage()
            End If
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub
    Private Sub FirstPage()
        Try
            ' Pages are zero-based, so index 0 is the first page. MenuUpdate and DrawPage run even
            ' when the page does not change.
            If ActiveActivity.Document.CurrentPage > 0 Then ActiveActivity.Document.CurrentPage = 0
            MenuUpdate()
            ActiveActivity.Document.DrawPage()
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub
    Private Sub PreviousPage()
        Try
            ' Stops at index 0, so moving back from the first page redraws the same page.
            If ActiveActivity.Document.CurrentPage > 0 Then ActiveActivity.Document.CurrentPage = ActiveActivity.Document.CurrentPage - 1
            MenuUpdate()
            ActiveActivity.Document.DrawPage()
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub
    Private Sub NextPage()
        Try
            ' The last valid index is Pages.Count - 1. With 5 pages, index 4 is not advanced.
            If ActiveActivity.Document.CurrentPage < (ActiveActivity.Document.Pages.Count - 1) Then ActiveActivity.Document.CurrentPage = ActiveActivity.Document.CurrentPage + 1
            MenuUpdate()
            ActiveActivity.Document.DrawPage()
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub
    Private Sub LastPage()
        Try
            ' Jumps straight to Pages.Count - 1 unless already there. With 5 pages, moving from
            ' index 1 gives index 4.
            If ActiveActivity.Document.CurrentPage < (ActiveActivity.Document.Pages.Count - 1) Then ActiveActivity.Document.CurrentPage = ActiveActivity.Document.Pages.Count - 1
            MenuUpdate()
            ActiveActivity.Document.DrawPage()
        Catch ex As Exception
            HandleException(Me.Name, ex, 0)
        End Try
    End Sub

End Class
