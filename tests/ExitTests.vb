Imports ElriRix

''' <summary>A program run of its own (test.sh runs this class alone), ended by File > Exit.</summary>
<Collection("Program")>
Public Class ExitTests

    <Fact>
    Public Sub ExitClosesTheActivitiesAndSavesTheSettings()
        Dim objActivity As CActivity = OpenFromTree("Countries and Capitals")
        ' Read before exiting, as the workspace is disposed afterwards.
        Dim strFolder As String = Program.Workspace.ApplicationDataFolder
        Program.Run(Sub()
                        objActivity.Controls.cboDataColumnItems.SelectedItem = "7"
                        Program.Workspace.txtHeader.Text = "Geography Friday"
                    End Sub)
        ' Exit clicks File > Exit and waits up to 10 seconds for the program's thread to end; the
        ' settings files are read only after that.
        Program.Exit()
        Assert.True(Program.Workspace.IsDisposed)
        Assert.Contains("<Text>Geography Friday</Text>", IO.File.ReadAllText(IO.Path.Combine(strFolder, "appsettings.xml")))
        ' The activity's settings go to a file named after its title in lower case.
        Assert.Contains("<DataColumnItems>7</DataColumnItems>", IO.File.ReadAllText(IO.Path.Combine(strFolder, "countries and capitals.xml")))
    End Sub

End Class
