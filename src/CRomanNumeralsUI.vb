' Builds a small range-entry panel with "Low Range" and "High Range" text boxes inside the
' inherited activity UI. The constructor creates every control first, then AddControls parents
' them into pnlControls, sizes them and places them just below the inherited content title border.
' Any exception during construction or layout goes to MExceptionHandler under this module name.
' While typing, each box filters keys through HandleKeyPress and beeps on a rejected key. When
' focus leaves a box, blank text is replaced with zero.
Option Strict On
Option Explicit On

Public Class CRomanNumeralsUI
    Inherits ElriRix.CActivityUI

    Private _strModuleName As String = "CRomanNumeralsUI"
    Private _blnBlockClickChanges As Boolean = False

    '  Declarations
    Public WithEvents txtLow As System.Windows.Forms.TextBox
    Public WithEvents lblHigh As System.Windows.Forms.Label
    Public WithEvents lblLow As System.Windows.Forms.Label
    Public WithEvents pnlOpsBaseBorder As System.Windows.Forms.Panel
    Public WithEvents btnUpdateContent As System.Windows.Forms.Button
    Public WithEvents pnlOpsBase As System.Windows.Forms.Panel
    Public WithEvents txtHigh As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The controls must exist before AddControls runs, because it sets their properties directly;
    ''' a layout failure is reported here and construction still returns.
    ''' </summary>
    Public Sub New(ByVal objParent As Object)
        MyBase.New(objParent)

        '  Instantiate controls in the simple range UI panel
        Me.pnlOpsBaseBorder = New System.Windows.Forms.Panel
        Me.pnlOpsBase = New System.Windows.Forms.Panel
        Me.lblLow = New System.Windows.Forms.Label
        Me.lblHigh = New System.Windows.Forms.Label
        Me.txtLow = New System.Windows.Forms.TextBox
        Me.txtHigh = New System.Windows.Forms.TextBox
        Me.btnUpdateContent = New System.Windows.Forms.Button

        Try
            AddControls()
        Catch excError As Exception
            MExceptionHandler.HandleException(_strModuleName, excError, 0)
        End Try
    End Sub

    Private Sub AddControls()
        '  Local variables
        Dim intLastTabIndex As Integer = 0
        ' Held as Object, so each use needs an explicit CInt under Option Strict.
        Dim sngLeftPadding As Object = 5
        Dim intRowOneTop As Integer = 20
        ' Row centers sit 26 pixels apart: row one at 20, row two at 46.
        Dim intRowTwoTop As Integer = intRowOneTop + 26


        Try
            With Me
                '  Add panels
                .pnlControls.Controls.Add(.pnlOpsBaseBorder)
                With .pnlOpsBaseBorder
                    .Name = "pnlOpsBaseBorder"

                    ' With a DockPadding of 1 and a ControlDark background, this panel shows as a
                    ' one-pixel frame around pnlOpsBase, which fills the 70-pixel-high interior.
                    .Size = New Size(ControlPanelWidth, 70)
                    .DockPadding.All = 1
                    .BackColor = System.Drawing.SystemColors.ControlDark
                    .Left = 0
                    ' Starting one pixel above the title border's bottom edge makes the two frames
                    ' share a single line.
                    .Top = Me.pnlContentTitleBorder.Top + Me.pnlContentTitleBorder.Height - 1
                End With

                .pnlOpsBaseBorder.Controls.Add(.pnlOpsBase)
                With .pnlOpsBase
                    .Name = "pnlOpsBase"

                    .Dock = System.Windows.Forms.DockStyle.Fill
                    .DockPadding.All = 0
                    .BackColor = System.Drawing.SystemColors.Control
                End With

                '  Add controls:
                '  lblLow
                .pnlOpsBase.Controls.Add(.lblLow)
                With .lblLow
                    .Name = "lblLow"
                    .AutoSize = True
                    .Text = "Low Range:"

                    .Left = CInt(sngLeftPadding)
                    ' Centers the label on the row: Top = row center minus half the height; for a
                    ' 13-pixel height, 20 - 6.5 = 13.5, which CInt rounds to 14.
                    .Top = CInt(intRowOneTop - (.Height / 2))
                End With

                '  txtLow
                .pnlOpsBase.Controls.Add(.txtLow)
                With .txtLow
                    .Name = "txtLow"
                    .Size = New Size(60, 20)
                    .Text = "1"
                    ' Four characters bound typed values to at most 9999 when only digits get
                    ' through.
                    .MaxLength = 4

                    ' Lines the box's right edge up with RightAlign, so both boxes end at the same
                    ' x.
                    .Left = RightAlign - .Width
                    .Top = CInt(intRowOneTop - (.Height / 2))
                    ' Tab order runs txtLow (1) then txtHigh (2); the labels get no explicit
                    ' index.
                    intLastTabIndex += 1
                    .TabIndex = intLastTabIndex
                End With

                '  lblHigh
                .pnlOpsBase.Controls.Add(.lblHigh)
                With .lblHigh
                    .Name = "lblHigh"
                    .AutoSize = True
                    .Text = "High Range:"

                    .Left = CInt(sngLeftPadding)
                    .Top = CInt(intRowTwoTop - (.Height / 2))
                End With

                '  txtHigh
                .pnlOpsBase.Controls.Add(.txtHigh)
                With .txtHigh
                    .Name = "txtHigh"
                    .Size = New Size(60, 20)
                    .Text = "100"
                    .MaxLength = 4

                    .Left = RightAlign - .Width
                    .Top = CInt(intRowTwoTop - (.Height / 2))
                    intLastTabIndex += 1
                    .TabIndex = intLastTabIndex
                End With

                ' Shows the container only after all children are placed, then repaints once.
                .pnlControls.Visible = True
                .pnlControls.Refresh()
            End With

        Catch excError As Exception
            MExceptionHandler.HandleException(_strModuleName, excError, 0)
        End Try
    End Sub    '  AddControls

#Region "Event handlers"
    Private Sub txtLow_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtLow.KeyPress
        'Basic character/length validation
        e.Handled = HandleKeyPress(e)
        If e.Handled = True Then
            Beep()
            Exit Sub
        End If
    End Sub    '  txtLow_KeyPress

    Private Sub txtHigh_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtHigh.KeyPress
        'Basic character/length validation
        e.Handled = HandleKeyPress(e)
        If e.Handled = True Then
            Beep()
            Exit Sub
        End If
    End Sub    '  txtHigh_KeyPress

    Private Sub txtLow_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLow.Leave
        ' Empty or whitespace-only text becomes "0" on leaving, so the box is never left blank;
        ' any other text is kept as typed, even though the initial default was "1".
        If Trim(Me.txtLow.Text) = "" Then
            Me.txtLow.Text = CStr(0)
            Exit Sub
        End If
    End Sub

    Private Sub txtHigh_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHigh.Leave
        ' Applies the same blank-to-"0" rule to the high bound, whose initial default was "100".
        If Trim(Me.txtHigh.Text) = "" Then
            Me.txtHigh.Text = CStr(0)
            Exit Sub
        End If
    End Sub
#End Region
End Class    '  CRomanNumeralsUI
