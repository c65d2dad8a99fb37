''' <summary>
''' Builds the input panel for a number-range activity on top of CActivityUI: a bordered panel under
''' the content title holding a Low and a High text box, each with its label. The constructor runs
''' AddControls once, and any layout exception goes to MExceptionHandler rather than propagating.
''' Keystrokes in both boxes pass through HandleKeyPress, and rejected keys are dropped with a beep.
''' A box left blank gets 0 when focus leaves it. The boxes are public fields, so code holding this
''' object can read and write their text directly.
''' </summary>
Public Class CNumberRecognitionUI
    Inherits CActivityUI

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal objParent As Object)
        ' The base constructor runs first; AddControls uses pnlControls, pnlContentTitleBorder,
        ' ControlPanelWidth and RightAlign, none of which this class declares.
        MyBase.New(objParent)

        Try
            AddControls()
        Catch ex As Exception
            MExceptionHandler.HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Passed to every HandleException call to label where the error arose.
    ''' </summary>
    Private _strModuleName As String = "CNumberRecognitionUI"
    Private _blnBlockClickChanges As Boolean = False


#Region " Local Variables / Properties "
    ''' <summary>
    ''' Its dark background shows through the 1-pixel dock padding as a border around pnlOpsBase.
    ''' </summary>
    Public WithEvents pnlOpsBaseBorder As New System.Windows.Forms.Panel
    Public WithEvents pnlOpsBase As New System.Windows.Forms.Panel
    Public WithEvents lblLow As New System.Windows.Forms.Label
    Public WithEvents lblHigh As New System.Windows.Forms.Label
    Public WithEvents txtLow As New System.Windows.Forms.TextBox
    Public WithEvents txtHigh As New System.Windows.Forms.TextBox
    Public WithEvents btnUpdateContent As New System.Windows.Forms.Button

#End Region

#Region " Methods "

    Private Sub AddControls()
        Dim intTabIndex As Integer = 0
        ' The vertical centres of the two rows are 20 and 46 pixels.
        Dim intLeft As Object = 5
        Dim intLineOne As Integer = 20
        Dim intLineTwo As Integer = intLineOne + 26
        Try
            With pnlControls.Controls
                .Add(pnlOpsBaseBorder)
            End With
            'Data Filters Border
            With pnlOpsBaseBorder
                .Name = "pnlOpsBaseBorder"
                ' The height of 70 leaves room for both rows.
                .Size = New System.Drawing.Size(ControlPanelWidth, 70)
                .DockPadding.All = 1
                .BackColor = System.Drawing.SystemColors.ControlDark
                .Left = 0
                ' Starting one pixel above the title border's bottom lets the two borders share a
                ' single line.
                .Top = pnlContentTitleBorder.Top + pnlContentTitleBorder.Height - 1
            End With
            'Data Filters Base
            With pnlOpsBaseBorder.Controls
                .Add(pnlOpsBase)
            End With
            With pnlOpsBase
                .Name = "pnlOpsBase"
                .Dock = DockStyle.Fill
                .DockPadding.All = 0
                .BackColor = System.Drawing.SystemColors.Control
            End With

            With pnlOpsBase.Controls
                .Add(lblLow)
            End With
            With lblLow
                .Name = "lblLow"
                .AutoSize = True
                .Text = "Low Range:"
                .Left = intLeft
                ' Centres the label on row one: a 13-pixel label gives 20 - 6.5 = 13.5, which CInt
                ' rounds to 14.
                .Top = CInt(intLineOne - .Height / 2)
            End With
            With pnlOpsBase.Controls
                .Add(txtLow)
            End With
            With txtLow
                .Name = "txtLow"
                .Size = New System.Drawing.Size(60, 20)
                .Text = "1"
                ' Four characters allow at most 9999 when only digits are entered.
                .MaxLength = 4
                ' Puts the box's right edge on RightAlign, so Left is RightAlign - 60.
                .Left = RightAlign - .Width
                .Top = CInt(intLineOne - .Height / 2)
                ' Tab order starts at 1: Low gets 1 and High gets 2.
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With


            With pnlOpsBase.Controls
                .Add(lblHigh)
            End With
            With lblHigh
                .Name = "lblHigh"
                .AutoSize = True
                .Text = "High Range:"
                .Left = intLeft
                .Top = CInt(intLineTwo - .Height / 2)
            End With
            With pnlOpsBase.Controls
                .Add(txtHigh)
            End With
            With txtHigh
                .Name = "txtHigh"
                .Size = New System.Drawing.Size(60, 20)
                .Text = "100"
                .MaxLength = 4
                .Left = RightAlign - .Width
                .Top = CInt(intLineTwo - .Height / 2)
                intTabIndex += 1
                .TabIndex = intTabIndex
            End With


            ' Shows and repaints the panel once every control is in place.
            pnlControls.Visible = True
            pnlControls.Refresh()
        Catch ex As Exception
            MExceptionHandler.HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

#End Region

    Private Sub txtLow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLow.KeyPress
        ' If HandleKeyPress returns True, the TextBox does not insert the character.
        e.Handled = HandleKeyPress(e)
        If e.Handled = True Then
            Beep()
        End If
    End Sub
    Private Sub txtHigh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHigh.KeyPress
        e.Handled = HandleKeyPress(e)
        If e.Handled = True Then
            Beep()
        End If
    End Sub
    Private Sub txtLow_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLow.Leave
        ' Blank or whitespace-only text becomes "0", not the initial default, so later numeric
        ' reads see a number string.
        If Trim(txtLow.Text) = "" Then
            txtLow.Text = CStr(0)
        End If
    End Sub
    Private Sub txtHigh_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHigh.Leave
        If Trim(txtHigh.Text) = "" Then
            txtHigh.Text = CStr(0)
        End If
    End Sub
End Class
