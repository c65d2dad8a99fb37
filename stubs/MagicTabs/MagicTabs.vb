' Stand-in for Crownwood.Magic.Controls TabControl and TabPage, from the Magic control library that
' the workspace tabs were written against and that no registry serves. Only the members ElriRix
' calls, built on Windows Forms: a strip of tab buttons with a close button above the selected page.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Crownwood.Magic.Controls

    ''' <summary>A page of the tab control; its Title is the tab's caption.</summary>
    Public Class TabPage
        Inherits Panel

        Private _strTitle As String = ""
        Friend Owner As TabControl

        Public Property Title As String
            Get
                Return _strTitle
            End Get
            Set(ByVal value As String)
                _strTitle = value
                If Owner IsNot Nothing Then Owner.ShowTabs()
            End Set
        End Property

        ''' <summary>Setting it True brings the page to the front.</summary>
        Public Property Selected As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedTab Is Me
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Owner IsNot Nothing Then Owner.SelectedTab = Me
            End Set
        End Property
    End Class

    Public Class TabControl
        Inherits Panel

        Private ReadOnly _objTabStrip As New ToolStrip
        Private ReadOnly _objCloseButton As New ToolStripButton("X")
        Private _intSelectedIndex As Integer = -1

        Public Event SelectionChanged As EventHandler
        Public Event ClosePressed As EventHandler

        Public Sub New()
            TabPages = New TabPageCollection(Me)
            _objTabStrip.Dock = DockStyle.Top
            _objTabStrip.GripStyle = ToolStripGripStyle.Hidden
            _objCloseButton.Alignment = ToolStripItemAlignment.Right
            _objCloseButton.Name = "Close"
            _objCloseButton.ToolTipText = "Close"
            _objCloseButton.Visible = False
            AddHandler _objCloseButton.Click, AddressOf CloseButton_Click
            _objTabStrip.Items.Add(_objCloseButton)
            Controls.Add(_objTabStrip)
        End Sub

        Public ReadOnly Property TabPages As TabPageCollection

        ''' <summary>True wraps the tab buttons onto further rows, the close button after the last.</summary>
        Public Property Multiline As Boolean
            Get
                Return _objTabStrip.LayoutStyle = ToolStripLayoutStyle.Flow
            End Get
            Set(ByVal value As Boolean)
                ' A flow lays out no item on the right.
                If value Then
                    _objTabStrip.LayoutStyle = ToolStripLayoutStyle.Flow
                    _objCloseButton.Alignment = ToolStripItemAlignment.Left
                Else
                    _objTabStrip.LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow
                    _objCloseButton.Alignment = ToolStripItemAlignment.Right
                End If
            End Set
        End Property

        Public Property PositionTop As Boolean = True
        Public Property IDEPixelArea As Boolean

        Public Property ShowClose As Boolean
            Get
                Return _objCloseButton.Visible
            End Get
            Set(ByVal value As Boolean)
                _objCloseButton.Visible = value
            End Set
        End Property

        ''' <summary>Changing it shows that page alone and raises SelectionChanged.</summary>
        Public Property SelectedIndex As Integer
            Get
                Return _intSelectedIndex
            End Get
            Set(ByVal value As Integer)
                If value = _intSelectedIndex Then Exit Property
                _intSelectedIndex = value
                ShowSelection()
                RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SelectedTab As TabPage
            Get
                If _intSelectedIndex < 0 Then Return Nothing
                Return TabPages(_intSelectedIndex)
            End Get
            Set(ByVal value As TabPage)
                SelectedIndex = TabPages.IndexOf(value)
            End Set
        End Property

        ''' <summary>Rebuilds the tab buttons, one a page, the selected one pressed.</summary>
        Friend Sub ShowTabs()
            _objTabStrip.Items.Clear()
            For intIndex As Integer = 0 To TabPages.Count - 1
                Dim objTab As New ToolStripButton(TabPages(intIndex).Title)
                objTab.Name = TabPages(intIndex).Title
                objTab.Checked = (intIndex = _intSelectedIndex)
                AddHandler objTab.Click, AddressOf Tab_Click
                _objTabStrip.Items.Add(objTab)
            Next
            ' Added again after the tabs: Mono's flow layout keeps the placement an item was last
            ' given, and adding it gives it a place on the strip.
            _objTabStrip.Items.Add(_objCloseButton)
        End Sub

        ''' <summary>The tab buttons stand first in the strip, in the pages' order.</summary>
        Private Sub Tab_Click(ByVal sender As Object, ByVal e As EventArgs)
            SelectedIndex = _objTabStrip.Items.IndexOf(CType(sender, ToolStripItem))
        End Sub

        Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ClosePressed(Me, EventArgs.Empty)
        End Sub

        Private Sub ShowSelection()
            For intIndex As Integer = 0 To TabPages.Count - 1
                TabPages(intIndex).Visible = (intIndex = _intSelectedIndex)
            Next
            If SelectedTab IsNot Nothing Then SelectedTab.BringToFront()
            ShowTabs()
        End Sub

        Friend Sub PageAdded(ByVal objPage As TabPage)
            objPage.Owner = Me
            objPage.Dock = DockStyle.Fill
            objPage.Visible = False
            Controls.Add(objPage)
            objPage.BringToFront()
            If TabPages.Count = 1 Then SelectedIndex = 0 Else ShowTabs()
        End Sub

        ''' <summary>Removing the selected page selects its neighbour, or none when it was the last.</summary>
        Friend Sub PageRemoved(ByVal objPage As TabPage, ByVal intIndex As Integer)
            objPage.Owner = Nothing
            Controls.Remove(objPage)
            If intIndex = _intSelectedIndex Then
                _intSelectedIndex = -2
                SelectedIndex = Math.Min(intIndex, TabPages.Count - 1)
            Else
                If intIndex < _intSelectedIndex Then _intSelectedIndex -= 1
                ShowTabs()
            End If
        End Sub
    End Class

    Public Class TabPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of TabPage)

        Private ReadOnly _objOwner As TabControl

        Friend Sub New(ByVal objOwner As TabControl)
            _objOwner = objOwner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As TabPage)
            MyBase.InsertItem(index, item)
            _objOwner.PageAdded(item)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim objPage As TabPage = Me(index)
            MyBase.RemoveItem(index)
            _objOwner.PageRemoved(objPage, index)
        End Sub
    End Class

End Namespace
