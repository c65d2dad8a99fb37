Imports ElriRix

<Collection("Program")>
Public Class WorkspaceTests

    <Fact>
    Public Sub StartShowsMainWindowWithActivitiesTree()
        Dim colNodes As List(Of String) = Program.Run(Function()
                                                          Dim colTexts As New List(Of String)
                                                          For Each objNode As TreeNode In Program.Workspace.trviewActivities.Nodes
                                                              colTexts.Add(objNode.Text)
                                                              For Each objChild As TreeNode In objNode.Nodes
                                                                  colTexts.Add(objChild.Text)
                                                              Next
                                                          Next
                                                          Return colTexts
                                                      End Function)
        Assert.True(Program.Workspace.Visible)
        Assert.Contains("Basic Facts and Operations", colNodes)
        Assert.Contains("Literary Terms", colNodes)
        Assert.Equal(12, colNodes.Count)
        Assert.Equal("Start Page", Program.Workspace.tabWorkspace.SelectedTab.Title)
    End Sub

End Class
