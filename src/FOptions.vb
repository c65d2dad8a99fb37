Public Class FOptions
#Region " Declarations "
    Private _objActiveActivity As Object
#End Region
#Region " Common Properties "
    Public Property ActiveActivity() As Object
        Get
            Return _objActiveActivity
        End Get
        Set(ByVal value As Object)
            _objActiveActivity = value
        End Set
    End Property
#End Region
#Region " Methods "
    ''' <summary>
    ''' Set to True while FOptions_Load fills the radio buttons from the saved settings, and back to
    ''' False once they are set.
    ''' </summary>
    Private _blnBlockClickEvents As Boolean
#End Region
#Region " Event Handlers "
    Private Sub FOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me._blnBlockClickEvents = True
        ' Only an exact "÷" selects the first division option; any other stored value, even an
        ' empty one, selects the second.
        If MStart.Workspace.AppSettings.Operators.Division = "÷" Then
            Me.optDivision1.Checked = True
        Else
            Me.optDivision2.Checked = True
        End If
        If MStart.Workspace.AppSettings.Operators.Multiplication = "×" Then
            Me.optMultiplication1.Checked = True
        Else
            Me.optMultiplication2.Checked = True
        End If
        Me._blnBlockClickEvents = False
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Settings are written only here, so changes to the options are kept only when OK is
        ' pressed.
        If Me.optDivision1.Checked Then
            MStart.Workspace.AppSettings.Operators.Division = "÷"
        Else
            MStart.Workspace.AppSettings.Operators.Division = ":"
        End If
        If Me.optMultiplication1.Checked Then
            MStart.Workspace.AppSettings.Operators.Multiplication = "×"
        Else
            ' The multiplication setting is always one of two symbols, "×" or "·", matching the
            ' two radio buttons.
            MStart.Workspace.AppSettings.Operators.Multiplication = "·"
        End If
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without writing anything back, so the stored operators stay as they were.
        Me.Close()
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try
            ' The help file is looked up in the application's startup folder, and any error is
            ' passed to the exception handler instead of being raised.
            ShowHelpFile(Me, Application.StartupPath & "\SchoolhouseBingo.chm", HelpNavigator.Topic, "/html/Tools - Options.htm")
        Catch oExcept As Exception
            MExceptionHandler.HandleException(Me.Name, oExcept, 0)
        End Try
    End Sub
#End Region
End Class
