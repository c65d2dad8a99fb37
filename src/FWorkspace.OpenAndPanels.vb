' Loads activities into the workspace in four ways: from a chosen .bng file, from a given path, by
' rebuilding the current activity in edit mode, or by picking a title in the activity tree. Each
' of these sets LoadingActivity before calling LoadActivity, wraps any settings step in
' BlockToolbarEvents, then calls Generate and MenuUpdate and focuses the page count box before
' clearing the flag. MenuUpdate reads the current page and zoom of ActiveActivity.Document to fill
' the toolbar and status bar. The other handlers show or hide the side and header panels, swap
' tree and button images, and send header text to the active activity.
Imports System.IO
Imports DevComponents.DotNetBar

Partial Friend Class FWorkspace
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Opens an activity that was previously saved to a file
	''' </summary>
	Private Sub OpenActivity()
		Dim strFileName As String = ""

		Try

			Dim dlgOpen As New OpenFileDialog
			dlgOpen.Filter = "Schoolhouse Bingo File (*.bng)|*.bng"

			If dlgOpen.ShowDialog() = DialogResult.OK Then
				Dim strFilePath As String = dlgOpen.FileName
				If strFilePath IsNot Nothing Then
					strFileName = Path.GetFileName(strFilePath)
					'screen for duplicates
					'If file is already open, their will be duplicates
					For Each activity As Object In Activities
						' Only the file name is compared, not the full path, so C:\a\quiz.bng and
						' D:\b\quiz.bng both give "quiz.bng" and the second counts as already
						' open; the comparison is late-bound because activity is typed Object.
						If activity.ActivityTitle = strFileName Then
							MessageBox.Show("File is already open.", "Open", MessageBoxButtons.OK, MessageBoxIcon.Information)
							Exit Sub
						End If
					Next

					'end of screen for duplicates

					LoadingSavedActivity = True

					' Both loading flags are set before LoadActivity and cleared after Generate,
					' MenuUpdate and the focus call. If any step throws, the catch clears them
					' and reports it.
					LoadingActivity = True

					' Every later line reads ActiveActivity, so LoadActivity must leave it set to
					' the newly loaded activity.
					LoadActivity("Edit", strFileName, strFilePath)

					' The flag is raised only while the file data is applied, so toolbar handlers
					' that check it can ignore the changes this makes; it is cleared before
					' MenuUpdate, which raises it again itself.
					BlockToolbarEvents = True
					ActiveActivity.ApplyActivityData(strFilePath)
					BlockToolbarEvents = False

					ActiveActivity.Generate()
					MenuUpdate()
					ActiveActivity.Controls.txtNumberOfPages.Focus()
					LoadingSavedActivity = False
					LoadingActivity = False

					' The page picture is shown and repainted only after both loading flags are
					' cleared.
					ActiveActivity.Controls.picPage.Visible = True
					ActiveActivity.Controls.picPage.Refresh()
				End If
			End If
		Catch ex As Exception
			' All three flags are reset here so a failed load does not leave the form in a loading
			' state.
			LoadingSavedActivity = False
			LoadingActivity = False
			BlockToolbarEvents = False
			HandleException(Me.Name, ex, 0)
		End Try
	End Sub

	''' <summary>
	''' Opens the saved activity stored in the given file
	''' </summary>
	Private Sub OpenWithFile(ByVal strFilePath As String)
		Try

			' Follows the same steps and order as OpenActivity, but with no file dialog and no
			' duplicate check.
			Dim strFileName As String = Path.GetFileName(strFilePath)
			LoadingSavedActivity = True

			LoadingActivity = True

			LoadActivity("Edit", strFileName, strFilePath)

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

		Catch ex As Exception
			HandleException(Me.Name, ex, 0)
		End Try
	End Sub

	' Description: 		
	' 	Changes the active activity to edit mode, preserving its properties.
	' How It Works:
	' 	- Save the properties of the current activity.
	'		- Change the activity to edit mode, through calling CActivityData and passing the information to it to be applied
	'     to a new activity.
	' 	- Give focus to the page counter.
	Private Sub ChangeToEditMode()
		Try
			Dim objActivityData As CActivityData

			' Should only happen when the form has been closed by going to another form.
			If ActiveActivity IsNot Nothing Then

				' Settings must be captured before LoadActivity replaces ActiveActivity; if the
				' order were reversed, the copy would come from the new, blank activity.
				objActivityData = New CActivityData

				objActivityData.SaveSettings(ActiveActivity)

				LoadingActivity = True

				' Empty name and path mean the rebuilt activity is tied to no file.
				LoadActivity("Edit", "", "")

				BlockToolbarEvents = True
				objActivityData.ApplySettings(ActiveActivity)
				BlockToolbarEvents = False

				ActiveActivity.Generate()
				MenuUpdate()
				ActiveActivity.Controls.txtNumberOfPages.Focus()
				LoadingActivity = False

				ActiveActivity.Controls.picPage.Visible = True
				ActiveActivity.Controls.picPage.Refresh()

			End If

		Catch ex As Exception
			HandleException(Me.Name, ex, 0)
		End Try
	End Sub

	Private Sub pnlHideRightTitle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlHideRightTitle.Paint
		Try
			' A 90-degree turn maps a point (x, y) to (-y, x), so the text runs downward and the
			' origin (18, -18) lands at (18, 18) on the panel.
			e.Graphics.RotateTransform(90)
			Using font As New Font(pnlHideRightTitle.Font, FontStyle.Regular), objBrush As New SolidBrush(pnlHideRightTitle.ForeColor)
				e.Graphics.DrawString("Activities", font, objBrush, 18, -18)
			End Using
		Catch ex As Exception
			HandleException(Me.Name, ex, 0)

		End Try

	End Sub

	''' <summary>
	''' This handler and picShowActivities_Click undo each other, swapping the full activity panel
	''' and its splitter for the narrow pnlHideRight strip.
	''' </summary>
	Private Sub picHideActivities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHideActivities.Click
		pnlActivities.Visible = False
		splActivities.Visible = False
		pnlHideRight.Visible = True
	End Sub

	Private Sub picShowActivities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picShowActivities.Click
		pnlActivities.Visible = True
		splActivities.Visible = True
		pnlHideRight.Visible = False
	End Sub

	Private Sub trviewActivities_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trviewActivities.AfterExpand
		' Index 1 is the expanded-node image and 0 the collapsed one; SelectedImageIndex is set
		' too so the icon does not change when the node is selected.
		e.Node.ImageIndex = 1
		e.Node.SelectedImageIndex = 1
	End Sub

	Private Sub trviewActivities_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trviewActivities.AfterCollapse
		e.Node.ImageIndex = 0
		e.Node.SelectedImageIndex = 0
	End Sub

	Private Sub trviewActivities_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles trviewActivities.DoubleClick
		Try
			SelectActivities()

		Catch ex As Exception
			HandleException(Me.Name, ex, 0)
		End Try
	End Sub

	Private Sub SelectActivities()
		Dim strTitle As String
		Dim strNodeText As String

		Try
			' Only top-level nodes and their direct children are checked, so deeper nodes are
			' never matched; if nothing is selected, strNodeText stays Nothing.
			For Each n As TreeNode In trviewActivities.Nodes
				If n.IsSelected Then strNodeText = n.Text

				For Each s As TreeNode In n.Nodes
					If s.IsSelected Then strNodeText = s.Text
				Next
			Next

			' Picking a node with either of these texts loads nothing; any other text goes on to
			' load.
			Select Case strNodeText
				Case "Mathematics", "Vocabulary"
					Exit Sub
			End Select

			' The selected node's text is passed as the first argument of LoadActivity, with no
			' file name or path.
			strTitle = Me.trviewActivities.SelectedNode.Text

			Cursor.Current = Cursors.WaitCursor
			LoadingActivity = True

			LoadActivity(strTitle, "", "")

			ActiveActivity.Generate()
			MenuUpdate()
			ActiveActivity.Controls.txtNumberOfPages.Focus()
			LoadingActivity = False

			Cursor.Current = Cursors.Default

		Catch ex As Exception
			HandleException(Me.Name, ex, 0)
		End Try
	End Sub

	Private Sub trviewActivities_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles trviewActivities.KeyPress
		Select Case e.KeyChar
			' Enter is marked handled and loads the selected activity, just like a double-click.
			Case ChrW(Keys.Enter)
				e.Handled = True
				SelectActivities()
			Case Else
				e.Handled = False

		End Select

	End Sub


	Public Sub MenuUpdate()
		Try

			With DotNetBarManager

				' Pages are counted from zero. With 3 pages, page 0 disables First and Previous
				' and page 2 disables Next and Last; a single page disables all four.
				If ActiveActivity.Document.CurrentPage = 0 Then
					.Items("bFirstPage").Enabled = False
					.Items("bPreviousPage").Enabled = False
				Else
					.Items("bFirstPage").Enabled = True
					.Items("bPreviousPage").Enabled = True
				End If

				If ActiveActivity.Document.CurrentPage = ActiveActivity.Document.Pages.Count - 1 Then
					.Items("bNextPage").Enabled = False
					.Items("bLastPage").Enabled = False
				Else
					.Items("bNextPage").Enabled = True
					.Items("bLastPage").Enabled = True
				End If


			End With

			' The flag is held while the font, size, zoom and style controls are filled, so their
			' change handlers can tell these values were set from code.
			BlockToolbarEvents = True
			cboFonts.ComboBoxEx.Text = ActiveActivity.Document.Pages(ActiveActivity.Document.CurrentPage).Font.Name
			cboFontSize.ComboBoxEx.Text = ActiveActivity.Document.Pages(ActiveActivity.Document.CurrentPage).Font.Size
			' Zoom is stored as a fraction: 1.25 shows as "125%".
			cboZoom.ComboBoxEx.Text = CInt(ActiveActivity.Document.Zoom * 100) & "%"
			btnBold.Checked = ActiveActivity.Document.Pages(ActiveActivity.Document.CurrentPage).Font.Bold
			btnItalic.Checked = ActiveActivity.Document.Pages(ActiveActivity.Document.CurrentPage).Font.Italic
			BlockToolbarEvents = False

			' The zero-based index is shown from one, so page 0 reads "Page 1".
			lblStatusPage.Text = "Page " & ActiveActivity.Document.CurrentPage + 1

		Catch ex As Exception
			HandleException(Me.Name, ex, 0)
		End Try

	End Sub

	Private Sub picUpdateHeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picUpdateHeader.Click
		Try
			If ActiveActivity IsNot Nothing Then
				ActiveActivity.UpdateHeader(txtHeader.Text)
			End If
		Catch ex As Exception
			HandleException(Me.Name, ex, 0)
		End Try
	End Sub

	Private Sub picHeaderOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHeaderOpen.Click
		pnlHeaderOpen.Visible = False
		pnlHeaderClosed.Visible = True
	End Sub

	Private Sub picHeaderClosed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHeaderClosed.Click
		pnlHeaderOpen.Visible = True
		pnlHeaderClosed.Visible = False
	End Sub

	Private Sub txtHeader_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHeader.KeyDown
		Try

			Select Case e.KeyCode
				Case Keys.Enter
					' Enter on KeyDown applies the header, the same as clicking picUpdateHeader.
					ActiveActivity.UpdateHeader(txtHeader.Text)
			End Select

		Catch ex As Exception
			HandleException(Me.Name, ex, 0)
		End Try

	End Sub

	Private Sub txtHeader_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHeader.KeyPress
		' Marking the Return character handled stops it from reaching the text box after KeyDown
		' has applied the header.
		If e.KeyChar = ChrW(Keys.Return) Then e.Handled = True
	End Sub

	Private Sub picUpdateHeader_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picUpdateHeader.MouseDown
		' Image 2 is shown while the button is held down and image 0 is restored on release, which
		' gives the button a pressed look.
		picUpdateHeader.Image = imglstButtons.Images(2)

	End Sub

	Private Sub picUpdateHeader_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picUpdateHeader.MouseUp
		picUpdateHeader.Image = imglstButtons.Images(0)
	End Sub

End Class
