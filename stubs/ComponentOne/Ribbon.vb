' Stand-in for ComponentOne C1.Win.Ribbon: the C1Ribbon and C1StatusBar controls and the ribbon collections and events.
' C1Ribbon (docked top) shows the application menu, the quick-access items and the tab headers on one tool strip and
' the groups of the selected tab on a second one; C1StatusBar (a StatusStrip) shows its left-pane items. Every item is
' shown by tool-strip items built from it (RibbonItems.vb), which raise the item's events with the item as sender.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace C1.Win.Ribbon

    ' What C1Ribbon and C1StatusBar do for the items they show.
    Friend Interface IRibbonHost
        Sub Rebuild()
        Sub OnItemEvent(item As RibbonItem, type As RibbonEventType)
    End Interface

    Public Enum RibbonEventType
        ChangeCommitted
        CheckedChanged
        Click
        MouseEnter
    End Enum

    Public Class RibbonEventArgs
        Inherits EventArgs

        Public Sub New(eventType As RibbonEventType)
            Me.EventType = eventType
        End Sub

        Public ReadOnly Property EventType As RibbonEventType
    End Class

    Public Delegate Sub RibbonEventHandler(sender As Object, e As RibbonEventArgs)

    ' A collection that tells the control showing it to rebuild when its content changes.
    Public MustInherit Class RibbonCollectionBase(Of T)
        Inherits Collection(Of T)

        Private ReadOnly _owner As Object

        Friend Sub New(owner As Object)
            _owner = owner
        End Sub

        Private Sub Changed()
            If TypeOf _owner Is IRibbonHost Then
                DirectCast(_owner, IRibbonHost).Rebuild()
            ElseIf TypeOf _owner Is RibbonComponent Then
                DirectCast(_owner, RibbonComponent).RebuildHost()
            End If
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Changed()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed()
        End Sub
    End Class

    Public Class RibbonItemCollection
        Inherits RibbonCollectionBase(Of RibbonItem)

        Friend Sub New(owner As Object)
            MyBase.New(owner)
        End Sub
    End Class

    Public Class RibbonGroupCollection
        Inherits RibbonCollectionBase(Of RibbonGroup)

        Friend Sub New(owner As Object)
            MyBase.New(owner)
        End Sub
    End Class

    Public Class RibbonTabCollection
        Inherits RibbonCollectionBase(Of RibbonTab)

        Friend Sub New(owner As Object)
            MyBase.New(owner)
        End Sub
    End Class

    Public Class IconSet
        Inherits Collection(Of C1.Framework.C1BitmapIcon)

        Private ReadOnly _owner As RibbonItem

        Friend Sub New(owner As RibbonItem)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As C1.Framework.C1BitmapIcon)
            MyBase.InsertItem(index, item)
            _owner.SyncProxies()
        End Sub
    End Class

    Friend Module RibbonProxies

        ' Disposes the tool-strip items built for ribbon items and unlinks them from their items.
        Friend Sub Release(items As ToolStripItemCollection)
            For Each p As ToolStripItem In items.Cast(Of ToolStripItem)().ToList()
                If TypeOf p Is ToolStripDropDownItem Then Release(DirectCast(p, ToolStripDropDownItem).DropDownItems)
                If TypeOf p.Tag Is RibbonItem Then DirectCast(p.Tag, RibbonItem).Detach(p)
                p.Dispose()
            Next
            items.Clear()
        End Sub

        Friend Sub AddItems(host As IRibbonHost, target As ToolStripItemCollection, items As IEnumerable(Of RibbonItem), menu As Boolean)
            For Each it As RibbonItem In items
                it.Host = host
                target.AddRange(it.CreateProxies(menu))
            Next
        End Sub

    End Module

    Public Class C1Ribbon
        Inherits Control
        Implements ISupportInitialize, IRibbonHost, IMessageFilter

        Private ReadOnly _bar As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top}
        Private ReadOnly _body As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top, .AutoSize = False, .ImageScalingSize = New Size(32, 32)}
        Private _initializing As Boolean
        Private _selected As RibbonTab
        Private _menu As New RibbonApplicationMenu()
        Private _qat As New RibbonQat()

        Public Event RibbonEvent As RibbonEventHandler

        Public Sub New()
            Tabs = New RibbonTabCollection(Me)
            Dock = DockStyle.Top
            Controls.Add(_body)
            Controls.Add(_bar)
            Rebuild()
        End Sub

        Public ReadOnly Property Tabs As RibbonTabCollection

        Public ReadOnly Property ApplicationMenu As RibbonApplicationMenu
            Get
                Return _menu
            End Get
        End Property

        Public Property ApplicationMenuHolder As RibbonApplicationMenu
            Get
                Return _menu
            End Get
            Set(value As RibbonApplicationMenu)
                _menu = value
                Rebuild()
            End Set
        End Property

        Public Property QatHolder As RibbonQat
            Get
                Return _qat
            End Get
            Set(value As RibbonQat)
                _qat = value
                Rebuild()
            End Set
        End Property

        ''' <summary>
        ''' These holders and ChildCaptionInSquareBrackets are stored but never read in this stub:
        ''' Rebuild builds the bar only from the application menu, the tabs and the quick-access
        ''' items, unlike C1Ribbon, which shows the items of its top, config and bottom tool bars.
        ''' </summary>
        Public Property TopToolBarHolder As RibbonTopToolBar
        Public Property ConfigToolBarHolder As RibbonConfigToolBar
        Public Property BottomToolBarHolder As RibbonBottomToolBar
        Public Property ChildCaptionInSquareBrackets As Boolean

        Friend ReadOnly Property SelectedTab As RibbonTab
            Get
                Return _selected
            End Get
        End Property

        Friend Sub SelectTab(tab As RibbonTab)
            _selected = tab
            If _initializing Then Return
            For Each t As RibbonTab In Tabs
                t.SyncProxies()
            Next
            BuildBody()
        End Sub

        Friend Sub Rebuild() Implements IRibbonHost.Rebuild
            If _initializing Then Return
            Release(_bar.Items)
            _menu.Host = Me
            _bar.Items.AddRange(_menu.CreateProxies(False))
            ' The tab headers come before the quick-access items, so that a narrow window overflows the latter.
            If Not Tabs.Contains(_selected) Then _selected = If(Tabs.FirstOrDefault(Function(t) t.WantsSelection), Tabs.FirstOrDefault())
            AddItems(Me, _bar.Items, Tabs, False)
            _bar.Items.Add(New ToolStripSeparator())
            _qat.Host = Me
            AddItems(Me, _bar.Items, _qat.ItemLinks, False)
            BuildBody()
        End Sub

        ' The selected tab's groups: each group's caption, then its items, groups parted by separators.
        Private Sub BuildBody()
            Release(_body.Items)
            If _selected IsNot Nothing Then
                For Each g As RibbonGroup In _selected.Groups
                    If _body.Items.Count > 0 Then _body.Items.Add(New ToolStripSeparator())
                    g.Host = Me
                    _body.Items.AddRange(g.CreateProxies(False))
                    AddItems(Me, _body.Items, g.Items, False)
                Next
            End If
            ' Sized by hand: Mono's tool strips do not grow for large icons.
            _body.Height = Math.Max(25, _body.Items.Cast(Of ToolStripItem)().Select(Function(i) i.GetPreferredSize(Size.Empty).Height + 4).DefaultIfEmpty(0).Max())
            Height = _bar.Height + _body.Height
        End Sub

        Friend Sub OnItemEvent(item As RibbonItem, type As RibbonEventType) Implements IRibbonHost.OnItemEvent
            RaiseEvent RibbonEvent(item, New RibbonEventArgs(type))
        End Sub

        ' Every item the ribbon shows, for the shortcut keys.
        Private Iterator Function AllItems(items As IEnumerable(Of RibbonItem)) As IEnumerable(Of RibbonItem)
            For Each it As RibbonItem In items
                Yield it
                If TypeOf it Is RibbonSplitButton Then
                    For Each s As RibbonItem In AllItems(DirectCast(it, RibbonSplitButton).Items)
                        Yield s
                    Next
                End If
            Next
        End Function

        ' A key with modifiers pressed while the ribbon's form is active clicks the item whose ShortcutKeys it is.
        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            If m.Msg <> &H100 AndAlso m.Msg <> &H104 Then Return False
            If ModifierKeys = Keys.None Then Return False
            Dim f As Form = FindForm()
            If f Is Nothing OrElse Not f.ContainsFocus Then Return False
            Dim key As Keys = CType(m.WParam.ToInt32() And &HFFFF, Keys) Or ModifierKeys
            Dim all = AllItems(Tabs.SelectMany(Function(t) t.Groups).SelectMany(Function(g) g.Items).Concat(_menu.LeftPaneItems).Concat(_qat.ItemLinks))
            Dim hit As RibbonItem = all.FirstOrDefault(Function(it) it.ShortcutKeys = key AndAlso it.Enabled)
            If hit Is Nothing Then Return False
            hit.DoClick()
            Return True
        End Function

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Application.AddMessageFilter(Me)
        End Sub

        Protected Overrides Sub OnHandleDestroyed(e As EventArgs)
            Application.RemoveMessageFilter(Me)
            MyBase.OnHandleDestroyed(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Rebuild()
        End Sub

    End Class

    Public Class C1StatusBar
        Inherits StatusStrip
        Implements ISupportInitialize, IRibbonHost

        Private _initializing As Boolean

        Public Sub New()
            LeftPaneItems = New RibbonItemCollection(Me)
        End Sub

        Public ReadOnly Property LeftPaneItems As RibbonItemCollection

        Friend Sub Rebuild() Implements IRibbonHost.Rebuild
            If _initializing Then Return
            Release(Items)
            AddItems(Me, Items, LeftPaneItems, False)
        End Sub

        Friend Sub OnItemEvent(item As RibbonItem, type As RibbonEventType) Implements IRibbonHost.OnItemEvent
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Rebuild()
        End Sub

    End Class

End Namespace
