' Stand-in for Infragistics.Win.UltraWinExplorerBar in its Listbar style: a control that paints its groups one under
' the other, each item as its large image with the text below (a separator item as a line). A click on an item raises
' ItemClick and, for a StateButton item, checks it: the group's checked item is unchecked first, and
' ItemCheckStateChanging may cancel the change. Setting Checked in code goes the same way.
Imports System.Collections.ObjectModel

Namespace Infragistics.Win.UltraWinExplorerBar

    Public Enum UltraExplorerBarStyle
        ExplorerBar
        Listbar
        OutlookNavigationPane
        Toolbox
    End Enum

    Public Enum GroupStyle
        [Default]
        LargeImages
        LargeImagesWithText
        SmallImagesWithText
    End Enum

    Public Enum ItemStyle
        [Default]
        Button
        StateButton
        Separator
    End Enum

    Public Enum ItemSortType
        None
        Ascending
        Descending
    End Enum

    Public Enum SeparatorStyle
        [Default]
        Solid
    End Enum

    Public Class AppearancesSmall
        Private _appearance As AppearanceBase
        Friend Bar As UltraExplorerBar

        Public Property Appearance() As AppearanceBase
            Get
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(ByVal value As AppearanceBase)
                _appearance = value
                If Bar IsNot Nothing Then Bar.Invalidate()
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

    Public Class UltraExplorerBarGroupSettings
        ''' <summary>
        ''' AllowEdit is never read, so item and group text can't be edited in place here.
        ''' Infragistics allows in-place editing when it is True.
        ''' </summary>
        Public AllowEdit As DefaultableBoolean
        Public HeaderVisible As DefaultableBoolean
        Public ItemSort As ItemSortType
        ''' <summary>
        ''' Style is never read: Relayout and OnPaint draw every item as its large image with the
        ''' text under it. Infragistics draws small images or images without text for the other
        ''' group styles.
        ''' </summary>
        Public Style As GroupStyle
        Private ReadOnly _small As New AppearancesSmall

        Public ReadOnly Property AppearancesSmall() As AppearancesSmall
            Get
                Return _small
            End Get
        End Property
    End Class

    Public Class UltraExplorerBarItemSettings
        Public SeparatorStyle As SeparatorStyle
        Public ShowInkButton As ShowInkButton
        ''' <summary>
        ''' ShowToolTips is never read, and OnMouseMove shows any item's ToolTipText. In
        ''' Infragistics, a False value suppresses the tips.
        ''' </summary>
        Public ShowToolTips As DefaultableBoolean
        Public Style As ItemStyle
        Private ReadOnly _small As New AppearancesSmall
        Private ReadOnly _large As New AppearancesLarge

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
    End Class

    Public Class UltraExplorerBarItem
        Private _key As String
        Private _text As String = ""
        Private _checked As Boolean
        Private ReadOnly _settings As New UltraExplorerBarItemSettings
        Public ToolTipText As String
        Friend Group As UltraExplorerBarGroup
        Friend Bounds As Rectangle

        Public Sub New()
        End Sub

        Public Sub New(ByVal key As String)
            _key = key
        End Sub

        Public Property Key() As String
            Get
                Return _key
            End Get
            Set(ByVal value As String)
                _key = value
            End Set
        End Property

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                If Group IsNot Nothing Then Group.Changed()
            End Set
        End Property

        Public ReadOnly Property Settings() As UltraExplorerBarItemSettings
            Get
                Return _settings
            End Get
        End Property

        ''' <summary>Checking an item unchecks the group's checked item (the bar's events tell both).</summary>
        Public Property Checked() As Boolean
            Get
                Return _checked
            End Get
            Set(ByVal value As Boolean)
                If value = _checked Then Return
                If Group Is Nothing OrElse Group.Bar Is Nothing Then
                    _checked = value
                Else
                    Group.Bar.ChangeCheck(Me, value)
                End If
            End Set
        End Property

        Friend Sub SetChecked(ByVal value As Boolean)
            _checked = value
        End Sub

        Friend ReadOnly Property IsSeparator() As Boolean
            Get
                Return _settings.Style = ItemStyle.Separator
            End Get
        End Property
    End Class

    Public Class UltraExplorerBarItemsCollection
        Inherits Collection(Of UltraExplorerBarItem)
        Private ReadOnly _group As UltraExplorerBarGroup

        Friend Sub New(ByVal group As UltraExplorerBarGroup)
            _group = group
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As UltraExplorerBarItem
            Get
                For Each i As UltraExplorerBarItem In Me
                    If i.Key = key Then Return i
                Next
                Throw New KeyNotFoundException(key)
            End Get
        End Property

        Public Overloads Function Add(ByVal key As String, ByVal text As String) As UltraExplorerBarItem
            Dim i As New UltraExplorerBarItem(key)
            i.Text = text
            Add(i)
            Return i
        End Function

        Public Sub AddRange(ByVal items() As UltraExplorerBarItem)
            For Each i As UltraExplorerBarItem In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UltraExplorerBarItem)
            item.Group = _group
            MyBase.InsertItem(index, item)
            _group.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).Group = Nothing
            MyBase.RemoveItem(index)
            _group.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each i As UltraExplorerBarItem In Me
                i.Group = Nothing
            Next
            MyBase.ClearItems()
            _group.Changed()
        End Sub
    End Class

    Public Class UltraExplorerBarGroup
        Private _text As String = ""
        Private ReadOnly _items As UltraExplorerBarItemsCollection
        Private ReadOnly _settings As New UltraExplorerBarGroupSettings
        Friend Bar As UltraExplorerBar

        Public Sub New()
            _items = New UltraExplorerBarItemsCollection(Me)
        End Sub

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property Items() As UltraExplorerBarItemsCollection
            Get
                Return _items
            End Get
        End Property

        Public ReadOnly Property Settings() As UltraExplorerBarGroupSettings
            Get
                Return _settings
            End Get
        End Property

        ''' <summary>The checked item of the group, or Nothing.</summary>
        Public ReadOnly Property CheckedItem() As UltraExplorerBarItem
            Get
                For Each i As UltraExplorerBarItem In _items
                    If i.Checked Then Return i
                Next
                Return Nothing
            End Get
        End Property

        Friend Sub Changed()
            If Bar IsNot Nothing Then Bar.Relayout()
        End Sub

        ''' <summary>The items in the order shown: by text when the group (or the bar) sorts and has no separators.</summary>
        Friend Function Shown() As List(Of UltraExplorerBarItem)
            Dim list As New List(Of UltraExplorerBarItem)(_items)
            Dim sort As ItemSortType = _settings.ItemSort
            If sort = ItemSortType.None AndAlso Bar IsNot Nothing Then sort = Bar.GroupSettings.ItemSort
            If sort = ItemSortType.None OrElse list.Exists(Function(i As UltraExplorerBarItem) i.IsSeparator) Then Return list
            Dim ordered As List(Of UltraExplorerBarItem) = list.OrderBy(Function(i As UltraExplorerBarItem) i.Text, StringComparer.CurrentCultureIgnoreCase).ToList()
            If sort = ItemSortType.Descending Then ordered.Reverse()
            Return ordered
        End Function
    End Class

    Public Class UltraExplorerBarGroupsCollection
        Inherits Collection(Of UltraExplorerBarGroup)
        Private ReadOnly _bar As UltraExplorerBar

        Friend Sub New(ByVal bar As UltraExplorerBar)
            _bar = bar
        End Sub

        Public Sub AddRange(ByVal groups() As UltraExplorerBarGroup)
            For Each g As UltraExplorerBarGroup In groups
                Add(g)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UltraExplorerBarGroup)
            item.Bar = _bar
            MyBase.InsertItem(index, item)
            _bar.Relayout()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).Bar = Nothing
            MyBase.RemoveItem(index)
            _bar.Relayout()
        End Sub
    End Class

    Public Class ItemEventArgs
        Inherits EventArgs
        Private ReadOnly _item As UltraExplorerBarItem

        Public Sub New(ByVal item As UltraExplorerBarItem)
            _item = item
        End Sub

        Public ReadOnly Property Item() As UltraExplorerBarItem
            Get
                Return _item
            End Get
        End Property
    End Class

    Public Class CancelableItemEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Private ReadOnly _item As UltraExplorerBarItem

        Public Sub New(ByVal item As UltraExplorerBarItem)
            _item = item
        End Sub

        Public ReadOnly Property Item() As UltraExplorerBarItem
            Get
                Return _item
            End Get
        End Property
    End Class

    Public Delegate Sub ItemEventHandler(ByVal sender As Object, ByVal e As ItemEventArgs)
    Public Delegate Sub CancelableItemEventHandler(ByVal sender As Object, ByVal e As CancelableItemEventArgs)

    Public Class UltraExplorerBar
        Inherits ScrollableControl
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly _groups As UltraExplorerBarGroupsCollection
        Private ReadOnly _groupSettings As New UltraExplorerBarGroupSettings
        Private ReadOnly _itemSettings As New UltraExplorerBarItemSettings
        Private ReadOnly _appearances As New AppearancesCollection
        Private ReadOnly _margins As New Margins
        Private ReadOnly _tip As New ToolTip
        Private _borderStyle As UIElementBorderStyle
        Private _imageSizeLarge As New Size(32, 32)
        Private _active As UltraExplorerBarItem
        Public AcceptsFocus As DefaultableBoolean
        Public ShowDefaultContextMenu As Boolean = True
        ''' <summary>
        ''' Style is stored but never read, so the bar always lays out and paints in the Listbar
        ''' manner. Infragistics draws the ExplorerBar, OutlookNavigationPane and Toolbox styles
        ''' quite differently.
        ''' </summary>
        Public Style As UltraExplorerBarStyle

        Public Event ItemClick As ItemEventHandler
        Public Event ItemDoubleClick As ItemEventHandler
        Public Event ItemCheckStateChanging As CancelableItemEventHandler
        Public Event ItemCheckStateChanged As ItemEventHandler

        Public Sub New()
            _groups = New UltraExplorerBarGroupsCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.UserPaint, True)
            BackColor = SystemColors.ControlDark
            AutoScroll = True
        End Sub

        Public ReadOnly Property Groups() As UltraExplorerBarGroupsCollection
            Get
                Return _groups
            End Get
        End Property

        Public ReadOnly Property GroupSettings() As UltraExplorerBarGroupSettings
            Get
                Return _groupSettings
            End Get
        End Property

        Public ReadOnly Property ItemSettings() As UltraExplorerBarItemSettings
            Get
                Return _itemSettings
            End Get
        End Property

        Public ReadOnly Property Appearances() As AppearancesCollection
            Get
                Return _appearances
            End Get
        End Property

        Public ReadOnly Property Margins() As Margins
            Get
                Return _margins
            End Get
        End Property

        Public Property BorderStyle() As UIElementBorderStyle
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As UIElementBorderStyle)
                _borderStyle = value
                Invalidate()
            End Set
        End Property

        Public Property ImageSizeLarge() As Size
            Get
                Return _imageSizeLarge
            End Get
            Set(ByVal value As Size)
                _imageSizeLarge = value
                Relayout()
            End Set
        End Property

        ''' <summary>Checks or unchecks an item, after ItemCheckStateChanging lets it.</summary>
        Friend Sub ChangeCheck(ByVal item As UltraExplorerBarItem, ByVal value As Boolean)
            Dim args As New CancelableItemEventArgs(item)
            RaiseEvent ItemCheckStateChanging(Me, args)
            If args.Cancel Then Return
            If value Then
                Dim old As UltraExplorerBarItem = item.Group.CheckedItem
                If old IsNot Nothing Then
                    old.SetChecked(False)
                    RaiseEvent ItemCheckStateChanged(Me, New ItemEventArgs(old))
                End If
            End If
            item.SetChecked(value)
            If value Then _active = item
            Invalidate()
            RaiseEvent ItemCheckStateChanged(Me, New ItemEventArgs(item))
        End Sub

        Private Function ItemImage(ByVal item As UltraExplorerBarItem) As Image
            Dim img As Image = item.Settings.AppearancesLarge.Image
            If img Is Nothing Then img = item.Settings.AppearancesSmall.Image
            If img Is Nothing Then img = _itemSettings.AppearancesLarge.Image
            If img Is Nothing Then img = _itemSettings.AppearancesSmall.Image
            Return img
        End Function

        ''' <summary>Places the groups' headers and items one under the other.</summary>
        Friend Sub Relayout()
            Dim y As Integer = _margins.Top
            Dim width As Integer = Math.Max(ClientSize.Width - _margins.Left - _margins.Right, 1)
            For Each g As UltraExplorerBarGroup In _groups
                ' Only the bar's GroupSettings.HeaderVisible is read here and in OnPaint, so a
                ' group's own Settings.HeaderVisible has no effect. In Infragistics, a group's
                ' settings override the bar's.
                If _groupSettings.HeaderVisible <> DefaultableBoolean.False Then y += Font.Height + 8
                For Each i As UltraExplorerBarItem In g.Shown()
                    Dim h As Integer = If(i.IsSeparator, 8, _imageSizeLarge.Height + Font.Height * 2 + 10)
                    i.Bounds = New Rectangle(_margins.Left, y, width, h)
                    y += h
                Next
            Next
            AutoScrollMinSize = New Size(0, y + _margins.Bottom)
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Relayout()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            Relayout()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y)
            Dim textColor As Color = If(Enabled, SystemColors.ControlLightLight, SystemColors.GrayText)
            Dim y As Integer = _margins.Top
            For Each grp As UltraExplorerBarGroup In _groups
                If _groupSettings.HeaderVisible <> DefaultableBoolean.False Then
                    Dim header As New Rectangle(0, y, ClientSize.Width, Font.Height + 6)
                    g.FillRectangle(SystemBrushes.Control, header)
                    TextRenderer.DrawText(g, grp.Text, Font, header, SystemColors.ControlText)
                    y += Font.Height + 8
                End If
                For Each i As UltraExplorerBarItem In grp.Shown()
                    Dim r As Rectangle = i.Bounds
                    If i.IsSeparator Then
                        g.DrawLine(SystemPens.ControlLight, r.Left + 4, r.Top + r.Height \ 2, r.Right - 4, r.Top + r.Height \ 2)
                        Continue For
                    End If
                    If i.Checked OrElse i Is _active Then
                        Using b As New SolidBrush(If(i.Checked, SystemColors.Highlight, SystemColors.ControlDarkDark))
                            g.FillRectangle(b, Rectangle.Inflate(r, -2, -1))
                        End Using
                    End If
                    Dim img As Image = ItemImage(i)
                    Dim imgRect As New Rectangle(r.Left + (r.Width - _imageSizeLarge.Width) \ 2, r.Top + 4, _imageSizeLarge.Width, _imageSizeLarge.Height)
                    If img IsNot Nothing Then g.DrawImage(img, imgRect)
                    Dim textRect As New Rectangle(r.Left, imgRect.Bottom + 2, r.Width, Font.Height * 2)
                    TextRenderer.DrawText(g, i.Text, Font, textRect, If(i.Checked, SystemColors.HighlightText, textColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.WordBreak Or TextFormatFlags.EndEllipsis)
                Next
            Next
            g.ResetTransform()
            If _borderStyle <> UIElementBorderStyle.None Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDarkDark, ButtonBorderStyle.Solid)
        End Sub

        Private Function ItemAt(ByVal location As Point) As UltraExplorerBarItem
            Dim p As New Point(location.X - AutoScrollPosition.X, location.Y - AutoScrollPosition.Y)
            For Each grp As UltraExplorerBarGroup In _groups
                For Each i As UltraExplorerBarItem In grp.Shown()
                    If Not i.IsSeparator AndAlso i.Bounds.Contains(p) Then Return i
                Next
            Next
            Return Nothing
        End Function

        Private Function ItemStyleOf(ByVal item As UltraExplorerBarItem) As ItemStyle
            If item.Settings.Style <> ItemStyle.Default Then Return item.Settings.Style
            Return _itemSettings.Style
        End Function

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If AcceptsFocus <> DefaultableBoolean.False Then Focus()
            Dim item As UltraExplorerBarItem = ItemAt(e.Location)
            If item Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
            _active = item
            Invalidate()
            If ItemStyleOf(item) = ItemStyle.StateButton AndAlso Not item.Checked Then item.Checked = True
            RaiseEvent ItemClick(Me, New ItemEventArgs(item))
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim item As UltraExplorerBarItem = ItemAt(e.Location)
            If item IsNot Nothing AndAlso e.Button = MouseButtons.Left Then RaiseEvent ItemDoubleClick(Me, New ItemEventArgs(item))
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim item As UltraExplorerBarItem = ItemAt(e.Location)
            Dim text As String = If(item Is Nothing, Nothing, item.ToolTipText)
            If _tip.GetToolTip(Me) <> If(text, "") Then _tip.SetToolTip(Me, text)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Relayout()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
