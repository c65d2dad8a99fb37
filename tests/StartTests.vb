Imports System.Xml.Serialization
Imports ElriRix

''' <summary>
''' A program run of its own (test.sh runs this class alone): appsettings.xml and a saved .bng file
''' are written first, then the program is started with the file's path split at its space, as an
''' unquoted path comes.
''' </summary>
<Collection("Program")>
Public Class StartTests
    ''' <summary>
    ''' The folder name holds a space, so splitting the path at spaces yields two arguments.
    ''' </summary>
    Private Shared ReadOnly _strSaved As String = IO.Path.Combine(IO.Path.GetTempPath(), "elririx start", "Times Tables.bng")

    ''' <summary>
    ''' Runs before the class's first test, so both files exist before the program starts and reads
    ''' them.
    ''' </summary>
    Shared Sub New()
        Dim strFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ValriTec", "Schoolhouse Bingo")
        IO.Directory.CreateDirectory(strFolder)
        Dim objSettings As New CAppSettings
        ' These are the values StartShowsTheMainWindowAsLastLeft checks: the 1000 by 700 size, the
        ' header text, the closed header panel and the collapsed Mathematics folder.
        objSettings.MainWindow.WindowState = FormWindowState.Normal
        objSettings.MainWindow.Size.Width = 1000
        objSettings.MainWindow.Size.Height = 700
        objSettings.Header.Text = "Room 12"
        objSettings.Header.PanelVisible = False
        objSettings.Treeview.Folder1IsExpanded = False
        Using objWriter As New IO.StreamWriter(IO.Path.Combine(strFolder, "appsettings.xml"))
            Call New XmlSerializer(GetType(CAppSettings)).Serialize(objWriter, objSettings)
        End Using

        ' A saved activity with a 2 x 1 card layout, one card page and two call sheets; once
        ' opened it is named Edit rather than Custom and shows two tables on its first page.
        Dim objData As New CActivityData With {.ActivityName = "Custom", .ActivityTitle = "Custom 1", .CardPageFontName = "Arial", .CardPageFontSize = 20,
            .CardPageFontStyle = "Regular", .CardPageFontColor = "-16777216", .CardPageLineColor = "-16777216", .CardPageLineWidth = 1, .CallPageFontName = "Arial",
            .CallPageFontSize = 14, .CallPageFontStyle = "Regular", .CallPageFontColor = "-16777216", .CallPageLineColor = "-16777216", .CallPageLineWidth = 1,
            .Zoom = 0.5, .IncludeFree = 1, .ShowAnswers = 1, .NumberOfCardPages = 1, .NumberOfCallSheets = 2, .CardLayout = "2 x 1", .DataColumnItems = 5,
            .DataColumns = New CDataColumnCollection}
        ' Five columns headed by the letters of BINGO, each with five times-table items: item i of
        ' column c asks (c + 2) x (i + 3), so column 1, item 1 is 3 x 4 with answer 12, the line
        ' StartOpensTheFileGivenAsAnEditTab looks for.
        For intColumn As Integer = 0 To 4
            Dim objColumn As New CDataColumn(intColumn) With {.ColumnHeader = "BINGO".Substring(intColumn, 1)}
            For intItem As Integer = 0 To 4
                objColumn.DataItems(intItem).Question = (intColumn + 2) & " x " & (intItem + 3)
                objColumn.DataItems(intItem).Answer = ((intColumn + 2) * (intItem + 3)).ToString
            Next
            objData.DataColumns.Add(objColumn)
        Next
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(_strSaved))
        Using objWriter As New IO.StreamWriter(_strSaved)
            Call New XmlSerializer(GetType(CActivityData)).Serialize(objWriter, objData)
        End Using
        ' Split at the space, as an unquoted path arrives, so the program must join the pieces
        ' back into one path to open the file.
        Program.Arguments = _strSaved.Split(" "c)
    End Sub

    <Fact>
    Public Sub StartShowsTheMainWindowAsLastLeft()
        Dim objWorkspace As FWorkspace = Program.Workspace
        Program.Run(Sub()
                        ' By the time the queued code runs, the splash form must already be
                        ' disposed.
                        Assert.True(MStart.frmSplash.IsDisposed)
                        Assert.Equal(New Size(1000, 700), objWorkspace.Size)
                        Assert.Equal("Room 12", objWorkspace.txtHeader.Text)
                        Assert.True(objWorkspace.pnlHeaderClosed.Visible)
                        Assert.False(objWorkspace.trviewActivities.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Mathematics").IsExpanded)
                        Assert.True(objWorkspace.trviewActivities.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Vocabulary").IsExpanded)
                        ' Top-level nodes and their children together number 12.
                        Assert.Equal(12, objWorkspace.trviewActivities.Nodes.Cast(Of TreeNode).Sum(Function(n) 1 + n.Nodes.Count))
                        Assert.Contains(objWorkspace.tabWorkspace.TabPages, Function(p) p.Title = "Start Page")
                        Assert.Equal(New String() {"bFile", "bView", "bFormat", "bTools", "bHelp"}, CType(objWorkspace.barTopDockSite.Controls(1), MenuStrip).Items.Cast(Of ToolStripItem).Select(Function(i) i.Name))
                        Dim objDate As ToolStripItem = CType(objWorkspace.barBottomDockSite.Controls(0), StatusStrip).Items("bDate")
                        Assert.Equal(DateTime.Today.ToLongDateString, objDate.Text)
                        ' The date label must be at least as wide as its text measured in its own
                        ' font.
                        Assert.True(objDate.Width >= TextRenderer.MeasureText(objDate.Text, objDate.Font).Width, "The date is cut off")
                    End Sub)
    End Sub

    <Fact>
    Public Sub StartOpensTheFileGivenAsAnEditTab()
        ' The tab takes the file name, extension included, as its title; Cast(Of Object) lets
        ' ActivityTitle bind late.
        Dim objActivity As CActivity = CType(Program.Workspace.Activities.Cast(Of Object).Single(Function(a) a.ActivityTitle = "Times Tables.bng"), CActivity)
        Assert.Equal("Edit", objActivity.ActivityName)
        Assert.Equal("2 x 1", objActivity.Controls.cboCardLayout.Text)
        Assert.Equal(2, objActivity.Document.Pages(0).Tables.Count)
        ' Page 1, the first page after the single card page, must list the 3 x 4 question with its
        ' answer in parentheses.
        Assert.Contains("3 x 4 (12)", PageTexts(objActivity, 1))
    End Sub

End Class
