Partial Class FDataGrid

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents pnlGridBase As System.Windows.Forms.Panel
    Friend WithEvents gridRichTextBox As Xceed.Grid.Editors.GridRichTextBox = New Xceed.Grid.Editors.GridRichTextBox
    Friend WithEvents gridRow As Xceed.Grid.DataRow = New Xceed.Grid.DataRow
    Friend WithEvents gridCell As Xceed.Grid.DataCell = New Xceed.Grid.DataCell
    Friend WithEvents gridColumn As Xceed.Grid.Column = New Xceed.Grid.Column
    Friend WithEvents GridControl2 As Xceed.Grid.GridControl
    Friend WithEvents dataRowTemplate2 As Xceed.Grid.DataRow
    Friend WithEvents ColumnManagerRow2 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GridControl1 As Xceed.Grid.GridControl
    Friend WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Friend WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents pnlSpacer As System.Windows.Forms.Panel
    Friend WithEvents pnlSpacerInsert As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FDataGrid))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.pnlGridBase = New System.Windows.Forms.Panel
        Me.GridControl2 = New Xceed.Grid.GridControl
        Me.dataRowTemplate2 = New Xceed.Grid.DataRow
        Me.ColumnManagerRow2 = New Xceed.Grid.ColumnManagerRow
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GridControl1 = New Xceed.Grid.GridControl
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow
        Me.pnlSpacer = New System.Windows.Forms.Panel
        Me.pnlSpacerInsert = New System.Windows.Forms.Panel
        Me.btnImport = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlGridBase.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSpacer.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(240, 312)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(403, 312)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(485, 312)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.Text = "Help"
        '
        'pnlGridBase
        '
        Me.pnlGridBase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlGridBase.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlGridBase.Controls.Add(Me.GridControl2)
        Me.pnlGridBase.Controls.Add(Me.Panel1)
        Me.pnlGridBase.DockPadding.All = 1
        Me.pnlGridBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlGridBase.Name = "pnlGridBase"
        Me.pnlGridBase.Size = New System.Drawing.Size(569, 298)
        Me.pnlGridBase.TabIndex = 17
        '
        'GridControl2
        '
        Me.GridControl2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridControl2.DataRowTemplate = Me.dataRowTemplate2
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.FixedHeaderRows.Add(Me.ColumnManagerRow2)
        Me.GridControl2.InactiveSelectionBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.GridControl2.InactiveSelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.GridControl2.Location = New System.Drawing.Point(1, 37)
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.ScrollBars = CType(5, Xceed.Grid.GridScrollBars)
        Me.GridControl2.SelectionBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.GridControl2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.GridControl2.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.GridControl2.Size = New System.Drawing.Size(567, 260)
        Me.GridControl2.TabIndex = 5
        Me.dataRowTemplate2.Height = 18
        '
        'ColumnManagerRow2
        '
        Me.ColumnManagerRow2.AllowColumnReorder = False
        Me.ColumnManagerRow2.AllowColumnResize = False
        Me.ColumnManagerRow2.AllowSort = False
        Me.ColumnManagerRow2.Height = 18
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Desktop
        Me.Panel1.Controls.Add(Me.GridControl1)
        Me.Panel1.Controls.Add(Me.pnlSpacer)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(567, 36)
        Me.Panel1.TabIndex = 5
        '
        'GridControl1
        '
        Me.GridControl1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridControl1.DataRowTemplate = Me.dataRowTemplate1
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.GridControl1.InactiveSelectionBackColor = System.Drawing.SystemColors.Window
        Me.GridControl1.InactiveSelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RowSelectorPane.Visible = False
        Me.GridControl1.ScrollBars = CType(6, Xceed.Grid.GridScrollBars)
        Me.GridControl1.SelectionBackColor = System.Drawing.SystemColors.Window
        Me.GridControl1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.GridControl1.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.GridControl1.Size = New System.Drawing.Size(550, 36)
        Me.GridControl1.TabIndex = 4
        Me.dataRowTemplate1.Height = 18
        '
        'ColumnManagerRow1
        '
        Me.ColumnManagerRow1.AllowColumnReorder = False
        Me.ColumnManagerRow1.AllowColumnResize = False
        Me.ColumnManagerRow1.AllowSort = False
        Me.ColumnManagerRow1.Height = 18
        '
        'pnlSpacer
        '
        Me.pnlSpacer.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlSpacer.Controls.Add(Me.pnlSpacerInsert)
        Me.pnlSpacer.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSpacer.DockPadding.Left = 1
        Me.pnlSpacer.Location = New System.Drawing.Point(550, 0)
        Me.pnlSpacer.Name = "pnlSpacer"
        Me.pnlSpacer.Size = New System.Drawing.Size(17, 36)
        Me.pnlSpacer.TabIndex = 7
        '
        'pnlSpacerInsert
        '
        Me.pnlSpacerInsert.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSpacerInsert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSpacerInsert.Location = New System.Drawing.Point(1, 0)
        Me.pnlSpacerInsert.Name = "pnlSpacerInsert"
        Me.pnlSpacerInsert.Size = New System.Drawing.Size(16, 36)
        Me.pnlSpacerInsert.TabIndex = 0
        '
        'btnImport
        '
        Me.btnImport.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnImport.Location = New System.Drawing.Point(321, 312)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.TabIndex = 1
        Me.btnImport.Text = "Import"
        '
        'FDataGrid
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(569, 348)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.pnlGridBase)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "FDataGrid"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Content Editor"
        Me.pnlGridBase.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSpacer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
