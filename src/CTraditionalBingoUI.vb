Option Strict On
Option Explicit On

Public Class CTraditionalBingoUI
    Inherits ElriRix.CActivityUI

    Private _strModuleName As String = "CTraditionalBingoUI"

    Public Sub New(ByVal objParent As Object)
        MyBase.New(objParent)

        '  Traditional Bingo has no special menu options or controls--all these are
        '  inherited from the parent class.

        Try
            '  This activity doesn't have content, so make the content controls disappear (via panel):
            Me.pnlControls.Visible = True
            Me.pnlControls.Refresh()
            ' Hides only the content title. pnlControls stays visible so the inherited controls
            ' still show.
            Me.pnlContentTitleBorder.Visible = False
        Catch excError As Exception
            MExceptionHandler.HandleException(_strModuleName, excError, 0)
        End Try
    End Sub
End Class    '  CTraditionalBingoUI
