' Toolbar actions for the workspace form. Font, font-color, line-color and line-width changes go
' to the active document: card-page settings when the current page's PageType is "cardpage",
' call-page settings otherwise, and each change ends with DrawPage. Other routines open modal
' dialogs, select or create the start-page tab, and switch all toolbar items on or off together.
' Every routine catches its own exceptions and hands them to MExceptionHandler.HandleException
' with the form name, so a failure reports and returns instead of propagating to the caller.
Imports Xceed.Grid
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar
Imports System.Drawing.Drawing2D

Partial Friend Class FWorkspace
	Inherits System.Windows.Forms.Form

#Region " Toolbar Events "

	''' <summary>
	''' Opens a font dialog preset to the current page's font, copies the result into the font
	''' combos and stores it as the card or call page font. The dialog result is not checked, so on
	''' Cancel the dialog's Font is still the preset page font, and that font is written back and
	''' the page redrawn.
	''' </summary>
	Private Sub FontDialog()
		Try
			Dim FontDialog As New System.Windows.Forms.FontDialog
            With ActiveActivity.Document
                FontDialog.Font = .Pages(.CurrentPage).Font
                FontDialog.ShowEffects = False
                FontDialog.ShowDialog()
                'this font may not represent the actual selected font/size, so fix it...
                Me.BlockToolbarEvents = True
                Me.cboFonts.ComboBoxEx.Text = FontDialog.Font.Name
                ' CInt rounds the point size to a whole number with banker's rounding, so 10.5
                ' shows as 10 and 11.5 shows as 12.
                Me.cboFontSize.ComboBoxEx.Text = CInt(FontDialog.Font.SizeInPoints)
                Me.BlockToolbarEvents = False
                ' Only the exact string "cardpage" selects the card settings; any other PageType
                ' falls through to the call-page settings.
                If .Pages(.CurrentPage).PageType = "cardpage" Then
                    .CardPageFont = FontDialog.Font
                Else
                    .CallPageFont = FontDialog.Font
                End If
                'refresh the background and all the object managers...
                .DrawPage()
            End With
		Catch exp As System.Exception
            MExceptionHandler.HandleException(Me.Name, exp, 0)
		End Try
	End Sub

	''' <summary>
	''' Lets the user pick the text colour for the current page type and redraws the page.
	''' </summary>
	Private Sub FontColorDialog()
		'launches the font color dialog box
		Try
			Dim FontColorDialog As New System.Windows.Forms.ColorDialog
			FontColorDialog.AllowFullOpen = True
			FontColorDialog.AnyColor = True
			FontColorDialog.SolidColorOnly = False
			FontColorDialog.ShowHelp = True
			' Unlike FontDialog, Cancel returns here before any document setting is touched.
			If FontColorDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            If ActiveActivity.Document.Pages(ActiveActivity.Document.CurrentPage).PageType = "cardpage" Then
                ActiveActivity.Document.CardPageFontColor = FontColorDialog.Color
            Else
                ActiveActivity.Document.CallPageFontColor = FontColorDialog.Color
            End If
            'refresh the background and all the object managers...
            ActiveActivity.Document.DrawPage()
		Catch exp As System.Exception
            MExceptionHandler.HandleException(Me.Name, exp, 0)
		End Try
	End Sub

	''' <summary>
	''' Same flow as FontColorDialog, but it sets the line colour of the current page type.
	''' </summary>
	Private Sub LineColorDialog()
		'launches the line color dialog box
		Try
			Dim LineColorDialog As New System.Windows.Forms.ColorDialog
			LineColorDialog.AllowFullOpen = True
			LineColorDialog.AnyColor = True
			LineColorDialog.SolidColorOnly = False
			LineColorDialog.ShowHelp = True
			If LineColorDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            With ActiveActivity.Document
                If .Pages(.CurrentPage).PageType = "cardpage" Then
                    .CardPageLineColor = LineColorDialog.Color
                Else
                    .CallPageLineColor = LineColorDialog.Color
                End If
                'refresh the background and all the object managers...
                .DrawPage()
            End With
		Catch exp As System.Exception
            MExceptionHandler.HandleException(Me.Name, exp, 0)
		End Try
	End Sub

	''' <summary>
	''' Stores intWidth unchanged as the card or call page line width and redraws; no range check is
	''' made here.
	''' </summary>
	Private Sub ChangeLineWidth(ByVal intWidth As Integer)
		Try
            With ActiveActivity.Document
                If .Pages(.CurrentPage).PageType = "cardpage" Then
                    .CardPageLineWidth = intWidth
                Else
                    .CallPageLineWidth = intWidth
                End If
                'refresh the background and all the object managers...
                .DrawPage()
            End With
		Catch exp As System.Exception
            MExceptionHandler.HandleException(Me.Name, exp, 0)
		End Try
	End Sub

	''' <summary>
	''' Shows the wait cursor while the active activity generates, then refreshes the menus so they
	''' match the new state.
	''' </summary>
	Private Sub Generate()
		Try
			Cursor.Current = Cursors.WaitCursor
            ActiveActivity.Generate()
            Me.MenuUpdate()
			' This reset runs only when Generate and MenuUpdate both return normally, because it
			' sits after them inside the Try.
			Cursor.Current = Cursors.Default
		Catch exp As System.Exception
            MExceptionHandler.HandleException(Me.Name, exp, 0)
		End Try
	End Sub

	''' <summary>
	''' Opens the calendar modally and disposes it once it closes; lblStatusDate_Click also calls
	''' this.
	''' </summary>
	Private Sub Calendar()
		Try
			Dim frmCalendar As New FCalendar
			frmCalendar.ShowDialog()
			frmCalendar.Dispose()
		Catch exp As System.Exception
            MExceptionHandler.HandleException(Me.Name, exp, 0)
		End Try
	End Sub
	''' <summary>
	''' Opens the options form modally and disposes it after it closes.
	''' </summary>
	Private Sub OptionsDialog()
		Try
			Dim frmOptions As New FOptions
			frmOptions.ShowDialog()
			frmOptions.Dispose()
		Catch exp As System.Exception
            MExceptionHandler.HandleException(Me.Name, exp, 0)
		End Try
	End Sub
	''' <summary>
	''' Brings the start page forward without creating a second copy. An existing tab is matched by
	''' its Title.
	''' </summary>
	Private Sub ShowStartPage()
		Dim iCounter As Integer = 0
		Dim startPage As CStartPage
		Try
			'walk through the tabpages
            For iCounter = 0 To Me.tabWorkspace.TabPages.Count - 1
                ' The first tab titled exactly "Start Page" is selected and the method returns, so
                ' a new start page is created only when no tab matches.
                If Me.tabWorkspace.TabPages(iCounter).Title = "Start Page" Then
                    Me.tabWorkspace.SelectedTab = Me.tabWorkspace.TabPages(iCounter)
                    Exit Sub
                End If
            Next
            startPage = CStartPage.Create()
            startPage.LoadStartPage(Me)
		Catch exp As System.Exception
            MExceptionHandler.HandleException(Me.Name, exp, 0)
		End Try
	End Sub

	''' <summary>
	''' Opens the about form modally and disposes it after it closes.
	''' </summary>
	Private Sub ShowAbout()
		Try
			Dim frmAbout As New FAbout
			frmAbout.ShowDialog()
			frmAbout.Dispose()
		Catch exp As System.Exception
            MExceptionHandler.HandleException(Me.Name, exp, 0)
		End Try
	End Sub

    ''' <summary>
    ''' Builds a font from the font-name combo, the size combo and the Bold/Italic toggles, falls
    ''' back to a style the family supports, and stores the font for the current page type.
    ''' </summary>
    Public Sub ChangeFont()
        Dim bBoldItalicFlag As Boolean
        Dim bBoldFlag As Boolean
        Dim bItalicFlag As Boolean
        Dim bRegFlag As Boolean
        Dim myFontConverter As System.Drawing.Font
        Dim myFamily As FontFamily
        Dim myFontStyle As System.Drawing.FontStyle
        Dim intFontSize As Single
        Dim strFontName As String
        Dim myStyleString As String
        Try
            MUtilities._controlfp(-5, &H80001F)
            strFontName = cboFonts.ComboBoxEx.Text
            ' Text that cannot be converted to Single throws here, and the outer handler reports
            ' it with code 0.
            intFontSize = (CType(cboFontSize.ComboBoxEx.Text, Single))
            ' Finds the installed family whose Name equals the combo text and records which styles
            ' it offers. If no family matches, all four flags stay False, no Case branch assigns a
            ' style, and myFontStyle keeps its default, which is FontStyle.Regular.
            For Each myFamily In FontFamily.Families
                If myFamily.Name = strFontName Then
                    If myFamily.IsStyleAvailable(FontStyle.Regular) Then bRegFlag = True
                    If myFamily.IsStyleAvailable(FontStyle.Bold) Then bBoldFlag = True
                    If myFamily.IsStyleAvailable(FontStyle.Italic) Then bItalicFlag = True
                    If myFamily.IsStyleAvailable(FontStyle.Bold Or FontStyle.Italic) Then bBoldItalicFlag = True
                    Exit For
                End If
            Next
            ' These four Ifs map the toggles to exactly one style name. Bold alone gives "Bold"
            ' and Italic alone gives "Italic". Both checked overwrite the earlier result with
            ' "BoldItalic", and neither gives "Regular".
            If btnBold.Checked = True Then
                myStyleString = "Bold"
            End If
            If btnItalic.Checked = True Then
                myStyleString = "Italic"
            End If
            If btnBold.Checked = True And btnItalic.Checked = True Then
                myStyleString = "BoldItalic"
            End If
            If btnBold.Checked = False And btnItalic.Checked = False Then
                myStyleString = "Regular"
            End If
            ' Each case tries the requested style first, then Regular, then the remaining styles.
            ' For example, with Bold requested on a family that lacks Bold but has Regular, the
            ' font is built as Regular.
            Select Case myStyleString
                Case "Bold"
                    If bBoldFlag = True Then
                        myFontStyle = FontStyle.Bold
                    ElseIf bRegFlag = True Then
                        myFontStyle = FontStyle.Regular
                    ElseIf bItalicFlag = True Then
                        myFontStyle = FontStyle.Italic
                    ElseIf bBoldItalicFlag = True Then
                        myFontStyle = FontStyle.Bold Or FontStyle.Italic
                    End If
                Case "Italic"
                    If bItalicFlag = True Then
                        myFontStyle = FontStyle.Italic
                    ElseIf bRegFlag = True Then
                        myFontStyle = FontStyle.Regular
                    ElseIf bBoldFlag = True Then
                        myFontStyle = FontStyle.Bold
                    ElseIf bBoldItalicFlag = True Then
                        myFontStyle = FontStyle.Bold Or FontStyle.Italic
                    End If
                Case "BoldItalic"
                    If bBoldItalicFlag = True Then
                        myFontStyle = FontStyle.Bold Or FontStyle.Italic
                    ElseIf bRegFlag = True Then
                        myFontStyle = FontStyle.Regular
                    ElseIf bBoldFlag = True Then
                        myFontStyle = FontStyle.Bold
                    ElseIf bItalicFlag = True Then
                        myFontStyle = FontStyle.Italic
                    End If
                Case "Regular"
                    If bRegFlag = True Then
                        myFontStyle = FontStyle.Regular
                    ElseIf bBoldFlag = True Then
                        myFontStyle = FontStyle.Bold
                    ElseIf bItalicFlag = True Then
                        myFontStyle = FontStyle.Italic
                    ElseIf bBoldItalicFlag = True Then
                        myFontStyle = FontStyle.Bold Or FontStyle.Italic
                    End If
            End Select
            Try
                myFontConverter = New System.Drawing.Font(strFontName, intFontSize, myFontStyle)
            Catch exp As System.Exception
            End Try
            ' If construction fails here, the error is reported with code 2784 and the method
            ' returns before any page setting changes.
            Try
                myFontConverter = New System.Drawing.Font(strFontName, intFontSize, myFontStyle)
            Catch exp As System.Exception
                MExceptionHandler.HandleException(Me.Name, exp, 2784)
                Exit Sub
            End Try
            ' The new font replaces the card or call page font according to the current page type,
            ' and DrawPage then redraws the page with it.
            With ActiveActivity.Document
                If .Pages(.CurrentPage).PageType = "cardpage" Then
                    .CardPageFont = myFontConverter
                Else
                    .CallPageFont = myFontConverter
                End If
                'refresh the background and all the object managers...
                .DrawPage()
            End With
        Catch exp As System.Exception
            MExceptionHandler.HandleException(Me.Name, exp, 0)
        End Try
    End Sub

#End Region

#Region " Subs/Functions "

	''' <summary>
	''' Disables every document-dependent toolbar item by its key in DotNetBarManager, along with
	''' the header text box and update picture. The key list matches EnableToolbars item for item,
	''' so a key added to one should be added to the other.
	''' </summary>
	Private Sub DisableToolbars()
		Try
			With Me.DotNetBarManager
				.Items("bClose").Enabled = False
				.Items("bSave").Enabled = False
				.Items("bSaveAs").Enabled = False
				.Items("bPageSetup").Enabled = False
				.Items("bPrint").Enabled = False
				.Items("bCardSheets").Enabled = False
				.Items("bCallSheets").Enabled = False
				.Items("bZoom").Enabled = False
				.Items("bZoomIn").Enabled = False
				.Items("bZoomOut").Enabled = False
				.Items("bFirstPage").Enabled = False
				.Items("bPreviousPage").Enabled = False
				.Items("bNextPage").Enabled = False
				.Items("bLastPage").Enabled = False
				.Items("bFont").Enabled = False
				.Items("bFontDialog").Enabled = False
				.Items("bFontColorDialog").Enabled = False
				.Items("bFontSize").Enabled = False
				.Items("bBold").Enabled = False
				.Items("bItalic").Enabled = False
				.Items("bLineColorDialog").Enabled = False
				.Items("bLineWidth").Enabled = False
				.Items("bGenerate").Enabled = False
				.Items("bEditMode").Enabled = False
			End With
			Me.txtHeader.Enabled = False
			Me.picUpdateHeader.Enabled = False
            ' Image index 1 is the disabled look; EnableToolbars restores index 0.
            Me.picUpdateHeader.Image = Me.imglstButtons.Images(1)
		Catch exp As System.Exception
			'Handle exceptions and keep going...
            MExceptionHandler.HandleException(Me.Name, exp, 0)
		End Try
	End Sub

	''' <summary>
	''' Mirror of DisableToolbars: it enables the same keys and controls and shows image index 0 on
	''' the update picture.
	''' </summary>
	Private Sub EnableToolbars()
		Try
			With Me.DotNetBarManager
				.Items("bClose").Enabled = True
				.Items("bSave").Enabled = True
				.Items("bSaveAs").Enabled = True
				.Items("bPageSetup").Enabled = True
				.Items("bPrint").Enabled = True
				.Items("bCardSheets").Enabled = True
				.Items("bCallSheets").Enabled = True
				.Items("bZoom").Enabled = True
				.Items("bZoomIn").Enabled = True
				.Items("bZoomOut").Enabled = True
				.Items("bFirstPage").Enabled = True
				.Items("bPreviousPage").Enabled = True
				.Items("bNextPage").Enabled = True
				.Items("bLastPage").Enabled = True
				.Items("bFont").Enabled = True
				.Items("bFontDialog").Enabled = True
				.Items("bFontColorDialog").Enabled = True
				.Items("bFontSize").Enabled = True
				.Items("bBold").Enabled = True
				.Items("bItalic").Enabled = True
				.Items("bLineColorDialog").Enabled = True
				.Items("bLineWidth").Enabled = True
				.Items("bGenerate").Enabled = True
				.Items("bEditMode").Enabled = True
			End With
			Me.txtHeader.Enabled = True
			Me.picUpdateHeader.Enabled = True
            Me.picUpdateHeader.Image = Me.imglstButtons.Images(0)
		Catch exp As System.Exception
			'Handle exceptions and keep going...
            MExceptionHandler.HandleException(Me.Name, exp, 0)
		End Try
	End Sub

#End Region

	''' <summary>
	''' Clicking the status-bar date opens the calendar dialog.
	''' </summary>
	Private Sub lblStatusDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStatusDate.Click
		Me.Calendar()
	End Sub
End Class
