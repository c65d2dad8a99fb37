Module MStart
#Region "Fields"
    Private _strModuleName As String = "Start"
#End Region

#Region "Variables"
    Friend Workspace As New FWorkspace
    Friend frmSplash As FSplash
#End Region

#Region "Main"
    <STAThread()> _
    Public Sub Main(ByVal args() As String)
        Try
            ' This runs before any form exists, so the floating-point setting covers all later
            ' work on this thread.
            _controlfp(-5, 8388639)

            Dim strTemp As String = ""
            Dim strFilePath As String = ""
            ' Arguments are rejoined with single spaces, so an unquoted path split at spaces comes
            ' back whole; the trailing space is trimmed, since a path on Linux keeps it.
            For Each strTemp In args
                strFilePath &= strTemp & " "
            Next
            If strFilePath.Trim <> "" Then
                MGlobalVariables.[Global].OpenWithFilePath = strFilePath.TrimEnd()
            End If
            frmSplash = New FSplash()
            ' Refresh paints the splash now, because no message loop runs until Application.Run.
            ' Under Mono the window shows only once its events are handled, which DoEvents does.
            frmSplash.Show()
            frmSplash.Refresh()
            Application.DoEvents()
            Threading.Thread.Sleep(1000)
            Application.Run(Workspace)
        Catch exn As Exception
            MExceptionHandler.HandleException(_strModuleName, exn, 0)
        End Try
    End Sub
#End Region

End Module
