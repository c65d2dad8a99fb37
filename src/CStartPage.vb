' Builds the workspace's start page tab: a stretched background image with headings and link
' labels for getting started, help and online information, and handles clicks on those links.
' Create hands out a single instance, and LoadStartPage must run on it to add the tab page to
' Workspace.tabWorkspace and lay out the controls before any link can be clicked. Layout flows top
' to bottom, with each control placed from the bottom edge of the control above it. Click handlers
' either open the compiled help file beside the executable through ShowHelpFile or pass an address
' string to OpenLink, and their failures go to HandleException with this module's name.
Imports Crownwood.Magic.Controls
Imports System.Resources

Public Class CStartPage

    ''' <summary>
    ''' Passed to HandleException by every catch block so errors can be traced to this class.
    ''' </summary>
    Private Shared _strModuleName As String = "CStartPage"

    ''' <summary>
    ''' These are Shared, so the tab page and picture box exist once per process whichever instance
    ''' uses them. The labels below are per instance, but Create only ever builds one instance.
    ''' </summary>
    Public Shared WithEvents tbPage As New Crownwood.Magic.Controls.TabPage
    Public Shared WithEvents pnlPage As New System.Windows.Forms.Panel
    Public Shared WithEvents picBackground As New System.Windows.Forms.PictureBox
    Public WithEvents lblGettingStarted As New System.Windows.Forms.Label
    Public WithEvents lblGettingStartedText As New System.Windows.Forms.Label
    Public WithEvents lblOnlineTitle As New System.Windows.Forms.Label
    Public WithEvents lnklblZallaLor As New System.Windows.Forms.LinkLabel
    Public WithEvents lnklblForums As New System.Windows.Forms.LinkLabel
    Public WithEvents lnklblSupportEmail As New System.Windows.Forms.LinkLabel
    Public WithEvents lblHelpTitle As New System.Windows.Forms.Label
    Public WithEvents lnklblHelpContents As New System.Windows.Forms.LinkLabel
    Public WithEvents lnklblHelpIndex As New System.Windows.Forms.LinkLabel
    Public WithEvents lnklblHelpSearch As New System.Windows.Forms.LinkLabel
    Public WithEvents lblGettingSchoolhouseBingo As New System.Windows.Forms.Label
    Public WithEvents lblSchoolhouseBingoText As New System.Windows.Forms.Label
    Public WithEvents lnklblSchoolhouseBingo As New System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' Holds the single instance that Create builds on its first call.
    ''' </summary>
    Private Shared _objStartPage As CStartPage
    ''' <summary>
    ''' The leading backslash matters because Application.StartupPath has no trailing separator, so
    ''' concatenating the two gives a full path to the help file in the executable's folder.
    ''' </summary>
    Private _strHelpFile As String = "\SchoolhouseBingo.chm"

    ''' <summary>
    ''' Private so other code must go through Create and cannot make a second start page.
    ''' </summary>
    Private Sub New()

    End Sub
    ''' <summary>
    ''' Builds the instance on the first call only. Later calls return that same object, so event
    ''' handlers wired through WithEvents stay attached to the controls that LoadStartPage lays out.
    ''' </summary>
    Public Shared Function Create() As CStartPage

        If _objStartPage Is Nothing Then _objStartPage = New CStartPage
        Return _objStartPage

    End Function

    ''' <summary>
    ''' Adds the tab, fills it with the background picture, then stacks the labels on the picture
    ''' from top to bottom. Any exception stops the layout where it occurred, and controls added
    ''' before that point stay in place.
    ''' </summary>
    Public Sub LoadStartPage(ByVal objParent As Object)

        Try

            ' Reads the resources embedded for the FWorkspace form, which is where the background
            ' bitmap is stored.
            Dim Backgrounds As New ResourceManager(GetType(FWorkspace))

            'Add tabPage
            Workspace.tabWorkspace.TabPages.Add(tbPage)

            'Initialize tabPage
            With tbPage
                .Visible = True
                .BackColor = SystemColors.ControlDark
                .Name = "StartPage"
                ' Keeps a 10 pixel margin between the tab edge and the docked picture box inside
                ' it.
                .DockPadding.All = 10
                .Title = "Start Page"
                .TabIndex = 0
            End With

            'Add Picture Background
            tbPage.Controls.Add(picBackground)
            With picBackground
                ' Fill docking sizes the picture box to the tab page, so a Location set in this
                ' block has no visible effect.
                .Dock = DockStyle.Fill
                ' The resource is read by name and cast to Bitmap. A missing name yields Nothing,
                ' which leaves the picture box blank.
                .Image = CType(Backgrounds.GetObject("picStartPageImage.Image"), System.Drawing.Bitmap)
                ' Stretching scales the image to whatever size the tab gets, instead of clipping
                ' or centring it.
                .SizeMode = PictureBoxSizeMode.StretchImage
                .Location = New System.Drawing.Point(41, 50)
                .Name = "picBackground"
                .Visible = True
                .TabIndex = 0
                .TabStop = False
            End With

            'Add Getting Started lbl
            With picBackground
                ' Headings sit at x = 20 and their items at intLeft + 20 = 40, which gives the
                ' indented outline look.
                Dim intLeft As Integer = 20
                Dim strText As String = ""
                Dim strFont As String = "Tahoma"
                Dim intSize As Single = 12
                Dim fsStyle As FontStyle = FontStyle.Regular
                ' Headings use 12 point Tahoma and body text and links use 9 point. intSize is
                ' switched before each control, and a new Font is built from it each time.
                Dim fntFont As New Font(strFont, intSize, fsStyle)

                .Controls.Add(Me.lblGettingStarted)
                With lblGettingStarted
                    ' The label is parented to the picture box, not the tab page, so its
                    ' transparent background shows the stretched image behind it.
                    .Parent = picBackground
                    .Name = "lblGettingStarted"
                    .Font = fntFont
                    .ForeColor = Color.DarkGray
                    .AutoSize = True
                    .BackColor = Color.Transparent
                    .Text = "Getting Started"
                    .Left = intLeft
                    .Top = 20
                End With

                intSize = 9
                fntFont = New Font(strFont, intSize, fsStyle)

                strText = "To get started, select a custom or auto-generated activity from the Activities selection window " & _
                          "or click on the New icon on the toolbar to create a new custom activity."
                .Controls.Add(Me.lblGettingStartedText)
                With lblGettingStartedText
                    .Parent = picBackground
                    .Name = "lblGettingStartedText"
                    .Font = fntFont
                    .ForeColor = Color.Gray
                    ' This label has a fixed size instead of AutoSize so the long sentence wraps
                    ' inside 300 pixels. Its Bottom is therefore always its Top + 60.
                    .Height = 60
                    .Width = 300
                    .BackColor = Color.Transparent
                    .Text = strText
                    .Left = intLeft + 20
                    ' Each Top is read from the Bottom of a control placed earlier, so the order
                    ' of these blocks matters. Worked example: lblGettingStarted at Top 20 with
                    ' height h gives this label Top 26 + h and Bottom 86 + h.
                    .Top = lblGettingStarted.Bottom + 6
                End With

                intSize = 12
                fntFont = New Font(strFont, intSize, fsStyle)
                .Controls.Add(Me.lblHelpTitle)
                With lblHelpTitle
                    .Parent = picBackground
                    .Name = "lblHelpTitle"
                    .Font = fntFont
                    .ForeColor = Color.DarkGray
                    .AutoSize = True
                    .BackColor = Color.Transparent
                    .Text = "Getting Help"
                    .Left = intLeft
                    ' A 10 pixel gap separates sections. Following the example above, this heading
                    ' lands at 96 + h.
                    .Top = lblGettingStartedText.Bottom + 10
                End With

                intSize = 9
                fntFont = New Font(strFont, intSize, fsStyle)
                .Controls.Add(Me.lnklblHelpContents)
                With lnklblHelpContents
                    .Parent = picBackground
                    .Name = "lnklblHelpContents"
                    .LinkColor = Color.RoyalBlue
                    .LinkBehavior = LinkBehavior.HoverUnderline
                    .Font = fntFont
                    .AutoSize = True
                    .BackColor = Color.Transparent
                    .Text = "Help Contents"
                    .Left = intLeft + 20
                    ' The first item under a heading gets a 6 pixel gap. The links after it use
                    ' the previous link's Bottom with no gap, so they form a tight list.
                    .Top = lblHelpTitle.Bottom + 6
                End With

                intSize = 9
                fntFont = New Font(strFont, intSize, fsStyle)
                .Controls.Add(Me.lnklblHelpIndex)
                With lnklblHelpIndex
                    .Parent = picBackground
                    .Name = "lnklblHelpIndex"
                    .LinkColor = Color.RoyalBlue
                    .LinkBehavior = LinkBehavior.HoverUnderline
                    .Font = fntFont
                    .AutoSize = True
                    .BackColor = Color.Transparent
                    .Text = "Help Index"
                    .Left = intLeft + 20
                    .Top = lnklblHelpContents.Bottom
                End With

                intSize = 9
                fntFont = New Font(strFont, intSize, fsStyle)
                .Controls.Add(Me.lnklblHelpSearch)
                With lnklblHelpSearch
                    .Parent = picBackground
                    .Name = "lnklblHelpSearch"
                    .LinkColor = Color.RoyalBlue
                    .LinkBehavior = LinkBehavior.HoverUnderline
                    .Font = fntFont
                    .AutoSize = True
                    .BackColor = Color.Transparent
                    .Text = "Help Search"
                    .Left = intLeft + 20
                    .Top = lnklblHelpIndex.Bottom
                End With

                intSize = 12
                fntFont = New Font(strFont, intSize, fsStyle)
                .Controls.Add(Me.lblOnlineTitle)
                With lblOnlineTitle
                    .Parent = picBackground
                    .Name = "lblOnlineTitle"
                    .Font = fntFont
                    .ForeColor = Color.DarkGray
                    .AutoSize = True
                    .BackColor = Color.Transparent
                    .Text = "Getting Information Online"
                    .Left = intLeft
                    ' This heading follows the last help link, so adding or removing a help link
                    ' shifts everything below it.
                    .Top = lnklblHelpSearch.Bottom + 10
                End With

                intSize = 9
                fntFont = New Font(strFont, intSize, fsStyle)

                .Controls.Add(Me.lnklblZallaLor)
                With lnklblZallaLor
                    .Parent = picBackground
                    .Name = "lnklblZallaLor"
                    .LinkColor = Color.RoyalBlue
                    .LinkBehavior = LinkBehavior.HoverUnderline
                    .Font = fntFont
                    .AutoSize = True
                    .BackColor = Color.Transparent
                    .Text = "Northwind Learning Website"
                    .Left = intLeft + 20
                    .Top = lblOnlineTitle.Bottom + 6
                End With

                intSize = 9
                fntFont = New Font(strFont, intSize, fsStyle)
                .Controls.Add(Me.lnklblForums)
                With lnklblForums
                    .Parent = picBackground
                    .Name = "lnklblForums"
                    .LinkColor = Color.RoyalBlue
                    .LinkBehavior = LinkBehavior.HoverUnderline
                    .Font = fntFont
                    .AutoSize = True
                    .BackColor = Color.Transparent
                    .Text = "Northwind Learning Community Forums"
                    .Left = intLeft + 20
                    .Top = lnklblZallaLor.Bottom
                End With

                intSize = 9
                fntFont = New Font(strFont, intSize, fsStyle)
                .Controls.Add(Me.lnklblSupportEmail)
                With lnklblSupportEmail
                    .Parent = picBackground
                    .Name = "lnklblSupportEmail"
                    .LinkColor = Color.RoyalBlue
                    .LinkBehavior = LinkBehavior.HoverUnderline
                    .Font = fntFont
                    .AutoSize = True
                    .BackColor = Color.Transparent
                    .Text = "Northwind Learning Support E-Mail"
                    .Left = intLeft + 20
                    ' This is the last control in the stack. Nothing is positioned from its
                    ' Bottom.
                    .Top = lnklblForums.Bottom
                End With

            End With

            'gives the workspace a look and feel
            With Workspace.tabWorkspace
                ' Shows the tab control in case it was hidden while no pages were open.
                If Not .Visible Then .Visible = True
                ' The start page was just added, so it is the last page, and selecting the last
                ' index brings it to the front.
                .TabPages.Item(.TabPages.Count - 1).Selected = True
                .Refresh()
            End With

        Catch ex As Exception
            ' Errors while building the page are reported instead of being thrown to the caller,
            ' so the caller cannot tell whether the layout finished.
            HandleException(_strModuleName, ex, 0) 'handle exceptions
        End Try

    End Sub

    Private Sub lnklblZallaLor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnklblZallaLor.Click

        Try
            Dim strURL As String = "http://www.northwindlearning.example"
            ' OpenLink passes the URL to the system's opener, which opens the default browser.
            ' Failures, such as no registered handler, are caught below.
            OpenLink(strURL)
        Catch ex As Exception
            HandleException(_strModuleName, ex, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the address in the string through OpenLink, the same way as the first online link.
    ''' </summary>
    Private Sub lnklblForums_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnklblForums.Click

        Try
            Dim strURL As String = "http://www.northwindlearning.example/forums"
            OpenLink(strURL)
        Catch ex As Exception
            HandleException(_strModuleName, ex, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the help file at its table of contents. The path is rebuilt on every click from the
    ''' startup folder and the file name.
    ''' </summary>
    Private Sub lnklblHelpContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnklblHelpContents.Click

        Try
            ShowHelpFile(Workspace, Application.StartupPath & _strHelpFile, HelpNavigator.TableOfContents)
        Catch ex As Exception
            HandleException(_strModuleName, ex, 0)
        End Try

    End Sub

    Private Sub lnklblHelpIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnklblHelpIndex.Click

        Try
            ' Same help file, opened at its keyword index.
            ShowHelpFile(Workspace, Application.StartupPath & _strHelpFile, HelpNavigator.Index)
        Catch ex As Exception
            HandleException(_strModuleName, ex, 0)
        End Try

    End Sub

    Private Sub lnklblHelpSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnklblHelpSearch.Click

        Try
            ' Same help file, opened at its search page. This is the only help call that passes a
            ' fourth argument.
            ShowHelpFile(Workspace, Application.StartupPath & _strHelpFile, HelpNavigator.Find, "")
        Catch ex As Exception
            HandleException(_strModuleName, ex, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same pattern as the other web links: build the address, pass it to OpenLink, and
    ''' report any failure.
    ''' </summary>
    Private Sub lnklblSchoolhouseBingo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnklblSchoolhouseBingo.Click

        Try
            Dim strURL As String = "http://www.northwindlearning.example/bingo.htm"
            OpenLink(strURL)
        Catch ex As Exception
            HandleException(_strModuleName, ex, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Uses a mailto address instead of a web address, so the same OpenLink call starts a mail
    ''' client and not a browser.
    ''' </summary>
    Private Sub lnklblSupportEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnklblSupportEmail.Click

        Try
            Dim strMailTo As String = "mailto:support@northwindlearning.example"
            ' The shell opens the default mail client for the mailto address. If no client is
            ' registered, OpenLink throws and the error goes to HandleException.
            OpenLink(strMailTo)
        Catch ex As Exception
            HandleException(_strModuleName, ex, 0)
        End Try

    End Sub

End Class
