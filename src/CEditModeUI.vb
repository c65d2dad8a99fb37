''' <summary>
''' Builds the activity's controls on top of CActivityUI. The constructor runs AddControls, which
''' places a bordered panel holding one centered button just below pnlContentTitleBorder inside
''' pnlControls. The button opens FDataGrid as a modal dialog and disposes it once the dialog
''' closes.
''' </summary>
Public Class CEditModeUI
    Inherits CActivityUI

    Private _strModuleName As String = "CEditModeUI"
    Private _blnBlockClickChanges As Boolean = False
    Public WithEvents pnlOpsBaseBorder As New System.Windows.Forms.Panel
    Public WithEvents pnlOpsBase As New System.Windows.Forms.Panel
    Public WithEvents btnEditData As New System.Windows.Forms.Button

    Sub New(ByVal objParent As Object)
        MyBase.New(objParent)

        ' Failures while building the layout go to MExceptionHandler, so construction still
        ' completes.
        Try
            AddControls()
        Catch er As Exception
            MExceptionHandler.HandleException(_strModuleName, er, 0)
        End Try

    End Sub

    Private Sub AddControls()

        ' Vertical reference point for the button: Top = CInt(20 - 23 / 2 + 10) = CInt(18.5),
        ' which rounds to even and gives 18.
        Dim lnTextBoxCenter As Integer = 20
        Dim intControlIndex As Integer = 0

        Try

            With pnlControls                'the complete area which contains all the parts of the number generator
                .Controls.Add(pnlOpsBaseBorder)

                With pnlOpsBaseBorder   'adding a one pixel border to the panel
                    .Name = "pnlOpsBaseBorder"
                    .Size = New System.Drawing.Size(ControlPanelWidth, 60)
                    ' The 1-pixel padding leaves a ControlDark rim around the docked inner panel,
                    ' and that rim is the visible border.
                    .DockPadding.All = 1
                    .BackColor = System.Drawing.SystemColors.ControlDark
                    .Left = 0
                    ' The -1 overlaps the title border's bottom pixel, so the two borders share
                    ' one line rather than drawing two.
                    .Top = pnlContentTitleBorder.Top + pnlContentTitleBorder.Height - 1

                End With

                '  ///////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

                With pnlOpsBaseBorder.Controls
                    .Add(pnlOpsBase)

                    With pnlOpsBase
                        .Name = "pnlOpsBase"
                        ' Fills the space inside the 1-pixel padding, making it two pixels
                        ' narrower and two pixels shorter than the border panel.
                        .Dock = DockStyle.Fill
                        .DockPadding.All = 0
                        .BackColor = System.Drawing.SystemColors.Control

                        With .Controls
                            .Add(btnEditData)

                            With btnEditData
                                .Name = "btnEditData"
                                .Text = "Edit Content"
                                .TextAlign = ContentAlignment.MiddleCenter
                                .FlatStyle = FlatStyle.System
                                .Size = New System.Drawing.Size(90, 23)

                                ' Centers the button on ControlPanelWidth. The Double result of
                                ' the division is implicitly converted to Integer; for example, a
                                ' width of 200 gives 100 - 45 = 55.
                                .Left = ControlPanelWidth / 2 - btnEditData.Width / 2
                                .Top = CInt(lnTextBoxCenter - (.Height / 2) + 10)
                                intControlIndex += 1
                                .TabIndex = intControlIndex
                            End With                            'end with btnEditData
                        End With                                'end with pnlOpsBase.Controls
                        '  /////////////////////////////////////////////////////////////////////////////////////////////////////////

                    End With                            'end with pnlOpsBase

                End With                                'end with pnlOpsBaseBorder.Controls
                '  ////////////////////////////////////////////////////////////////////////////////////////////////////////////////
                .Visible = True
                .Refresh()

            End With

        Catch er As Exception
            MExceptionHandler.HandleException(_strModuleName, er, 0)
        End Try

    End Sub

    Private Sub btnEditData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditData.Click

        ' A new dialog is created on each click. It is disposed explicitly because a form shown
        ' with ShowDialog is only hidden when it closes.
        Dim frmDataGrid As New FDataGrid

        frmDataGrid.ShowDialog()
        frmDataGrid.Dispose()

    End Sub

End Class
