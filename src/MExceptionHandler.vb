' Builds a plain-text report from an exception, the application name, the assembly version,
' today's date, an optional line number and a caller-supplied module name, then shows it in a
' modal FExceptions dialog. Callers pass their own module name with the caught exception; the
' report is appended to the dialog's text box, and the dialog is disposed once the user closes it.
Imports System.Reflection

Module MExceptionHandler

    Public Sub HandleException(ByVal strModule As String, ByVal ex As Exception, Optional ByVal intLineNum As Integer = 0)

        Dim strMessage As String = ""
        Dim strVersion As String = ""
        Dim strApplication As String = ""
        Dim strEmail As String = ""
        Dim strDate As String = ""

        Try

            Dim version As System.Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
            strVersion = "Version " & version.Major & "." & version.Minor & "." & version.Build
            version = Nothing

            ' get information about the application
            strApplication = MStart.Workspace.ApplicationName
            strEmail = "support@brightpathsoftware.example"
            strDate = DateTime.Today.ToLongDateString()

            ' get information about the error
            strMessage = "EXCEPTION: " + ex.Message + vbCrLf + _
                         "E-MAIL TO:  " + strEmail + vbCrLf + _
                         "APPLICATION:  " + strApplication + vbCrLf + _
                         "VERSION:  " + strVersion + vbCrLf + _
                         "DATE:  " + strDate + vbCrLf + _
                         "LINE:  " + intLineNum.ToString + vbCrLf + _
                         "MODULE:  " + strModule + vbCrLf + _
                         "METHOD:  " + ex.TargetSite.Name + vbCrLf + _
                         "STACK: " + ex.StackTrace

            ' display the error message dialog containing the error information
            Dim dlgException As New FExceptions
            dlgException.txtException.Text += strMessage
            ' ShowDialog blocks until the user closes the form, so Dispose runs only afterwards.
            dlgException.ShowDialog()
            dlgException.Dispose()

        Finally
        End Try

    End Sub

End Module
