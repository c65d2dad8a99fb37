' Builds the workspace form's whole command surface in one pass: a menu bar, a fixed "Standard"
' toolbar and a bottom status bar. All three are registered with DotNetBarManager and draw their
' icons from imglstToolBar. Most commands appear twice, once as a menu entry and once as a toolbar
' button with the same item name and image indices, and many items are also added as copies to the
' manager's own Items collection. Form fields keep the items other code updates later: the menu
' bar, Close, the zoom, font and size combos, Bold, Italic, and the page and date labels.
' Everything runs inside one Try, so a failure leaves the bars built so far in place and reports
' through MExceptionHandler.
Imports System.ComponentModel
Imports DevComponents.DotNetBar

Partial Friend Class FWorkspace
    Inherits System.Windows.Forms.Form

#Region "Method - setupBars"

    ''' <summary>
    ''' Nothing here clears the manager first, so a second call would add another menu bar, toolbar
    ''' and status bar with the same item names alongside the first set.
    ''' </summary>
    Private Sub SetupBars()

        ' nb, ncb and nl are reused for every leaf button, combo and label. Once an item is placed
        ' on a bar or menu the variable moves on, so only items saved to a form field stay
        ' reachable by reference afterwards.
        Dim nb As ButtonItem
        Dim ncb As ComboBoxItem
        Dim nl As LabelItem
        Dim nbar As Bar
        ' n1 to n4 hold menu or dropdown parents and are reused. n1 is the File menu, then Format,
        ' then the toolbar's Line Width dropdown; n2 is View, then Help; n3 is Tools; n4 is
        ' Format's Line Width submenu. Each must be reassigned before its new children are added,
        ' or they land under the previous parent.
        Dim n1 As ButtonItem
        Dim n2 As ButtonItem
        Dim n3 As ButtonItem
        Dim n4 As ButtonItem

        ' Any exception from here on ends the build at that point; bars and items already added
        ' are not removed.
        Try

            ' Style and image list are set before any bar exists. Every ImageIndex and
            ' DisabledImageIndex below is a position in imglstToolBar, so reordering that list
            ' shifts icons on both the menus and the toolbar.
            Me.DotNetBarManager.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2003
            Me.DotNetBarManager.Images = Me.imglstToolBar

            'MenuBar
            nbar = New Bar("Menu Bar")
            nbar.MenuBar = True
            nbar.Stretch = True
            nbar.DisplayMoreItemsOnMenu = True
            Me.DotNetBarManager.Bars.Add(nbar)
            ' DockSide is assigned only after the bar has joined the manager's Bars; the toolbar
            ' and the status bar below keep the same order.
            nbar.DockSide = eDockSide.Top
            ' tbMenu keeps the menu bar object itself, the one just added to the manager.
            tbMenu = nbar

            'File menu
            n1 = New ButtonItem("bFile", "&File")
            nbar.Items.Add(n1)

            'File menu items
            nb = New ButtonItem("bNew", "&New Custom")
            ' The menu New entry gets no DisabledImageIndex, while the toolbar New button below
            ' uses 27 for its disabled image.
            nb.ImageIndex = 25
            n1.SubItems.Add(nb)

            nb = New ButtonItem("bOpen", "&Open...")
            nb.ImageIndex = 1
            nb.DisabledImageIndex = 28
            n1.SubItems.Add(nb)

            nb = New ButtonItem("bClose", "&Close")
            nb.Category = "File"
            n1.SubItems.Add(nb)
            ' Only some menu entries are copied into the manager's Items: Close, Save As, Exit,
            ' Font, Options and every Help entry, each with a Category. The object passed to
            ' Items.Add is nb.Copy, while nb itself stays on the menu.
            Me.DotNetBarManager.Items.Add(nb.Copy)
            ' btnClose points to the menu instance, so enabling or retitling through it changes
            ' the menu entry, not the object given to the manager's Items.
            btnClose = nb

            nb = New ButtonItem("bSave", "&Save")
            nb.ImageIndex = 2
            nb.DisabledImageIndex = 29
            ' BeginGroup starts a new group at Save, setting it apart from New, Open and Close;
            ' Page Setup and Exit start groups the same way.
            nb.BeginGroup = True
            n1.SubItems.Add(nb)

            nb = New ButtonItem("bSaveAs", "Save &As...")
            n1.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            nb = New ButtonItem("bPageSetup", "Page Set&up...")
            nb.ImageIndex = 3
            nb.DisabledImageIndex = 30
            nb.BeginGroup = True
            n1.SubItems.Add(nb)

            nb = New ButtonItem("bPrint", "&Print...")
            nb.ImageIndex = 4
            nb.DisabledImageIndex = 31
            ' Ctrl+P is attached only to this menu entry; the toolbar Print button below has no
            ' shortcut. Generate (Ctrl+G) and Help Contents (F1) follow the same pattern.
            nb.Shortcuts.Add(eShortcut.CtrlP)
            n1.SubItems.Add(nb)

            nb = New ButtonItem("bExit", "E&xit")
            nb.BeginGroup = True
            nb.Category = "File"
            n1.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'View menu
            n2 = New ButtonItem("bView", "&View")
            nbar.Items.Add(n2)

            ' View entries share names and image pairs with toolbar buttons built later, e.g.
            ' CardSheets 7/46 and Last Page 14/41, so each pair looks the same enabled or
            ' disabled.
            nb = New ButtonItem("bCardSheets", "&CardSheets")
            nb.ImageIndex = 7
            nb.DisabledImageIndex = 46
            n2.SubItems.Add(nb)

            nb = New ButtonItem("bCallSheets", "C&allSheets")
            nb.ImageIndex = 8
            nb.DisabledImageIndex = 47
            n2.SubItems.Add(nb)

            nb = New ButtonItem("bZoomIn", "Zoom &In")
            nb.BeginGroup = True
            nb.ImageIndex = 9
            nb.DisabledImageIndex = 33
            n2.SubItems.Add(nb)

            nb = New ButtonItem("bZoomOut", "Zoom &Out")
            nb.ImageIndex = 10
            nb.DisabledImageIndex = 34
            n2.SubItems.Add(nb)

            nb = New ButtonItem("bFirstPage", "&First Page")
            nb.BeginGroup = True
            nb.ImageIndex = 11
            nb.DisabledImageIndex = 38
            n2.SubItems.Add(nb)

            nb = New ButtonItem("bPreviousPage", "&Previous Page")
            nb.ImageIndex = 12
            nb.DisabledImageIndex = 39
            n2.SubItems.Add(nb)

            nb = New ButtonItem("bNextPage", "&Next Page")
            nb.ImageIndex = 13
            nb.DisabledImageIndex = 40
            n2.SubItems.Add(nb)

            nb = New ButtonItem("bLastPage", "&Last Page")
            nb.ImageIndex = 14
            nb.DisabledImageIndex = 41
            n2.SubItems.Add(nb)

            'Format menu
            n1 = New ButtonItem("bFormat", "F&ormat")
            nbar.Items.Add(n1)

            nb = New ButtonItem("bFontDialog", "&Font...")
            nb.ImageIndex = 24
            nb.DisabledImageIndex = 37
            nb.Category = "File"
            n1.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            nb = New ButtonItem("bFontColorDialog", "Font &Color...")
            nb.ImageIndex = 17
            nb.DisabledImageIndex = 44
            n1.SubItems.Add(nb)

            nb = New ButtonItem("bLineColorDialog", "&Line Color...")
            nb.ImageIndex = 18
            nb.DisabledImageIndex = 45
            n1.SubItems.Add(nb)

            ' The Line Width submenu joins Format before its own image indices are set. Its four
            ' children, 1 to 4 Points, use images 20 to 23, get no disabled image and are not
            ' copied into the manager's Items.
            n4 = New ButtonItem("bLineWidth", "Line &Width")
            n1.SubItems.Add(n4)
            n4.ImageIndex = 19
            n4.DisabledImageIndex = 43

            nb = New ButtonItem("b1Point", "1 Point")
            nb.ImageIndex = 20
            n4.SubItems.Add(nb)

            nb = New ButtonItem("b2Point", "2 Points")
            nb.ImageIndex = 21
            n4.SubItems.Add(nb)

            nb = New ButtonItem("b3Point", "3 Points")
            nb.ImageIndex = 22
            n4.SubItems.Add(nb)

            nb = New ButtonItem("b4Point", "4 Points")
            nb.ImageIndex = 23
            n4.SubItems.Add(nb)

            'Tools menu
            n3 = New ButtonItem("bTools", "&Tools")
            nbar.Items.Add(n3)

            nb = New ButtonItem("bGenerate", "&Generate")
            nb.ImageIndex = 5
            nb.DisabledImageIndex = 32
            nb.Shortcuts.Add(eShortcut.CtrlG)
            n3.SubItems.Add(nb)

            nb = New ButtonItem("bEditMode", "Open in &Edit Mode")
            nb.ImageIndex = 6
            nb.DisabledImageIndex = 42
            n3.SubItems.Add(nb)

            nb = New ButtonItem("bCalendar", "&Calendar")
            nb.ImageIndex = 26
            nb.BeginGroup = True
            n3.SubItems.Add(nb)

            nb = New ButtonItem("bOptions", "&Options...")
            nb.BeginGroup = True
            nb.Category = "Tools"
            n3.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Help menu
            n2 = New ButtonItem("bHelp", "&Help")
            nbar.Items.Add(n2)

            nb = New ButtonItem("bHelpContents", "&Contents...")
            nb.Category = "Help"
            nb.Shortcuts.Add(eShortcut.F1)
            n2.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            nb = New ButtonItem("bHelpIndex", "&Index...")
            nb.Category = "Help"
            n2.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            nb = New ButtonItem("bHelpSearch", "&Search...")
            nb.Category = "Help"
            n2.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            nb = New ButtonItem("bStartPage", "Show Start &Page")
            nb.BeginGroup = True
            nb.Category = "Help"
            n2.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            nb = New ButtonItem("bOnline", "Brightfield Learning &Online")
            nb.BeginGroup = True
            nb.Category = "Help"
            n2.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            nb = New ButtonItem("bForums", "Brightfield Learning Community &Forums")
            nb.Category = "Help"
            n2.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            nb = New ButtonItem("bAbout", "&About ElriRix...")
            nb.BeginGroup = True
            nb.Category = "Help"
            n2.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Toolbar
            Dim tbStandard As New DevComponents.DotNetBar.Bar("Standard")
            ' DockLine 1 picks the toolbar's row in the top dock. The Can* flags pin it to the top
            ' and block hiding, undocking and customizing, so it stays fixed there.
            tbStandard.DockLine = 1
            tbStandard.CanHide = False
            tbStandard.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.None
            tbStandard.Stretch = True
            tbStandard.WrapItemsDock = True
            tbStandard.CanDockBottom = False
            tbStandard.CanDockLeft = False
            tbStandard.CanDockRight = False
            tbStandard.CanUndock = False
            tbStandard.CanCustomize = False
            Me.DotNetBarManager.Bars.Add(tbStandard)
            tbStandard.DockSide = eDockSide.Top
            ' nbar now refers to the toolbar, so every nbar.Items.Add from here to the status bar
            ' puts an item on the toolbar, not on the menu bar.
            nbar = tbStandard

            'Standard Buttons
            'New Custom
            nb = New ButtonItem("bNew")
            ' Toolbar buttons get no caption, only an image pair and a Tooltip. Each one is also
            ' copied into the manager's Items under Category "Standard".
            nb.ImageIndex = 25
            nb.DisabledImageIndex = 27
            nb.Category = "Standard"
            nb.Tooltip = "New"
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Open
            nb = New ButtonItem("bOpen")
            nb.ImageIndex = 1
            nb.DisabledImageIndex = 28
            nb.Category = "Standard"
            nb.Tooltip = "Open"
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Save
            nb = New ButtonItem("bSave")
            nb.ImageIndex = 2
            nb.DisabledImageIndex = 29
            nb.Category = "Standard"
            nb.Tooltip = "Save"
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Page Setup
            nb = New ButtonItem("bPageSetup")
            nb.ImageIndex = 3
            nb.DisabledImageIndex = 30
            nb.Category = "Standard"
            nb.BeginGroup = True
            nb.Tooltip = "Page Setup"
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Print
            nb = New ButtonItem("bPrint")
            nb.ImageIndex = 4
            nb.DisabledImageIndex = 31
            nb.Category = "Standard"
            nb.Tooltip = "Print"
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Generate
            nb = New ButtonItem("bGenerate")
            nb.ImageIndex = 5
            nb.DisabledImageIndex = 32
            nb.BeginGroup = True
            nb.Category = "Standard"
            nb.Tooltip = "Generate"
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Edit Mode
            nb = New ButtonItem("bEditMode")
            nb.ImageIndex = 6
            nb.Category = "Standard"
            nb.Tooltip = "Edit"
            nb.DisabledImageIndex = 42
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Card Sheets
            nb = New ButtonItem("bCardSheets")
            nb.ImageIndex = 7
            nb.Category = "Standard"
            nb.Tooltip = "Card Sheets"
            nb.DisabledImageIndex = 46
            nb.BeginGroup = True
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Call Sheets
            nb = New ButtonItem("bCallSheets")
            nb.ImageIndex = 8
            nb.Category = "Standard"
            nb.Tooltip = "Call Sheets"
            nb.DisabledImageIndex = 47
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'First Page
            nb = New ButtonItem("bFirstPage")
            nb.ImageIndex = 11
            nb.DisabledImageIndex = 38
            nb.Category = "Standard"
            nb.Tooltip = "First Page"
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Previous Page
            nb = New ButtonItem("bPreviousPage")
            nb.ImageIndex = 12
            nb.DisabledImageIndex = 39
            nb.Category = "Standard"
            nb.Tooltip = "Previous Page"
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Next Page
            nb = New ButtonItem("bNextPage")
            nb.ImageIndex = 13
            nb.DisabledImageIndex = 40
            nb.Category = "Standard"
            nb.Tooltip = "Next Page"
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Last Page
            nb = New ButtonItem("bLastPage")
            nb.ImageIndex = 14
            nb.DisabledImageIndex = 41
            nb.Category = "Standard"
            nb.Tooltip = "Last Page"
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Zoom Combobox
            ncb = New ComboBoxItem("bZoom")
            ' ComboWidth is 60 for zoom, 120 for the font list and 50 for font size.
            ncb.Category = "Standard"
            ncb.Tooltip = "Zoom"
            ncb.ComboWidth = 60
            nbar.Items.Add(ncb)
            Me.DotNetBarManager.Items.Add(ncb.Copy)

            'Zoom items
            ncb.Items.Add("30%")
            ' Zoom choices run from 30% to 100% in steps of 10, eight strings that include the
            ' percent sign. Code turning the selection into a number has to drop the trailing "%"
            ' first, so "70%" gives 70.
            ncb.Items.Add("40%")
            ncb.Items.Add("50%")
            ncb.Items.Add("60%")
            ncb.Items.Add("70%")
            ncb.Items.Add("80%")
            ncb.Items.Add("90%")
            ncb.Items.Add("100%")
            ' cboZoom keeps the toolbar instance, the one whose entries were just filled, not the
            ' copy given to the manager.
            cboZoom = ncb

            'Zoom In
            nb = New ButtonItem("bZoomIn")
            nb.ImageIndex = 9
            nb.DisabledImageIndex = 33
            nb.Category = "Standard"
            nb.Tooltip = "Zoom In"
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Zoom Out
            nb = New ButtonItem("bZoomOut")
            nb.ImageIndex = 10
            nb.DisabledImageIndex = 34
            nb.Category = "Standard"
            nb.Tooltip = "Zoom Out"
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            MUtilities._controlfp(-5, 8388639)

            'Font
            ncb = New ComboBoxItem("bFont")
            ncb.Category = "Standard"
            ncb.Tooltip = "Font"
            ncb.ComboWidth = 120
            ' No entries are added to this combo, unlike the zoom and size combos; FontCombo is
            ' set instead. DropDownWidth 200 lets the open list be wider than the 120-wide box.
            ncb.FontCombo = True
            ncb.ComboBoxEx.DropDownWidth = 200
            nbar.Items.Add(ncb)
            Me.DotNetBarManager.Items.Add(ncb.Copy)
            cboFonts = ncb

            'Font Size
            ncb = New ComboBoxItem("bFontSize")
            ncb.Category = "Standard"
            ncb.Tooltip = "Font Size"
            ncb.ComboWidth = 50
            nbar.Items.Add(ncb)
            Me.DotNetBarManager.Items.Add(ncb.Copy)

            'Font Size items
            ncb.Items.Add("8")
            ' The sixteen sizes, 8 to 72, are stored as strings. They step by 1 up to 12, by 2 up
            ' to 28, then jump to 36, 48 and 72, so code setting the text to an unlisted size such
            ' as 13 will find no matching entry.
            ncb.Items.Add("9")
            ncb.Items.Add("10")
            ncb.Items.Add("11")
            ncb.Items.Add("12")
            ncb.Items.Add("14")
            ncb.Items.Add("16")
            ncb.Items.Add("18")
            ncb.Items.Add("20")
            ncb.Items.Add("22")
            ncb.Items.Add("24")
            ncb.Items.Add("26")
            ncb.Items.Add("28")
            ncb.Items.Add("36")
            ncb.Items.Add("48")
            ncb.Items.Add("72")
            ' cboFontSize, like cboFonts above, keeps the toolbar instance for other code to read
            ' and set.
            cboFontSize = ncb

            'Bold
            nb = New ButtonItem("bBold")
            nb.ImageIndex = 15
            nb.Category = "Standard"
            nb.Tooltip = "Bold"
            ' Unlike most toolbar buttons, Bold, Italic, Font Color and Line Color also get a Text
            ' equal to their tooltip.
            nb.Text = "Bold"
            nb.DisabledImageIndex = 35
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)
            ' btnBold and btnItalic keep the toolbar instances, so other code that reflects the
            ' current font style acts on these buttons and not on their copies.
            btnBold = nb

            'Italic
            nb = New ButtonItem("bItalic")
            nb.ImageIndex = 16
            nb.Category = "Standard"
            nb.Tooltip = "Italic"
            nb.Text = "Italic"
            nb.DisabledImageIndex = 36
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)
            btnItalic = nb

            'Font Color
            nb = New ButtonItem("bFontColorDialog")
            nb.ImageIndex = 17
            nb.Category = "Standard"
            nb.Tooltip = "Font Color"
            nb.Text = "Font Color"
            nb.DisabledImageIndex = 44
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Line Color
            nb = New ButtonItem("bLineColorDialog")
            nb.ImageIndex = 18
            nb.Category = "Standard"
            nb.Tooltip = "Line Color"
            nb.Text = "Line Color"
            nb.DisabledImageIndex = 45
            nbar.Items.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Line Width
            n1 = New ButtonItem("bLineWidth")
            ' n1 is reused again, now as a toolbar dropdown. Its children share names and images
            ' with n4's menu children, but each of these is also copied into the manager's Items
            ' under "Standard".
            n1.ImageIndex = 19
            n1.Category = "Standard"
            n1.Tooltip = "Line Width"
            n1.DisabledImageIndex = 43
            nbar.Items.Add(n1)
            Me.DotNetBarManager.Items.Add(n1.Copy)

            'Line Width items
            nb = New ButtonItem("b1Point", "1 Point")
            nb.ImageIndex = 20
            nb.Category = "Standard"
            n1.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            nb = New ButtonItem("b2Point", "2 Points")
            nb.ImageIndex = 21
            nb.Category = "Standard"
            n1.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            nb = New ButtonItem("b3Point", "3 Points")
            nb.ImageIndex = 22
            nb.Category = "Standard"
            n1.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            nb = New ButtonItem("b4Point", "4 Points")
            nb.ImageIndex = 23
            nb.Category = "Standard"
            n1.SubItems.Add(nb)
            Me.DotNetBarManager.Items.Add(nb.Copy)

            'Statusbar
            Dim sbStatusBar As DevComponents.DotNetBar.Bar = New DevComponents.DotNetBar.Bar("StatusBar")
            ' ItemSpacing 2 leaves two units between adjacent status labels, three gaps for the
            ' four labels.
            sbStatusBar.ItemSpacing = 2
            sbStatusBar.Stretch = True
            sbStatusBar.GrabHandleStyle = CType(9, DevComponents.DotNetBar.eGrabHandleStyle)
            Me.DotNetBarManager.Bars.Add(sbStatusBar)
            sbStatusBar.DockSide = eDockSide.Bottom

            'Spacer1
            nl = New LabelItem("bSpacer1")
            nl.Category = "StatusBar"
            nl.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
            nl.SingleLineColor = System.Drawing.SystemColors.ControlDark
            nl.Text = ""
            ' Fixed widths are 210 for this spacer, 80 for the page label and 200 for the date,
            ' and Spacer2 stretches to fill the rest. On a bar 800 wide that leaves about 800 -
            ' 490 - 3*2 = 304 for Spacer2, less borders.
            nl.Width = 210
            sbStatusBar.Items.Add(nl)
            Me.DotNetBarManager.Items.Add(nl.Copy)

            'Page Label
            nl = New LabelItem("bPageNumber")
            nl.Category = "StatusBar"
            nl.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
            nl.SingleLineColor = System.Drawing.SystemColors.ControlDark
            nl.Width = 80
            nl.TextAlignment = Drawing.StringAlignment.Center
            ' The page label starts as "Start Page"; lblStatusPage keeps it so other code can
            ' rewrite it as pages change.
            nl.Text = "Start Page"
            sbStatusBar.Items.Add(nl)
            Me.DotNetBarManager.Items.Add(nl.Copy)
            lblStatusPage = nl

            'Spacer2
            nl = New LabelItem("bSpacer2")
            nl.Category = "StatusBar"
            nl.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
            nl.SingleLineColor = System.Drawing.SystemColors.ControlDark
            ' This is the only status label with Stretch set, so it absorbs width changes when the
            ' window resizes and keeps the date label, added last, at the far end.
            nl.Stretch = True
            nl.Text = ""
            sbStatusBar.Items.Add(nl)
            Me.DotNetBarManager.Items.Add(nl.Copy)

            'Date
            nl = New LabelItem("bDate")
            nl.Category = "StatusBar"
            nl.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
            nl.SingleLineColor = System.Drawing.SystemColors.ControlDark
            nl.Width = 200
            nl.TextAlignment = Drawing.StringAlignment.Center
            nl.Text = "Date"
            sbStatusBar.Items.Add(nl)
            Me.DotNetBarManager.Items.Add(nl.Copy)
            ' lblStatusDate keeps the date label, whose text starts as "Date", so other code can
            ' write the real value.
            lblStatusDate = nl

        Catch ex As Exception

            ' The error is reported with the form's Name and 0 and is not rethrown, so the form
            ' goes on with whatever bars were built before the failure.
            MExceptionHandler.HandleException(Me.Name, ex, 0)

        End Try

    End Sub

#End Region

End Class
