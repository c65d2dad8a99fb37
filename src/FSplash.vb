''' <summary>
''' Splash window shown by Main for the second before the workspace opens; LoadRoutines closes it.
''' </summary>
Public Class FSplash

    Private Sub FSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblName.Text = MStart.Workspace.ApplicationName
    End Sub

End Class
