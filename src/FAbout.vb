''' <summary>
''' Help > About: the program's name and the version of the running assembly.
''' </summary>
Public Class FAbout

    Private Sub FAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objVersion As System.Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
        lblName.Text = MStart.Workspace.ApplicationName
        lblVersion.Text = "Version " & objVersion.Major & "." & objVersion.Minor & "." & objVersion.Build
        Me.Text = "About " & MStart.Workspace.ApplicationName
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
