''' <summary>
''' Adds the activity's controls on top of CActivityUI. The constructor calls AddControls, which
''' places a bordered panel holding one centered button just below pnlContentTitleBorder inside
''' pnlControls. Clicking the button opens FDataGrid as a modal dialog and disposes it after it
''' closes.
''' </summary>
Public Class CCustomUI
    Inherits CActivityUI

    Private _strModuleName As String = "CCustomUI"
    Private _blnBlockClickChanges As Boolean = False
    Public WithEvents pnlOpsBaseBorder As New System.Windows.Forms.Panel
    Public WithEvents pnlOpsBase As New System.Windows.Forms.Panel
    Public WithEvents btnEditData As New System.Windows.Forms.Button

    Sub New(ByVal objParent As Object)
        MyBase.New(objParent)

        ' Layout errors are reported to MExceptionHandler instead of failing construction.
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
                    ' and that rim draws the border.
                    .DockPadding.All = 1
                    .BackColor = System.Drawing.SystemColors.ControlDark
                    .Left = 0
                    ' Subtracting one overlaps the title border's bottom pixel, so the two borders
                    ' share a single line instead of doubling.
                    .Top = pnlContentTitleBorder.Top + pnlContentTitleBorder.Height - 1

                End With

                '  ///////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

                With pnlOpsBaseBorder.Controls
                    .Add(pnlOpsBase)

                    With pnlOpsBase
                        .Name = "pnlOpsBase"
                        ' Fills the area inside the 1-pixel padding, so it is two pixels narrower
                        ' and two pixels shorter than the border panel.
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

                                ' Centers the button horizontally on ControlPanelWidth. The
                                ' division yields a Double that is implicitly converted to
                                ' Integer; for example, a width of 200 gives 100 - 45 = 55.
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
        ' with ShowDialog is hidden, not disposed, when it closes.
        Dim frmDataGrid As New FDataGrid

        frmDataGrid.ShowDialog()
        frmDataGrid.Dispose()

    End Sub

End Class
