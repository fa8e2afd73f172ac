' Stand-in for Infragistics.Win.UltraWinToolbars: the toolbars manager, its tools, toolbars and dock areas, built on
' WinForms ToolStrips. Each toolbar shows as a ToolStrip (a MenuStrip for the main menu bar) in the dock area of its
' side; a popup menu tool opens a drop-down built from its tools when it opens, and a context menu set with
' SetContextMenuUltra shows as a ContextMenuStrip. Clicks raise ToolClick with the clicked tool, whose Key tells it.
' As the designer code uses them, the manager's Tools are the shared definitions: a tool placed on a toolbar or in a
' menu with the same key shares their SharedProps (and a popup's tools, a combo's value and list).
Imports System.Collections.ObjectModel

Namespace Infragistics.Win.UltraWinToolbars

    Public Enum DockedPosition
        Left
        Right
        Top
        Bottom
        Floating
    End Enum

    Public Enum ToolDisplayStyle
        [Default]
        ImageOnlyOnToolbars
        ImageAndText
        TextOnlyAlways
        TextOnlyInMenus
    End Enum

    Public Enum GrabHandleStyle
        [Default]
        None
        Standard
    End Enum

    Public Class AppearancesSmall
        Private _appearance As AppearanceBase

        Public Property Appearance() As AppearanceBase
            Get
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(ByVal value As AppearanceBase)
                _appearance = value
            End Set
        End Property

        Friend ReadOnly Property Image() As Image
            Get
                If _appearance Is Nothing Then Return Nothing
                Return _appearance.ImageValue
            End Get
        End Property
    End Class

    Public Class AppearancesLarge
        Inherits AppearancesSmall
    End Class

    ''' <summary>The settings every instance of a tool shares.</summary>
    Public Class SharedProps
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visible As Boolean = True
        Private _toolTipText As String = ""
        Private _displayStyle As ToolDisplayStyle
        Private _shortcut As Shortcut
        Private ReadOnly _small As New AppearancesSmall
        Private ReadOnly _large As New AppearancesLarge
        Friend Tool As ToolBase

        Public Property Caption() As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = value
                Changed()
            End Set
        End Property

        Public Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                Changed()
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Public Property ToolTipText() As String
            Get
                Return _toolTipText
            End Get
            Set(ByVal value As String)
                _toolTipText = value
                Changed()
            End Set
        End Property

        Public Property DisplayStyle() As ToolDisplayStyle
            Get
                Return _displayStyle
            End Get
            Set(ByVal value As ToolDisplayStyle)
                _displayStyle = value
                Changed()
            End Set
        End Property

        Public Property Shortcut() As Shortcut
            Get
                Return _shortcut
            End Get
            Set(ByVal value As Shortcut)
                _shortcut = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property AppearancesSmall() As AppearancesSmall
            Get
                Return _small
            End Get
        End Property

        Public ReadOnly Property AppearancesLarge() As AppearancesLarge
            Get
                Return _large
            End Get
        End Property

        Private Sub Changed()
            If Tool IsNot Nothing AndAlso Tool.ToolbarsManager IsNot Nothing Then Tool.ToolbarsManager.RefreshItems()
        End Sub
    End Class

    ''' <summary>The settings of one placement of a tool.</summary>
    Public Class InstanceProps
        Public IsFirstInGroup As Boolean
        Public Width As Integer
    End Class

    Public MustInherit Class ToolBase
        Private ReadOnly _key As String
        Private ReadOnly _shared As New SharedProps
        Private ReadOnly _instance As New InstanceProps
        Friend RootManager As UltraToolbarsManager
        Friend Collection As ToolsCollection

        Protected Sub New(ByVal key As String)
            _key = key
            _shared.Tool = Me
        End Sub

        Public ReadOnly Property Key() As String
            Get
                Return _key
            End Get
        End Property

        Public ReadOnly Property ToolbarsManager() As UltraToolbarsManager
            Get
                If RootManager IsNot Nothing Then Return RootManager
                If Collection IsNot Nothing Then Return Collection.Manager
                Return Nothing
            End Get
        End Property

        ''' <summary>The manager's tool of this key (the shared definition), or this tool.</summary>
        Friend ReadOnly Property Root() As ToolBase
            Get
                Dim m As UltraToolbarsManager = ToolbarsManager
                If m Is Nothing OrElse RootManager IsNot Nothing Then Return Me
                Dim r As ToolBase = m.Tools.Find(_key)
                If r Is Nothing Then Return Me
                Return r
            End Get
        End Property

        Public ReadOnly Property SharedProps() As SharedProps
            Get
                Dim r As ToolBase = Root
                If r Is Me Then Return _shared
                Return r.SharedProps
            End Get
        End Property

        Public ReadOnly Property InstanceProps() As InstanceProps
            Get
                Return _instance
            End Get
        End Property
    End Class

    Public Class ButtonTool
        Inherits ToolBase

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub
    End Class

    Public Class LabelTool
        Inherits ToolBase

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub
    End Class

    Public Class PopupMenuTool
        Inherits ToolBase
        Private ReadOnly _tools As ToolsCollection
        Private _popup As ContextMenuStrip

        Public Sub New(ByVal key As String)
            MyBase.New(key)
            _tools = New ToolsCollection(Nothing, Me)
        End Sub

        ''' <summary>The tools of the menu (shared by every instance of it).</summary>
        Public ReadOnly Property Tools() As ToolsCollection
            Get
                Dim r As PopupMenuTool = TryCast(Root, PopupMenuTool)
                If r Is Nothing OrElse r Is Me Then Return _tools
                Return r.Tools
            End Get
        End Property

        ''' <summary>Shows the menu at a point of the screen.</summary>
        Public Sub ShowPopup(ByVal location As Point)
            If _popup Is Nothing Then
                _popup = New ContextMenuStrip
                ToolItems.AttachMenu(_popup, Me)
            End If
            _popup.Show(location)
        End Sub

        Public Sub ShowPopup()
            ShowPopup(Cursor.Position)
        End Sub
    End Class

    Public Class ComboBoxTool
        Inherits ToolBase
        Private _valueList As ValueList
        Private _value As Object
        ''' <summary>
        ''' Stored but never applied to the combo's item here, whereas in the library it styles the
        ''' combo's edit portion.
        ''' </summary>
        Public EditAppearance As AppearanceBase

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub

        Public Property ValueList() As ValueList
            Get
                Dim r As ComboBoxTool = DirectCast(Root, ComboBoxTool)
                If r IsNot Me Then Return r.ValueList
                If _valueList Is Nothing Then _valueList = New ValueList
                Return _valueList
            End Get
            Set(ByVal value As ValueList)
                Dim r As ComboBoxTool = DirectCast(Root, ComboBoxTool)
                If r IsNot Me Then
                    r.ValueList = value
                Else
                    _valueList = value
                End If
            End Set
        End Property

        ''' <summary>The data value of the chosen item.</summary>
        Public Property Value() As Object
            Get
                Dim r As ComboBoxTool = DirectCast(Root, ComboBoxTool)
                If r IsNot Me Then Return r.Value
                Return _value
            End Get
            Set(ByVal value As Object)
                Dim r As ComboBoxTool = DirectCast(Root, ComboBoxTool)
                If r IsNot Me Then
                    r.Value = value
                    Return
                End If
                _value = value
                If ToolbarsManager IsNot Nothing Then ToolbarsManager.RefreshItems()
            End Set
        End Property
    End Class

    Public Class ListToolItem
        Private ReadOnly _key As String
        Private _text As String

        Public Sub New(ByVal key As String, ByVal text As String)
            _key = key
            _text = text
        End Sub

        Public ReadOnly Property Key() As String
            Get
                Return _key
            End Get
        End Property

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
            End Set
        End Property
    End Class

    Public Class ListToolItemsCollection
        Inherits Collection(Of ListToolItem)

        Public Overloads Function Add(ByVal key As String, ByVal text As String) As ListToolItem
            Dim item As New ListToolItem(key, text)
            Add(item)
            Return item
        End Function
    End Class

    ''' <summary>A list of items shown in a menu in place of the tool; one item may be the selected one.</summary>
    Public Class ListTool
        Inherits ToolBase
        Private ReadOnly _items As New ListToolItemsCollection
        Private _selected As Integer = -1

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub

        Public ReadOnly Property ListToolItems() As ListToolItemsCollection
            Get
                Dim r As ListTool = DirectCast(Root, ListTool)
                If r IsNot Me Then Return r.ListToolItems
                Return _items
            End Get
        End Property

        Public Property SelectedItemIndex() As Integer
            Get
                Dim r As ListTool = DirectCast(Root, ListTool)
                If r IsNot Me Then Return r.SelectedItemIndex
                Return _selected
            End Get
            Set(ByVal value As Integer)
                Dim r As ListTool = DirectCast(Root, ListTool)
                If r IsNot Me Then
                    r.SelectedItemIndex = value
                Else
                    _selected = value
                End If
            End Set
        End Property
    End Class

    ''' <summary>The tools placed on a toolbar or in a popup menu.</summary>
    Public Class ToolsCollection
        Implements IEnumerable
        Private ReadOnly _items As New List(Of ToolBase)
        Private ReadOnly _toolbar As UltraToolbar
        Private ReadOnly _popup As PopupMenuTool

        Friend Sub New(ByVal toolbar As UltraToolbar, ByVal popup As PopupMenuTool)
            _toolbar = toolbar
            _popup = popup
        End Sub

        Friend ReadOnly Property Manager() As UltraToolbarsManager
            Get
                If _toolbar IsNot Nothing Then Return _toolbar.Manager
                Return _popup.ToolbarsManager
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ToolBase
            Get
                Return _items(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal key As String) As ToolBase
            Get
                For Each t As ToolBase In _items
                    If t.Key = key Then Return t
                Next
                Throw New KeyNotFoundException(key)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Sub AddRange(ByVal tools() As ToolBase)
            For Each t As ToolBase In tools
                t.Collection = Me
                _items.Add(t)
            Next
            Changed()
        End Sub

        ''' <summary>Places a new instance of the manager's tool of this key here (on a toolbar not yet given to a
        ''' manager, the instance is made when the toolbar is added to one).</summary>
        Public Function AddTool(ByVal key As String) As ToolBase
            Dim t As ToolBase
            If Manager Is Nothing Then t = New PendingTool(key) Else t = Instance(key)
            AddRange(New ToolBase() {t})
            Return t
        End Function

        Private Function Instance(ByVal key As String) As ToolBase
            Dim root As ToolBase = Manager.Tools(key)
            Dim t As ToolBase = CType(Activator.CreateInstance(root.GetType(), New Object() {key}), ToolBase)
            t.Collection = Me
            Return t
        End Function

        ''' <summary>Makes the instances that AddTool could not make before there was a manager.</summary>
        Friend Sub ResolvePending()
            For i As Integer = 0 To _items.Count - 1
                If TypeOf _items(i) Is PendingTool Then _items(i) = Instance(_items(i).Key)
            Next
        End Sub

        ''' <summary>A tool added by key before its manager was known.</summary>
        Private Class PendingTool
            Inherits ToolBase

            Friend Sub New(ByVal key As String)
                MyBase.New(key)
            End Sub
        End Class

        Public Sub Remove(ByVal tool As ToolBase)
            _items.Remove(tool)
            Changed()
        End Sub

        Friend Sub RemoveKey(ByVal key As String)
            If _items.RemoveAll(Function(t As ToolBase) t.Key = key) > 0 Then Changed()
        End Sub

        Private Sub Changed()
            If _toolbar IsNot Nothing AndAlso _toolbar.Manager IsNot Nothing Then _toolbar.Manager.Rebuild()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    ''' <summary>The manager's tools: the shared definition of each key.</summary>
    Public Class RootToolsCollection
        Implements IEnumerable
        Private ReadOnly _items As New List(Of ToolBase)
        Private ReadOnly _manager As UltraToolbarsManager

        Friend Sub New(ByVal manager As UltraToolbarsManager)
            _manager = manager
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As ToolBase
            Get
                Return _items(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal key As String) As ToolBase
            Get
                Dim t As ToolBase = Find(key)
                If t Is Nothing Then Throw New KeyNotFoundException(key)
                Return t
            End Get
        End Property

        Friend Function Find(ByVal key As String) As ToolBase
            For Each t As ToolBase In _items
                If t.Key = key Then Return t
            Next
            Return Nothing
        End Function

        Public Function Exists(ByVal key As String) As Boolean
            Return Find(key) IsNot Nothing
        End Function

        Public ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Sub Add(ByVal tool As ToolBase)
            If Exists(tool.Key) Then Throw New ArgumentException("A tool with the key '" & tool.Key & "' already exists.")
            tool.RootManager = _manager
            _items.Add(tool)
            _manager.RefreshItems()
        End Sub

        Public Sub AddRange(ByVal tools() As ToolBase)
            For Each t As ToolBase In tools
                Add(t)
            Next
        End Sub

        ''' <summary>Removes the tool and every instance of it on the toolbars and in the menus.</summary>
        Public Sub Remove(ByVal tool As ToolBase)
            If Not _items.Remove(tool) Then Return
            For Each bar As UltraToolbar In _manager.Toolbars
                bar.Tools.RemoveKey(tool.Key)
            Next
            For Each t As ToolBase In _items
                If TypeOf t Is PopupMenuTool Then DirectCast(t, PopupMenuTool).Tools.RemoveKey(tool.Key)
            Next
            _manager.RefreshItems()
        End Sub

        Public Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    ''' <summary>Settings of the toolbars of a manager, or of one toolbar.</summary>
    Public Class ToolbarSettings
        ''' <summary>
        ''' Of these settings the stub reads only GrabHandleStyle and Appearance from a toolbar's
        ''' own settings, and ToolDisplayStyle from a toolbar's or the manager's. The Allow flags,
        ''' FillEntireRow and BorderStyleDocked have no effect here, so strips cannot be dragged,
        ''' floated, hidden or customized. In the library these settings govern docking, floating,
        ''' hiding and customizing toolbars.
        ''' </summary>
        Public AllowCustomize, AllowDockBottom, AllowDockLeft, AllowDockRight, AllowDockTop, AllowFloating, AllowHiding, FillEntireRow As DefaultableBoolean
        Public BorderStyleDocked As UIElementBorderStyle
        Public GrabHandleStyle As GrabHandleStyle
        Public ToolDisplayStyle As ToolDisplayStyle
        Public Appearance As AppearanceBase
    End Class

    Public Class UltraToolbar
        Private ReadOnly _key As String
        Private ReadOnly _tools As ToolsCollection
        Private ReadOnly _settings As New ToolbarSettings
        Private _text As String
        Friend Manager As UltraToolbarsManager
        Public DockedColumn As Integer
        Public DockedRow As Integer
        Public DockedPosition As DockedPosition = DockedPosition.Top
        ''' <summary>
        ''' These are plain fields here. Changing ShowInToolbarList, IsMainMenuBar, Visible or the
        ''' docked position, row or column alters nothing on screen until the next Rebuild, whereas
        ''' the library's properties take effect at once.
        ''' </summary>
        Public ShowInToolbarList As Boolean = True
        Public IsMainMenuBar As Boolean
        Public Visible As Boolean = True

        Public Sub New(ByVal key As String)
            _key = key
            _text = key
            _tools = New ToolsCollection(Me, Nothing)
        End Sub

        Public ReadOnly Property Key() As String
            Get
                Return _key
            End Get
        End Property

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                ' Setting the text does not change a strip already built, since the strip's text
                ' is copied only in Build. The library shows the new caption at once.
                _text = value
            End Set
        End Property

        Public ReadOnly Property Tools() As ToolsCollection
            Get
                Return _tools
            End Get
        End Property

        Public ReadOnly Property Settings() As ToolbarSettings
            Get
                Return _settings
            End Get
        End Property
    End Class

    Public Class UltraToolbarsCollection
        Inherits Collection(Of UltraToolbar)
        Private ReadOnly _manager As UltraToolbarsManager

        Friend Sub New(ByVal manager As UltraToolbarsManager)
            _manager = manager
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As UltraToolbar
            Get
                For Each bar As UltraToolbar In Me
                    If bar.Key = key Then Return bar
                Next
                Throw New KeyNotFoundException(key)
            End Get
        End Property

        Public Sub AddRange(ByVal toolbars() As UltraToolbar)
            For Each bar As UltraToolbar In toolbars
                Add(bar)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UltraToolbar)
            item.Manager = _manager
            item.Tools.ResolvePending()
            MyBase.InsertItem(index, item)
            _manager.Rebuild()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _manager.Rebuild()
        End Sub
    End Class

    Public Class ToolClickEventArgs
        Inherits EventArgs
        Private ReadOnly _tool As ToolBase
        Private ReadOnly _item As ListToolItem

        Public Sub New(ByVal tool As ToolBase, ByVal listToolItem As ListToolItem)
            _tool = tool
            _item = listToolItem
        End Sub

        Public ReadOnly Property Tool() As ToolBase
            Get
                Return _tool
            End Get
        End Property

        ''' <summary>The clicked item when the tool is a ListTool.</summary>
        Public ReadOnly Property ListToolItem() As ListToolItem
            Get
                Return _item
            End Get
        End Property
    End Class

    Public Class ToolDropdownEventArgs
        Inherits EventArgs
        Private ReadOnly _tool As ToolBase

        Public Sub New(ByVal tool As ToolBase)
            _tool = tool
        End Sub

        Public ReadOnly Property Tool() As ToolBase
            Get
                Return _tool
            End Get
        End Property
    End Class

    Public Class BeforeToolDropdownEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Private ReadOnly _tool As ToolBase

        Public Sub New(ByVal tool As ToolBase)
            _tool = tool
        End Sub

        Public ReadOnly Property Tool() As ToolBase
            Get
                Return _tool
            End Get
        End Property
    End Class

    Public Delegate Sub ToolClickEventHandler(ByVal sender As Object, ByVal e As ToolClickEventArgs)
    Public Delegate Sub ToolDropdownEventHandler(ByVal sender As Object, ByVal e As ToolDropdownEventArgs)
    Public Delegate Sub BeforeToolDropdownEventHandler(ByVal sender As Object, ByVal e As BeforeToolDropdownEventArgs)

    ''' <summary>The strip of one side of the container that shows the toolbars docked there.</summary>
    Public Class UltraToolbarsDockArea
        Inherits Panel
        Private _position As DockedPosition = DockedPosition.Top
        Private _manager As UltraToolbarsManager

        Public Property DockedPosition() As DockedPosition
            Get
                Return _position
            End Get
            Set(ByVal value As DockedPosition)
                _position = value
                Select Case value
                    Case UltraWinToolbars.DockedPosition.Left : Dock = DockStyle.Left
                    Case UltraWinToolbars.DockedPosition.Right : Dock = DockStyle.Right
                    Case UltraWinToolbars.DockedPosition.Bottom : Dock = DockStyle.Bottom
                    Case Else : Dock = DockStyle.Top
                End Select
            End Set
        End Property

        Public Property ToolbarsManager() As UltraToolbarsManager
            Get
                Return _manager
            End Get
            Set(ByVal value As UltraToolbarsManager)
                If _manager IsNot Nothing Then _manager.DockAreas.Remove(Me)
                _manager = value
                If value IsNot Nothing Then
                    value.DockAreas.Add(Me)
                    value.Rebuild()
                End If
            End Set
        End Property

        ''' <summary>Puts a strip for each visible toolbar docked on this side, and sizes the area to them.</summary>
        Friend Sub Build(ByVal toolbars As IEnumerable(Of UltraToolbar))
            Dim vertical As Boolean = Dock = DockStyle.Left OrElse Dock = DockStyle.Right
            SuspendLayout()
            For Each c As Control In New ArrayList(Controls)
                Controls.Remove(c)
                c.Dispose()
            Next
            For Each bar As UltraToolbar In toolbars
                Dim strip As ToolStrip = If(bar.IsMainMenuBar, New MenuStrip, New ToolStrip)
                strip.Tag = bar
                strip.Text = bar.Text
                strip.GripStyle = If(bar.Settings.GrabHandleStyle = GrabHandleStyle.None, ToolStripGripStyle.Hidden, ToolStripGripStyle.Visible)
                If vertical Then
                    strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
                    strip.Dock = DockStyle.Left
                Else
                    ' Tools that do not fit go on to a next row rather than out of sight.
                    If Not bar.IsMainMenuBar Then strip.LayoutStyle = ToolStripLayoutStyle.Flow
                    strip.Dock = DockStyle.Top
                End If
                Dim look As AppearanceBase = If(bar.Settings.Appearance, _manager.Appearance)
                If look IsNot Nothing Then look.ApplyTo(strip)
                ToolItems.Fill(strip.Items, bar.Tools, False, bar)
                Controls.Add(strip)
                strip.BringToFront()
            Next
            ResumeLayout()
            Fit()
        End Sub

        ''' <summary>Sizes the area to its strips (for the width it has, on the top and bottom).</summary>
        Private Sub Fit()
            Dim vertical As Boolean = Dock = DockStyle.Left OrElse Dock = DockStyle.Right
            Dim extent As Integer = 0
            For Each strip As Control In Controls
                If vertical Then
                    extent += strip.PreferredSize.Width
                Else
                    extent += strip.GetPreferredSize(New Size(Math.Max(Width, 1), 0)).Height
                End If
            Next
            If vertical AndAlso Width <> extent Then Width = extent
            If Not vertical AndAlso Height <> extent Then Height = extent
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            Fit()
        End Sub
    End Class

    ''' <summary>Makes the ToolStrip items that show tools, and refreshes them from the tools.</summary>
    Friend NotInheritable Class ToolItems
        Private Sub New()
        End Sub

        ''' <summary>Adds an item for each visible tool (a ListTool gives one item per list item).</summary>
        Friend Shared Sub Fill(ByVal items As ToolStripItemCollection, ByVal tools As ToolsCollection, ByVal inMenu As Boolean, ByVal bar As UltraToolbar)
            For Each t As ToolBase In tools
                If t.InstanceProps.IsFirstInGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator)
                If TypeOf t Is ListTool Then
                    Dim list As ListTool = DirectCast(t, ListTool)
                    For i As Integer = 0 To list.ListToolItems.Count - 1
                        Dim entry As New ToolStripMenuItem(list.ListToolItems(i).Text)
                        entry.Checked = i = list.SelectedItemIndex
                        entry.Tag = New Object() {list, list.ListToolItems(i)}
                        AddHandler entry.Click, AddressOf ListItemClick
                        items.Add(entry)
                    Next
                Else
                    Dim menu As Boolean = inMenu OrElse (bar IsNot Nothing AndAlso bar.IsMainMenuBar)
                    items.Add(Create(t, menu, bar))
                    If Not menu AndAlso TypeOf t Is ButtonTool AndAlso t.SharedProps.Shortcut <> Shortcut.None Then items.Add(ShortcutItem(t))
                End If
            Next
        End Sub

        ''' <summary>A hidden menu item that gives a toolbar button its shortcut key.</summary>
        Private Shared Function ShortcutItem(ByVal t As ToolBase) As ToolStripItem
            Dim item As New ToolStripMenuItem With {.Visible = False}
            Try
                item.ShortcutKeys = CType(CInt(t.SharedProps.Shortcut), Keys)
            Catch ex As System.ComponentModel.InvalidEnumArgumentException
            End Try
            AddHandler item.Click, _
                Sub(sender As Object, e As EventArgs)
                    If t.SharedProps.Enabled AndAlso t.ToolbarsManager IsNot Nothing Then t.ToolbarsManager.OnToolClick(New ToolClickEventArgs(t, Nothing))
                End Sub
            Return item
        End Function

        Private Shared Function Create(ByVal t As ToolBase, ByVal inMenu As Boolean, ByVal bar As UltraToolbar) As ToolStripItem
            Dim item As ToolStripItem
            If TypeOf t Is PopupMenuTool Then
                Dim dd As ToolStripDropDownItem
                If inMenu Then dd = New ToolStripMenuItem Else dd = New ToolStripDropDownButton
                AttachMenu(dd.DropDown, DirectCast(t, PopupMenuTool))
                ' Filled now too, so that the shortcut keys of its items work before it is first opened.
                Fill(dd.DropDownItems, DirectCast(t, PopupMenuTool).Tools, True, Nothing)
                If dd.DropDownItems.Count = 0 Then dd.DropDownItems.Add(New ToolStripMenuItem With {.Enabled = False})
                item = dd
            ElseIf TypeOf t Is LabelTool Then
                item = New ToolStripLabel
            ElseIf TypeOf t Is ComboBoxTool Then
                Dim combo As New ToolStripComboBox
                ' Always a drop-down list here, so no text can be typed, whereas the library's
                ' ComboBoxTool can also be made editable.
                combo.DropDownStyle = ComboBoxStyle.DropDownList
                If t.InstanceProps.Width > 0 Then combo.Width = t.InstanceProps.Width
                AddHandler combo.SelectedIndexChanged, AddressOf ComboChanged
                ' Combos raise AfterToolCloseup here but never BeforeToolDropdown, whereas the
                ' library also raises that event before a combo drops down.
                AddHandler combo.DropDownClosed, AddressOf ComboClosed
                item = combo
            ElseIf inMenu Then
                item = New ToolStripMenuItem
                AddHandler item.Click, AddressOf ItemClick
            Else
                item = New ToolStripButton
                AddHandler item.Click, AddressOf ItemClick
            End If
            item.Tag = t
            AddHandler item.MouseEnter, AddressOf ItemEnter
            Update(item, t, inMenu, bar)
            Return item
        End Function

        ''' <summary>Shows the tool's shared settings on its item.</summary>
        Friend Shared Sub Update(ByVal item As ToolStripItem, ByVal t As ToolBase, ByVal inMenu As Boolean, ByVal bar As UltraToolbar)
            Dim props As SharedProps = t.SharedProps
            Dim image As Image = props.AppearancesSmall.Image
            If image Is Nothing Then image = props.AppearancesLarge.Image
            Dim style As ToolDisplayStyle = props.DisplayStyle
            If style = ToolDisplayStyle.Default AndAlso bar IsNot Nothing Then style = bar.Settings.ToolDisplayStyle
            If style = ToolDisplayStyle.Default AndAlso t.ToolbarsManager IsNot Nothing Then style = t.ToolbarsManager.ToolbarSettings.ToolDisplayStyle
            item.Text = If(props.Caption = "", t.Key, props.Caption)
            item.Enabled = props.Enabled
            item.Visible = props.Visible
            item.ToolTipText = props.ToolTipText
            If TypeOf item Is ToolStripComboBox Then
                Dim combo As ToolStripComboBox = DirectCast(item, ToolStripComboBox)
                Dim tool As ComboBoxTool = DirectCast(t, ComboBoxTool)
                combo.Tag = Nothing
                combo.Items.Clear()
                For Each v As ValueListItem In tool.ValueList.ValueListItems
                    combo.Items.Add(v)
                Next
                combo.SelectedItem = tool.ValueList.ValueListItems.FindByDataValue(tool.Value)
                combo.Tag = t
                Return
            End If
            item.Image = image
            If Not inMenu AndAlso image IsNot Nothing AndAlso (style = ToolDisplayStyle.ImageOnlyOnToolbars OrElse style = ToolDisplayStyle.Default) Then
                item.DisplayStyle = ToolStripItemDisplayStyle.Image
            ElseIf image Is Nothing OrElse style = ToolDisplayStyle.TextOnlyAlways OrElse (inMenu AndAlso style = ToolDisplayStyle.TextOnlyInMenus) Then
                item.DisplayStyle = ToolStripItemDisplayStyle.Text
            Else
                item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            End If
            If TypeOf item Is ToolStripMenuItem AndAlso props.Shortcut <> Shortcut.None Then
                Try
                    DirectCast(item, ToolStripMenuItem).ShortcutKeys = CType(CInt(props.Shortcut), Keys)
                Catch ex As System.ComponentModel.InvalidEnumArgumentException
                End Try
            End If
        End Sub

        ''' <summary>Fills the drop-down from the menu's tools each time it opens, raising the manager's events.</summary>
        Friend Shared Sub AttachMenu(ByVal dropDown As ToolStripDropDown, ByVal menu As PopupMenuTool)
            AttachMenu(dropDown, Function() menu)
        End Sub

        ''' <summary>As above, for a menu found when the drop-down opens (no menu: it does not open).</summary>
        Friend Shared Sub AttachMenu(ByVal dropDown As ToolStripDropDown, ByVal menuOf As Func(Of PopupMenuTool))
            Dim menu As PopupMenuTool = Nothing
            AddHandler dropDown.Opening, _
                Sub(sender As Object, e As System.ComponentModel.CancelEventArgs)
                    menu = menuOf()
                    If menu Is Nothing Then
                        e.Cancel = True
                        Return
                    End If
                    Dim m As UltraToolbarsManager = menu.ToolbarsManager
                    If m IsNot Nothing Then
                        Dim args As New BeforeToolDropdownEventArgs(menu)
                        m.OnBeforeToolDropdown(args)
                        If args.Cancel Then
                            e.Cancel = True
                            Return
                        End If
                    End If
                    dropDown.Items.Clear()
                    Fill(dropDown.Items, menu.Tools, True, Nothing)
                    If dropDown.Items.Count = 0 Then dropDown.Items.Add(New ToolStripMenuItem With {.Enabled = False})
                    e.Cancel = False
                End Sub
            AddHandler dropDown.Closed, _
                Sub(sender As Object, e As ToolStripDropDownClosedEventArgs)
                    If menu IsNot Nothing AndAlso menu.ToolbarsManager IsNot Nothing Then menu.ToolbarsManager.OnAfterToolCloseup(New ToolDropdownEventArgs(menu))
                End Sub
        End Sub

        Private Shared Sub ItemClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim t As ToolBase = DirectCast(DirectCast(sender, ToolStripItem).Tag, ToolBase)
            If t.ToolbarsManager IsNot Nothing Then t.ToolbarsManager.OnToolClick(New ToolClickEventArgs(t, Nothing))
        End Sub

        Private Shared Sub ListItemClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim pair() As Object = DirectCast(DirectCast(sender, ToolStripItem).Tag, Object())
            Dim list As ListTool = DirectCast(pair(0), ListTool)
            Dim item As ListToolItem = DirectCast(pair(1), ListToolItem)
            list.SelectedItemIndex = list.ListToolItems.IndexOf(item)
            If list.ToolbarsManager IsNot Nothing Then list.ToolbarsManager.OnToolClick(New ToolClickEventArgs(list, item))
        End Sub

        Private Shared Sub ItemEnter(ByVal sender As Object, ByVal e As EventArgs)
            Dim t As ToolBase = TryCast(DirectCast(sender, ToolStripItem).Tag, ToolBase)
            ' Raised here with empty event data and only for tool items. The library's
            ' MouseEnterElement carries the UI element entered and also fires for other parts of
            ' the toolbars.
            If t IsNot Nothing AndAlso t.ToolbarsManager IsNot Nothing Then t.ToolbarsManager.OnMouseEnterElement(EventArgs.Empty)
        End Sub

        Private Shared Sub ComboChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim combo As ToolStripComboBox = DirectCast(sender, ToolStripComboBox)
            Dim t As ComboBoxTool = TryCast(combo.Tag, ComboBoxTool)
            Dim v As ValueListItem = TryCast(combo.SelectedItem, ValueListItem)
            If t Is Nothing OrElse v Is Nothing Then Return
            t.ValueList.SelectedIndex = combo.SelectedIndex
            If Not Object.Equals(t.Value, v.DataValue) Then t.Value = v.DataValue
        End Sub

        Private Shared Sub ComboClosed(ByVal sender As Object, ByVal e As EventArgs)
            ComboChanged(sender, e)
            Dim t As ComboBoxTool = TryCast(DirectCast(sender, ToolStripItem).Tag, ComboBoxTool)
            If t IsNot Nothing AndAlso t.ToolbarsManager IsNot Nothing Then t.ToolbarsManager.OnAfterToolCloseup(New ToolDropdownEventArgs(t))
        End Sub

        ''' <summary>Refreshes the items of a strip or drop-down, and of their open drop-downs.</summary>
        Friend Shared Sub RefreshAll(ByVal items As ToolStripItemCollection, ByVal inMenu As Boolean, ByVal bar As UltraToolbar)
            For Each item As ToolStripItem In items
                Dim t As ToolBase = TryCast(item.Tag, ToolBase)
                If t IsNot Nothing Then Update(item, t, inMenu, bar)
                Dim dd As ToolStripDropDownItem = TryCast(item, ToolStripDropDownItem)
                If dd IsNot Nothing AndAlso dd.DropDown.Visible Then RefreshAll(dd.DropDownItems, True, Nothing)
            Next
        End Sub
    End Class

    ''' <summary>Keeps the tools and toolbars of a container and shows them in its dock areas and menus.</summary>
    Public Class UltraToolbarsManager
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly _tools As RootToolsCollection
        Private ReadOnly _toolbars As UltraToolbarsCollection
        Private ReadOnly _settings As New ToolbarSettings
        Private ReadOnly _contextMenus As New Dictionary(Of Control, String)
        Private _container As Control
        Private _initializing As Boolean
        Friend ReadOnly DockAreas As New List(Of UltraToolbarsDockArea)
        Public Appearance As AppearanceBase
        ''' <summary>
        ''' DesignerFlags, ShowFullMenusDelay and ShowShortcutsInToolTips are stored but have no
        ''' effect here. In the library, ShowShortcutsInToolTips adds a tool's shortcut to its tool
        ''' tip, and ShowFullMenusDelay sets when menus expand in full.
        ''' </summary>
        Public DesignerFlags As Integer
        Public ShowFullMenusDelay As Integer
        Public ShowShortcutsInToolTips As Boolean

        Public Event ToolClick As ToolClickEventHandler
        Public Event BeforeToolDropdown As BeforeToolDropdownEventHandler
        Public Event AfterToolCloseup As ToolDropdownEventHandler
        ''' <summary>Raised when the mouse enters a tool.</summary>
        Public Event MouseEnterElement As EventHandler

        Public Sub New()
            _tools = New RootToolsCollection(Me)
            _toolbars = New UltraToolbarsCollection(Me)
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property Tools() As RootToolsCollection
            Get
                Return _tools
            End Get
        End Property

        Public ReadOnly Property Toolbars() As UltraToolbarsCollection
            Get
                Return _toolbars
            End Get
        End Property

        Public ReadOnly Property ToolbarSettings() As ToolbarSettings
            Get
                Return _settings
            End Get
        End Property

        ''' <summary>The control whose sides the toolbars dock to.</summary>
        Public Property DockWithinContainer() As Control
            Get
                Return _container
            End Get
            Set(ByVal value As Control)
                _container = value
                Rebuild()
            End Set
        End Property

        ''' <summary>The key of the popup menu tool shown as the control's context menu ("" when none).</summary>
        Public Function GetContextMenuUltra(ByVal control As Control) As String
            Dim key As String = Nothing
            If _contextMenus.TryGetValue(control, key) Then Return key
            Return String.Empty
        End Function

        Public Sub SetContextMenuUltra(ByVal control As Control, ByVal key As String)
            If String.IsNullOrEmpty(key) Then
                _contextMenus.Remove(control)
                control.ContextMenuStrip = Nothing
                Return
            End If
            _contextMenus(control) = key
            Dim strip As New ContextMenuStrip
            ToolItems.AttachMenu(strip, Function() TryCast(_tools.Find(key), PopupMenuTool))
            control.ContextMenuStrip = strip
        End Sub

        Friend Sub OnToolClick(ByVal e As ToolClickEventArgs)
            RaiseEvent ToolClick(Me, e)
        End Sub

        Friend Sub OnBeforeToolDropdown(ByVal e As BeforeToolDropdownEventArgs)
            RaiseEvent BeforeToolDropdown(Me, e)
        End Sub

        Friend Sub OnAfterToolCloseup(ByVal e As ToolDropdownEventArgs)
            RaiseEvent AfterToolCloseup(Me, e)
        End Sub

        Friend Sub OnMouseEnterElement(ByVal e As EventArgs)
            RaiseEvent MouseEnterElement(Me, e)
        End Sub

        ''' <summary>Builds the strips of every dock area again (dock areas missing for a used side are made).</summary>
        Friend Sub Rebuild()
            If _initializing Then Return
            If _container IsNot Nothing Then
                For Each bar As UltraToolbar In _toolbars
                    ' A floating toolbar gets no dock area and is shown nowhere in this stub,
                    ' whereas the library shows it in a floating window of its own.
                    If bar.DockedPosition <> DockedPosition.Floating AndAlso AreaFor(bar.DockedPosition) Is Nothing Then
                        Dim area As New UltraToolbarsDockArea
                        area.DockedPosition = bar.DockedPosition
                        _container.Controls.Add(area)
                        area.SendToBack()
                        area.ToolbarsManager = Me
                    End If
                Next
            End If
            For Each area As UltraToolbarsDockArea In DockAreas.ToArray()
                Dim bars As New List(Of UltraToolbar)
                For Each bar As UltraToolbar In _toolbars
                    If bar.Visible AndAlso bar.DockedPosition = area.DockedPosition Then bars.Add(bar)
                Next
                ' The sort only orders the strips. Each toolbar still gets its own row (or column,
                ' on the sides), so two toolbars with the same DockedRow are stacked, not placed
                ' side by side at their DockedColumn as in the library.
                bars.Sort(Function(a As UltraToolbar, b As UltraToolbar) If(a.DockedRow <> b.DockedRow, a.DockedRow.CompareTo(b.DockedRow), a.DockedColumn.CompareTo(b.DockedColumn)))
                area.Build(bars)
            Next
        End Sub

        Private Function AreaFor(ByVal position As DockedPosition) As UltraToolbarsDockArea
            For Each area As UltraToolbarsDockArea In DockAreas
                If area.DockedPosition = position Then Return area
            Next
            Return Nothing
        End Function

        ''' <summary>Shows changed tool settings on the items already shown.</summary>
        Friend Sub RefreshItems()
            For Each area As UltraToolbarsDockArea In DockAreas
                For Each c As Control In area.Controls
                    Dim strip As ToolStrip = TryCast(c, ToolStrip)
                    If strip IsNot Nothing Then ToolItems.RefreshAll(strip.Items, TypeOf strip Is MenuStrip, TryCast(strip.Tag, UltraToolbar))
                Next
            Next
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            _initializing = False
            Rebuild()
        End Sub
    End Class

End Namespace
