' Stand-in for ComponentOne C1.Win.Ribbon items: tabs, groups, the application menu, the quick-access and other tool
' bars, buttons, split buttons, toggle buttons, check boxes, text and numeric boxes, labels, separators and list items.
' Each item builds the tool-strip items that show it (its proxies), keeps them in step with its properties, and raises
' its own events, with the item as sender, when the user works them.
Imports System.ComponentModel

Namespace C1.Win.Ribbon

    ' Hosts a box at the width its item asks for (Mono's tool strips size text boxes to nothing).
    Friend Class SizedHost
        Inherits ToolStripControlHost

        Private ReadOnly _width As Integer

        Friend Sub New(c As Control, width As Integer)
            MyBase.New(c)
            _width = width
            ' Mono's ToolStripControlHost disposes its control from the finalizer, on the finalizer thread, which
            ' lays out a strip that is already gone: the host is disposed with its strip instead.
            GC.SuppressFinalize(Me)
        End Sub

        Public Overrides Function GetPreferredSize(constrainingSize As Size) As Size
            Return New Size(_width, MyBase.GetPreferredSize(constrainingSize).Height)
        End Function
    End Class

    Public Class RibbonComponent
        Inherits Component

        Private _text As String = ""
        Private _enabled As Boolean = True
        Private _visible As Boolean = True
        Private _toolTip As String = ""
        Friend Host As IRibbonHost

        Public Property Name As String = ""
        Public Property Tag As Object

        Public Overridable Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                If value Is Nothing Then value = ""
                If value = _text Then Return
                _text = value
                SyncProxies()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                SyncProxies()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                SyncProxies()
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = If(value, "")
                SyncProxies()
            End Set
        End Property

        Friend Overridable Sub SyncProxies()
        End Sub

        ' A collection of this component changed: the control showing it builds its items again.
        Friend Sub RebuildHost()
            If Host IsNot Nothing Then Host.Rebuild()
        End Sub

    End Class

    Public Class RibbonItem
        Inherits RibbonComponent

        ''' <summary>
        ''' Every tool-strip item that CreateProxies builds is kept here, so each property change is
        ''' pushed to all of them through Sync. ComponentOne's ribbon draws its items itself and
        ''' does not show them through tool-strip items.
        ''' </summary>
        Private ReadOnly _proxies As New List(Of ToolStripItem)
        Private _id As Object
        Private _largeImage As Image
        Private _smallImage As Image

        Public Event Click As EventHandler
        Public Event MouseEnter As EventHandler

        Public Sub New()
            IconSet = New IconSet(Me)
        End Sub

        Public ReadOnly Property IconSet As IconSet
        Public Property ShortcutKeys As Keys

        Public Property LargeImage As Image
            Get
                Return _largeImage
            End Get
            Set(value As Image)
                _largeImage = value
                SyncProxies()
            End Set
        End Property

        Public Property SmallImage As Image
            Get
                Return _smallImage
            End Get
            Set(value As Image)
                _smallImage = value
                SyncProxies()
            End Set
        End Property

        ' Read and written late-bound by the program: ID is the command number (the Tag unless set), Caption the
        ' text, Image the small image; AccessibleDescription and Html are kept.
        Public Property ID As Object
            Get
                Return If(_id, Tag)
            End Get
            Set(value As Object)
                _id = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property Image As Image
            Get
                Return SmallImage
            End Get
            Set(value As Image)
                SmallImage = value
            End Set
        End Property

        Public Property AccessibleDescription As String
        Public Property Html As String

        ' The image shown: the large one, else the small one, else the largest of the icon set.
        Private Function ShownImage() As Image
            If _largeImage IsNot Nothing Then Return _largeImage
            If _smallImage IsNot Nothing Then Return _smallImage
            Return IconSet.Where(Function(i) i.Image IsNot Nothing).OrderByDescending(Function(i) i.Size.Width).Select(Function(i) i.Image).FirstOrDefault()
        End Function

        ' The tool-strip items that show this item, inside a drop-down menu when menu is set.
        Friend Overridable Function CreateProxies(menu As Boolean) As ToolStripItem()
            Dim p As ToolStripItem = If(menu, New ToolStripMenuItem(), DirectCast(New ToolStripButton(), ToolStripItem))
            AddHandler p.Click, Sub(s, e) DoClick()
            Return Attach(p)
        End Function

        Friend Function Attach(ParamArray proxies() As ToolStripItem) As ToolStripItem()
            For Each p As ToolStripItem In proxies
                p.Tag = Me
                AddHandler p.MouseEnter, AddressOf ProxyMouseEnter
                _proxies.Add(p)
                Sync(p)
            Next
            Return proxies
        End Function

        Friend Sub Detach(p As ToolStripItem)
            _proxies.Remove(p)
        End Sub

        Friend Overrides Sub SyncProxies()
            For Each p As ToolStripItem In _proxies
                Sync(p)
            Next
        End Sub

        Protected Overridable Function ProxyText(p As ToolStripItem) As String
            Return Text
        End Function

        Protected Overridable Sub Sync(p As ToolStripItem)
            Dim t As String = ProxyText(p)
            If p.Text <> t Then p.Text = t
            p.Enabled = Enabled
            p.Visible = Visible
            p.ToolTipText = ToolTip
            If TypeOf p Is ToolStripButton OrElse TypeOf p Is ToolStripDropDownItem Then
                p.Image = ShownImage()
                p.DisplayStyle = If(p.Image Is Nothing, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText)
            End If
        End Sub

        Friend Overridable Sub DoClick()
            RaiseEvent Click(Me, EventArgs.Empty)
            RaiseRibbonEvent(RibbonEventType.Click)
        End Sub

        Protected Sub RaiseRibbonEvent(type As RibbonEventType)
            If Host IsNot Nothing Then Host.OnItemEvent(Me, type)
        End Sub

        Private Sub ProxyMouseEnter(sender As Object, e As EventArgs)
            RaiseEvent MouseEnter(Me, e)
            RaiseRibbonEvent(RibbonEventType.MouseEnter)
        End Sub

    End Class

    Public Class RibbonButton
        Inherits RibbonItem
    End Class

    Public Class RibbonToggleButton
        Inherits RibbonItem

        Private _pressed As Boolean

        Public Event PressedChanged As EventHandler

        Public Property Pressed As Boolean
            Get
                Return _pressed
            End Get
            Set(value As Boolean)
                If value = _pressed Then Return
                _pressed = value
                SyncProxies()
                RaiseEvent PressedChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub Sync(p As ToolStripItem)
            MyBase.Sync(p)
            If TypeOf p Is ToolStripButton Then DirectCast(p, ToolStripButton).Checked = _pressed
            If TypeOf p Is ToolStripMenuItem Then DirectCast(p, ToolStripMenuItem).Checked = _pressed
        End Sub

        ' A click toggles the button, then raises Click, so Click handlers read the new state.
        Friend Overrides Sub DoClick()
            Pressed = Not _pressed
            MyBase.DoClick()
        End Sub
    End Class

    Public Class RibbonCheckBox
        Inherits RibbonItem

        Private _checked As Boolean

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If value = _checked Then Return
                _checked = value
                SyncProxies()
                ' The change reaches only the host, as a ribbon event. Unlike ComponentOne's
                ' RibbonCheckBox, which raises a CheckedChanged event on the item itself, this
                ' stub gives the item no such event.
                RaiseRibbonEvent(RibbonEventType.CheckedChanged)
            End Set
        End Property

        Friend Overrides Function CreateProxies(menu As Boolean) As ToolStripItem()
            If menu Then Return MyBase.CreateProxies(True)
            Dim box As New CheckBox With {.AutoCheck = False, .AutoSize = True}
            AddHandler box.Click, Sub(s, e) DoClick()
            Return Attach(New ToolStripControlHost(box))
        End Function

        Protected Overrides Sub Sync(p As ToolStripItem)
            MyBase.Sync(p)
            If TypeOf p Is ToolStripControlHost Then DirectCast(DirectCast(p, ToolStripControlHost).Control, CheckBox).Checked = _checked
            If TypeOf p Is ToolStripMenuItem Then DirectCast(p, ToolStripMenuItem).Checked = _checked
        End Sub

        ' A click toggles the box, then raises Click, so Click handlers read the new state.
        Friend Overrides Sub DoClick()
            Checked = Not _checked
            MyBase.DoClick()
        End Sub
    End Class

    Public Class RibbonSeparator
        Inherits RibbonItem

        Friend Overrides Function CreateProxies(menu As Boolean) As ToolStripItem()
            Return Attach(New ToolStripSeparator())
        End Function

        Protected Overrides Function ProxyText(p As ToolStripItem) As String
            Return ""
        End Function
    End Class

    Public Class RibbonLabel
        Inherits RibbonItem

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Friend Overrides Function CreateProxies(menu As Boolean) As ToolStripItem()
            Return Attach(New ToolStripLabel())
        End Function
    End Class

    ' A text box with its label in front. Typing changes Text; Enter, or leaving the box after a change, commits it
    ' (ChangeCommitted); a click in the box raises Click.
    Public Class RibbonTextBox
        Inherits RibbonItem

        Public Event ChangeCommitted As EventHandler
        Public Event KeyPress As KeyPressEventHandler

        Public Property Label As String = ""
        Public Property TextAreaWidth As Integer = 80

        Friend Overrides Function CreateProxies(menu As Boolean) As ToolStripItem()
            Dim box As New TextBox()
            AddHandler box.TextChanged, Sub(s, e) Text = box.Text
            AddHandler box.KeyPress, Sub(s, e) RaiseEvent KeyPress(Me, e)
            AddHandler box.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then Commit(box)
            AddHandler box.Leave, Sub(s, e) If box.Modified Then Commit(box)
            AddHandler box.Click, Sub(s, e) DoClick()
            Dim host As New SizedHost(box, TextAreaWidth)
            If Label = "" Then Return Attach(host)
            Return Attach(New ToolStripLabel(), host)
        End Function

        Protected Overrides Function ProxyText(p As ToolStripItem) As String
            Return If(TypeOf p Is ToolStripControlHost, Text, Label)
        End Function

        Private Sub Commit(box As TextBox)
            box.Modified = False
            RaiseEvent ChangeCommitted(Me, EventArgs.Empty)
            RaiseRibbonEvent(RibbonEventType.ChangeCommitted)
        End Sub
    End Class

    ' A number box (a NumericUpDown with its label in front); Text is its value, kept between 0 and Maximum.
    Public Class RibbonNumericBox
        Inherits RibbonItem

        Private _value As Decimal
        Private _increment As Decimal = 1D
        Private _maximum As Decimal = 100D

        Public Property Label As String = ""
        Public Property LabelWidth As Integer
        Public Property TextAreaWidth As Integer = 60
        Public Property TextAlign As HorizontalAlignment = HorizontalAlignment.Left

        Public Property Increment As Decimal
            Get
                Return _increment
            End Get
            Set(value As Decimal)
                _increment = value
                SyncProxies()
            End Set
        End Property

        Public Property Maximum As Decimal
            Get
                Return _maximum
            End Get
            Set(value As Decimal)
                _maximum = value
                SetValue(_value)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return _value.ToString()
            End Get
            Set(value As String)
                Dim d As Decimal
                If Decimal.TryParse(value, d) Then SetValue(d)
            End Set
        End Property

        Private Sub SetValue(d As Decimal)
            _value = Math.Min(Math.Max(d, 0D), _maximum)
            SyncProxies()
        End Sub

        Private Shared Function Scale(d As Decimal) As Integer
            Return (Decimal.GetBits(d)(3) >> 16) And &HFF
        End Function

        Friend Overrides Function CreateProxies(menu As Boolean) As ToolStripItem()
            Dim box As New NumericUpDown With {.Width = TextAreaWidth, .TextAlign = TextAlign}
            AddHandler box.ValueChanged, Sub(s, e) If box.Value <> _value Then SetValue(box.Value)
            AddHandler box.Click, Sub(s, e) DoClick()
            Dim host As New SizedHost(box, TextAreaWidth)
            If Label = "" Then Return Attach(host)
            Dim caption As New ToolStripLabel()
            If LabelWidth > 0 Then caption.AutoSize = False : caption.Width = LabelWidth
            Return Attach(caption, host)
        End Function

        Protected Overrides Function ProxyText(p As ToolStripItem) As String
            Return If(TypeOf p Is ToolStripControlHost, Text, Label)
        End Function

        Protected Overrides Sub Sync(p As ToolStripItem)
            If TypeOf p Is ToolStripControlHost Then
                Dim box As NumericUpDown = DirectCast(DirectCast(p, ToolStripControlHost).Control, NumericUpDown)
                box.Maximum = _maximum
                box.Increment = _increment
                box.DecimalPlaces = Math.Max(Scale(_increment), Scale(_value))
                box.Value = _value
                p.Enabled = Enabled
                p.Visible = Visible
                p.ToolTipText = ToolTip
            Else
                MyBase.Sync(p)
            End If
        End Sub
    End Class

    ' A button with a drop-down of its own items.
    Public Class RibbonSplitButton
        Inherits RibbonItem

        Public Sub New()
            Items = New RibbonItemCollection(Me)
        End Sub

        Public ReadOnly Property Items As RibbonItemCollection

        Friend Overrides Function CreateProxies(menu As Boolean) As ToolStripItem()
            Dim p As ToolStripDropDownItem
            If menu Then
                p = New ToolStripMenuItem()
                AddHandler p.Click, Sub(s, e) DoClick()
            Else
                Dim split As New ToolStripSplitButton()
                AddHandler split.ButtonClick, Sub(s, e) DoClick()
                p = split
            End If
            AddItems(Host, p.DropDownItems, Items, True)
            Return Attach(p)
        End Function
    End Class

    ' An entry of a list (the recent files of the application menu): its labels' text, clickable when AllowSelection.
    Public Class RibbonListItem
        Inherits RibbonItem

        Public Sub New()
            Items = New RibbonItemCollection(Me)
        End Sub

        Public Sub New(item As RibbonItem)
            Me.New()
            Items.Add(item)
        End Sub

        Public ReadOnly Property Items As RibbonItemCollection
        Public Property AllowSelection As Boolean = True

        Friend Overrides Function CreateProxies(menu As Boolean) As ToolStripItem()
            If Items.Count > 0 AndAlso Items.All(Function(i) TypeOf i Is RibbonSeparator) Then Return Attach(New ToolStripSeparator())
            Dim p As ToolStripItem = If(menu, New ToolStripMenuItem(), DirectCast(New ToolStripButton(), ToolStripItem))
            AddHandler p.Click, Sub(s, e) If AllowSelection Then DoClick()
            Return Attach(p)
        End Function

        Protected Overrides Function ProxyText(p As ToolStripItem) As String
            Return String.Join(" ", Items.OfType(Of RibbonLabel)().Select(Function(l) l.Text))
        End Function
    End Class

    ' A group of a tab: shown as its caption ahead of its items.
    Public Class RibbonGroup
        Inherits RibbonItem

        Public Sub New()
            Items = New RibbonItemCollection(Me)
        End Sub

        Public ReadOnly Property Items As RibbonItemCollection

        Friend Overrides Function CreateProxies(menu As Boolean) As ToolStripItem()
            Return Attach(New ToolStripLabel() With {.ForeColor = SystemColors.GrayText})
        End Function
    End Class

    ' A tab: shown as a header button that selects it; the ribbon shows the selected tab's groups.
    Public Class RibbonTab
        Inherits RibbonItem

        Private _wantsSelection As Boolean

        Public Sub New()
            Groups = New RibbonGroupCollection(Me)
        End Sub

        Public ReadOnly Property Groups As RibbonGroupCollection

        Public Property Selected As Boolean
            Get
                Dim r As C1Ribbon = TryCast(Host, C1Ribbon)
                Return If(r Is Nothing, _wantsSelection, r.SelectedTab Is Me)
            End Get
            Set(value As Boolean)
                _wantsSelection = value
                Dim r As C1Ribbon = TryCast(Host, C1Ribbon)
                If value AndAlso r IsNot Nothing Then r.SelectTab(Me)
            End Set
        End Property

        Friend ReadOnly Property WantsSelection As Boolean
            Get
                Return _wantsSelection
            End Get
        End Property

        Friend Overrides Function CreateProxies(menu As Boolean) As ToolStripItem()
            Dim p As New ToolStripButton()
            AddHandler p.Click, Sub(s, e) Selected = True
            Return Attach(p)
        End Function

        Protected Overrides Sub Sync(p As ToolStripItem)
            MyBase.Sync(p)
            If TypeOf p Is ToolStripButton Then DirectCast(p, ToolStripButton).Checked = Selected
        End Sub
    End Class

    ' The application menu: a drop-down button listing the left, right and bottom panes' items.
    Public Class RibbonApplicationMenu
        Inherits RibbonItem

        Public Sub New()
            LeftPaneItems = New RibbonItemCollection(Me)
            RightPaneItems = New RibbonItemCollection(Me)
            BottomPaneItems = New RibbonItemCollection(Me)
        End Sub

        Public ReadOnly Property LeftPaneItems As RibbonItemCollection
        Public ReadOnly Property RightPaneItems As RibbonItemCollection
        Public ReadOnly Property BottomPaneItems As RibbonItemCollection
        Public Property DropDownWidth As Integer

        Friend Overrides Function CreateProxies(menu As Boolean) As ToolStripItem()
            Dim p As New ToolStripDropDownButton()
            p.DropDown.MinimumSize = New Size(DropDownWidth, 0)
            ' The three panes go into one drop-down list in the order left, right, bottom, with a
            ' separator before each pane that is not empty and not first. ComponentOne's
            ' application menu shows them as separate panes side by side.
            For Each pane As RibbonItemCollection In {LeftPaneItems, RightPaneItems, BottomPaneItems}
                If pane.Count = 0 Then Continue For
                If p.DropDownItems.Count > 0 Then p.DropDownItems.Add(New ToolStripSeparator())
                AddItems(Host, p.DropDownItems, pane, True)
            Next
            Return Attach(p)
        End Function
    End Class

    ' The quick-access tool bar: its items are shown after the application menu.
    Public Class RibbonQat
        Inherits RibbonComponent

        Public Sub New()
            ItemLinks = New RibbonItemCollection(Me)
        End Sub

        Public ReadOnly Property ItemLinks As RibbonItemCollection
    End Class

    ' Tool bars the designer names; the program puts no items on them.
    Public Class RibbonTopToolBar
        Inherits RibbonComponent
    End Class

    Public Class RibbonConfigToolBar
        Inherits RibbonComponent
    End Class

    Public Class RibbonBottomToolBar
        Inherits RibbonComponent
    End Class

End Namespace
