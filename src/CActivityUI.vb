' Builds the user interface for one activity: a workspace tab page holding a hidden preview
' picture box, and a panel of layout settings placed in the workspace's shared control panel. The
' constructor stores the parent object, copies its Index, and then builds and positions every
' control. Setting changes update the text boxes or Parent.Document. Unless the workspace is
' loading an activity, they then call Update, which has the parent regenerate and refreshes the
' workspace menus. The page-count and call-sheet text boxes reject any key that is not numeric or
' a control key.
Imports System
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Imports Xceed.Grid
Imports Xceed.Grid.Editors

Public Class CActivityUI
	''' <summary>
	''' Passed to MExceptionHandler by every Catch block so that reported errors identify this
	''' class.
	''' </summary>
	Private _strModuleName As String = "CActivityUI"
	Private _intIndex As Integer
	''' <summary>
	''' Late-bound parent; this class calls its Index, ActivityTitle, Generate and Document members
	''' without a declared type.
	''' </summary>
	Private _objParent As Object
	Private _blnBlockClickEvents As Boolean = False
	''' <summary>
	''' Width inside pnlControlBase's left and right dock padding, computed once in AddControls; the
	''' title and border panels use Dock None, so they need this explicit width.
	''' </summary>
	Private _intControlPanelWidth As Integer
	''' <summary>
	''' X coordinate where the right edges of the input controls line up; for example, a value of
	''' 184 puts each 55-pixel input's Left at 129.
	''' </summary>
	Private _intRightAlign As Integer

	Public Property Index() As Integer
		Get
			Return _intIndex
		End Get
		Set(ByVal Value As Integer)
			_intIndex = Value
		End Set
	End Property

	Public Property Parent() As Object
		Get
			Return _objParent
		End Get
		Set(ByVal Value As Object)
			_objParent = Value
		End Set
	End Property

	Public Property BlockClickEvents() As Boolean
		Get
			Return _blnBlockClickEvents
		End Get
		Set(ByVal Value As Boolean)
			_blnBlockClickEvents = Value
		End Set
	End Property

	Public Property ControlPanelWidth() As Integer
		Get
			Return _intControlPanelWidth
		End Get
		Set(ByVal Value As Integer)
			_intControlPanelWidth = Value
		End Set
	End Property

	Public Property RightAlign() As Integer
		Get
			Return _intRightAlign
		End Get
		Set(ByVal Value As Integer)
			_intRightAlign = Value
		End Set
	End Property

	''' <summary>
	''' Parent must be assigned before Index is read, because Index is copied from Parent.Index;
	''' errors go to the handler rather than to the caller.
	''' </summary>
	Public Sub New(ByVal objParent As Object)
		Try
			Parent = objParent
			Index = Parent.Index
			AddControls()
		Catch objException As Exception
			MExceptionHandler.HandleException(_strModuleName, objException, 0)
		End Try
	End Sub

	''' <summary>
	''' pnlControls is created hidden inside the workspace's pnlControlBase, so it appears only
	''' after ShowControls.
	''' </summary>
	Public Sub HideControls()
		Try
			pnlControls.Hide()
		Catch objException As Exception
			MExceptionHandler.HandleException(_strModuleName, objException, 0)
		End Try
	End Sub

	Public Sub ShowControls()
		Try
			pnlControls.Show()
		Catch objException As Exception
			MExceptionHandler.HandleException(_strModuleName, objException, 0)
		End Try
	End Sub

	Public Sub GetImage()
		' Replaces the preview image with a blank 24-bit bitmap the current size of picPage, and
		' releases the one it replaces.
		Dim objOldImage As Image = picPage.Image
		picPage.Image = New Bitmap(picPage.Width, picPage.Height, PixelFormat.Format24bppRgb)
		' Disposing only after the swap means picPage never points at a disposed image; on the
		' first call there is no old image.
		If objOldImage IsNot Nothing Then objOldImage.Dispose()
	End Sub

	Public Sub Generate()
		' Regeneration is skipped while the workspace is loading an activity, so restoring each
		' setting does not rebuild the output.
		If Not MStart.Workspace.LoadingActivity Then
			Cursor.Current = Cursors.WaitCursor

			Parent.Generate()
			MStart.Workspace.MenuUpdate()

			Cursor.Current = Cursors.Default
		End If
	End Sub

	'********************************************************
	'********************************************************

	#Region " Windows Form Designer generated code "

	''' <summary>
	''' Each row is placed by its centre line (16, 44, 72, 100, 126, 146), and Top is the centre
	''' minus half the control's height. This lets labels, text boxes and combos of different
	''' heights share a line.
	''' </summary>
	Private Sub AddControls()
		Dim lngLeftBorder As Integer = 5
		Dim lngTabLevel As Integer = 0

		Dim lngNumberOfPagesTop As Integer = 16
		Dim lngCardLayoutTop As Integer = lngNumberOfPagesTop + 28
		Dim lngNumberOfCallSheetsTop As Integer = lngCardLayoutTop + 28
		Dim lngDataColumnItemsTop As Integer = lngNumberOfCallSheetsTop + 28
		Dim lngIncludeFreeTop As Integer = lngDataColumnItemsTop + 26
		Dim lngShowAnswersTop As Integer = lngIncludeFreeTop + 20

		Try
			' tbPage is Name'd and titled after the parent's ActivityTitle.
			MStart.Workspace.tabWorkspace.TabPages.Add(tbPage)
			tbPage.Visible = True
			tbPage.BackColor = SystemColors.ControlDark
			tbPage.Name = Parent.ActivityTitle
			tbPage.Title = Parent.ActivityTitle
			tbPage.TabIndex = lngTabLevel

			tbPage.Controls.Add(pnlPage)
			pnlPage.Visible = True
			pnlPage.AutoScroll = True
			pnlPage.BackColor = SystemColors.ControlDark
			pnlPage.BorderStyle = BorderStyle.None
			pnlPage.Dock = DockStyle.Fill
			pnlPage.Name = "pnlPage"

			pnlPage.Controls.Add(picPage)
			picPage.Visible = False
			picPage.BackColor = Color.White
			picPage.BorderStyle = BorderStyle.FixedSingle
			With picPage
				.Location = New Point(10, 10)
				.Name = "picPage"
				.TabStop = False
			End With

			With MStart.Workspace.tabWorkspace
				If Not MStart.Workspace.tabWorkspace.Visible Then
				MStart.Workspace.tabWorkspace.Visible = True
				End If
				' Selects the last page in the collection so the workspace shows a page as soon as
				' the tab control is made visible.
				.TabPages(.TabPages.Count - 1).Selected = True
				.Refresh()
			End With

			With MStart.Workspace.pnlControlBase
				' For example, a 200-pixel base with 4 pixels of padding on each side gives 192.
				ControlPanelWidth = .Width - (.DockPadding.Left + .DockPadding.Right)
			End With

			MStart.Workspace.pnlControlBase.Controls.Add(pnlControls)
			pnlControls.Visible = False
			pnlControls.BorderStyle = BorderStyle.None
			pnlControls.Dock = DockStyle.Fill
			pnlControls.Size = New Size(MStart.Workspace.pnlControlBase.Width, MStart.Workspace.pnlControlBase.Height)
			pnlControls.Location = New Point(-pnlControls.Width, 0)
			pnlControls.Name = "pnlControls"

			pnlControls.Controls.Add(pnlLayoutTitleBorder)
			With pnlLayoutTitleBorder
				.Visible = True
				.BackColor = SystemColors.ControlDark
				.BorderStyle = BorderStyle.None
				.Dock = DockStyle.None
				' A one-pixel padding on a ControlDark panel, with a child label filling it,
				' leaves a one-pixel dark frame around the title.
				.DockPadding.All = 1
				.Size = New Size(ControlPanelWidth, 20)
				.Name = "pnlLayoutTitleBorder"
				.Left = 0
				.Top = 0
			End With

			pnlLayoutTitleBorder.Controls.Add(lblLayoutTitle)
			With lblLayoutTitle
				' The Control colour at alpha 220 lets a little of the dark border panel show
				' through the title background.
				.BackColor = System.Drawing.Color.FromArgb(220, System.Drawing.SystemColors.Control)
				.Name = "lblContentTitle"
				.Text = "Activity Layout Settings"
				.Dock = DockStyle.Fill
				.TextAlign = ContentAlignment.MiddleLeft
			End With

			pnlControls.Controls.Add(pnlLayoutBaseBorder)
			With pnlLayoutBaseBorder
				.Name = "pnlLayoutBaseBorder"
				.Size = New Size(ControlPanelWidth, 166)
				.DockPadding.All = 1
				.BackColor = System.Drawing.SystemColors.ControlDark
				.Left = 0
				' Starting one pixel above the title's bottom edge (0 + 20 - 1 = 19) makes the two
				' one-pixel frames overlap into a single line.
				.Top = pnlLayoutTitleBorder.Top + pnlLayoutTitleBorder.Height - 1
			End With

			pnlLayoutBaseBorder.Controls.Add(pnlLayoutBase)
			With pnlLayoutBase
				.Name = "pnlLayoutBase"
				.Dock = DockStyle.Fill
				.BackColor = SystemColors.Control
			End With

			' Read after pnlLayoutBase is docked to fill its border panel, which has one pixel of
			' padding on each side.
			RightAlign = pnlLayoutBase.Width - 6

			pnlLayoutBase.Controls.Add(lblNumberOfPages)
			With lblNumberOfPages
				.Name = "lblNumberOfPages"
				.AutoSize = True
				.Text = "Number of Card Sheets:"
				.Left = lngLeftBorder
				' Height / 2 is a Double that VB rounds when assigning to Top; a 21-pixel combo on
				' the 44 row gives 33.5, which rounds to 34.
				.Top = lngNumberOfPagesTop - (.Height / 2)
			End With

			pnlLayoutBase.Controls.Add(txtNumberOfPages)
			With txtNumberOfPages
				.Name = "txtNumberOfPages"
				.Size = New Size(55, 20)
				.Text = "1"
				.Left = RightAlign - .Width
				.Top = lngNumberOfPagesTop - (.Height / 2)
				' Together with the KeyPress filter, this keeps entries to at most two numeric
				' characters.
				.MaxLength = 2
				lngTabLevel += 1
				.TabIndex = lngTabLevel
			End With

			pnlLayoutBase.Controls.Add(lblCardLayout)
			With lblCardLayout
				.Name = "lblCardLayout"
				.AutoSize = True
				.Text = "Card Sheet Layout:"
				.Left = lngLeftBorder
				.Top = lngCardLayoutTop - (.Height / 2)
			End With

			pnlLayoutBase.Controls.Add(cboCardLayout)
			With cboCardLayout
				.Name = "cboCardLayout"
				.Size = New Size(55, 21)
				.DropDownStyle = ComboBoxStyle.DropDownList
				' Each entry is read as its first character times its last character by the
				' SelectedIndexChanged handler.
				.Items.AddRange(New Object() {"1 x 1", "2 x 1", "3 x 1", "1 x 2", "2 x 2", "3 x 2", "1 x 3", "2 x 3", "3 x 3"})
				' On a DropDownList combo, setting Text to a listed item selects it, which raises
				' SelectedIndexChanged and writes 2 into txtNumberOfCallSheets.
				.Text = "2 x 1"
				.Left = RightAlign - .Width
				.Top = lngCardLayoutTop - (.Height / 2)
				lngTabLevel += 1
				.TabIndex = lngTabLevel
			End With

			pnlLayoutBase.Controls.Add(lblNumberOfCallSheets)
			With lblNumberOfCallSheets
				.Name = "lblNumberOfCallSheets"
				.AutoSize = True
				.Text = "Number of Call Sheets:"
				.Left = lngLeftBorder
				.Top = lngNumberOfCallSheetsTop - (.Height / 2)
			End With

			pnlLayoutBase.Controls.Add(txtNumberOfCallSheets)
			With txtNumberOfCallSheets
				.Name = "txtNumberOfCallSheets"
				.Size = New Size(55, 20)
				' Matches the product for the default "2 x 1" layout.
				.Text = "2"
				.Left = RightAlign - .Width
				.Top = lngNumberOfCallSheetsTop - (.Height / 2)
				.MaxLength = 2
				lngTabLevel += 1
				.TabIndex = lngTabLevel
			End With

			pnlLayoutBase.Controls.Add(lblItems)
			With lblItems
				.AutoSize = True
				.Name = "lblItems"
				.Size = New Size(98, 13)
				.Text = "Call Items per Column:"
				.Left = lngLeftBorder
				.Top = lngDataColumnItemsTop - (.Height / 2)
			End With

			pnlLayoutBase.Controls.Add(cboDataColumnItems)
			With cboDataColumnItems
				.Name = "cboDataColumnItems"
				.Size = New Size(55, 21)
				.DropDownStyle = ComboBoxStyle.DropDownList
				.Items.AddRange(New Object() {"5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
				.Text = "10"
				.Left = RightAlign - .Width
				.Top = lngDataColumnItemsTop - (.Height / 2)
				lngTabLevel += 1
				.TabIndex = lngTabLevel
			End With

			pnlLayoutBase.Controls.Add(chkIncludeFree)
			With chkIncludeFree
				.Name = "chkIncludeFree"
				.Size = New Size(140, 21)
				.Text = " Include Free Cell"
				.FlatStyle = FlatStyle.System
				.CheckState = CheckState.Checked
				.Left = lngLeftBorder + 2
				.Top = lngIncludeFreeTop - (.Height / 2)
				lngTabLevel += 1
				.TabIndex = lngTabLevel
			End With

			pnlLayoutBase.Controls.Add(chkShowAnswers)
			With chkShowAnswers
				.Name = "chkShowAnswers"
				.CheckState = CheckState.Checked
				.Size = New Size(170, 21)
				.Text = " Show Answers on Cards"
				.FlatStyle = FlatStyle.System
				.Left = lngLeftBorder + 2
				.Top = lngShowAnswersTop - (.Height / 2)
				lngTabLevel += 1
				.TabIndex = lngTabLevel
			End With

			pnlControls.Controls.Add(pnlContentTitleBorder)
			With pnlContentTitleBorder
				.Visible = True
				.BackColor = SystemColors.ControlDark
				.BorderStyle = BorderStyle.None
				.Dock = DockStyle.None
				.DockPadding.All = 1
				.Size = New Size(ControlPanelWidth, 20)
				.Name = "pnlContentTitleBorder"
				.Left = 0
				' Sits 8 pixels below the layout block: 19 + 166 + 8 = 193.
				.Top = pnlLayoutBaseBorder.Top + pnlLayoutBaseBorder.Height + 8
			End With

			pnlContentTitleBorder.Controls.Add(lblContentTitle)
			With lblContentTitle
				.BackColor = System.Drawing.Color.FromArgb(220, System.Drawing.SystemColors.Control)
				.Name = "lblContentTitle"
				.Text = "Activity Content Settings"
				.Dock = DockStyle.Fill
				.TextAlign = ContentAlignment.MiddleLeft
			End With

		Catch objException As Exception
			MExceptionHandler.HandleException(_strModuleName, objException, 0)
		End Try
	End Sub

	'********************************************************
	'********************************************************

#End Region

	'********************************************************
	'********************************************************

	Private Sub cboCardLayout_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCardLayout.SelectedIndexChanged
		Try
			' The layout text is assumed to start and end with single digits. For example, "3 x 2"
			' gives 3 and 2, so 6 is written to the call sheet box through implicit conversion.
			' Any other text throws and is passed to the handler.
			Dim strStartingText As String = cboCardLayout.Text
			Dim intCardsDeep As Integer = CType(strStartingText.Substring(0, 1), Integer)
			Dim blnCardsDown As Integer = CType(strStartingText.Substring(strStartingText.Length - 1), Integer)

			txtNumberOfCallSheets.Text = intCardsDeep * blnCardsDown

			If Not MStart.Workspace.LoadingActivity Then
				Update()
			End If
		Catch objException As Exception
			MExceptionHandler.HandleException(_strModuleName, objException, 0)
		End Try
	End Sub

	'********************************************************
	'********************************************************

	Private Sub cboDataColumnItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDataColumnItems.SelectedIndexChanged
		Try
			If Not MStart.Workspace.LoadingActivity Then
				Update()
			End If
		Catch objException As Exception
			MExceptionHandler.HandleException(_strModuleName, objException, 0)
		End Try
	End Sub

	'********************************************************
	'********************************************************

	Private Sub chkIncludeFree_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIncludeFree.CheckStateChanged
		Try
			' The check box state is mirrored straight onto the parent's document before
			' regenerating, so the output reflects the new value.
			If chkIncludeFree.CheckState = System.Windows.Forms.CheckState.Checked Then
				Parent.Document.FreeCell = True
			Else
				Parent.Document.FreeCell = False
			End If

			If Not MStart.Workspace.LoadingActivity Then
				Update()
			End If
		Catch objException As Exception
			MExceptionHandler.HandleException(_strModuleName, objException, 0)
		End Try
	End Sub

	'********************************************************
	'********************************************************

	Private Sub chkShowAnswers_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowAnswers.CheckStateChanged
		Try
			If chkShowAnswers.CheckState = System.Windows.Forms.CheckState.Checked Then
				Parent.Document.ShowAnswersOnCards = True
			Else
				Parent.Document.ShowAnswersOnCards = False
			End If

			If Not MStart.Workspace.LoadingActivity Then
				Update()
			End If
		Catch objException As Exception
			MExceptionHandler.HandleException(_strModuleName, objException, 0)
		End Try
	End Sub

	'********************************************************
	'********************************************************

	Public Sub Update()
		If Not MStart.Workspace.LoadingActivity Then
			Cursor.Current = Cursors.WaitCursor

			Parent.Generate()
			MStart.Workspace.MenuUpdate()

			Cursor.Current = Cursors.Default
		End If
	End Sub

	Private Sub txtNumberOfPages_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumberOfPages.KeyPress
		' Returning True marks the key as handled, so the text box discards the character, and
		' Beep tells the user it was rejected.
		e.Handled = HandleKeyPress(e)
		If e.Handled Then
			Beep()
		End If
	End Sub

	Private Sub txtNumberOfCallSheets_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumberOfCallSheets.KeyPress
		e.Handled = HandleKeyPress(e)
		If e.Handled Then
			Beep()
		End If
	End Sub

	Private Sub txtNumberOfPages_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumberOfPages.Leave
		' A box left blank on exit is refilled with 0 for card sheets and 1 for call sheets.
		If Trim(txtNumberOfPages.Text) = "" Then
			txtNumberOfPages.Text = 0
		End If
	End Sub

	Private Sub txtNumberOfCallSheets_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumberOfCallSheets.Leave
		If Trim(txtNumberOfCallSheets.Text) = "" Then
			txtNumberOfCallSheets.Text = 1
		End If
	End Sub

	Public Function HandleKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean
		Try
			' Control characters such as Backspace are allowed so the user can still edit.
			' IsNumber also admits numeric characters that IsDigit does not, such as superscript
			' digits. If an exception is caught, the function returns its default value of False,
			' so the key is accepted.
			If Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then
				Return False
			ElseIf Char.IsNumber(e.KeyChar) Then
				Return False
			End If
			Return True
		Catch objException As Exception
			MExceptionHandler.HandleException(_strModuleName, objException, 0)
		End Try
	End Function

	''' <summary>
	''' Each control is created at declaration, so it exists before the constructor runs; WithEvents
	''' connects the Handles clauses above as soon as each field is assigned.
	''' </summary>
	Public WithEvents tbPage As New Crownwood.Magic.Controls.TabPage
	Public WithEvents pnlPage As New System.Windows.Forms.Panel
	Public WithEvents picPage As New System.Windows.Forms.PictureBox
	Public WithEvents pnlControls As New System.Windows.Forms.Panel
	Public WithEvents pnlLayoutTitleBorder As New System.Windows.Forms.Panel
	Public WithEvents lblLayoutTitle As New System.Windows.Forms.Label
	Public WithEvents pnlLayoutBaseBorder As New System.Windows.Forms.Panel
	Public WithEvents pnlLayoutBase As New System.Windows.Forms.Panel
	Public WithEvents lblNumberOfPages As New System.Windows.Forms.Label
	Public WithEvents txtNumberOfPages As New System.Windows.Forms.TextBox
	Public WithEvents lblCardLayout As New System.Windows.Forms.Label
	Public WithEvents cboCardLayout As New System.Windows.Forms.ComboBox
	Public WithEvents lblNumberOfCallSheets As New System.Windows.Forms.Label
	Public WithEvents txtNumberOfCallSheets As New System.Windows.Forms.TextBox
	Public WithEvents lblItems As New System.Windows.Forms.Label
	Public WithEvents cboDataColumnItems As New System.Windows.Forms.ComboBox
	Public WithEvents chkIncludeFree As New System.Windows.Forms.CheckBox
	Public WithEvents chkShowAnswers As New System.Windows.Forms.CheckBox
	Public WithEvents pnlContentTitleBorder As New System.Windows.Forms.Panel
	Public WithEvents lblContentTitle As New System.Windows.Forms.Label
End Class
