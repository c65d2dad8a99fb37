Partial Class FWorkspace
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FWorkspace))
        Me.pnlControlBase = New System.Windows.Forms.Panel
        Me.imglstOperands = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTabBase = New System.Windows.Forms.Panel
        Me.tabWorkspace = New Crownwood.Magic.Controls.TabControl
        Me.pnlActivities = New System.Windows.Forms.Panel
        Me.pnlActivitiesTreeView = New System.Windows.Forms.Panel
        Me.trviewActivities = New System.Windows.Forms.TreeView
        Me.imglstTreeView = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlActivitiesTitleSpacer = New System.Windows.Forms.Panel
        Me.pnlActivitiesTitle = New System.Windows.Forms.Panel
        Me.lblActivitiesTitle = New System.Windows.Forms.Label
        Me.picHideActivities = New System.Windows.Forms.PictureBox
        Me.imglstHidePanel = New System.Windows.Forms.ImageList(Me.components)
        Me.splActivities = New System.Windows.Forms.Splitter
        Me.pnlHideRight = New System.Windows.Forms.Panel
        Me.pnlHideRightTitleBorder = New System.Windows.Forms.Panel
        Me.picShowActivities = New System.Windows.Forms.PictureBox
        Me.pnlHideRightTitle = New System.Windows.Forms.Panel
        Me.pnlHeaderClosed = New System.Windows.Forms.Panel
        Me.pnlHeaderClosedTitle = New System.Windows.Forms.Panel
        Me.lblHeaderClosed = New System.Windows.Forms.Label
        Me.picHeaderClosed = New System.Windows.Forms.PictureBox
        Me.pnlHeaderOpen = New System.Windows.Forms.Panel
        Me.picUpdateHeader = New System.Windows.Forms.PictureBox
        Me.txtHeader = New System.Windows.Forms.TextBox
        Me.lblHeaderText = New System.Windows.Forms.Label
        Me.pnlHeaderOpenTitle = New System.Windows.Forms.Panel
        Me.lblHeaderOpen = New System.Windows.Forms.Label
        Me.picHeaderOpen = New System.Windows.Forms.PictureBox
        Me.imglstButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlGrid = New System.Windows.Forms.Panel
        Me.picStartPageImage = New System.Windows.Forms.PictureBox
        Me.DotNetBarManager = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.barBottomDockSite = New DevComponents.DotNetBar.DockSite
        Me.barLeftDockSite = New DevComponents.DotNetBar.DockSite
        Me.barRightDockSite = New DevComponents.DotNetBar.DockSite
        Me.barTopDockSite = New DevComponents.DotNetBar.DockSite
        Me.imglstToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlTabBase.SuspendLayout()
        Me.pnlActivities.SuspendLayout()
        Me.pnlActivitiesTreeView.SuspendLayout()
        Me.pnlActivitiesTitle.SuspendLayout()
        Me.pnlHideRight.SuspendLayout()
        Me.pnlHideRightTitleBorder.SuspendLayout()
        Me.pnlHeaderClosed.SuspendLayout()
        Me.pnlHeaderClosedTitle.SuspendLayout()
        Me.pnlHeaderOpen.SuspendLayout()
        Me.pnlHeaderOpenTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlControlBase
        '
        Me.pnlControlBase.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlControlBase.DockPadding.Left = 3
        Me.pnlControlBase.DockPadding.Right = 3
        Me.pnlControlBase.DockPadding.Top = 1
        Me.pnlControlBase.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlControlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlControlBase.Name = "pnlControlBase"
        Me.pnlControlBase.Size = New System.Drawing.Size(212, 620)
        Me.pnlControlBase.TabIndex = 3
        '
        'imglstOperands
        '
        Me.imglstOperands.ImageSize = New System.Drawing.Size(16, 16)
        Me.imglstOperands.ImageStream = CType(resources.GetObject("imglstOperands.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglstOperands.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlTabBase
        '
        Me.pnlTabBase.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlTabBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTabBase.Controls.Add(Me.tabWorkspace)
        Me.pnlTabBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTabBase.Location = New System.Drawing.Point(212, 0)
        Me.pnlTabBase.Name = "pnlTabBase"
        Me.pnlTabBase.Size = New System.Drawing.Size(478, 620)
        Me.pnlTabBase.TabIndex = 10
        '
        'tabWorkspace
        '
        Me.tabWorkspace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabWorkspace.IDEPixelArea = False
        Me.tabWorkspace.Location = New System.Drawing.Point(0, 0)
        Me.tabWorkspace.Multiline = True
        Me.tabWorkspace.Name = "tabWorkspace"
        Me.tabWorkspace.PositionTop = True
        Me.tabWorkspace.ShowClose = True
        Me.tabWorkspace.Size = New System.Drawing.Size(474, 616)
        Me.tabWorkspace.TabIndex = 11
        Me.tabWorkspace.Visible = False
        '
        'pnlActivities
        '
        Me.pnlActivities.Controls.Add(Me.pnlActivitiesTreeView)
        Me.pnlActivities.Controls.Add(Me.pnlActivitiesTitleSpacer)
        Me.pnlActivities.Controls.Add(Me.pnlActivitiesTitle)
        Me.pnlActivities.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlActivities.DockPadding.Bottom = 1
        Me.pnlActivities.DockPadding.Right = 2
        Me.pnlActivities.DockPadding.Top = 1
        Me.pnlActivities.Location = New System.Drawing.Point(694, 0)
        Me.pnlActivities.Name = "pnlActivities"
        Me.pnlActivities.Size = New System.Drawing.Size(190, 620)
        Me.pnlActivities.TabIndex = 11
        '
        'pnlActivitiesTreeView
        '
        Me.pnlActivitiesTreeView.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlActivitiesTreeView.Controls.Add(Me.trviewActivities)
        Me.pnlActivitiesTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlActivitiesTreeView.DockPadding.All = 1
        Me.pnlActivitiesTreeView.Location = New System.Drawing.Point(0, 23)
        Me.pnlActivitiesTreeView.Name = "pnlActivitiesTreeView"
        Me.pnlActivitiesTreeView.Size = New System.Drawing.Size(188, 596)
        Me.pnlActivitiesTreeView.TabIndex = 2
        '
        'trviewActivities
        '
        Me.trviewActivities.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trviewActivities.Cursor = System.Windows.Forms.Cursors.Default
        Me.trviewActivities.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trviewActivities.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trviewActivities.ImageList = Me.imglstTreeView
        Me.trviewActivities.Location = New System.Drawing.Point(1, 1)
        Me.trviewActivities.Name = "trviewActivities"
        Me.trviewActivities.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Custom", 3, 3), New System.Windows.Forms.TreeNode("Traditional Bingo", 2, 2), New System.Windows.Forms.TreeNode("Mathematics", 0, 1, New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Basic Facts and Operations", 2, 2), New System.Windows.Forms.TreeNode("Roman Numerals", 2, 2), New System.Windows.Forms.TreeNode("Number Recognition", 2, 2)}), New System.Windows.Forms.TreeNode("Vocabulary", 0, 1, New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Antonyms", 2, 2), New System.Windows.Forms.TreeNode("Synonyms", 2, 2), New System.Windows.Forms.TreeNode("French - English", 2, 2), New System.Windows.Forms.TreeNode("Countries and Capitals", 2, 2), New System.Windows.Forms.TreeNode("Literary Terms", 2, 2)})})
        Me.trviewActivities.Scrollable = False
        Me.trviewActivities.SelectedImageIndex = 1
        Me.trviewActivities.Size = New System.Drawing.Size(186, 594)
        Me.trviewActivities.TabIndex = 5
        '
        'imglstTreeView
        '
        Me.imglstTreeView.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imglstTreeView.ImageSize = New System.Drawing.Size(16, 16)
        Me.imglstTreeView.ImageStream = CType(resources.GetObject("imglstTreeView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglstTreeView.TransparentColor = System.Drawing.Color.Magenta
        '
        'pnlActivitiesTitleSpacer
        '
        Me.pnlActivitiesTitleSpacer.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlActivitiesTitleSpacer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlActivitiesTitleSpacer.Location = New System.Drawing.Point(0, 21)
        Me.pnlActivitiesTitleSpacer.Name = "pnlActivitiesTitleSpacer"
        Me.pnlActivitiesTitleSpacer.Size = New System.Drawing.Size(188, 2)
        Me.pnlActivitiesTitleSpacer.TabIndex = 4
        '
        'pnlActivitiesTitle
        '
        Me.pnlActivitiesTitle.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlActivitiesTitle.Controls.Add(Me.lblActivitiesTitle)
        Me.pnlActivitiesTitle.Controls.Add(Me.picHideActivities)
        Me.pnlActivitiesTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlActivitiesTitle.DockPadding.All = 1
        Me.pnlActivitiesTitle.Location = New System.Drawing.Point(0, 1)
        Me.pnlActivitiesTitle.Name = "pnlActivitiesTitle"
        Me.pnlActivitiesTitle.Size = New System.Drawing.Size(188, 20)
        Me.pnlActivitiesTitle.TabIndex = 3
        '
        'lblActivitiesTitle
        '
        Me.lblActivitiesTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblActivitiesTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblActivitiesTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivitiesTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActivitiesTitle.Location = New System.Drawing.Point(17, 1)
        Me.lblActivitiesTitle.Name = "lblActivitiesTitle"
        Me.lblActivitiesTitle.Size = New System.Drawing.Size(170, 18)
        Me.lblActivitiesTitle.TabIndex = 5
        Me.lblActivitiesTitle.Text = "Activities"
        Me.lblActivitiesTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picHideActivities
        '
        Me.picHideActivities.BackColor = System.Drawing.SystemColors.Control
        Me.picHideActivities.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHideActivities.Dock = System.Windows.Forms.DockStyle.Left
        Me.picHideActivities.Image = CType(resources.GetObject("picHideActivities.Image"), System.Drawing.Image)
        Me.picHideActivities.Location = New System.Drawing.Point(1, 1)
        Me.picHideActivities.Name = "picHideActivities"
        Me.picHideActivities.Size = New System.Drawing.Size(16, 18)
        Me.picHideActivities.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picHideActivities.TabIndex = 8
        Me.picHideActivities.TabStop = False
        '
        'imglstHidePanel
        '
        Me.imglstHidePanel.ImageSize = New System.Drawing.Size(9, 9)
        Me.imglstHidePanel.ImageStream = CType(resources.GetObject("imglstHidePanel.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglstHidePanel.TransparentColor = System.Drawing.Color.Transparent
        '
        'splActivities
        '
        Me.splActivities.Dock = System.Windows.Forms.DockStyle.Right
        Me.splActivities.Location = New System.Drawing.Point(690, 0)
        Me.splActivities.Name = "splActivities"
        Me.splActivities.Size = New System.Drawing.Size(4, 620)
        Me.splActivities.TabIndex = 12
        Me.splActivities.TabStop = False
        '
        'pnlHideRight
        '
        Me.pnlHideRight.BackColor = System.Drawing.SystemColors.Control
        Me.pnlHideRight.Controls.Add(Me.pnlHideRightTitleBorder)
        Me.pnlHideRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlHideRight.DockPadding.Right = 1
        Me.pnlHideRight.DockPadding.Top = 2
        Me.pnlHideRight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlHideRight.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.pnlHideRight.Location = New System.Drawing.Point(884, 0)
        Me.pnlHideRight.Name = "pnlHideRight"
        Me.pnlHideRight.Size = New System.Drawing.Size(23, 620)
        Me.pnlHideRight.TabIndex = 13
        Me.pnlHideRight.Visible = False
        '
        'pnlHideRightTitleBorder
        '
        Me.pnlHideRightTitleBorder.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlHideRightTitleBorder.Controls.Add(Me.picShowActivities)
        Me.pnlHideRightTitleBorder.Controls.Add(Me.pnlHideRightTitle)
        Me.pnlHideRightTitleBorder.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHideRightTitleBorder.DockPadding.All = 1
        Me.pnlHideRightTitleBorder.Location = New System.Drawing.Point(0, 2)
        Me.pnlHideRightTitleBorder.Name = "pnlHideRightTitleBorder"
        Me.pnlHideRightTitleBorder.Size = New System.Drawing.Size(22, 109)
        Me.pnlHideRightTitleBorder.TabIndex = 0
        '
        'picShowActivities
        '
        Me.picShowActivities.BackColor = System.Drawing.SystemColors.Control
        Me.picShowActivities.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picShowActivities.Dock = System.Windows.Forms.DockStyle.Top
        Me.picShowActivities.Image = CType(resources.GetObject("picShowActivities.Image"), System.Drawing.Image)
        Me.picShowActivities.Location = New System.Drawing.Point(1, 1)
        Me.picShowActivities.Name = "picShowActivities"
        Me.picShowActivities.Size = New System.Drawing.Size(20, 18)
        Me.picShowActivities.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picShowActivities.TabIndex = 8
        Me.picShowActivities.TabStop = False
        '
        'pnlHideRightTitle
        '
        Me.pnlHideRightTitle.BackColor = System.Drawing.SystemColors.Control
        Me.pnlHideRightTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHideRightTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlHideRightTitle.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.pnlHideRightTitle.Location = New System.Drawing.Point(1, 1)
        Me.pnlHideRightTitle.Name = "pnlHideRightTitle"
        Me.pnlHideRightTitle.Size = New System.Drawing.Size(20, 107)
        Me.pnlHideRightTitle.TabIndex = 0
        '
        'pnlHeaderClosed
        '
        Me.pnlHeaderClosed.Controls.Add(Me.pnlHeaderClosedTitle)
        Me.pnlHeaderClosed.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlHeaderClosed.DockPadding.All = 1
        Me.pnlHeaderClosed.Location = New System.Drawing.Point(0, 671)
        Me.pnlHeaderClosed.Name = "pnlHeaderClosed"
        Me.pnlHeaderClosed.Size = New System.Drawing.Size(907, 21)
        Me.pnlHeaderClosed.TabIndex = 14
        Me.pnlHeaderClosed.Visible = False
        '
        'pnlHeaderClosedTitle
        '
        Me.pnlHeaderClosedTitle.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlHeaderClosedTitle.Controls.Add(Me.lblHeaderClosed)
        Me.pnlHeaderClosedTitle.Controls.Add(Me.picHeaderClosed)
        Me.pnlHeaderClosedTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeaderClosedTitle.DockPadding.All = 1
        Me.pnlHeaderClosedTitle.Location = New System.Drawing.Point(1, 1)
        Me.pnlHeaderClosedTitle.Name = "pnlHeaderClosedTitle"
        Me.pnlHeaderClosedTitle.Size = New System.Drawing.Size(905, 20)
        Me.pnlHeaderClosedTitle.TabIndex = 8
        '
        'lblHeaderClosed
        '
        Me.lblHeaderClosed.BackColor = System.Drawing.SystemColors.Control
        Me.lblHeaderClosed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHeaderClosed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeaderClosed.Location = New System.Drawing.Point(18, 1)
        Me.lblHeaderClosed.Name = "lblHeaderClosed"
        Me.lblHeaderClosed.Size = New System.Drawing.Size(886, 18)
        Me.lblHeaderClosed.TabIndex = 5
        Me.lblHeaderClosed.Text = "Header"
        Me.lblHeaderClosed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picHeaderClosed
        '
        Me.picHeaderClosed.BackColor = System.Drawing.SystemColors.Control
        Me.picHeaderClosed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHeaderClosed.Dock = System.Windows.Forms.DockStyle.Left
        Me.picHeaderClosed.Image = CType(resources.GetObject("picHeaderClosed.Image"), System.Drawing.Image)
        Me.picHeaderClosed.Location = New System.Drawing.Point(1, 1)
        Me.picHeaderClosed.Name = "picHeaderClosed"
        Me.picHeaderClosed.Size = New System.Drawing.Size(17, 18)
        Me.picHeaderClosed.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picHeaderClosed.TabIndex = 6
        Me.picHeaderClosed.TabStop = False
        '
        'pnlHeaderOpen
        '
        Me.pnlHeaderOpen.Controls.Add(Me.picUpdateHeader)
        Me.pnlHeaderOpen.Controls.Add(Me.txtHeader)
        Me.pnlHeaderOpen.Controls.Add(Me.lblHeaderText)
        Me.pnlHeaderOpen.Controls.Add(Me.pnlHeaderOpenTitle)
        Me.pnlHeaderOpen.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlHeaderOpen.DockPadding.All = 1
        Me.pnlHeaderOpen.Location = New System.Drawing.Point(0, 620)
        Me.pnlHeaderOpen.Name = "pnlHeaderOpen"
        Me.pnlHeaderOpen.Size = New System.Drawing.Size(907, 51)
        Me.pnlHeaderOpen.TabIndex = 15
        '
        'picUpdateHeader
        '
        Me.picUpdateHeader.Cursor = System.Windows.Forms.Cursors.Default
        Me.picUpdateHeader.Image = CType(resources.GetObject("picUpdateHeader.Image"), System.Drawing.Image)
        Me.picUpdateHeader.Location = New System.Drawing.Point(608, 29)
        Me.picUpdateHeader.Name = "picUpdateHeader"
        Me.picUpdateHeader.Size = New System.Drawing.Size(15, 15)
        Me.picUpdateHeader.TabIndex = 22
        Me.picUpdateHeader.TabStop = False
        '
        'txtHeader
        '
        Me.txtHeader.Enabled = False
        Me.txtHeader.Location = New System.Drawing.Point(35, 26)
        Me.txtHeader.MaxLength = 70
        Me.txtHeader.Name = "txtHeader"
        Me.txtHeader.Size = New System.Drawing.Size(569, 21)
        Me.txtHeader.TabIndex = 21
        Me.txtHeader.Text = "TextBox1"
        '
        'lblHeaderText
        '
        Me.lblHeaderText.AutoSize = True
        Me.lblHeaderText.Location = New System.Drawing.Point(4, 28)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(30, 17)
        Me.lblHeaderText.TabIndex = 14
        Me.lblHeaderText.Text = "Text:"
        '
        'pnlHeaderOpenTitle
        '
        Me.pnlHeaderOpenTitle.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlHeaderOpenTitle.Controls.Add(Me.lblHeaderOpen)
        Me.pnlHeaderOpenTitle.Controls.Add(Me.picHeaderOpen)
        Me.pnlHeaderOpenTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeaderOpenTitle.DockPadding.All = 1
        Me.pnlHeaderOpenTitle.Location = New System.Drawing.Point(1, 1)
        Me.pnlHeaderOpenTitle.Name = "pnlHeaderOpenTitle"
        Me.pnlHeaderOpenTitle.Size = New System.Drawing.Size(905, 20)
        Me.pnlHeaderOpenTitle.TabIndex = 7
        '
        'lblHeaderOpen
        '
        Me.lblHeaderOpen.BackColor = System.Drawing.SystemColors.Control
        Me.lblHeaderOpen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHeaderOpen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeaderOpen.Location = New System.Drawing.Point(17, 1)
        Me.lblHeaderOpen.Name = "lblHeaderOpen"
        Me.lblHeaderOpen.Size = New System.Drawing.Size(887, 18)
        Me.lblHeaderOpen.TabIndex = 5
        Me.lblHeaderOpen.Text = "Header"
        Me.lblHeaderOpen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picHeaderOpen
        '
        Me.picHeaderOpen.BackColor = System.Drawing.SystemColors.Control
        Me.picHeaderOpen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHeaderOpen.Dock = System.Windows.Forms.DockStyle.Left
        Me.picHeaderOpen.Image = CType(resources.GetObject("picHeaderOpen.Image"), System.Drawing.Image)
        Me.picHeaderOpen.Location = New System.Drawing.Point(1, 1)
        Me.picHeaderOpen.Name = "picHeaderOpen"
        Me.picHeaderOpen.Size = New System.Drawing.Size(16, 18)
        Me.picHeaderOpen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picHeaderOpen.TabIndex = 7
        Me.picHeaderOpen.TabStop = False
        '
        'imglstButtons
        '
        Me.imglstButtons.ImageSize = New System.Drawing.Size(15, 15)
        Me.imglstButtons.ImageStream = CType(resources.GetObject("imglstButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglstButtons.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlGrid
        '
        Me.pnlGrid.AutoScroll = True
        Me.pnlGrid.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(1, 1)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(614, 209)
        Me.pnlGrid.TabIndex = 0
        '
        'picStartPageImage
        '
        Me.picStartPageImage.Image = CType(resources.GetObject("picStartPageImage.Image"), System.Drawing.Image)
        Me.picStartPageImage.Location = New System.Drawing.Point(17, 39)
        Me.picStartPageImage.Name = "picStartPageImage"
        Me.picStartPageImage.Size = New System.Drawing.Size(50, 46)
        Me.picStartPageImage.TabIndex = 3
        Me.picStartPageImage.TabStop = False
        Me.picStartPageImage.Visible = False
        '
        'DotNetBarManager
        '
        Me.DotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.DotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlC)
        Me.DotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.DotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlV)
        Me.DotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlX)
        Me.DotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlZ)
        Me.DotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Del)
        Me.DotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Ins)
        Me.DotNetBarManager.BottomDockSite = Me.barBottomDockSite
        Me.DotNetBarManager.DefinitionName = ""
        Me.DotNetBarManager.Images = Nothing
        Me.DotNetBarManager.ImagesLarge = Nothing
        Me.DotNetBarManager.ImagesMedium = Nothing
        Me.DotNetBarManager.LeftDockSite = Me.barLeftDockSite
        Me.DotNetBarManager.ParentForm = Me
        Me.DotNetBarManager.RightDockSite = Me.barRightDockSite
        Me.DotNetBarManager.TopDockSite = Me.barTopDockSite
        '
        'barBottomDockSite
        '
        Me.barBottomDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barBottomDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barBottomDockSite.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barBottomDockSite.Location = New System.Drawing.Point(0, 692)
        Me.barBottomDockSite.Name = "barBottomDockSite"
        Me.barBottomDockSite.Size = New System.Drawing.Size(907, 0)
        Me.barBottomDockSite.TabIndex = 19
        Me.barBottomDockSite.TabStop = False
        '
        'barLeftDockSite
        '
        Me.barLeftDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barLeftDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barLeftDockSite.Dock = System.Windows.Forms.DockStyle.Left
        Me.barLeftDockSite.Location = New System.Drawing.Point(0, 0)
        Me.barLeftDockSite.Name = "barLeftDockSite"
        Me.barLeftDockSite.Size = New System.Drawing.Size(0, 692)
        Me.barLeftDockSite.TabIndex = 16
        Me.barLeftDockSite.TabStop = False
        '
        'barRightDockSite
        '
        Me.barRightDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barRightDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barRightDockSite.Dock = System.Windows.Forms.DockStyle.Right
        Me.barRightDockSite.Location = New System.Drawing.Point(907, 0)
        Me.barRightDockSite.Name = "barRightDockSite"
        Me.barRightDockSite.Size = New System.Drawing.Size(0, 692)
        Me.barRightDockSite.TabIndex = 17
        Me.barRightDockSite.TabStop = False
        '
        'barTopDockSite
        '
        Me.barTopDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barTopDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barTopDockSite.Dock = System.Windows.Forms.DockStyle.Top
        Me.barTopDockSite.Location = New System.Drawing.Point(0, 0)
        Me.barTopDockSite.Name = "barTopDockSite"
        Me.barTopDockSite.Size = New System.Drawing.Size(907, 0)
        Me.barTopDockSite.TabIndex = 18
        Me.barTopDockSite.TabStop = False
        '
        'imglstToolBar
        '
        Me.imglstToolBar.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imglstToolBar.ImageSize = New System.Drawing.Size(16, 16)
        Me.imglstToolBar.ImageStream = CType(resources.GetObject("imglstToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglstToolBar.TransparentColor = System.Drawing.Color.Magenta
        '
        'FWorkspace
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(907, 692)
        Me.Controls.Add(Me.pnlTabBase)
        Me.Controls.Add(Me.pnlControlBase)
        Me.Controls.Add(Me.splActivities)
        Me.Controls.Add(Me.pnlActivities)
        Me.Controls.Add(Me.pnlHideRight)
        Me.Controls.Add(Me.pnlHeaderOpen)
        Me.Controls.Add(Me.pnlHeaderClosed)
        Me.Controls.Add(Me.barLeftDockSite)
        Me.Controls.Add(Me.barRightDockSite)
        Me.Controls.Add(Me.barTopDockSite)
        Me.Controls.Add(Me.barBottomDockSite)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FWorkspace"
        Me.Text = "ElriRix"
        Me.pnlTabBase.ResumeLayout(False)
        Me.pnlActivities.ResumeLayout(False)
        Me.pnlActivitiesTreeView.ResumeLayout(False)
        Me.pnlActivitiesTitle.ResumeLayout(False)
        Me.pnlHideRight.ResumeLayout(False)
        Me.pnlHideRightTitleBorder.ResumeLayout(False)
        Me.pnlHeaderClosed.ResumeLayout(False)
        Me.pnlHeaderClosedTitle.ResumeLayout(False)
        Me.pnlHeaderOpen.ResumeLayout(False)
        Me.pnlHeaderOpenTitle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
