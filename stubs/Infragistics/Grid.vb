' Stand-in for Infragistics.Win.UltraWinGrid: UltraGrid on a WinForms DataGridView and UltraCombo on a ComboBox.
' The bound source (a DataView, a DataTable, an UltraDataSource or a list of objects) is read through its property
' descriptors: band 0 gets a column per property (a designer band with the same keys gives their settings), the
' InitializeLayout handlers set them up, and the rows of the source show, sort, select and edit. Cells with a value
' list show its display text and edit through a drop-down list; a Button column raises ClickCellButton. Edits mark
' the row changed, and AfterRowUpdate follows when the row is left or Update is called.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace Infragistics.Win.UltraWinGrid

    Public Enum Activation
        AllowEdit
        ActivateOnly
        NoEdit
        Disabled
    End Enum

    Public Enum AllowAddNew
        [Default]
        No
        Yes
    End Enum

    Public Enum AllowColMoving
        [Default]
        NotAllowed
        WithinBand
    End Enum

    Public Enum AllowColSwapping
        [Default]
        NotAllowed
        WithinBand
    End Enum

    Public Enum AutoFitStyle
        None
        ResizeAllColumns
        ExtendLastColumn
    End Enum

    Public Enum ButtonDisplayStyle
        [Default]
        Always
        OnMouseEnter
        OnCellActivate
    End Enum

    Public Enum CellClickAction
        [Default]
        Edit
        EditAndSelectText
        RowSelect
        CellSelect
    End Enum

    Public Enum ColumnStyle
        [Default]
        Edit
        DropDown
        DropDownList
        DropDownValidate
        Button
        CheckBox
    End Enum

    Public Enum HeaderClickAction
        [Default]
        SortSingle
        SortMulti
        [Select]
    End Enum

    Public Enum PerformAutoSizeType
        None
        VisibleRows
        AllRowsInBand
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem
        ScrollToFill
    End Enum

    Public Enum ScrollStyle
        Deferred
        Immediate
    End Enum

    Public Enum SelectType
        [Default]
        None
        [Single]
        Extended
    End Enum

    Public Enum SortIndicator
        None
        Ascending
        Descending
        Disabled
    End Enum

    Public Enum UltraComboStyle
        DropDown
        DropDownList
    End Enum

    Public Enum ViewStyle
        SingleBand
        MultiBand
    End Enum

    ''' <summary>What rows and cells ask of the control that shows them.</summary>
    Friend Interface IGridOwner
        Function IndexOf(ByVal row As UltraGridRow) As Integer
        Function RowFor(ByVal listObject As Object) As UltraGridRow
        ReadOnly Property ListItems() As IList
        Sub CellChanged(ByVal cell As UltraGridCell)
        Sub LookChanged()
        Sub RepaintRow(ByVal row As UltraGridRow)
        Sub ColumnsChanged()
        Sub ActivateCell(ByVal cell As UltraGridCell)
        Function DeleteRow(ByVal row As UltraGridRow, ByVal prompt As Boolean) As Boolean
        Function UpdateRow(ByVal row As UltraGridRow) As Boolean
        Function AddNew(ByVal band As UltraGridBand) As UltraGridRow
        Function IsSelected(ByVal row As UltraGridRow) As Boolean
        Sub SetSelected(ByVal row As UltraGridRow, ByVal value As Boolean)
        ReadOnly Property TextFont() As Font
    End Interface

#Region " Layout "

    Public Class ColumnHeader
        Private ReadOnly _column As UltraGridColumn
        Private _caption As String
        Private _visiblePosition As Integer = -1
        Private _toolTipText As String

        Friend Sub New(ByVal column As UltraGridColumn)
            _column = column
        End Sub

        Public Property Caption() As String
            Get
                If _caption Is Nothing Then Return _column.Key
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = value
                _column.Changed()
            End Set
        End Property

        Public Property VisiblePosition() As Integer
            Get
                Return _visiblePosition
            End Get
            Set(ByVal value As Integer)
                _visiblePosition = value
                _column.Changed()
            End Set
        End Property

        Public Property ToolTipText() As String
            Get
                Return _toolTipText
            End Get
            Set(ByVal value As String)
                _toolTipText = value
                _column.Changed()
            End Set
        End Property
    End Class

    Public Class UltraGridColumn
        Private ReadOnly _key As String
        Private ReadOnly _header As ColumnHeader
        Private _hidden As Boolean
        Private _width As Integer
        Private _style As ColumnStyle
        Private _valueList As ValueList
        Private _cellAppearance As Appearance
        Public AutoEdit As Boolean = True
        ''' <summary>
        ''' ButtonDisplayStyle is only stored here: a Button column always shows its buttons, while
        ''' UltraGrid uses this setting to decide whether the button shows always, on mouse enter or
        ''' only on the active cell.
        ''' </summary>
        Public ButtonDisplayStyle As ButtonDisplayStyle
        Public CellActivation As Activation
        Public CellClickAction As CellClickAction
        Public DataType As Type
        ''' <summary>
        ''' Setting SortIndicator here neither sorts the rows nor shows an arrow, whereas in
        ''' UltraGrid setting it on a column sorts the band by that column; in this stub only a
        ''' header click sorts, through the DataGridView.
        ''' </summary>
        Public SortIndicator As SortIndicator
        Friend Band As UltraGridBand
        Friend Descriptor As PropertyDescriptor
        Friend View As DataGridViewColumn

        Public Sub New(ByVal key As String)
            _key = key
            _header = New ColumnHeader(Me)
        End Sub

        ''' <summary>The designer's form: key, position, value list, sort position, sort indicator, hidden.</summary>
        Public Sub New(ByVal key As String, ByVal visiblePosition As Integer, ByVal valueList As Object, ByVal sortIndex As Integer, ByVal sortIndicator As SortIndicator, ByVal hidden As Boolean)
            Me.New(key)
            _valueList = TryCast(valueList, ValueList)
            Me.SortIndicator = sortIndicator
            _hidden = hidden
        End Sub

        Public ReadOnly Property Key() As String
            Get
                Return _key
            End Get
        End Property

        Public ReadOnly Property Header() As ColumnHeader
            Get
                Return _header
            End Get
        End Property

        Public Property Hidden() As Boolean
            Get
                Return _hidden
            End Get
            Set(ByVal value As Boolean)
                _hidden = value
                Changed()
            End Set
        End Property

        Public Property Width() As Integer
            Get
                If _width = 0 AndAlso View IsNot Nothing Then Return View.Width
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
                Changed()
            End Set
        End Property

        Public Property Style() As ColumnStyle
            Get
                Return _style
            End Get
            Set(ByVal value As ColumnStyle)
                _style = value
                Changed()
            End Set
        End Property

        Public Property ValueList() As ValueList
            Get
                Return _valueList
            End Get
            Set(ByVal value As ValueList)
                _valueList = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property CellAppearance() As AppearanceBase
            Get
                If _cellAppearance Is Nothing Then _cellAppearance = New Appearance
                Return _cellAppearance
            End Get
        End Property

        ''' <summary>The width that shows the header (when asked) and the text of the rows.</summary>
        Public Function CalculateAutoResizeWidth(ByVal type As PerformAutoSizeType, ByVal includeHeader As Boolean) As Integer
            Dim owner As IGridOwner = Band.Layout.Owner
            Dim font As Font = owner.TextFont
            Dim widest As Integer = 0
            If includeHeader Then widest = TextRenderer.MeasureText(Header.Caption, font).Width
            Dim items As IList = owner.ListItems
            If items IsNot Nothing AndAlso type <> PerformAutoSizeType.None Then
                ' VisibleRows here measures the first 100 items of the list, whatever is scrolled
                ' into view, and the result is the widest text plus 10 pixels; UltraGrid measures
                ' the rows actually visible for VisibleRows.
                Dim n As Integer = If(type = PerformAutoSizeType.VisibleRows, Math.Min(items.Count, 100), items.Count)
                For i As Integer = 0 To n - 1
                    widest = Math.Max(widest, TextRenderer.MeasureText(owner.RowFor(items(i)).Cells(_key).Text, font).Width)
                Next
            End If
            Return widest + 10
        End Function

        Public Sub PerformAutoResize(ByVal type As PerformAutoSizeType)
            Width = CalculateAutoResizeWidth(type, True)
        End Sub

        Friend Function GetValue(ByVal row As UltraGridRow) As Object
            If Descriptor IsNot Nothing Then Return Descriptor.GetValue(row.ListObject)
            Dim value As Object = Nothing
            row.Values.TryGetValue(_key, value)
            Return value
        End Function

        Friend Sub SetValue(ByVal row As UltraGridRow, ByVal value As Object)
            If Descriptor Is Nothing Then
                row.Values(_key) = value
                Return
            End If
            Dim target As Type = Descriptor.PropertyType
            If value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso Not target.IsInstanceOfType(value) AndAlso TypeOf value Is IConvertible Then
                Dim t As Type = If(Nullable.GetUnderlyingType(target), target)
                If GetType(IConvertible).IsAssignableFrom(t) Then value = Convert.ChangeType(value, t)
            End If
            Descriptor.SetValue(row.ListObject, value)
        End Sub

        ''' <summary>The cell's effective click action (column, then band, then layout).</summary>
        Friend Function ClickAction() As CellClickAction
            If CellClickAction <> UltraWinGrid.CellClickAction.Default Then Return CellClickAction
            If Band.Override.CellClickAction <> UltraWinGrid.CellClickAction.Default Then Return Band.Override.CellClickAction
            Return Band.Layout.Override.CellClickAction
        End Function

        Friend Sub Changed()
            If Band IsNot Nothing AndAlso Band.Layout IsNot Nothing AndAlso View IsNot Nothing Then Band.Layout.Owner.LookChanged()
        End Sub
    End Class

    Public Class ColumnsCollection
        Implements IEnumerable
        Private ReadOnly _band As UltraGridBand
        Friend ReadOnly Items As New List(Of UltraGridColumn)

        Friend Sub New(ByVal band As UltraGridBand)
            _band = band
        End Sub

        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridColumn
            Get
                Dim i As Integer = IndexOf(key)
                If i < 0 Then Throw New ArgumentException("Key not found: " & key, "key")
                Return Items(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridColumn
            Get
                Return Items(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function IndexOf(ByVal key As String) As Integer
            Return Items.FindIndex(Function(c As UltraGridColumn) String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function Exists(ByVal key As String) As Boolean
            Return IndexOf(key) >= 0
        End Function

        ''' <summary>Adds an unbound column (its values are kept by the rows).</summary>
        Public Function Add(ByVal key As String) As UltraGridColumn
            If Exists(key) Then Throw New ArgumentException("Key already exists: " & key, "key")
            Dim c As New UltraGridColumn(key)
            c.Band = _band
            Items.Add(c)
            If _band.Layout IsNot Nothing Then _band.Layout.Owner.ColumnsChanged()
            Return c
        End Function

        Public Sub AddRange(ByVal columns() As Object)
            For Each c As UltraGridColumn In columns
                c.Band = _band
                Items.Add(c)
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' Of these settings the stub reads CellClickAction, AllowUpdate and RowSelectors from both
    ''' band and layout. It reads HeaderClickAction, SelectTypeRow, AllowDelete and AllowColMoving
    ''' only from the layout's override. The appearances, NullText, CellPadding, borders,
    ''' HeaderStyle, AllowAddNew, AllowRowFiltering and AllowColSwapping are stored and have no
    ''' effect. UltraGrid applies all of them and lets a band's override take precedence over the
    ''' layout's.
    ''' </summary>
    Public Class UltraGridOverride
        Public ActiveCellAppearance, ActiveRowAppearance, CardAreaAppearance, CellAppearance, GroupByRowAppearance As AppearanceBase
        Public HeaderAppearance, RowAppearance, RowSelectorAppearance, SelectedRowAppearance, TemplateAddRowAppearance As AppearanceBase
        Public AllowAddNew As AllowAddNew
        Public AllowColMoving As AllowColMoving
        Public AllowColSwapping As AllowColSwapping
        Public AllowDelete, AllowRowFiltering, AllowUpdate, RowSelectors As DefaultableBoolean
        Public BorderStyleCell, BorderStyleRow As UIElementBorderStyle
        Public CellClickAction As CellClickAction
        Public CellPadding As Integer
        Public HeaderClickAction As HeaderClickAction
        Public HeaderStyle As HeaderStyle
        Public NullText As String
        Public SelectTypeRow As SelectType
    End Class

    ''' <summary>
    ''' These settings are only stored; the stub draws no group-by box and offers no grouping,
    ''' whereas UltraGrid shows a group-by area above the rows unless Hidden is set.
    ''' </summary>
    Public Class GroupByBox
        Public Appearance, BandLabelAppearance, PromptAppearance As AppearanceBase
        Public BorderStyle As UIElementBorderStyle
        Public Hidden As Boolean
        Public Prompt As String
    End Class

    Public Class AddNewBox
        Public Hidden As Boolean = True
        Public Prompt As String
    End Class

    Public Class UltraGridBand
        Private ReadOnly _key As String
        Private ReadOnly _columns As ColumnsCollection
        Private ReadOnly _override As New UltraGridOverride
        Private _layout As UltraGridLayout

        ''' <summary>
        ''' The parentIndex argument is ignored in this stub, which keeps a single band; in
        ''' UltraGrid it names the parent band, with -1 for a root band.
        ''' </summary>
        Public Sub New(ByVal key As String, ByVal parentIndex As Integer)
            _key = key
            _columns = New ColumnsCollection(Me)
        End Sub

        Public ReadOnly Property Key() As String
            Get
                Return _key
            End Get
        End Property

        Public ReadOnly Property Columns() As ColumnsCollection
            Get
                Return _columns
            End Get
        End Property

        Public Property Layout() As UltraGridLayout
            Get
                Return _layout
            End Get
            Friend Set(ByVal value As UltraGridLayout)
                _layout = value
            End Set
        End Property

        Public ReadOnly Property Override() As UltraGridOverride
            Get
                Return _override
            End Get
        End Property

        ''' <summary>Adds a row to the bound list and makes it the active row.</summary>
        Public Function AddNew() As UltraGridRow
            Return Layout.Owner.AddNew(Me)
        End Function

        ''' <summary>One column per property of the list's items; a column already here with that key is kept.</summary>
        Friend Sub Bind(ByVal properties As PropertyDescriptorCollection)
            Dim old As New List(Of UltraGridColumn)(_columns.Items)
            _columns.Items.Clear()
            For Each pd As PropertyDescriptor In properties
                ' A property whose type is a binding list gets neither a column nor a child band
                ' here, unlike UltraGrid, which shows such a list as a child band under each row.
                If GetType(IBindingList).IsAssignableFrom(pd.PropertyType) Then Continue For
                Dim c As UltraGridColumn = old.Find(Function(x As UltraGridColumn) String.Equals(x.Key, pd.Name, StringComparison.OrdinalIgnoreCase))
                If c Is Nothing Then c = New UltraGridColumn(pd.Name)
                c.Band = Me
                c.Descriptor = pd
                c.View = Nothing
                _columns.Items.Add(c)
            Next
        End Sub
    End Class

    Public Class BandsCollection
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of UltraGridBand)

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridBand
            Get
                Return Items(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    ''' <summary>The bands the designer wrote; the first one becomes band 0 with its column settings.</summary>
    Public Class BandsSerializer
        Private ReadOnly _layout As UltraGridLayout

        Friend Sub New(ByVal layout As UltraGridLayout)
            _layout = layout
        End Sub

        Public Sub Add(ByVal band As UltraGridBand)
            ' Only the first designer band is taken, and only while band 0 has no columns yet;
            ' later bands are dropped. UltraGrid keeps every serialized band and shows them in its
            ' band hierarchy.
            If _layout.Bands.Count > 1 OrElse _layout.Bands(0).Columns.Count > 0 Then Return
            band.Layout = _layout
            _layout.Bands.Items(0) = band
        End Sub
    End Class

    Public Class ValueListsCollection
        Implements IEnumerable
        Private ReadOnly _items As New List(Of ValueList)

        Default Public ReadOnly Property Item(ByVal key As String) As ValueList
            Get
                Dim v As ValueList = _items.Find(Function(x As ValueList) x.Key = key)
                If v Is Nothing Then Throw New ArgumentException("Key not found: " & key, "key")
                Return v
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ValueList
            Get
                Return _items(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Function Exists(ByVal key As String) As Boolean
            Return _items.Exists(Function(x As ValueList) x.Key = key)
        End Function

        Public Function Add(ByVal key As String) As ValueList
            If Exists(key) Then Throw New ArgumentException("Key already exists: " & key, "key")
            Dim v As New ValueList
            v.Key = key
            _items.Add(v)
            Return v
        End Function

        Public Sub Clear()
            _items.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class UltraGridLayout
        Private ReadOnly _bands As New BandsCollection
        Private ReadOnly _serializer As BandsSerializer
        Private ReadOnly _override As New UltraGridOverride
        Private ReadOnly _groupByBox As New GroupByBox
        Private ReadOnly _addNewBox As New AddNewBox
        Private ReadOnly _valueLists As New ValueListsCollection
        Private _autoFitStyle As AutoFitStyle
        Friend ReadOnly Owner As IGridOwner
        ''' <summary>
        ''' Appearance, BorderStyle, CaptionVisible, the scroll-region limits, ScrollBounds,
        ''' ScrollStyle and ViewStyle are stored and never read by this stub. MultiBand therefore
        ''' shows no child rows, although UltraGrid applies all of these settings.
        ''' </summary>
        Public Appearance As AppearanceBase
        Public BorderStyle As UIElementBorderStyle
        Public CaptionVisible As DefaultableBoolean
        Public MaxColScrollRegions, MaxRowScrollRegions As Integer
        Public ScrollBounds As ScrollBounds
        Public ScrollStyle As ScrollStyle
        Public ViewStyle As ViewStyle

        Friend Sub New(ByVal owner As IGridOwner)
            Me.Owner = owner
            _serializer = New BandsSerializer(Me)
            Dim band As New UltraGridBand("Band 0", -1)
            band.Layout = Me
            _bands.Items.Add(band)
        End Sub

        Public ReadOnly Property Bands() As BandsCollection
            Get
                Return _bands
            End Get
        End Property

        Public ReadOnly Property BandsSerializer() As BandsSerializer
            Get
                Return _serializer
            End Get
        End Property

        Public ReadOnly Property Override() As UltraGridOverride
            Get
                Return _override
            End Get
        End Property

        Public ReadOnly Property GroupByBox() As GroupByBox
            Get
                Return _groupByBox
            End Get
        End Property

        Public ReadOnly Property AddNewBox() As AddNewBox
            Get
                Return _addNewBox
            End Get
        End Property

        Public ReadOnly Property ValueLists() As ValueListsCollection
            Get
                Return _valueLists
            End Get
        End Property

        Public Property AutoFitStyle() As AutoFitStyle
            Get
                Return _autoFitStyle
            End Get
            Set(ByVal value As AutoFitStyle)
                _autoFitStyle = value
                Owner.LookChanged()
            End Set
        End Property
    End Class

#End Region

#Region " Rows and cells "

    Public Class UltraGridCell
        Private ReadOnly _row As UltraGridRow
        Private ReadOnly _column As UltraGridColumn
        Private _activation As Activation
        Private _activationSet As Boolean
        Private _style As ColumnStyle
        Private _valueList As ValueList

        Friend Sub New(ByVal row As UltraGridRow, ByVal column As UltraGridColumn)
            _row = row
            _column = column
        End Sub

        Public ReadOnly Property Row() As UltraGridRow
            Get
                Return _row
            End Get
        End Property

        Public ReadOnly Property Column() As UltraGridColumn
            Get
                Return _column
            End Get
        End Property

        Public ReadOnly Property Band() As UltraGridBand
            Get
                Return _column.Band
            End Get
        End Property

        ''' <summary>Setting it writes the bound list (or the row, for an unbound column) and raises AfterCellUpdate.</summary>
        Public Property Value() As Object
            Get
                Return _column.GetValue(_row)
            End Get
            Set(ByVal value As Object)
                _column.SetValue(_row, value)
                Band.Layout.Owner.CellChanged(Me)
            End Set
        End Property

        ''' <summary>The text shown: the value list's text for the value, else the value as text.</summary>
        Public ReadOnly Property Text() As String
            Get
                Dim v As Object = Value
                Dim list As ValueList = ResolvedList
                If list IsNot Nothing Then Return list.GetText(v)
                If v Is Nothing OrElse IsDBNull(v) Then Return ""
                If TypeOf v Is Image Then Return ""
                Return v.ToString()
            End Get
        End Property

        Public Property Activation() As Activation
            Get
                If _activationSet Then Return _activation
                Return _column.CellActivation
            End Get
            Set(ByVal value As Activation)
                _activation = value
                _activationSet = True
                Band.Layout.Owner.RepaintRow(_row)
            End Set
        End Property

        Public Property Style() As ColumnStyle
            Get
                Return _style
            End Get
            Set(ByVal value As ColumnStyle)
                _style = value
            End Set
        End Property

        Public Property ValueList() As ValueList
            Get
                Return _valueList
            End Get
            Set(ByVal value As ValueList)
                _valueList = value
                Band.Layout.Owner.RepaintRow(_row)
            End Set
        End Property

        ''' <summary>The cell's value list, else its column's.</summary>
        Public ReadOnly Property ValueListResolved() As IValueList
            Get
                Return ResolvedList
            End Get
        End Property

        Friend ReadOnly Property ResolvedList() As ValueList
            Get
                If _valueList IsNot Nothing Then Return _valueList
                Return _column.ValueList
            End Get
        End Property

        Friend ReadOnly Property EffectiveStyle() As ColumnStyle
            Get
                If _style <> ColumnStyle.Default Then Return _style
                Return _column.Style
            End Get
        End Property

        ''' <summary>Edited through the drop-down list of its value list.</summary>
        Friend ReadOnly Property IsDropDown() As Boolean
            Get
                Dim s As ColumnStyle = EffectiveStyle
                ' Every style other than Edit and Button, Default and DropDown included, edits
                ' through a ComboBox that only allows picking from the list. So a DropDown cell
                ' here takes no typed text, unlike UltraGrid, where DropDown lets the user type a
                ' value that is not in the list.
                Return ResolvedList IsNot Nothing AndAlso s <> ColumnStyle.Edit AndAlso s <> ColumnStyle.Button
            End Get
        End Property

        Friend ReadOnly Property CanEdit() As Boolean
            Get
                If Activation <> UltraWinGrid.Activation.AllowEdit OrElse EffectiveStyle = ColumnStyle.Button Then Return False
                If Band.Override.AllowUpdate = DefaultableBoolean.False OrElse Band.Layout.Override.AllowUpdate = DefaultableBoolean.False Then Return False
                Return _column.Descriptor Is Nothing OrElse Not _column.Descriptor.IsReadOnly
            End Get
        End Property

        ''' <summary>Makes this the grid's current cell.</summary>
        Public Sub Activate()
            Band.Layout.Owner.ActivateCell(Me)
        End Sub
    End Class

    Public Class CellsCollection
        Private ReadOnly _row As UltraGridRow
        Private ReadOnly _cells As New Dictionary(Of UltraGridColumn, UltraGridCell)

        Friend Sub New(ByVal row As UltraGridRow)
            _row = row
        End Sub

        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridCell
            Get
                Return Item(_row.Band.Columns(key))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridCell
            Get
                Return Item(_row.Band.Columns(index))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal column As UltraGridColumn) As UltraGridCell
            Get
                Dim cell As UltraGridCell = Nothing
                If Not _cells.TryGetValue(column, cell) Then
                    cell = New UltraGridCell(_row, column)
                    _cells(column) = cell
                End If
                Return cell
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _row.Band.Columns.Count
            End Get
        End Property
    End Class

    ''' <summary>A row of the bound list; ListObject is the list's item (a DataRowView for a DataView).</summary>
    Public Class UltraGridRow
        Private ReadOnly _band As UltraGridBand
        Private ReadOnly _cells As CellsCollection
        Friend ListItem As Object
        Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend Dirty As Boolean

        Friend Sub New(ByVal band As UltraGridBand, ByVal listObject As Object)
            _band = band
            ListItem = listObject
            _cells = New CellsCollection(Me)
        End Sub

        Public ReadOnly Property Band() As UltraGridBand
            Get
                Return _band
            End Get
        End Property

        Public ReadOnly Property ListObject() As Object
            Get
                Return ListItem
            End Get
        End Property

        Public ReadOnly Property Cells() As CellsCollection
            Get
                Return _cells
            End Get
        End Property

        Public ReadOnly Property Index() As Integer
            Get
                Return _band.Layout.Owner.IndexOf(Me)
            End Get
        End Property

        ''' <summary>False once the row has left the bound list.</summary>
        Public ReadOnly Property IsStillValid() As Boolean
            Get
                Return Index >= 0
            End Get
        End Property

        Public Property Selected() As Boolean
            Get
                Return _band.Layout.Owner.IsSelected(Me)
            End Get
            Set(ByVal value As Boolean)
                _band.Layout.Owner.SetSelected(Me, value)
            End Set
        End Property

        ''' <summary>Deletes the row after asking the user.</summary>
        Public Function Delete() As Boolean
            Return Delete(True)
        End Function

        Public Function Delete(ByVal displayPrompt As Boolean) As Boolean
            Return _band.Layout.Owner.DeleteRow(Me, displayPrompt)
        End Function

        ''' <summary>Commits the row's changes to the list (raising AfterRowUpdate when it had any).</summary>
        Public Function Update() As Boolean
            Return _band.Layout.Owner.UpdateRow(Me)
        End Function

        Public Sub Activate()
            If _band.Columns.Count > 0 Then _band.Layout.Owner.ActivateCell(_cells(0))
        End Sub
    End Class

    Public Class RowsCollection
        Implements IEnumerable
        Private ReadOnly _owner As IGridOwner

        Friend Sub New(ByVal owner As IGridOwner)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridRow
            Get
                Return _owner.RowFor(_owner.ListItems(index))
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                If _owner.ListItems Is Nothing Then Return 0
                Return _owner.ListItems.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim rows As New List(Of UltraGridRow)
            For i As Integer = 0 To Count - 1
                rows.Add(Item(i))
            Next
            Return rows.GetEnumerator()
        End Function
    End Class

    ''' <summary>The selected rows in list order (also what the grid hands to a drag).</summary>
    Public Class SelectedRowsCollection
        Implements IEnumerable
        Private ReadOnly _rows As List(Of UltraGridRow)

        Friend Sub New(ByVal rows As List(Of UltraGridRow))
            _rows = rows
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridRow
            Get
                Return _rows(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _rows.GetEnumerator()
        End Function
    End Class

    Public Class Selected
        Private ReadOnly _grid As UltraGrid

        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property Rows() As SelectedRowsCollection
            Get
                Return _grid.SelectedRowList()
            End Get
        End Property
    End Class

#End Region

#Region " Events "

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs
        Private ReadOnly _layout As UltraGridLayout

        Public Sub New(ByVal layout As UltraGridLayout)
            _layout = layout
        End Sub

        Public ReadOnly Property Layout() As UltraGridLayout
            Get
                Return _layout
            End Get
        End Property
    End Class

    Public Class RowEventArgs
        Inherits EventArgs
        Private ReadOnly _row As UltraGridRow

        Public Sub New(ByVal row As UltraGridRow)
            _row = row
        End Sub

        Public ReadOnly Property Row() As UltraGridRow
            Get
                Return _row
            End Get
        End Property
    End Class

    Public Class InitializeRowEventArgs
        Inherits RowEventArgs
        Private ReadOnly _reInitialize As Boolean

        Public Sub New(ByVal row As UltraGridRow, ByVal reInitialize As Boolean)
            MyBase.New(row)
            _reInitialize = reInitialize
        End Sub

        Public ReadOnly Property ReInitialize() As Boolean
            Get
                Return _reInitialize
            End Get
        End Property
    End Class

    Public Class RowSelectedEventArgs
        Inherits RowEventArgs

        Public Sub New(ByVal row As UltraGridRow)
            MyBase.New(row)
        End Sub
    End Class

    Public Class CellEventArgs
        Inherits EventArgs
        Private ReadOnly _cell As UltraGridCell

        Public Sub New(ByVal cell As UltraGridCell)
            _cell = cell
        End Sub

        Public ReadOnly Property Cell() As UltraGridCell
            Get
                Return _cell
            End Get
        End Property
    End Class

    Public Delegate Sub InitializeLayoutEventHandler(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs)
    Public Delegate Sub InitializeRowEventHandler(ByVal sender As Object, ByVal e As InitializeRowEventArgs)
    Public Delegate Sub RowEventHandler(ByVal sender As Object, ByVal e As RowEventArgs)
    Public Delegate Sub RowSelectedEventHandler(ByVal sender As Object, ByVal e As RowSelectedEventArgs)
    Public Delegate Sub CellEventHandler(ByVal sender As Object, ByVal e As CellEventArgs)

#End Region

#Region " Controls "

    ''' <summary>Compares list items by reference (a row stays the same row when its values change).</summary>
    Friend Class ReferenceComparer
        Implements IEqualityComparer(Of Object)

        Public Overloads Function Equals(ByVal x As Object, ByVal y As Object) As Boolean Implements IEqualityComparer(Of Object).Equals
            Return x Is y
        End Function

        Public Overloads Function GetHashCode(ByVal obj As Object) As Integer Implements IEqualityComparer(Of Object).GetHashCode
            Return System.Runtime.CompilerServices.RuntimeHelpers.GetHashCode(obj)
        End Function
    End Class

    ''' <summary>A grid of the rows of its DataSource, on a DataGridView.</summary>
    Public Class UltraGrid
        Inherits DataGridView
        Implements ISupportInitialize, IGridOwner

        Private ReadOnly _layout As UltraGridLayout
        Private ReadOnly _source As New BindingSource
        Private ReadOnly _rows As RowsCollection
        Private ReadOnly _selected As Selected
        Private ReadOnly _cache As New Dictionary(Of Object, UltraGridRow)(New ReferenceComparer)
        Private _dataSource As Object
        Private _initializing, _binding, _adding As Boolean
        Private _initRowDepth As Integer
        Private _lastRow As UltraGridRow
        Private _dropDown As ComboBox
        Private _dropCell As UltraGridCell

        Public Event InitializeLayout As InitializeLayoutEventHandler
        Public Event InitializeRow As InitializeRowEventHandler
        Public Event AfterRowInsert As RowEventHandler
        Public Event AfterRowUpdate As RowEventHandler
        Public Event AfterRowActivate As EventHandler
        Public Event AfterRowsDeleted As EventHandler
        Public Event AfterCellUpdate As CellEventHandler
        Public Event AfterCellListCloseUp As CellEventHandler
        Public Event ClickCellButton As CellEventHandler

        Public Sub New()
            _layout = New UltraGridLayout(Me)
            _rows = New RowsCollection(Me)
            _selected = New Selected(Me)
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            BackgroundColor = SystemColors.Window
            AddHandler _source.ListChanged, AddressOf SourceListChanged
        End Sub

        Public ReadOnly Property DisplayLayout() As UltraGridLayout
            Get
                Return _layout
            End Get
        End Property

        ''' <summary>A DataView, DataTable, DataSet table, UltraDataSource or list of objects.</summary>
        Public Shadows Property DataSource() As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                If Not _initializing Then Bind()
            End Set
        End Property

        Public Shadows ReadOnly Property Rows() As RowsCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Selected() As Selected
            Get
                Return _selected
            End Get
        End Property

        Public Property ActiveRow() As UltraGridRow
            Get
                If CurrentCell Is Nothing OrElse CurrentCell.RowIndex < 0 OrElse CurrentCell.RowIndex >= _source.Count Then Return Nothing
                Return RowFor(_source(CurrentCell.RowIndex))
            End Get
            Set(ByVal value As UltraGridRow)
                If value Is Nothing Then
                    CurrentCell = Nothing
                Else
                    value.Activate()
                End If
            End Set
        End Property

        Friend Function SelectedRowList() As SelectedRowsCollection
            Dim indexes As New List(Of Integer)
            For Each r As DataGridViewRow In MyBase.SelectedRows
                If r.Index >= 0 AndAlso r.Index < _source.Count Then indexes.Add(r.Index)
            Next
            If indexes.Count = 0 AndAlso SelectionMode <> DataGridViewSelectionMode.FullRowSelect Then
                For Each c As DataGridViewCell In SelectedCells
                    If c.RowIndex >= 0 AndAlso Not indexes.Contains(c.RowIndex) Then indexes.Add(c.RowIndex)
                Next
            End If
            indexes.Sort()
            Dim rows As New List(Of UltraGridRow)
            For Each i As Integer In indexes
                rows.Add(RowFor(_source(i)))
            Next
            Return New SelectedRowsCollection(rows)
        End Function

        ''' <summary>Builds band 0 from the source, lets InitializeLayout set it up, and shows the rows.</summary>
        Private Sub Bind()
            _binding = True
            Try
                CloseDropDown(False)
                _cache.Clear()
                _lastRow = Nothing
                MyBase.DataSource = Nothing
                MyBase.Columns.Clear()
                ' the bound view keeps its own RowFilter (Mono's BindingSource puts its empty Filter on it)
                Dim view As DataView = TryCast(ListBindingHelper.GetList(_dataSource), DataView)
                Dim filter As String = If(view Is Nothing, Nothing, view.RowFilter)
                _source.DataSource = _dataSource
                If view IsNot Nothing AndAlso view.RowFilter <> filter Then view.RowFilter = filter
                If _dataSource Is Nothing Then
                    _layout.Bands(0).Bind(New PropertyDescriptorCollection(Nothing))
                    Return
                End If
                _layout.Bands(0).Bind(_source.GetItemProperties(Nothing))
                RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(_layout))
                BuildColumns()
                MyBase.DataSource = _source
                ApplyLook()
            Finally
                _binding = False
            End Try
            For i As Integer = 0 To _source.Count - 1
                InitRow(RowFor(_source(i)), False)
            Next
        End Sub

        ''' <summary>The columns of band 0 in the order of their VisiblePosition (unset ones last, as they stand).</summary>
        Private Function OrderedColumns() As List(Of UltraGridColumn)
            Dim list As New List(Of UltraGridColumn)(_layout.Bands(0).Columns.Items)
            Dim rank As New Dictionary(Of UltraGridColumn, Integer)
            For i As Integer = 0 To list.Count - 1
                Dim pos As Integer = list(i).Header.VisiblePosition
                rank(list(i)) = If(pos >= 0, pos * 1000, 500000) + i
            Next
            list.Sort(Function(a, b) rank(a).CompareTo(rank(b)))
            Return list
        End Function

        ''' <summary>Makes the view's columns, in display order.</summary>
        Private Sub BuildColumns()
            MyBase.Columns.Clear()
            For Each c As UltraGridColumn In OrderedColumns()
                Dim type As Type = If(c.Descriptor Is Nothing, c.DataType, c.Descriptor.PropertyType)
                Dim col As DataGridViewColumn
                If type IsNot Nothing AndAlso GetType(Image).IsAssignableFrom(type) Then
                    col = New DataGridViewImageColumn With {.ImageLayout = DataGridViewImageCellLayout.Normal}
                    col.DefaultCellStyle.NullValue = Nothing
                ElseIf c.Style = ColumnStyle.Button Then
                    col = New DataGridViewButtonColumn
                ElseIf type Is GetType(Boolean) OrElse c.Style = ColumnStyle.CheckBox Then
                    col = New DataGridViewCheckBoxColumn
                Else
                    col = New DataGridViewTextBoxColumn
                End If
                col.Name = c.Key
                If c.Descriptor IsNot Nothing Then col.DataPropertyName = c.Descriptor.Name
                col.Tag = c
                c.View = col
                MyBase.Columns.Add(col)
            Next
            ApplyLook()
        End Sub

        ''' <summary>Shows the column settings (captions, hidden, widths, order, fit) on the view's columns.</summary>
        Private Sub ApplyLook()
            Dim order As List(Of UltraGridColumn) = OrderedColumns()
            For i As Integer = 0 To order.Count - 1
                If order(i).View IsNot Nothing AndAlso order(i).View.Index <> i AndAlso Not _binding AndAlso MyBase.DataSource IsNot Nothing Then
                    ColumnsChanged()
                    Return
                End If
            Next
            For Each c As UltraGridColumn In _layout.Bands(0).Columns
                If c.View Is Nothing Then Continue For
                Dim col As DataGridViewColumn = c.View
                col.HeaderText = c.Header.Caption
                col.ToolTipText = c.Header.ToolTipText
                col.Visible = Not c.Hidden
                Dim w As Integer = c.Width
                If w > 0 Then
                    col.Width = Math.Max(w, col.MinimumWidth)
                    col.FillWeight = w
                End If
                ' A DataGridView sorts on one column at a time, so SortMulti behaves like
                ' SortSingle here; in UltraGrid, SortMulti lets the user add further sort columns
                ' with Ctrl and a header click.
                Dim sortable As Boolean = c.Descriptor IsNot Nothing AndAlso _source.SupportsSorting AndAlso _
                    _layout.Override.HeaderClickAction <> HeaderClickAction.Select AndAlso c.Style <> ColumnStyle.Button
                col.SortMode = If(sortable, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
            Next
            Dim last As DataGridViewColumn = Nothing
            For Each col As DataGridViewColumn In MyBase.Columns
                If col.Visible AndAlso (last Is Nothing OrElse col.DisplayIndex > last.DisplayIndex) Then last = col
            Next
            For Each col As DataGridViewColumn In MyBase.Columns
                col.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            Next
            Select Case _layout.AutoFitStyle
                Case AutoFitStyle.ResizeAllColumns
                    AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                Case AutoFitStyle.ExtendLastColumn
                    AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                    If last IsNot Nothing Then last.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                Case Else
                    AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            End Select
            Dim o As UltraGridOverride = _layout.Override
            RowHeadersVisible = o.RowSelectors <> DefaultableBoolean.False AndAlso _layout.Bands(0).Override.RowSelectors <> DefaultableBoolean.False
            MultiSelect = o.SelectTypeRow <> SelectType.None AndAlso o.SelectTypeRow <> SelectType.Single
            AllowUserToDeleteRows = o.AllowDelete = DefaultableBoolean.True
            AllowUserToOrderColumns = o.AllowColMoving <> AllowColMoving.NotAllowed
            Invalidate()
        End Sub

        Private Function CellAt(ByVal rowIndex As Integer, ByVal columnIndex As Integer) As UltraGridCell
            If rowIndex < 0 OrElse rowIndex >= _source.Count OrElse columnIndex < 0 Then Return Nothing
            Dim c As UltraGridColumn = TryCast(MyBase.Columns(columnIndex).Tag, UltraGridColumn)
            If c Is Nothing Then Return Nothing
            Return RowFor(_source(rowIndex)).Cells(c)
        End Function

        Private Sub InitRow(ByVal row As UltraGridRow, ByVal again As Boolean)
            _initRowDepth += 1
            Try
                RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(row, again))
            Finally
                _initRowDepth -= 1
            End Try
        End Sub

        Private Sub SourceListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If _binding Then Return
            Select Case e.ListChangedType
                Case ListChangedType.PropertyDescriptorAdded, ListChangedType.PropertyDescriptorDeleted, ListChangedType.PropertyDescriptorChanged
                    If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf Bind)) Else Bind()
                Case ListChangedType.ItemAdded
                    If Not _adding AndAlso e.NewIndex < _source.Count Then InitRow(RowFor(_source(e.NewIndex)), False)
                Case ListChangedType.ItemChanged
                    If _initRowDepth = 0 AndAlso e.NewIndex >= 0 AndAlso e.NewIndex < _source.Count Then InitRow(RowFor(_source(e.NewIndex)), True)
                Case ListChangedType.Reset
                    For i As Integer = 0 To _source.Count - 1
                        InitRow(RowFor(_source(i)), True)
                    Next
            End Select
            ' rows came, went or moved: the selection is told again once the view has caught up
            If e.ListChangedType <> ListChangedType.ItemChanged AndAlso IsHandleCreated Then BeginInvoke(New Action(Of EventArgs)(AddressOf OnSelectionChanged), EventArgs.Empty)
        End Sub

        ''' <summary>Not told while the view's rows lag behind the list (their indexes would name other items).</summary>
        Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
            If MyBase.DataSource Is Nothing OrElse MyBase.Rows.Count = _source.Count Then MyBase.OnSelectionChanged(e)
        End Sub

        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            Dim cell As UltraGridCell = CellAt(e.RowIndex, e.ColumnIndex)
            If cell Is Nothing Then Return
            If cell.Column.Descriptor Is Nothing Then e.Value = cell.Value
            If cell.ResolvedList IsNot Nothing AndAlso TypeOf MyBase.Columns(e.ColumnIndex) Is DataGridViewTextBoxColumn Then
                e.Value = cell.Text
                e.FormattingApplied = True
            End If
            ' Disabled only grays the text here, and such a cell can still become the current
            ' cell. ActivateOnly and NoEdit differ only in blocking edits. In UltraGrid, neither a
            ' NoEdit nor a Disabled cell can be activated.
            If cell.Activation = Activation.Disabled Then e.CellStyle.ForeColor = SystemColors.GrayText
        End Sub

        Protected Overrides Sub OnDataError(ByVal displayErrorDialogIfNoHandler As Boolean, ByVal e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
            MyBase.OnDataError(False, e)
        End Sub

        Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            Dim cell As UltraGridCell = CellAt(e.RowIndex, e.ColumnIndex)
            If cell IsNot Nothing AndAlso (Not cell.CanEdit OrElse cell.IsDropDown) Then
                e.Cancel = True
                If cell.CanEdit Then ShowDropDown(cell)
                Return
            End If
            MyBase.OnCellBeginEdit(e)
        End Sub

        Protected Overrides Sub OnCellClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            Dim cell As UltraGridCell = CellAt(e.RowIndex, e.ColumnIndex)
            If cell Is Nothing Then Return
            If cell.EffectiveStyle = ColumnStyle.Button Then
                RaiseEvent ClickCellButton(Me, New CellEventArgs(cell))
            ElseIf cell.CanEdit AndAlso cell.IsDropDown Then
                ShowDropDown(cell)
            ElseIf cell.CanEdit AndAlso (cell.Column.ClickAction() = CellClickAction.Edit OrElse cell.Column.ClickAction() = CellClickAction.EditAndSelectText) Then
                BeginEdit(True)
            End If
        End Sub

        Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            Dim cell As UltraGridCell = CellAt(e.RowIndex, e.ColumnIndex)
            If cell Is Nothing OrElse _binding Then Return
            cell.Row.Dirty = True
            RaiseEvent AfterCellUpdate(Me, New CellEventArgs(cell))
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If _binding Then Return
            Dim row As UltraGridRow = ActiveRow
            If row Is _lastRow Then Return
            Dim old As UltraGridRow = _lastRow
            _lastRow = row
            If old IsNot Nothing AndAlso old.Dirty Then CommitLater(old)
            If row IsNot Nothing Then RaiseEvent AfterRowActivate(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            If _lastRow IsNot Nothing AndAlso _lastRow.Dirty Then CommitLater(_lastRow)
        End Sub

        ''' <summary>Commits after the view has finished moving (a handler may delete the row).</summary>
        Private Sub CommitLater(ByVal row As UltraGridRow)
            If IsHandleCreated Then BeginInvoke(New Action(Of UltraGridRow)(AddressOf CommitRow), row) Else CommitRow(row)
        End Sub

        Private Sub CommitRow(ByVal row As UltraGridRow)
            If Not row.Dirty OrElse Not row.IsStillValid Then Return
            row.Dirty = False
            Dim edit As IEditableObject = TryCast(row.ListObject, IEditableObject)
            If edit IsNot Nothing Then
                Try
                    edit.EndEdit()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
            End If
            RaiseEvent AfterRowUpdate(Me, New RowEventArgs(row))
        End Sub

        ''' <summary>Shows the cell's value list over the cell; the choice is written when it closes.</summary>
        Private Sub ShowDropDown(ByVal cell As UltraGridCell)
            If _dropDown Is Nothing Then
                _dropDown = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Visible = False}
                Controls.Add(_dropDown)
                AddHandler _dropDown.DropDownClosed, Sub(s As Object, a As EventArgs) If IsHandleCreated Then BeginInvoke(New Action(Of Boolean)(AddressOf CloseDropDown), True)
                AddHandler _dropDown.Leave, Sub(s As Object, a As EventArgs) CloseDropDown(True)
            End If
            Dim list As ValueList = cell.ResolvedList
            _dropDown.Items.Clear()
            For Each item As ValueListItem In list.ValueListItems
                _dropDown.Items.Add(item)
            Next
            _dropDown.SelectedItem = list.ValueListItems.FindByDataValue(cell.Value)
            Dim r As Rectangle = GetCellDisplayRectangle(cell.Column.View.Index, cell.Row.Index, False)
            _dropDown.SetBounds(r.X, r.Y, r.Width, r.Height)
            _dropCell = cell
            _dropDown.Visible = True
            _dropDown.Focus()
            _dropDown.DroppedDown = True
        End Sub

        Private Sub CloseDropDown(ByVal raise As Boolean)
            Dim cell As UltraGridCell = _dropCell
            If cell Is Nothing Then Return
            _dropCell = Nothing
            Dim index As Integer = _dropDown.SelectedIndex
            _dropDown.Visible = False
            If Not raise OrElse Not cell.Row.IsStillValid Then Return
            Focus()
            Dim list As ValueList = cell.ResolvedList
            If index >= 0 AndAlso list IsNot Nothing AndAlso index < list.ValueListItems.Count Then
                list.SelectedIndex = index
                Dim v As Object = list.ValueListItems(index).DataValue
                If Not Object.Equals(v, cell.Value) Then cell.Value = v
            End If
            RaiseEvent AfterCellListCloseUp(Me, New CellEventArgs(cell))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            If _dataSource IsNot Nothing Then Bind()
        End Sub

#Region " IGridOwner "

        Private ReadOnly Property ListItems() As IList Implements IGridOwner.ListItems
            Get
                If _dataSource Is Nothing Then Return Nothing
                Return _source
            End Get
        End Property

        Private ReadOnly Property TextFont() As Font Implements IGridOwner.TextFont
            Get
                Return Font
            End Get
        End Property

        Private Function IndexOf(ByVal row As UltraGridRow) As Integer Implements IGridOwner.IndexOf
            If _dataSource Is Nothing Then Return -1
            Return _source.IndexOf(row.ListObject)
        End Function

        Private Function RowFor(ByVal listObject As Object) As UltraGridRow Implements IGridOwner.RowFor
            Dim key As Object = listObject
            If TypeOf key Is DataRowView Then key = DirectCast(key, DataRowView).Row
            Dim row As UltraGridRow = Nothing
            If _cache.TryGetValue(key, row) Then
                row.ListItem = listObject
            Else
                row = New UltraGridRow(_layout.Bands(0), listObject)
                _cache(key) = row
            End If
            Return row
        End Function

        Private Sub CellChanged(ByVal cell As UltraGridCell) Implements IGridOwner.CellChanged
            If _initRowDepth = 0 AndAlso cell.Column.Descriptor IsNot Nothing Then cell.Row.Dirty = True
            RepaintRow(cell.Row)
            RaiseEvent AfterCellUpdate(Me, New CellEventArgs(cell))
        End Sub

        Private Sub RepaintRow(ByVal row As UltraGridRow) Implements IGridOwner.RepaintRow
            Dim i As Integer = row.Index
            If i >= 0 AndAlso i < MyBase.Rows.Count Then InvalidateRow(i)
        End Sub

        Private Sub LookChanged() Implements IGridOwner.LookChanged
            If Not _binding AndAlso MyBase.Columns.Count > 0 Then ApplyLook()
        End Sub

        Private Sub ColumnsChanged() Implements IGridOwner.ColumnsChanged
            If Not _binding AndAlso MyBase.DataSource IsNot Nothing Then
                MyBase.DataSource = Nothing
                BuildColumns()
                MyBase.DataSource = _source
                ApplyLook()
            End If
        End Sub

        Private Sub ActivateCell(ByVal cell As UltraGridCell) Implements IGridOwner.ActivateCell
            Dim i As Integer = cell.Row.Index
            Dim col As DataGridViewColumn = cell.Column.View
            If i < 0 OrElse i >= MyBase.Rows.Count Then Return
            If col Is Nothing OrElse Not col.Visible Then
                ' the first visible column shown (Mono's GetFirstColumn gives Nothing)
                col = Nothing
                For Each c As DataGridViewColumn In MyBase.Columns
                    If c.Visible AndAlso (col Is Nothing OrElse c.DisplayIndex < col.DisplayIndex) Then col = c
                Next
            End If
            If col IsNot Nothing Then CurrentCell = MyBase.Rows(i).Cells(col.Index)
        End Sub

        Private Function DeleteRow(ByVal row As UltraGridRow, ByVal prompt As Boolean) As Boolean Implements IGridOwner.DeleteRow
            If prompt AndAlso MessageBox.Show("You have selected 1 row for deletion." & Environment.NewLine & "Choose Yes to delete the row or No to exit.", "Delete Rows", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> DialogResult.Yes Then Return False
            Dim i As Integer = row.Index
            If i < 0 Then Return False
            row.Dirty = False
            If row Is _lastRow Then _lastRow = Nothing
            CloseDropDown(False)
            _source.RemoveAt(i)
            RaiseEvent AfterRowsDeleted(Me, EventArgs.Empty)
            Return True
        End Function

        Private Function UpdateRow(ByVal row As UltraGridRow) As Boolean Implements IGridOwner.UpdateRow
            If IsCurrentCellInEditMode Then EndEdit()
            Dim wasDirty As Boolean = row.Dirty
            CommitRow(row)
            Return wasDirty
        End Function

        Private Function AddNew(ByVal band As UltraGridBand) As UltraGridRow Implements IGridOwner.AddNew
            Dim item As Object
            _adding = True
            Try
                item = _source.AddNew()
                Try
                    _source.EndEdit()
                Catch ex As Exception
                End Try
            Finally
                _adding = False
            End Try
            Dim row As UltraGridRow = RowFor(item)
            InitRow(row, False)
            RaiseEvent AfterRowInsert(Me, New RowEventArgs(row))
            row.Activate()
            Return row
        End Function

        Private Function IsSelected(ByVal row As UltraGridRow) As Boolean Implements IGridOwner.IsSelected
            Dim i As Integer = row.Index
            Return i >= 0 AndAlso i < MyBase.Rows.Count AndAlso MyBase.Rows(i).Selected
        End Function

        Private Sub SetSelected(ByVal row As UltraGridRow, ByVal value As Boolean) Implements IGridOwner.SetSelected
            Dim i As Integer = row.Index
            If i >= 0 AndAlso i < MyBase.Rows.Count Then MyBase.Rows(i).Selected = value
        End Sub

#End Region
    End Class

    ''' <summary>A drop-down list of the rows of its DataSource; Value is the ValueMember of the chosen row.</summary>
    Public Class UltraCombo
        Inherits ComboBox
        Implements ISupportInitialize, IGridOwner

        ''' <summary>An item of the list: a row, shown as its display text.</summary>
        Private Class Entry
            Friend ReadOnly Row As UltraGridRow
            Private ReadOnly _combo As UltraCombo

            Friend Sub New(ByVal combo As UltraCombo, ByVal row As UltraGridRow)
                _combo = combo
                Me.Row = row
            End Sub

            Public Overrides Function ToString() As String
                Return _combo.DisplayText(Row)
            End Function
        End Class

        Private ReadOnly _layout As UltraGridLayout
        Private _dataSource As Object
        Private _list As IList
        Private _displayMember As String = ""
        Private _valueMember As String = ""
        Private _value As Object
        Private _initializing, _filling As Boolean
        Private _style As UltraComboStyle = UltraComboStyle.DropDown
        ''' <summary>
        ''' CharacterCasing is only stored and never applied to the text the user types, whereas
        ''' UltraCombo converts typed text to the chosen casing.
        ''' </summary>
        Public CharacterCasing As CharacterCasing

        Public Event InitializeLayout As InitializeLayoutEventHandler
        Public Event RowSelected As RowSelectedEventHandler
        Public Event ValueChanged As EventHandler
        Public Event BeforeDropDown As CancelEventHandler

        Public Sub New()
            _layout = New UltraGridLayout(Me)
        End Sub

        Public ReadOnly Property DisplayLayout() As UltraGridLayout
            Get
                Return _layout
            End Get
        End Property

        Public Shadows Property DataSource() As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                If Not _initializing Then Bind()
            End Set
        End Property

        Public Shadows Property DisplayMember() As String
            Get
                Return _displayMember
            End Get
            Set(ByVal value As String)
                _displayMember = If(value, "")
                If Not _initializing Then Fill()
            End Set
        End Property

        Public Shadows Property ValueMember() As String
            Get
                Return _valueMember
            End Get
            Set(ByVal value As String)
                _valueMember = If(value, "")
                If Not _initializing Then Fill()
            End Set
        End Property

        Public Shadows Property DropDownStyle() As UltraComboStyle
            Get
                Return _style
            End Get
            Set(ByVal value As UltraComboStyle)
                _style = value
                MyBase.DropDownStyle = If(value = UltraComboStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        ''' <summary>0 leaves the width of the list to the control.</summary>
        Public Shadows Property DropDownWidth() As Integer
            Get
                Return MyBase.DropDownWidth
            End Get
            Set(ByVal value As Integer)
                If value > 0 Then MyBase.DropDownWidth = value
            End Set
        End Property

        ''' <summary>The ValueMember of the chosen row (the row itself when no ValueMember is set).</summary>
        Public Property Value() As Object
            Get
                Return _value
            End Get
            Set(ByVal value As Object)
                If Object.Equals(value, _value) Then Return
                _value = value
                SelectByValue()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The chosen row; setting it (Nothing clears) raises RowSelected.</summary>
        Public Property SelectedRow() As UltraGridRow
            Get
                Dim e As Entry = TryCast(SelectedItem, Entry)
                If e Is Nothing Then Return Nothing
                Return e.Row
            End Get
            Set(ByVal value As UltraGridRow)
                Dim index As Integer = -1
                If value IsNot Nothing AndAlso _list IsNot Nothing Then index = _list.IndexOf(value.ListObject)
                If index = SelectedIndex AndAlso index = -1 Then
                    RaiseEvent RowSelected(Me, New RowSelectedEventArgs(Nothing))
                Else
                    SelectedIndex = index
                End If
            End Set
        End Property

        Public ReadOnly Property Rows() As RowsCollection
            Get
                Return New RowsCollection(Me)
            End Get
        End Property

        Private Sub Bind()
            Dim old As IBindingList = TryCast(_list, IBindingList)
            If old IsNot Nothing Then RemoveHandler old.ListChanged, AddressOf ListChanged
            _list = Nothing
            If _dataSource IsNot Nothing Then _list = TryCast(ListBindingHelper.GetList(_dataSource), IList)
            If _list Is Nothing Then
                _layout.Bands(0).Bind(New PropertyDescriptorCollection(Nothing))
            Else
                _layout.Bands(0).Bind(ListBindingHelper.GetListItemProperties(_list))
                RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(_layout))
                Dim bl As IBindingList = TryCast(_list, IBindingList)
                If bl IsNot Nothing Then AddHandler bl.ListChanged, AddressOf ListChanged
            End If
            Fill()
        End Sub

        Private Sub ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.PropertyDescriptorAdded OrElse e.ListChangedType = ListChangedType.PropertyDescriptorDeleted Then
                Bind()
            Else
                Fill()
            End If
        End Sub

        ''' <summary>Puts the rows of the list in the drop-down and selects the row holding Value.</summary>
        Private Sub Fill()
            _filling = True
            Try
                BeginUpdate()
                Items.Clear()
                If _list IsNot Nothing Then
                    For Each item As Object In _list
                        Items.Add(New Entry(Me, New UltraGridRow(_layout.Bands(0), item)))
                    Next
                End If
                EndUpdate()
            Finally
                _filling = False
            End Try
            SelectByValue()
        End Sub

        Private Sub SelectByValue()
            _filling = True
            Try
                Dim index As Integer = -1
                If _value IsNot Nothing Then
                    For i As Integer = 0 To Items.Count - 1
                        Dim v As Object = ValueOf(DirectCast(Items(i), Entry).Row)
                        If Object.Equals(v, _value) OrElse (v IsNot Nothing AndAlso v.ToString() = _value.ToString() AndAlso Not IsDBNull(v)) Then
                            index = i
                            Exit For
                        End If
                    Next
                End If
                SelectedIndex = index
            Finally
                _filling = False
            End Try
        End Sub

        Private Function ValueOf(ByVal row As UltraGridRow) As Object
            If _valueMember = "" OrElse Not row.Band.Columns.Exists(_valueMember) Then Return row.ListObject
            Return row.Cells(_valueMember).Value
        End Function

        ''' <summary>The DisplayMember's text, or the visible columns' texts in their order.</summary>
        Friend Function DisplayText(ByVal row As UltraGridRow) As String
            Dim band As UltraGridBand = row.Band
            If _displayMember <> "" AndAlso band.Columns.Exists(_displayMember) Then Return row.Cells(_displayMember).Text
            Dim cols As New List(Of UltraGridColumn)
            For Each c As UltraGridColumn In band.Columns
                If Not c.Hidden Then cols.Add(c)
            Next
            Dim ordered As List(Of UltraGridColumn) = cols.OrderBy(Function(c As UltraGridColumn) If(c.Header.VisiblePosition >= 0, c.Header.VisiblePosition, Integer.MaxValue)).ToList()
            Dim parts As New List(Of String)
            For Each c As UltraGridColumn In ordered
                parts.Add(row.Cells(c).Text)
            Next
            Return String.Join("  ", parts.ToArray())
        End Function

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If _filling Then Return
            Dim row As UltraGridRow = SelectedRow
            RaiseEvent RowSelected(Me, New RowSelectedEventArgs(row))
            Dim v As Object = If(row Is Nothing, Nothing, ValueOf(row))
            If Not Object.Equals(v, _value) Then
                _value = v
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            Dim args As New CancelEventArgs
            RaiseEvent BeforeDropDown(Me, args)
            If args.Cancel Then
                BeginInvoke(New MethodInvoker(Sub() DroppedDown = False))
                Return
            End If
            MyBase.OnDropDown(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Bind()
        End Sub

#Region " IGridOwner "

        Private ReadOnly Property ListItems() As IList Implements IGridOwner.ListItems
            Get
                Return _list
            End Get
        End Property

        Private ReadOnly Property TextFont() As Font Implements IGridOwner.TextFont
            Get
                Return Font
            End Get
        End Property

        Private Function IndexOf(ByVal row As UltraGridRow) As Integer Implements IGridOwner.IndexOf
            If _list Is Nothing Then Return -1
            Return _list.IndexOf(row.ListObject)
        End Function

        Private Function RowFor(ByVal listObject As Object) As UltraGridRow Implements IGridOwner.RowFor
            For Each e As Entry In Items
                If Object.Equals(e.Row.ListObject, listObject) Then Return e.Row
            Next
            Return New UltraGridRow(_layout.Bands(0), listObject)
        End Function

        Private Sub CellChanged(ByVal cell As UltraGridCell) Implements IGridOwner.CellChanged
            RefreshItems()
        End Sub

        Private Sub LookChanged() Implements IGridOwner.LookChanged
            If Not _filling Then RefreshItems()
        End Sub

        Private Sub RepaintRow(ByVal row As UltraGridRow) Implements IGridOwner.RepaintRow
            If Not _filling Then RefreshItems()
        End Sub

        Private Sub ColumnsChanged() Implements IGridOwner.ColumnsChanged
        End Sub

        Private Sub ActivateCell(ByVal cell As UltraGridCell) Implements IGridOwner.ActivateCell
            SelectedRow = cell.Row
        End Sub

        Private Function DeleteRow(ByVal row As UltraGridRow, ByVal prompt As Boolean) As Boolean Implements IGridOwner.DeleteRow
            Throw New NotSupportedException("The rows of an UltraCombo are not deleted through it.")
        End Function

        Private Function UpdateRow(ByVal row As UltraGridRow) As Boolean Implements IGridOwner.UpdateRow
            Return False
        End Function

        Private Function AddNew(ByVal band As UltraGridBand) As UltraGridRow Implements IGridOwner.AddNew
            Throw New NotSupportedException("Rows are not added through an UltraCombo.")
        End Function

        Private Function IsSelected(ByVal row As UltraGridRow) As Boolean Implements IGridOwner.IsSelected
            Return row Is SelectedRow
        End Function

        Private Sub SetSelected(ByVal row As UltraGridRow, ByVal value As Boolean) Implements IGridOwner.SetSelected
            If value Then SelectedRow = row Else If row Is SelectedRow Then SelectedRow = Nothing
        End Sub

#End Region
    End Class

#End Region

End Namespace
