' Stand-in for DevComponents.DotNetBar, the commercial menu, toolbar and status bar library that
' FWorkspace was written against and that no registry serves. Only the members ElriRix calls,
' built on Windows Forms ToolStrips: bars dock in the form's DockSite panels, items raise the
' manager's ItemClick, and an item registered with the manager enables or disables every item of
' its name.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' Bars added to the manager build a Windows Forms strip in the dock site for their side. Items
    ''' added to a bar, or to an item's sub items, build a host ToolStripItem there in turn, and a
    ''' plain toolbar button is swapped for a drop-down button once it gains children. Clicks, a
    ''' committed combo selection, Enter in a combo and a key press matching a placed, enabled
    ''' button's shortcut each reach the manager's ItemClick with the item as sender. A strip is
    ''' built only once its bar has a manager and a top or bottom site. The menu strip becomes the
    ''' form's MainMenuStrip only if ParentForm is already set when it is built.
    ''' </summary>
    Public Enum eDotNetBarStyle
        Office2003
    End Enum

    Public Enum eDockSide
        None
        Top
        Bottom
    End Enum

    Public Enum eGrabHandleStyle
        None
    End Enum

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    ' Each shortcut's value is the key combination it stands for.
    Public Enum eShortcut
        None = 0
        F1 = Keys.F1
        Del = Keys.Delete
        Ins = Keys.Insert
        CtrlA = Keys.Control Or Keys.A
        CtrlC = Keys.Control Or Keys.C
        CtrlG = Keys.Control Or Keys.G
        CtrlP = Keys.Control Or Keys.P
        CtrlV = Keys.Control Or Keys.V
        CtrlX = Keys.Control Or Keys.X
        CtrlZ = Keys.Control Or Keys.Z
    End Enum

    ''' <summary>A panel on one edge of the form that grows to hold the bars docked in it.</summary>
    Public Class DockSite
        Inherits Panel

        Public Property BackgroundImageAlpha As Byte = 255

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            AddHandler e.Control.SizeChanged, AddressOf FitBars
            FitBars(Me, EventArgs.Empty)
        End Sub

        Private Sub FitBars(ByVal sender As Object, ByVal e As EventArgs)
            Dim intTotal As Integer = 0
            For Each objBar As Control In Controls
                intTotal += objBar.Height
            Next
            Height = intTotal
        End Sub
    End Class

    Public Class DotNetBarManager
        Inherits Component

        Private _frmParent As Form

        Public Event ItemClick As EventHandler

        Public Sub New(ByVal container As IContainer)
            MyBase.New()
            container.Add(Me)
            Bars = New BarCollection(Me)
            Items = New ItemCollection(Me)
        End Sub

        Public ReadOnly Property Bars As BarCollection
        Public ReadOnly Property Items As ItemCollection
        Public ReadOnly Property AutoDispatchShortcuts As New List(Of eShortcut)
        Public Property Images As ImageList
        Public Property ImagesLarge As ImageList
        Public Property ImagesMedium As ImageList
        ''' <summary>
        ''' Only stored here: no bar layout is loaded from this name, whereas the library can load a
        ''' saved bar definition through it.
        ''' </summary>
        Public Property DefinitionName As String = ""
        Public Property Style As eDotNetBarStyle
        Public Property TopDockSite As DockSite
        Public Property BottomDockSite As DockSite
        ''' <summary>
        ''' DockSiteFor reads only the top and bottom sites, so in this stub a bar set to dock on
        ''' any other side gets no strip and is never shown, while the library docks bars on the
        ''' left and right edges as well.
        ''' </summary>
        Public Property LeftDockSite As DockSite
        Public Property RightDockSite As DockSite

        ''' <summary>Shortcuts are read from the form's key preview.</summary>
        Public Property ParentForm As Form
            Get
                Return _frmParent
            End Get
            Set(ByVal value As Form)
                If _frmParent IsNot Nothing Then RemoveHandler _frmParent.KeyDown, AddressOf ParentForm_KeyDown
                _frmParent = value
                If value IsNot Nothing Then
                    value.KeyPreview = True
                    AddHandler value.KeyDown, AddressOf ParentForm_KeyDown
                End If
            End Set
        End Property

        Friend Sub RaiseItemClick(ByVal objItem As BaseItem)
            RaiseEvent ItemClick(objItem, EventArgs.Empty)
        End Sub

        Friend Function DockSiteFor(ByVal side As eDockSide) As DockSite
            Select Case side
                Case eDockSide.Top : Return TopDockSite
                Case eDockSide.Bottom : Return BottomDockSite
            End Select
            Return Nothing
        End Function

        ''' <summary>Every item shown on a bar or in one of its drop-downs.</summary>
        Friend Function PlacedItems() As List(Of BaseItem)
            Dim colItems As New List(Of BaseItem)
            For Each objBar As Bar In Bars
                For Each objItem As BaseItem In objBar.Items
                    objItem.Collect(colItems)
                Next
            Next
            Return colItems
        End Function

        Private Sub ParentForm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            For Each objItem As BaseItem In PlacedItems()
                Dim objButton As ButtonItem = TryCast(objItem, ButtonItem)
                If objButton IsNot Nothing AndAlso objButton.Enabled AndAlso objButton.Shortcuts.Contains(CType(e.KeyData, eShortcut)) Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    RaiseItemClick(objButton)
                    Exit Sub
                End If
            Next
        End Sub
    End Class

    Public Class BarCollection
        Inherits System.Collections.ObjectModel.Collection(Of Bar)

        Private ReadOnly _objManager As DotNetBarManager

        Friend Sub New(ByVal objManager As DotNetBarManager)
            _objManager = objManager
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Bar)
            MyBase.InsertItem(index, item)
            item.Manager = _objManager
            item.DockInSite()
        End Sub
    End Class

    ''' <summary>The items registered with the manager, found by name.</summary>
    Public Class ItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)

        Private ReadOnly _objManager As DotNetBarManager

        Friend Sub New(ByVal objManager As DotNetBarManager)
            _objManager = objManager
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As BaseItem
            Get
                For Each objItem As BaseItem In Me
                    If objItem.Name = name Then Return objItem
                Next
                Return Nothing
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BaseItem)
            MyBase.InsertItem(index, item)
            item.Registry = _objManager
        End Sub
    End Class

    ''' <summary>The items of a bar or of an item's drop-down; adding one shows it there.</summary>
    Public Class SubItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)

        Private ReadOnly _objOwner As Object

        Friend Sub New(ByVal objOwner As Object)
            _objOwner = objOwner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BaseItem)
            MyBase.InsertItem(index, item)
            If TypeOf _objOwner Is Bar Then
                CType(_objOwner, Bar).PlaceItem(item)
            Else
                CType(_objOwner, BaseItem).PlaceSubItem(item)
            End If
        End Sub
    End Class

    Public Class Bar
        Private _eDockSide As eDockSide = eDockSide.None
        Friend Manager As DotNetBarManager
        Friend Strip As ToolStrip

        Public Sub New()
            Me.New("")
        End Sub

        Public Sub New(ByVal name As String)
            Text = name
            Items = New SubItemCollection(Me)
        End Sub

        Public Property Text As String
        Public ReadOnly Property Items As SubItemCollection
        Public Property MenuBar As Boolean
        Public Property Stretch As Boolean
        Public Property DisplayMoreItemsOnMenu As Boolean
        Public Property DockLine As Integer
        ''' <summary>
        ''' These flags, like DockLine, WrapItemsDock, ItemSpacing and DisplayMoreItemsOnMenu, are
        ''' only stored in this stub: its strips cannot be hidden, undocked, moved or customized by
        ''' the user, which the library allows.
        ''' </summary>
        Public Property CanHide As Boolean = True
        Public Property CanDockBottom As Boolean = True
        Public Property CanDockLeft As Boolean = True
        Public Property CanDockRight As Boolean = True
        Public Property CanUndock As Boolean = True
        Public Property CanCustomize As Boolean = True
        Public Property WrapItemsDock As Boolean
        Public Property ItemSpacing As Integer
        Public Property GrabHandleStyle As eGrabHandleStyle

        Public Property DockSide As eDockSide
            Get
                Return _eDockSide
            End Get
            Set(ByVal value As eDockSide)
                _eDockSide = value
                DockInSite()
            End Set
        End Property

        ''' <summary>
        ''' Builds the bar's strip in the manager's dock site for its side: a menu strip for the menu
        ''' bar, a status strip at the bottom, a tool strip elsewhere. Later bars of a side dock
        ''' further from the edge.
        ''' </summary>
        Friend Sub DockInSite()
            ' The strip takes Text, Stretch and GrabHandleStyle only when it is built, so later
            ' changes to those properties do not reach it in this stub, unlike the library's bars,
            ' which follow such changes.
            If Strip IsNot Nothing OrElse Manager Is Nothing Then Exit Sub
            Dim objSite As DockSite = Manager.DockSiteFor(_eDockSide)
            If objSite Is Nothing Then Exit Sub
            If MenuBar Then
                Strip = New MenuStrip
                If Manager.ParentForm IsNot Nothing Then Manager.ParentForm.MainMenuStrip = CType(Strip, MenuStrip)
            ElseIf _eDockSide = eDockSide.Bottom Then
                Strip = New StatusStrip
            Else
                Strip = New ToolStrip
            End If
            Strip.Name = Text
            Strip.Text = Text
            Strip.Stretch = Stretch
            Strip.ShowItemToolTips = True
            If GrabHandleStyle = eGrabHandleStyle.None Then Strip.GripStyle = ToolStripGripStyle.Hidden
            Strip.Dock = objSite.Dock
            objSite.Controls.Add(Strip)
            Strip.BringToFront()
            For Each objItem As BaseItem In Items
                PlaceItem(objItem)
            Next
        End Sub

        Friend Sub PlaceItem(ByVal objItem As BaseItem)
            If Strip IsNot Nothing Then objItem.Place(Strip.Items, Me, Not MenuBar)
        End Sub
    End Class

    Public MustInherit Class BaseItem
        Private _strText As String = ""
        Private _strTooltip As String = ""
        Private _blnEnabled As Boolean = True
        Friend HostItem As ToolStripItem
        Friend ParentObject As Object
        Friend Registry As DotNetBarManager

        Protected Sub New(ByVal name As String, ByVal text As String)
            Me.Name = name
            _strText = text
            SubItems = New SubItemCollection(Me)
        End Sub

        Public Property Name As String
        Public Property Category As String = ""
        Public Property BeginGroup As Boolean
        Public ReadOnly Property SubItems As SubItemCollection

        Public Overridable Property Text As String
            Get
                Return _strText
            End Get
            Set(ByVal value As String)
                _strText = value
                ApplyState()
            End Set
        End Property

        Public Property Tooltip As String
            Get
                Return _strTooltip
            End Get
            Set(ByVal value As String)
                _strTooltip = value
                ApplyState()
            End Set
        End Property

        ''' <summary>
        ''' Set on an item registered with the manager, it reaches every item of the same name, in
        ''' the menus and on the bars alike.
        ''' </summary>
        Public Property Enabled As Boolean
            Get
                Return _blnEnabled
            End Get
            Set(ByVal value As Boolean)
                _blnEnabled = value
                ApplyState()
                If Registry IsNot Nothing Then
                    For Each objItem As BaseItem In Registry.PlacedItems()
                        If objItem.Name = Name Then objItem.Enabled = value
                    Next
                End If
            End Set
        End Property

        Friend ReadOnly Property Manager As DotNetBarManager
            Get
                If TypeOf ParentObject Is Bar Then Return CType(ParentObject, Bar).Manager
                If TypeOf ParentObject Is BaseItem Then Return CType(ParentObject, BaseItem).Manager
                Return Nothing
            End Get
        End Property

        Public MustOverride Function Copy() As BaseItem

        Friend MustOverride Function CreateHost(ByVal blnOnToolbar As Boolean) As ToolStripItem

        Protected Function CopyTo(ByVal objCopy As BaseItem) As BaseItem
            objCopy.Category = Category
            objCopy.BeginGroup = BeginGroup
            objCopy.Tooltip = Tooltip
            objCopy.Enabled = Enabled
            Return objCopy
        End Function

        Friend Sub Place(ByVal colHost As ToolStripItemCollection, ByVal objParent As Object, ByVal blnOnToolbar As Boolean)
            ParentObject = objParent
            If BeginGroup AndAlso colHost.Count > 0 Then colHost.Add(New ToolStripSeparator)
            HostItem = CreateHost(blnOnToolbar)
            HostItem.Name = Name
            colHost.Add(HostItem)
            ApplyState()
            For Each objChild As BaseItem In SubItems
                PlaceSubItem(objChild)
            Next
        End Sub

        ''' <summary>Shows a sub item in this item's drop-down, turning a plain button into a drop-down one.</summary>
        Friend Sub PlaceSubItem(ByVal objChild As BaseItem)
            If HostItem Is Nothing Then Exit Sub
            If Not TypeOf HostItem Is ToolStripDropDownItem Then
                Dim colOwner As ToolStripItemCollection = HostItem.Owner.Items
                Dim intIndex As Integer = colOwner.IndexOf(HostItem)
                colOwner.Remove(HostItem)
                HostItem = CreateHost(True)
                HostItem.Name = Name
                colOwner.Insert(intIndex, HostItem)
                ApplyState()
                For Each objPlaced As BaseItem In SubItems
                    If objPlaced IsNot objChild Then PlaceSubItem(objPlaced)
                Next
            End If
            objChild.Place(CType(HostItem, ToolStripDropDownItem).DropDownItems, Me, False)
        End Sub

        Friend Sub Collect(ByVal colItems As List(Of BaseItem))
            colItems.Add(Me)
            For Each objChild As BaseItem In SubItems
                objChild.Collect(colItems)
            Next
        End Sub

        Protected Sub RaiseItemClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim objManager As DotNetBarManager = Manager
            If objManager IsNot Nothing Then objManager.RaiseItemClick(Me)
        End Sub

        Friend Overridable Sub ApplyState()
            If HostItem Is Nothing Then Exit Sub
            HostItem.Text = _strText
            HostItem.ToolTipText = _strTooltip
            HostItem.Enabled = _blnEnabled
        End Sub
    End Class

    Public Class ButtonItem
        Inherits BaseItem

        Private _intImageIndex As Integer = -1
        Private _intDisabledImageIndex As Integer = -1
        Private _blnChecked As Boolean

        Public Sub New()
            Me.New("", "")
        End Sub

        Public Sub New(ByVal name As String)
            Me.New(name, "")
        End Sub

        Public Sub New(ByVal name As String, ByVal text As String)
            MyBase.New(name, text)
        End Sub

        Public ReadOnly Property Shortcuts As New List(Of eShortcut)

        Public Property ImageIndex As Integer
            Get
                Return _intImageIndex
            End Get
            Set(ByVal value As Integer)
                _intImageIndex = value
                ApplyState()
            End Set
        End Property

        Public Property DisabledImageIndex As Integer
            Get
                Return _intDisabledImageIndex
            End Get
            Set(ByVal value As Integer)
                _intDisabledImageIndex = value
                ApplyState()
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _blnChecked
            End Get
            Set(ByVal value As Boolean)
                _blnChecked = value
                ApplyState()
            End Set
        End Property

        Public Overrides Function Copy() As BaseItem
            Dim objCopy As New ButtonItem(Name, Text)
            objCopy.ImageIndex = ImageIndex
            objCopy.DisabledImageIndex = DisabledImageIndex
            objCopy.Checked = Checked
            objCopy.Shortcuts.AddRange(Shortcuts)
            Return CopyTo(objCopy)
        End Function

        ''' <summary>A menu entry in menus; on a toolbar a button, or a drop-down button once it has sub items.</summary>
        Friend Overrides Function CreateHost(ByVal blnOnToolbar As Boolean) As ToolStripItem
            Dim objHost As ToolStripItem
            If Not blnOnToolbar Then
                objHost = New ToolStripMenuItem
            ElseIf SubItems.Count > 0 Then
                objHost = New ToolStripDropDownButton
            Else
                objHost = New ToolStripButton
            End If
            If blnOnToolbar AndAlso _intImageIndex >= 0 Then objHost.DisplayStyle = ToolStripItemDisplayStyle.Image
            AddHandler objHost.Click, AddressOf RaiseItemClick
            Return objHost
        End Function

        Friend Overrides Sub ApplyState()
            MyBase.ApplyState()
            If HostItem Is Nothing Then Exit Sub
            Dim objManager As DotNetBarManager = Manager
            Dim intImage As Integer = _intImageIndex
            If Not Enabled AndAlso _intDisabledImageIndex >= 0 Then intImage = _intDisabledImageIndex
            If objManager IsNot Nothing AndAlso objManager.Images IsNot Nothing AndAlso intImage >= 0 AndAlso intImage < objManager.Images.Images.Count Then
                HostItem.Image = objManager.Images.Images(intImage)
            End If
            If TypeOf HostItem Is ToolStripButton Then CType(HostItem, ToolStripButton).Checked = _blnChecked
            Dim objMenuItem As ToolStripMenuItem = TryCast(HostItem, ToolStripMenuItem)
            If objMenuItem IsNot Nothing Then
                objMenuItem.Checked = _blnChecked
                If Shortcuts.Count > 0 Then objMenuItem.ShortcutKeyDisplayString = New KeysConverter().ConvertToString(CType(Shortcuts(0), Keys))
            End If
        End Sub
    End Class

    Public Class ComboBoxItem
        Inherits BaseItem

        Private ReadOnly _objHost As New ToolStripComboBox
        Private _blnFontCombo As Boolean

        Public Sub New()
            Me.New("")
        End Sub

        Public Sub New(ByVal name As String)
            MyBase.New(name, "")
            _objHost.AutoSize = False
            AddHandler _objHost.ComboBox.SelectionChangeCommitted, AddressOf ComboBox_SelectionChangeCommitted
            AddHandler _objHost.ComboBox.KeyDown, AddressOf ComboBox_KeyDown
        End Sub

        Public ReadOnly Property ComboBoxEx As ComboBox
            Get
                Return _objHost.ComboBox
            End Get
        End Property

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return _objHost.Items
            End Get
        End Property

        Public Property ComboWidth As Integer
            Get
                Return _objHost.Width
            End Get
            Set(ByVal value As Integer)
                _objHost.Width = value
            End Set
        End Property

        ''' <summary>Set, the list holds the names of the installed font families.</summary>
        Public Property FontCombo As Boolean
            Get
                Return _blnFontCombo
            End Get
            Set(ByVal value As Boolean)
                _blnFontCombo = value
                If value AndAlso _objHost.Items.Count = 0 Then
                    For Each objFamily As FontFamily In FontFamily.Families
                        _objHost.Items.Add(objFamily.Name)
                    Next
                End If
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return _objHost.ComboBox.Text
            End Get
            Set(ByVal value As String)
                _objHost.ComboBox.Text = value
            End Set
        End Property

        Public Overrides Function Copy() As BaseItem
            Return CopyTo(New ComboBoxItem(Name))
        End Function

        Friend Overrides Function CreateHost(ByVal blnOnToolbar As Boolean) As ToolStripItem
            Return _objHost
        End Function

        Friend Overrides Sub ApplyState()
            If HostItem Is Nothing Then Exit Sub
            HostItem.ToolTipText = Tooltip
            HostItem.Enabled = Enabled
        End Sub

        Private Sub ComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
            If _objHost.SelectedItem IsNot Nothing Then _objHost.ComboBox.Text = CStr(_objHost.SelectedItem)
            RaiseItemClick(Me, e)
        End Sub

        Private Sub ComboBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                e.SuppressKeyPress = True
                RaiseItemClick(Me, e)
            End If
        End Sub
    End Class

    Public Class LabelItem
        Inherits BaseItem

        Private _blnStretch As Boolean
        Private _intWidth As Integer = -1
        Private _eBorderType As eBorderType
        Private _eTextAlignment As StringAlignment = StringAlignment.Near

        Public Event Click As EventHandler

        Public Sub New()
            Me.New("")
        End Sub

        Public Sub New(ByVal name As String)
            MyBase.New(name, "")
        End Sub

        Public Property SingleLineColor As Color

        Public Property Width As Integer
            Get
                Return _intWidth
            End Get
            Set(ByVal value As Integer)
                _intWidth = value
                ApplyState()
            End Set
        End Property

        ''' <summary>A stretched label takes the room the other labels leave.</summary>
        Public Property Stretch As Boolean
            Get
                Return _blnStretch
            End Get
            Set(ByVal value As Boolean)
                _blnStretch = value
                ApplyState()
            End Set
        End Property

        Public Property BorderType As eBorderType
            Get
                Return _eBorderType
            End Get
            Set(ByVal value As eBorderType)
                _eBorderType = value
                ApplyState()
            End Set
        End Property

        Public Property TextAlignment As StringAlignment
            Get
                Return _eTextAlignment
            End Get
            Set(ByVal value As StringAlignment)
                _eTextAlignment = value
                ApplyState()
            End Set
        End Property

        Public Overrides Function Copy() As BaseItem
            Dim objCopy As New LabelItem(Name)
            objCopy.Text = Text
            objCopy.Width = Width
            objCopy.Stretch = Stretch
            objCopy.BorderType = BorderType
            objCopy.SingleLineColor = SingleLineColor
            objCopy.TextAlignment = TextAlignment
            Return CopyTo(objCopy)
        End Function

        Friend Overrides Function CreateHost(ByVal blnOnToolbar As Boolean) As ToolStripItem
            Dim objHost As New ToolStripStatusLabel
            AddHandler objHost.Click, AddressOf Host_Click
            Return objHost
        End Function

        Friend Overrides Sub ApplyState()
            MyBase.ApplyState()
            Dim objHost As ToolStripStatusLabel = TryCast(HostItem, ToolStripStatusLabel)
            If objHost Is Nothing Then Exit Sub
            objHost.Spring = _blnStretch
            ' A width is set in the library's font, narrower than this one: the label widens to show
            ' its whole text.
            If _intWidth >= 0 AndAlso Not _blnStretch Then
                objHost.AutoSize = False
                objHost.Width = Math.Max(_intWidth, TextRenderer.MeasureText(objHost.Text, objHost.Font).Width + objHost.Padding.Horizontal)
            End If
            If _eBorderType = eBorderType.SingleLine Then
                objHost.BorderSides = ToolStripStatusLabelBorderSides.All
                objHost.BorderStyle = Border3DStyle.Flat
            End If
            Select Case _eTextAlignment
                Case StringAlignment.Center : objHost.TextAlign = ContentAlignment.MiddleCenter
                Case StringAlignment.Far : objHost.TextAlign = ContentAlignment.MiddleRight
                Case Else : objHost.TextAlign = ContentAlignment.MiddleLeft
            End Select
        End Sub

        Private Sub Host_Click(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
    End Class

End Namespace
