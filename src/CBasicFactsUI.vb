''' <summary>
''' Builds and runs the options panel where the user picks which arithmetic operations to practise
''' and the number ranges for each. The constructor calls AddControls once. AddControls nests a
''' bordered panel and a four-page flat-button tab control. Each page gets an include checkbox, Low
''' and High text boxes for two operands and a Basic Facts checkbox, and the addition and
''' subtraction pages also get a limit checkbox and box. After that, event handlers keep the inputs
''' usable: key presses go through HandleKeyPress, and empty boxes are refilled when focus leaves.
''' Basic Facts locks its page to fixed ranges, and checkbox changes call Update unless
''' BlockClickEvents is set, a flag the Basic Facts handlers raise while they change other
''' checkboxes.
''' </summary>
Public Class CBasicFactsUI
    Inherits CActivityUI

    ''' <summary>
    ''' Passed to every HandleException call in this class so that reported errors carry the class
    ''' name.
    ''' </summary>
    Private _strModuleName As String = "CBasicFactsUI"
    Private _blnBlockClickChanges As Boolean = False

    ''' <summary>
    ''' objParent is untyped and is handed straight to the CActivityUI constructor; nothing else
    ''' here uses it.
    ''' </summary>
    Public Sub New(ByVal objParent)
        ' The base constructor must run first. VB then runs the field initializers, including
        ' every control declared with New below, before the rest of this body, so all controls
        ' exist by the time AddControls runs.
        MyBase.New(objParent)
        Try                   'Set up the Base form
            AddControls()
        Catch objE As Exception
            ' Errors are reported with this class's name and 0 instead of being rethrown, so the
            ' object is still created even if setup stops part-way.
            MExceptionHandler.HandleException(_strModuleName, objE, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Creates, sizes and places every control on the options panel and numbers the tab order. It
    ''' is called only from the constructor, and a second call would add the same control instances
    ''' again.
    ''' </summary>
    Private Sub AddControls()
        'Main page size values
        Dim intTabIndex As Integer = 0
        Dim intPageStartX As Integer = 0    'X position of the left side controls
        Dim intPageSpacer As Integer = 0    'X position of the right edge of the High column
        Dim intPageWidth As Integer = 124   'X position of the Low column

        'Text position values
        Dim intOpsRow11Y As Integer = 11                   'Y position of Top Checkbox
        ' Each row is placed relative to the one above, so changing intOpsRow11Y moves every row.
        ' With 11 as the start, the rows fall at 28, 47, 73, 99 and 119.
        Dim intOpsRow12Y As Integer = intOpsRow11Y + 17    'Y position of Top Inequality Labels
        Dim intOpsRow2Y As Integer = intOpsRow12Y + 19     'Center of first label/textbox row
        Dim intOpsRow3Y As Integer = intOpsRow2Y + 26      'Center of second label/textbox row
        Dim intOpsRow4Y As Integer = intOpsRow3Y + 26      'Center of third row
        Dim intOpsRow5Y As Integer = intOpsRow4Y + 20      'Center of fourth row

        Try
            ' The High column's right edge sits 7 pixels inside RightAlign. Every High control
            ' sets Left to intPageSpacer minus its own Width, so the right edges line up whatever
            ' the control widths are.
            intPageSpacer = RightAlign - 7
            ' The bordered panel goes inside pnlControls, and everything built below hangs under
            ' it.
            pnlControls.Controls.Add(pnlOpsBaseBorder)
            With pnlOpsBaseBorder
                .Name = "pnlOpsBaseBorder"
                ' The width follows ControlPanelWidth, and the height is a fixed 170 pixels.
                .Size = New System.Drawing.Size(ControlPanelWidth, 170)
                ' One pixel of dock padding, together with the ControlDark colour, leaves a dark
                ' 1-pixel frame around the inner panel that fills it.
                .DockPadding.All = 1
                .BackColor = System.Drawing.SystemColors.ControlDark
                .Left = 0
                ' Placed one pixel above the bottom of pnlContentTitleBorder, so the two frames
                ' share a single line instead of drawing a double border.
                .Top = pnlContentTitleBorder.Top + pnlContentTitleBorder.Height - 1
            End With
            pnlOpsBaseBorder.Controls.Add(pnlOpsBase)
            With pnlOpsBase
                .Name = "pnlOpsBase"
                ' Fills the frame; the padding below offsets the tab control 3 pixels from the
                ' left and 4 from the top.
                .Dock = DockStyle.Fill
                .DockPadding.Left = 3
                .DockPadding.Right = 0
                .DockPadding.Top = 4
                .DockPadding.Bottom = 0
                ' The normal control colour inside the dark frame is what makes the frame visible.
                .BackColor = System.Drawing.SystemColors.Control
            End With

            ' The tab control holds one page per operation.
            pnlOpsBase.Controls.Add(tabOperations)
            With tabOperations
                .Name = "tabOperations"
                ' Pages are added in the order addition, subtraction, multiplication, division,
                ' and that order fixes which tab is which.
                .Controls.Add(tbPage1)
                .Controls.Add(tbPage2)
                .Controls.Add(tbPage3)
                .Controls.Add(tbPage4)
                ' Each page's ImageIndex picks its tab icon from MStart.Workspace.imglstOperands.
                ' Page order and image order must match, so page 1 uses image 0 and so on.
                tbPage1.ImageIndex = 0
                tbPage2.ImageIndex = 1
                tbPage3.ImageIndex = 2
                tbPage4.ImageIndex = 3
                ' Flat button tabs showing icons only; no page is given Text.
                .Appearance = TabAppearance.FlatButtons
                ' With Dock set to Fill, docking inside pnlOpsBase decides the size and place, so
                ' the Height and Location set below are replaced at layout.
                .Dock = DockStyle.Fill
                .Height = 156
                .ImageList = MStart.Workspace.imglstOperands
                ' Fixed sizing makes every tab 28 by 22 pixels, and Padding sets the space around
                ' each icon.
                .SizeMode = TabSizeMode.Fixed
                .Padding = New Point(2, 3)
                .ItemSize = New Size(28, 22)
                .Location = New Point(3, 16)
                ' Opens on the addition page.
                .SelectedIndex = 0
                ' The tab control gets tab index 1, ahead of the pages and their fields.
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            With tbPage1
                .Name = "tbPage1"
                .Dock = DockStyle.Fill
                ' Pages take indexes 2 to 5 before any field, so the fields on every page number
                ' from 6 upward in creation order.
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            With tbPage2
                .Name = "tbPage2"
                .Dock = DockStyle.Fill
                intTabIndex += 1
                .TabIndex = intTabIndex
                ' Pages 2 to 4 start hidden, and only the selected first page shows at start.
                .Visible = False
            End With

            With tbPage3
                .Name = "tbPage3"
                .Dock = DockStyle.Fill
                intTabIndex += 1
                .TabIndex = intTabIndex
                .Visible = False
            End With

            With tbPage4
                .Name = "tbPage4"
                .Dock = DockStyle.Fill
                intTabIndex += 1
                .TabIndex = intTabIndex
                .Visible = False
            End With

            'Addition Page
            tbPage1.Controls.Add(chkAddition)
            ' Row 1 of the addition page: the checkbox that turns addition on or off.
            With chkAddition
                .Name = "chkAddition"
                .FlatStyle = FlatStyle.System
                ' Addition is the only operation checked at start; subtraction, multiplication and
                ' division begin unchecked.
                .CheckState = CheckState.Checked
                .Size = New Size(160, 14)
                .Text = " Include Addition"
                .Left = intPageStartX
                ' Centres the control on its row. With a height of 14 and row 11, Top is 11 minus
                ' 7, which is 4. The halving is floating-point, and assigning to the Integer Top
                ' rounds it.
                .Top = intOpsRow11Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage1.Controls.Add(lblAddLow)
            With lblAddLow
                .Name = "lblAddLow"
                .Size = New Size(30, 15)
                .Text = "Low"
                ' All Low boxes and labels share the fixed left edge of 124 on every page.
                .Left = intPageWidth
                ' Example of the rounding: a 15-pixel label on row 28 gives 28 minus 7.5, which is
                ' 20.5. VB rounds halves to even, so Top becomes 20.
                .Top = intOpsRow12Y - (.Height / 2)
            End With

            tbPage1.Controls.Add(lblAddHigh)
            With lblAddHigh
                .Name = "lblAddHigh"
                .Size = New Size(30, 15)
                .Text = "High"
                ' Right-aligned to the High column through intPageSpacer.
                .Left = intPageSpacer - .Width
                .Top = intOpsRow12Y - (.Height / 2)
            End With

            tbPage1.Controls.Add(lbl1stAddend)
            With lbl1stAddend
                .Name = "lbl1stAddend"
                ' AutoSize is set before Top, so the centring below uses the height the label
                ' takes from its font, not a fixed value.
                .AutoSize = True
                .Text = "1st Addend:"
                .Left = intPageStartX
                .Top = intOpsRow2Y - (.Height / 2)
            End With

            tbPage1.Controls.Add(txtAdd1Low)
            With txtAdd1Low
                .Name = "txtAdd1Low"
                .Size = New Size(30, 20)
                ' The starting range 1 to 9 is the same range Basic Facts forces, although Basic
                ' Facts itself starts unchecked.
                .Text = "1"
                ' MaxLength caps typed input at three characters. Text set from code, as in the
                ' Basic Facts and Leave handlers, is not held to it.
                .MaxLength = 3
                .Left = intPageWidth
                .Top = intOpsRow2Y - (.Height / 2)
                ' This box's tab number comes straight after the previous focusable control, so
                ' putting a new control anywhere in this method shifts the numbers of every
                ' control after it.
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage1.Controls.Add(txtAdd1High)
            With txtAdd1High
                .Name = "txtAdd1High"
                .Size = New Size(30, 20)
                .Text = "9"
                .MaxLength = 3
                .Left = intPageSpacer - .Width
                .Top = intOpsRow2Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage1.Controls.Add(lbl2ndAddend)
            With lbl2ndAddend
                .Name = "lbl2ndAddend"
                .AutoSize = True
                .Text = "2nd Addend:"
                .Left = intPageStartX
                .Top = intOpsRow3Y - (.Height / 2)
            End With

            tbPage1.Controls.Add(txtAdd2Low)
            With txtAdd2Low
                .Name = "txtAdd2Low"
                .Size = New Size(30, 20)
                .Text = "1"
                .MaxLength = 3
                .Left = intPageWidth
                .Top = intOpsRow3Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage1.Controls.Add(txtAdd2High)
            With txtAdd2High
                .Name = "txtAdd2High"
                .Size = New Size(30, 20)
                .Text = "9"
                .MaxLength = 3
                .Left = intPageSpacer - .Width
                .Top = intOpsRow3Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            ' Row 4: checking Basic Facts fixes both addend ranges and locks the limit controls
            ' (see its CheckStateChanged handler).
            tbPage1.Controls.Add(chkAddBasicFacts)
            With chkAddBasicFacts
                .Name = "chkAddBasicFacts"
                .FlatStyle = FlatStyle.System
                .Size = New Size(120, 14)
                .Text = " Basic Facts"
                .Left = intPageStartX
                ' Basic Facts sits on row 4 and the sum limit on row 5, which is 20 pixels lower,
                ' not the 26 between the operand rows.
                .Top = intOpsRow4Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            ' Row 5: the limit checkbox sits on the left, and its value box sits in the High
            ' column on the same row.
            tbPage1.Controls.Add(chkLimitSums)
            With chkLimitSums
                .Name = "chkLimitSums"
                .FlatStyle = FlatStyle.System
                .Size = New Size(120, 14)
                .Text = " Limit Sums to:"
                .Left = intPageStartX
                .Top = intOpsRow5Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage1.Controls.Add(txtLimitSums)
            With txtLimitSums
                .Name = "txtLimitSums"
                .Size = New Size(30, 20)
                ' The limit box starts at 10 and stays editable even while its checkbox is
                ' unchecked; only Basic Facts disables it.
                .Text = "10"
                .MaxLength = 3
                .Left = intPageSpacer - .Width
                .Top = intOpsRow5Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            '**********************Subtraction Tab*********************************
            tbPage2.Controls.Add(chkSubtraction)
            With chkSubtraction
                .Name = "chkSubtraction"
                .FlatStyle = FlatStyle.System
                .Size = New Size(160, 14)
                .Text = " Include Subtraction"
                .Left = intPageStartX
                .Top = intOpsRow11Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage2.Controls.Add(lblSubLow)
            With lblSubLow
                .Name = "lblSubLow"
                .Size = New Size(30, 15)
                .Text = "Low"
                .Left = intPageWidth
                .Top = intOpsRow12Y - (.Height / 2)
            End With

            tbPage2.Controls.Add(lblSubHigh)
            With lblSubHigh
                .Name = "lblSubHigh"
                .Size = New Size(30, 15)
                .Text = "High"
                .Left = intPageSpacer - .Width
                .Top = intOpsRow12Y - (.Height / 2)
            End With

            tbPage2.Controls.Add(lblSubtrahend)
            With lblSubtrahend
                .Name = "lblSubtrahend"
                .AutoSize = True
                ' The first-row label reads "Minuend:" and sits beside txtSub1Low and txtSub1High.
                .Text = "Minuend:"
                .Left = intPageStartX
                .Top = intOpsRow2Y - (.Height / 2)
            End With

            tbPage2.Controls.Add(txtSub1Low)
            With txtSub1Low
                .Name = "txtSub1Low"
                .Size = New Size(30, 20)
                .Text = "1"
                .MaxLength = 3
                .Left = intPageWidth
                .Top = intOpsRow2Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage2.Controls.Add(txtSub1High)
            With txtSub1High
                .Name = "txtSub1High"
                .Size = New Size(30, 20)
                .Text = "9"
                .MaxLength = 3
                .Left = intPageSpacer - .Width
                .Top = intOpsRow2Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage2.Controls.Add(lblMinuend)
            With lblMinuend
                .Name = "lblMinuend"
                .AutoSize = True
                ' The second-row label reads "Subtrahend:" and sits beside txtSub2Low and
                ' txtSub2High.
                .Text = "Subtrahend:"
                .Left = intPageStartX
                .Top = intOpsRow3Y - (.Height / 2)
            End With

            tbPage2.Controls.Add(txtSub2Low)
            With txtSub2Low
                .Name = "txtSub2Low"
                .Size = New Size(30, 20)
                .Text = "1"
                .MaxLength = 3
                .Left = intPageWidth
                .Top = intOpsRow3Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage2.Controls.Add(txtSub2High)
            With txtSub2High
                .Name = "txtSub2High"
                .Size = New Size(30, 20)
                .Text = "9"
                .MaxLength = 3
                .Left = intPageSpacer - .Width
                .Top = intOpsRow3Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage2.Controls.Add(chkSubBasicFacts)
            With chkSubBasicFacts
                .Name = "chkSubBasicFacts"
                .FlatStyle = FlatStyle.System
                .Size = New Size(120, 14)
                .Text = " Basic Facts"
                .Left = intPageStartX
                .Top = intOpsRow4Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage2.Controls.Add(chkLimitDifferences)
            With chkLimitDifferences
                .Name = "chkLimitDifferences"
                .FlatStyle = FlatStyle.System
                ' Five pixels wider than the other row-4 and row-5 checkboxes to fit the longer
                ' caption.
                .Size = New Size(125, 14)
                .Text = " Limit Differences to:"
                .Left = intPageStartX
                .Top = intOpsRow5Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage2.Controls.Add(txtLimitDifferences)
            With txtLimitDifferences
                .Name = "txtLimitDifferences"
                .Size = New Size(30, 20)
                ' The difference limit also starts at 10, with at most three typed characters.
                .Text = "10"
                .MaxLength = 3
                .Left = intPageSpacer - .Width
                .Top = intOpsRow5Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            '*******************Multiplication Tab**************************
            tbPage3.Controls.Add(chkMultiplication)
            With chkMultiplication
                .Name = "chkMultiplication"
                .FlatStyle = FlatStyle.System
                .Size = New Size(160, 14)
                .Text = " Include Multiplication"
                .Left = intPageStartX
                .Top = intOpsRow11Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage3.Controls.Add(lblMultLow)
            With lblMultLow
                .Name = "lblMultLow"
                .Size = New Size(30, 15)
                .Text = "Low"
                .Left = intPageWidth
                .Top = intOpsRow12Y - (.Height / 2)
            End With

            tbPage3.Controls.Add(lblMultHigh)
            With lblMultHigh
                .Name = "lblMultHigh"
                .Size = New Size(30, 15)
                .Text = "High"
                .Left = intPageSpacer - .Width
                .Top = intOpsRow12Y - (.Height / 2)
            End With

            tbPage3.Controls.Add(lbl1stFactor)
            With lbl1stFactor
                .Name = "lbl1stFactor"
                .AutoSize = True
                .Text = "1st Factor:"
                .Left = intPageStartX
                .Top = intOpsRow2Y - (.Height / 2)
            End With

            tbPage3.Controls.Add(txtMult1Low)
            With txtMult1Low
                .Name = "txtMult1Low"
                .Size = New Size(30, 20)
                ' Factors start at 1 to 9, the same values Basic Facts sets for multiplication.
                .Text = "1"
                .MaxLength = 3
                .Left = intPageWidth
                .Top = intOpsRow2Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage3.Controls.Add(txtMult1High)
            With txtMult1High
                .Name = "txtMult1High"
                .Size = New Size(30, 20)
                .Text = "9"
                .MaxLength = 3
                .Left = intPageSpacer - .Width
                .Top = intOpsRow2Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage3.Controls.Add(lbl2ndFactor)
            With lbl2ndFactor
                .Name = "lbl2ndFactor"
                .AutoSize = True
                .Text = "2nd Factor:"
                .Left = intPageStartX
                .Top = intOpsRow3Y - (.Height / 2)
            End With

            tbPage3.Controls.Add(txtMult2Low)
            With txtMult2Low
                .Name = "txtMult2Low"
                .Size = New Size(30, 20)
                .Text = "1"
                .MaxLength = 3
                .Left = intPageWidth
                .Top = intOpsRow3Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage3.Controls.Add(txtMult2High)
            With txtMult2High
                .Name = "txtMult2High"
                .Size = New Size(30, 20)
                .Text = "9"
                .MaxLength = 3
                .Left = intPageSpacer - .Width
                .Top = intOpsRow3Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage3.Controls.Add(chkMultBasicFacts)
            With chkMultBasicFacts
                .Name = "chkMultBasicFacts"
                .FlatStyle = FlatStyle.System
                .Size = New Size(120, 14)
                .Text = " Basic Facts"
                .Left = intPageStartX
                .Top = intOpsRow4Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            '********************************* Division Tab *************************
            tbPage4.Controls.Add(chkDivision)
            With chkDivision
                .Name = "chkDivision"
                .FlatStyle = FlatStyle.System
                .Size = New Size(160, 14)
                .Text = " Include Division"
                .Left = intPageStartX
                .Top = intOpsRow11Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage4.Controls.Add(lblDivLow)
            With lblDivLow
                .Name = "lblDivLow"
                .Size = New Size(30, 15)
                .Text = "Low"
                .Left = intPageWidth
                .Top = intOpsRow12Y - (.Height / 2)
            End With

            tbPage4.Controls.Add(lblDivHigh)
            With lblDivHigh
                .Name = "lblDivHigh"
                .Size = New Size(30, 15)
                .Text = "High"
                .Left = intPageSpacer - .Width
                .Top = intOpsRow12Y - (.Height / 2)
            End With

            tbPage4.Controls.Add(lblDivisor)
            With lblDivisor
                .Name = "lblDivisor"
                .AutoSize = True
                .Text = "Divisor:"
                .Left = intPageStartX
                .Top = intOpsRow2Y - (.Height / 2)
            End With

            tbPage4.Controls.Add(txtDiv1Low)
            With txtDiv1Low
                .Name = "txtDiv1Low"
                .Size = New Size(30, 20)
                ' The division boxes start at 1. Their Leave handlers turn a blank or a lone 0
                ' into 1, so these fields start non-zero and a single typed zero is replaced.
                .Text = "1"
                .MaxLength = 3
                .Left = intPageWidth
                .Top = intOpsRow2Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage4.Controls.Add(txtDiv1High)
            With txtDiv1High
                .Name = "txtDiv1High"
                .Size = New Size(30, 20)
                .Text = "9"
                .MaxLength = 3
                .Left = intPageSpacer - .Width
                .Top = intOpsRow2Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage4.Controls.Add(lblQuotient)
            With lblQuotient
                .Name = "lblQuotient"
                .AutoSize = True
                .Text = "Quotient:"
                .Left = intPageStartX
                .Top = intOpsRow3Y - (.Height / 2)
            End With

            tbPage4.Controls.Add(txtDiv2Low)
            With txtDiv2Low
                .Name = "txtDiv2Low"
                .Size = New Size(30, 20)
                .Text = "1"
                .MaxLength = 3
                .Left = intPageWidth
                .Top = intOpsRow3Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage4.Controls.Add(txtDiv2High)
            With txtDiv2High
                .Name = "txtDiv2High"
                .Size = New Size(30, 20)
                .Text = "9"
                .MaxLength = 3
                .Left = intPageSpacer - .Width
                .Top = intOpsRow3Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            tbPage4.Controls.Add(chkDivBasicFacts)
            With chkDivBasicFacts
                .Name = "chkDivBasicFacts"
                .FlatStyle = FlatStyle.System
                .Size = New Size(120, 14)
                .Text = " Basic Facts"
                .Left = intPageStartX
                .Top = intOpsRow4Y - (.Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With

            ' Shows the container and repaints it at once, so the newly added controls appear
            ' without waiting for the next paint cycle.
            pnlControls.Visible = True
            pnlControls.Refresh()
        Catch objE As Exception
            ' Same handling as the constructor: the error is reported and not rethrown, so any
            ' controls added before the failure stay in place.
            MExceptionHandler.HandleException(_strModuleName, objE, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The controls are created as fields, and WithEvents lets the Handles clauses below bind to
    ''' them. They are Public, so other code can read or set the chosen ranges and checkbox states.
    ''' </summary>
    Public WithEvents pnlOpsBaseBorder As New Panel
    Public WithEvents pnlOpsBase As New Panel
    Public WithEvents tabOperations As New TabControl
    Public WithEvents tbPage1 As New TabPage
    Public WithEvents tbPage2 As New TabPage
    Public WithEvents tbPage3 As New TabPage
    Public WithEvents tbPage4 As New TabPage
    Public WithEvents chkAddition As New CheckBox
    Public WithEvents lbl2ndAddend As New Label
    Public WithEvents lbl1stAddend As New Label
    Public WithEvents lblAddHigh As New Label
    Public WithEvents lblAddLow As New Label
    Public WithEvents txtAdd2Low As New TextBox
    Public WithEvents txtAdd2High As New TextBox
    Public WithEvents txtAdd1Low As New TextBox
    Public WithEvents txtAdd1High As New TextBox
    Public WithEvents txtLimitSums As New TextBox
    Public WithEvents chkLimitSums As New CheckBox
    Public WithEvents chkAddBasicFacts As New CheckBox
    Public WithEvents chkSubtraction As New CheckBox
    Public WithEvents lblSubtrahend As New Label
    Public WithEvents lblMinuend As New Label
    Public WithEvents lblSubHigh As New Label
    Public WithEvents lblSubLow As New Label
    Public WithEvents txtSub2Low As New TextBox
    Public WithEvents txtSub2High As New TextBox
    Public WithEvents txtSub1Low As New TextBox
    Public WithEvents txtSub1High As New TextBox
    Public WithEvents txtLimitDifferences As New TextBox
    Public WithEvents chkLimitDifferences As New CheckBox
    Public WithEvents chkSubBasicFacts As New CheckBox
    Public WithEvents chkMultiplication As New CheckBox
    Public WithEvents lbl2ndFactor As New Label
    Public WithEvents lbl1stFactor As New Label
    Public WithEvents lblMultHigh As New Label
    Public WithEvents lblMultLow As New Label
    Public WithEvents txtMult2Low As New TextBox
    Public WithEvents txtMult2High As New TextBox
    Public WithEvents txtMult1Low As New TextBox
    Public WithEvents txtMult1High As New TextBox
    Public WithEvents chkMultBasicFacts As New CheckBox
    Public WithEvents chkDivision As New CheckBox
    Public WithEvents lblQuotient As New Label
    Public WithEvents lblDivisor As New Label
    Public WithEvents lblDivHigh As New Label
    Public WithEvents lblDivLow As New Label
    Public WithEvents txtDiv2Low As New TextBox
    Public WithEvents txtDiv2High As New TextBox
    Public WithEvents txtDiv1Low As New TextBox
    Public WithEvents txtDiv1High As New TextBox
    Public WithEvents chkDivBasicFacts As New CheckBox

#Region " Key press control"
    ''' <summary>
    ''' Every operand and limit text box (eighteen in all) has a handler of this form.
    ''' HandleKeyPress decides from the key event whether to reject the character; True goes into
    ''' e.Handled, which stops the TextBox from taking the character.
    ''' </summary>
    Private Sub txtAdd1Low_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAdd1Low.KeyPress
        e.Handled = HandleKeyPress(e)
        ' A beep tells the user a keystroke was refused; accepted keys make no sound.
        If e.Handled Then Beep()
    End Sub
    Private Sub txtAdd1High_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAdd1High.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtAdd2Low_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAdd2Low.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtAdd2High_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAdd2High.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    ''' <summary>
    ''' The limit box is filtered the same way as the operand boxes.
    ''' </summary>
    Private Sub txtLimitSums_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLimitSums.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtSub1Low_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSub1Low.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtSub1High_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSub1High.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtSub2Low_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSub2Low.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtSub2High_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSub2High.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtLimitDifferences_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLimitDifferences.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtMult1Low_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMult1Low.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtMult1High_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMult1High.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtMult2Low_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMult2Low.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtMult2High_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMult2High.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    ''' <summary>
    ''' The division boxes use the same key filter; their only extra rule is in the Leave handlers
    ''' below.
    ''' </summary>
    Private Sub txtDiv1Low_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiv1Low.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtDiv1High_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiv1High.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtDiv2Low_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiv2Low.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
    Private Sub txtDiv2High_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiv2High.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled Then Beep()
    End Sub
#End Region

#Region "Leave control"
    ''' <summary>
    ''' Leave runs only when focus moves off the box, so text set from code is not checked here. A
    ''' blank or all-space entry becomes 0; the Integer is turned into the string "0" when assigned
    ''' to Text.
    ''' </summary>
    Private Sub txtAdd2Low_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdd2Low.Leave
        If Trim(txtAdd2Low.Text) = "" Then txtAdd2Low.Text = 0
    End Sub
    Private Sub txtAdd2High_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdd2High.Leave
        If Trim(txtAdd2High.Text) = "" Then txtAdd2High.Text = 0
    End Sub
    Private Sub txtAdd1Low_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdd1Low.Leave
        If Trim(txtAdd1Low.Text) = "" Then txtAdd1Low.Text = 0
    End Sub
    Private Sub txtAdd1High_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdd1High.Leave
        If Trim(txtAdd1High.Text) = "" Then txtAdd1High.Text = 0
    End Sub
    Private Sub txtLimitSums_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLimitSums.Leave
        ' A blank sum limit becomes 0 as well, not its starting value of 10.
        If Trim(txtLimitSums.Text) = "" Then txtLimitSums.Text = 0
    End Sub
    Private Sub txtSub2Low_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSub2Low.Leave
        If Trim(txtSub2Low.Text) = "" Then txtSub2Low.Text = 0
    End Sub
    Private Sub txtSub2High_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSub2High.Leave
        If Trim(txtSub2High.Text) = "" Then txtSub2High.Text = 0
    End Sub
    Private Sub txtSub1Low_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSub1Low.Leave
        If Trim(txtSub1Low.Text) = "" Then txtSub1Low.Text = 0
    End Sub
    Private Sub txtSub1High_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSub1High.Leave
        If Trim(txtSub1High.Text) = "" Then txtSub1High.Text = 0
    End Sub
    Private Sub txtLimitDifferences_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLimitDifferences.Leave
        ' A blank difference limit is likewise reset to 0.
        If Trim(txtLimitDifferences.Text) = "" Then txtLimitDifferences.Text = 0
    End Sub
    Private Sub txtMult2Low_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMult2Low.Leave
        If Trim(txtMult2Low.Text) = "" Then txtMult2Low.Text = 0
    End Sub
    Private Sub txtMult2High_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMult2High.Leave
        If Trim(txtMult2High.Text) = "" Then txtMult2High.Text = 0
    End Sub
    Private Sub txtMult1Low_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMult1Low.Leave
        If Trim(txtMult1Low.Text) = "" Then txtMult1Low.Text = 0
    End Sub
    Private Sub txtMult1High_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMult1High.Leave
        If Trim(txtMult1High.Text) = "" Then txtMult1High.Text = 0
    End Sub
    ''' <summary>
    ''' Division boxes differ from the others: a blank or a lone "0" is replaced with 1, so a single
    ''' typed zero never stays in a divisor or quotient bound.
    ''' </summary>
    Private Sub txtDiv2Low_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiv2Low.Leave
        If Trim(txtDiv2Low.Text) = "" Or Trim(txtDiv2Low.Text) = "0" Then txtDiv2Low.Text = 1
    End Sub
    Private Sub txtDiv2High_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiv2High.Leave
        If Trim(txtDiv2High.Text) = "" Or Trim(txtDiv2High.Text) = "0" Then txtDiv2High.Text = 1
    End Sub
    Private Sub txtDiv1Low_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiv1Low.Leave
        If Trim(txtDiv1Low.Text) = "" Or Trim(txtDiv1Low.Text) = "0" Then txtDiv1Low.Text = 1
    End Sub
    Private Sub txtDiv1High_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiv1High.Leave
        If Trim(txtDiv1High.Text) = "" Or Trim(txtDiv1High.Text) = "0" Then txtDiv1High.Text = 1
    End Sub
#End Region

#Region "CheckChanged Control"
    ''' <summary>
    ''' Reacts only to user changes. Checking Basic Facts forces the addition ranges and locks them;
    ''' unchecking unlocks them.
    ''' </summary>
    Private Sub chkAddBasicFacts_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAddBasicFacts.CheckStateChanged
        Try
            ' Skipped completely while an activity is loading, so restored settings are not
            ' overwritten with the fixed ranges and no Update runs mid-load.
            If Not MStart.Workspace.LoadingActivity Then
                ' Raised before chkLimitSums is changed below. Without it, that change would fire
                ' chkLimitSums_CheckStateChanged and call Update once more before this handler
                ' finishes.
                Me.BlockClickEvents = True
                If chkAddBasicFacts.CheckState = CheckState.Checked Then
                    ' Both addends become 1 to 9, so sums run from 2 (1 + 1) to 18 (9 + 9).
                    txtAdd1Low.Text = 1
                    txtAdd1High.Text = 9
                    txtAdd2Low.Text = 1
                    txtAdd2High.Text = 9
                    txtAdd1Low.Enabled = False
                    txtAdd1High.Enabled = False
                    txtAdd2Low.Enabled = False
                    txtAdd2High.Enabled = False
                    ' The sum limit is unchecked and both limit controls are disabled, so no limit
                    ' applies while Basic Facts is on. This CheckState change raises its handler,
                    ' which the flag keeps from calling Update.
                    chkLimitSums.CheckState = CheckState.Unchecked
                    chkLimitSums.Enabled = False
                    txtLimitSums.Enabled = False
                    ' One Update after all fields are set, so it sees the final ranges.
                    If Not MStart.Workspace.LoadingActivity Then Update()
                Else
                    ' Unchecking only re-enables the controls. The 1 to 9 values stay, the limit
                    ' stays unchecked, and Update is not called on this branch.
                    txtAdd1Low.Enabled = True
                    txtAdd1High.Enabled = True
                    txtAdd2Low.Enabled = True
                    txtAdd2High.Enabled = True
                    chkLimitSums.Enabled = True
                    txtLimitSums.Enabled = True
                End If
                ' Lowered again so later user clicks on the limit and include checkboxes call
                ' Update as usual.
                Me.BlockClickEvents = False
            End If
        Catch sysExc As Exception
            MExceptionHandler.HandleException(_strModuleName, sysExc, 0)
        End Try
    End Sub
    ''' <summary>
    ''' The same pattern as addition, applied to the subtraction page and its difference limit.
    ''' </summary>
    Private Sub chkSubBasicFacts_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSubBasicFacts.CheckStateChanged
        Try
            If Not MStart.Workspace.LoadingActivity Then
                Me.BlockClickEvents = True
                If chkSubBasicFacts.CheckState = CheckState.Checked Then
                    txtSub1Low.Text = 1
                    ' The minuend range is 1 to 18 and the subtrahend 1 to 9. Eighteen is the
                    ' largest sum of two numbers from 1 to 9, so, for example, 18 − 9 = 9 can come
                    ' up.
                    txtSub1High.Text = 18
                    txtSub2Low.Text = 1
                    txtSub2High.Text = 9
                    txtSub1Low.Enabled = False
                    txtSub1High.Enabled = False
                    txtSub2Low.Enabled = False
                    txtSub2High.Enabled = False
                    ' Unchecking the difference limit here raises its handler, and the raised flag
                    ' keeps that handler from calling Update.
                    chkLimitDifferences.CheckState = CheckState.Unchecked
                    chkLimitDifferences.Enabled = False
                    txtLimitDifferences.Enabled = False
                    If Not MStart.Workspace.LoadingActivity Then Update()
                Else
                    txtSub1Low.Enabled = True
                    txtSub1High.Enabled = True
                    txtSub2Low.Enabled = True
                    txtSub2High.Enabled = True
                    chkLimitDifferences.Enabled = True
                    txtLimitDifferences.Enabled = True
                End If
                Me.BlockClickEvents = False
            End If
        Catch sysExc As Exception
            MExceptionHandler.HandleException(_strModuleName, sysExc, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Multiplication has no limit controls, so only the four factor boxes are fixed to 1 to 9 and
    ''' locked.
    ''' </summary>
    Private Sub chkMultBasicFacts_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMultBasicFacts.CheckStateChanged
        Try
            If Not MStart.Workspace.LoadingActivity Then
                Me.BlockClickEvents = True
                If chkMultBasicFacts.CheckState = CheckState.Checked Then
                    txtMult1Low.Text = 1
                    txtMult1High.Text = 9
                    txtMult2Low.Text = 1
                    txtMult2High.Text = 9
                    txtMult1Low.Enabled = False
                    txtMult1High.Enabled = False
                    txtMult2Low.Enabled = False
                    txtMult2High.Enabled = False
                    If Not MStart.Workspace.LoadingActivity Then Update()
                Else
                    txtMult1Low.Enabled = True
                    txtMult1High.Enabled = True
                    txtMult2Low.Enabled = True
                    txtMult2High.Enabled = True
                End If
                Me.BlockClickEvents = False
            End If
        Catch sysExc As Exception
            MExceptionHandler.HandleException(_strModuleName, sysExc, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Division works the same way: divisor and quotient are both fixed to 1 to 9 and locked, with
    ''' no limit controls to change.
    ''' </summary>
    Private Sub chkDivBasicFacts_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDivBasicFacts.CheckStateChanged
        Try
            If Not MStart.Workspace.LoadingActivity Then
                Me.BlockClickEvents = True
                If chkDivBasicFacts.CheckState = CheckState.Checked Then
                    txtDiv1Low.Text = 1
                    txtDiv1High.Text = 9
                    txtDiv2Low.Text = 1
                    txtDiv2High.Text = 9
                    txtDiv1Low.Enabled = False
                    txtDiv1High.Enabled = False
                    txtDiv2Low.Enabled = False
                    txtDiv2High.Enabled = False
                    ' As on the other pages, Update runs once, after the four boxes are set.
                    If Not MStart.Workspace.LoadingActivity Then Update()
                Else
                    txtDiv1Low.Enabled = True
                    txtDiv1High.Enabled = True
                    txtDiv2Low.Enabled = True
                    txtDiv2High.Enabled = True
                End If
                Me.BlockClickEvents = False
            End If
        Catch sysExc As Exception
            MExceptionHandler.HandleException(_strModuleName, sysExc, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Calls Update on a user toggle. The Basic Facts handlers raise BlockClickEvents while they
    ''' uncheck this box in code, so that change does not call Update here.
    ''' </summary>
    Private Sub chkLimitSums_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLimitSums.CheckStateChanged
        If Not Me.BlockClickEvents Then Update()
    End Sub
    ''' <summary>
    ''' Same guard for the difference limit, which the subtraction Basic Facts handler unchecks in
    ''' code.
    ''' </summary>
    Private Sub chkLimitDifferences_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLimitDifferences.CheckStateChanged
        If Not Me.BlockClickEvents Then Update()
    End Sub
    ''' <summary>
    ''' The include checkboxes use the same guard, so any code that raises BlockClickEvents can
    ''' change them without an Update per change.
    ''' </summary>
    Private Sub chkDivision_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDivision.CheckStateChanged
        If Not Me.BlockClickEvents Then Update()
    End Sub
    Private Sub chkMultiplication_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMultiplication.CheckStateChanged
        If Not Me.BlockClickEvents Then Update()
    End Sub
    ''' <summary>
    ''' Addition starts checked, so turning it off is a change and calls Update unless the flag is
    ''' raised.
    ''' </summary>
    Private Sub chkAddition_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAddition.CheckStateChanged
        If Not Me.BlockClickEvents Then Update()
    End Sub
    Private Sub chkSubtraction_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSubtraction.CheckStateChanged
        If Not Me.BlockClickEvents Then Update()
    End Sub

#End Region

End Class
