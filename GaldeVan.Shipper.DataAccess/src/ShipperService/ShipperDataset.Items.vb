Option Strict Off
Option Explicit On

Namespace ShipperService

Partial Public Class ShipperDataset

    Partial Public Class ItemsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' These fields hold the table's columns so that row accessors can reach them without a
        ''' name lookup. InitClass sets them for a newly built table, and InitVars sets them again
        ''' for a clone, so they point at this instance's own columns rather than at those of the
        ''' table it was copied from.
        ''' </summary>
        Private columnItemID As DataColumn
        Private columnStoreName As DataColumn
        Private columnStoreShipmentID As DataColumn
        Private columnShipmentIsBackorder As DataColumn
        Private columnCode As DataColumn
        Private columnCost As DataColumn
        Private columnName As DataColumn
        Private columnQuantity As DataColumn
        Private columnShipmentQuantity As DataColumn
        Private columnBackorderShipmentQuantity As DataColumn
        Private columnLength As DataColumn
        Private columnPrice As DataColumn
        Private columnWidth As DataColumn
        Private columnHeight As DataColumn
        Private columnWeight As DataColumn
        Private columnValue As DataColumn
        Private columnDropShipper As DataColumn

        ''' <summary>
        ''' Typed versions of the DataTable row events, raised by the OnRow overrides below. They
        ''' fire only after the matching base event, and handlers get the row already cast to
        ''' ItemsRow.
        ''' </summary>
        Public Event ItemsRowChanged As ItemsRowChangeEventHandler
        Public Event ItemsRowChanging As ItemsRowChangeEventHandler
        Public Event ItemsRowDeleted As ItemsRowChangeEventHandler
        Public Event ItemsRowDeleting As ItemsRowChangeEventHandler

        ''' <summary>
        ''' Builds the full schema through InitClass. CreateInstance uses this constructor, so any
        ''' copy made through it starts with the same columns, key and autoincrement settings.
        ''' </summary>
        Friend Sub New()
            MyBase.New("Items")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copy constructor used when a schema is read back: it takes over the table-level
        ''' settings of the given table but adds no columns; InitVars binds them later.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            ' Reads settings from table.DataSet, so the table passed in must belong to a DataSet,
            ' or these comparisons fail with a null reference.
            MyBase.New(table.TableName)
            ' A setting is copied only when it differs from the DataSet's. A setting that matches
            ' is left alone, so this table keeps whatever value the DataSet gives it.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture name text. For example, "en-US" against
            ' "en-US" counts as equal, and the locale is not copied.
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            ' Unlike the three settings above, these are copied without comparing them to the
            ' DataSet.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Browsable(False) keeps this off designer property grids. The count comes from Rows, so
        ''' it includes rows marked Deleted until AcceptChanges removes them.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' This and the other Friend column accessors are what ItemsRow properties index with. Each
        ''' returns Nothing until InitClass or InitVars has bound its field.
        ''' </summary>
        Friend ReadOnly Property ItemIDColumn() As DataColumn
            Get
                Return Me.columnItemID
            End Get
        End Property

        Friend ReadOnly Property StoreNameColumn() As DataColumn
            Get
                Return Me.columnStoreName
            End Get
        End Property

        Friend ReadOnly Property StoreShipmentIDColumn() As DataColumn
            Get
                Return Me.columnStoreShipmentID
            End Get
        End Property

        Friend ReadOnly Property ShipmentIsBackorderColumn() As DataColumn
            Get
                Return Me.columnShipmentIsBackorder
            End Get
        End Property

        Friend ReadOnly Property CodeColumn() As DataColumn
            Get
                Return Me.columnCode
            End Get
        End Property

        Friend ReadOnly Property CostColumn() As DataColumn
            Get
                Return Me.columnCost
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.columnName
            End Get
        End Property

        Friend ReadOnly Property QuantityColumn() As DataColumn
            Get
                Return Me.columnQuantity
            End Get
        End Property

        Friend ReadOnly Property ShipmentQuantityColumn() As DataColumn
            Get
                Return Me.columnShipmentQuantity
            End Get
        End Property

        Friend ReadOnly Property BackorderShipmentQuantityColumn() As DataColumn
            Get
                Return Me.columnBackorderShipmentQuantity
            End Get
        End Property

        Friend ReadOnly Property LengthColumn() As DataColumn
            Get
                Return Me.columnLength
            End Get
        End Property

        Friend ReadOnly Property PriceColumn() As DataColumn
            Get
                Return Me.columnPrice
            End Get
        End Property

        Friend ReadOnly Property WidthColumn() As DataColumn
            Get
                Return Me.columnWidth
            End Get
        End Property

        Friend ReadOnly Property HeightColumn() As DataColumn
            Get
                Return Me.columnHeight
            End Get
        End Property

        Friend ReadOnly Property WeightColumn() As DataColumn
            Get
                Return Me.columnWeight
            End Get
        End Property

        Friend ReadOnly Property ValueColumn() As DataColumn
            Get
                Return Me.columnValue
            End Get
        End Property

        ''' <summary>
        ''' This is the last of the column accessors. Its column is a String that allows DBNull, so
        ''' rows read it through the DBNull check pattern in ItemsRow.
        ''' </summary>
        Friend ReadOnly Property DropShipperColumn() As DataColumn
            Get
                Return Me.columnDropShipper
            End Get
        End Property

        ''' <summary>
        ''' The cast never fails, because NewRowFromBuilder makes every row of this table an
        ''' ItemsRow. An index outside 0 to Count - 1 throws from the row collection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ItemsRow
            Get
                Return CType(Me.Rows(index), ItemsRow)
            End Get
        End Property

        ''' <summary>
        ''' Use this for a row from NewItemsRow after its fields are set. Adding checks the
        ''' constraints: a second row with the same ItemID and StoreName throws ConstraintException,
        ''' and a StoreName left null throws NoNullAllowedException.
        ''' </summary>
        Public Overloads Sub AddItemsRow(ByVal row As ItemsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' ItemID is not a parameter because the autoincrement column supplies it. With seed 1 and
        ''' the default step of 1, the first row made in an empty new table gets ItemID 1 and the
        ''' next gets 2.
        ''' </summary>
        Public Overloads Function AddItemsRow( _
                    ByVal StoreName As String, _
                    ByVal StoreShipmentID As String, _
                    ByVal ShipmentIsBackorder As Boolean, _
                    ByVal Code As String, _
                    ByVal Cost As Decimal, _
                    ByVal Name As String, _
                    ByVal Quantity As Integer, _
                    ByVal ShipmentQuantity As Integer, _
                    ByVal BackorderShipmentQuantity As Integer, _
                    ByVal Length As Double, _
                    ByVal Price As Decimal, _
                    ByVal Width As Double, _
                    ByVal Height As Double, _
                    ByVal Weight As Double, _
                    ByVal Value As Decimal, _
                    ByVal DropShipper As String) As ItemsRow
            ' NewRow already assigns the next ItemID and returns a detached ItemsRow. The row
            ' joins the table only at the Add below.
            Dim rowItemsRow As ItemsRow = CType(Me.NewRow, ItemsRow)
            ' Values go by position, in the column order of InitClass; Nothing lets ItemID count up.
            rowItemsRow.ItemArray = New Object() {Nothing, StoreName, StoreShipmentID, ShipmentIsBackorder, Code, Cost, Name, Quantity, ShipmentQuantity, BackorderShipmentQuantity, Length, Price, Width, Height, Weight, Value, DropShipper}
            ' The key and not-null rules are enforced here, so a Nothing StoreName throws at this
            ' point and no row is returned.
            Me.Rows.Add(rowItemsRow)
            Return rowItemsRow
        End Function

        ''' <summary>
        ''' Rows.Find searches the primary key set in InitClass. The values must come in key order,
        ''' ItemID first and then StoreName. For example, (3, "A") returns the row whose ItemID is 3
        ''' and StoreName is "A", or Nothing if no row matches. Whether StoreName matches
        ''' case-sensitively follows the table's CaseSensitive setting.
        ''' </summary>
        Public Function FindByItemIDStoreName( _
                    ByVal ItemID As Integer, _
                    ByVal StoreName As String) As ItemsRow
            Return CType(Me.Rows.Find(New Object() {ItemID, StoreName}), ItemsRow)
        End Function

        ''' <summary>
        ''' Enumerates the rows as DataRow objects, including any marked Deleted. Reading a field of
        ''' such a row throws DeletedRowInaccessibleException, so callers that may meet deleted rows
        ''' should check RowState.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone copies the schema without data into an instance made by CreateInstance.
        ''' InitVars then rebinds the column fields by name, so the clone's typed accessors use the
        ''' clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ItemsDataTable = CType(MyBase.Clone, ItemsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base class calls this whenever it needs a fresh table of this type, as in Clone.
        ''' That keeps the copy an ItemsDataTable, so the cast in Clone holds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ItemsDataTable()
        End Function

        ''' <summary>
        ''' Looks each column up by name in the existing Columns collection instead of creating it.
        ''' A name that is not present leaves its field Nothing, and the matching row property then
        ''' fails. Column names here must stay in step with InitClass.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnItemID = MyBase.Columns("ItemID")
            Me.columnStoreName = MyBase.Columns("StoreName")
            Me.columnStoreShipmentID = MyBase.Columns("StoreShipmentID")
            Me.columnShipmentIsBackorder = MyBase.Columns("ShipmentIsBackorder")
            Me.columnCode = MyBase.Columns("Code")
            Me.columnCost = MyBase.Columns("Cost")
            Me.columnName = MyBase.Columns("Name")
            Me.columnQuantity = MyBase.Columns("Quantity")
            Me.columnShipmentQuantity = MyBase.Columns("ShipmentQuantity")
            Me.columnBackorderShipmentQuantity = MyBase.Columns("BackorderShipmentQuantity")
            Me.columnLength = MyBase.Columns("Length")
            Me.columnPrice = MyBase.Columns("Price")
            Me.columnWidth = MyBase.Columns("Width")
            Me.columnHeight = MyBase.Columns("Height")
            Me.columnWeight = MyBase.Columns("Weight")
            Me.columnValue = MyBase.Columns("Value")
            Me.columnDropShipper = MyBase.Columns("DropShipper")
        End Sub

        ''' <summary>
        ''' Columns are added in the order that AddItemsRow's ItemArray relies on. Adding, removing
        ''' or reordering a column here means changing that array to match. MappingType.Element
        ''' writes each column as a child element in XML.
        ''' </summary>
        Private Sub InitClass()
            Me.columnItemID = New DataColumn("ItemID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemID)
            Me.columnStoreName = New DataColumn("StoreName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreName)
            Me.columnStoreShipmentID = New DataColumn("StoreShipmentID", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreShipmentID)
            Me.columnShipmentIsBackorder = New DataColumn("ShipmentIsBackorder", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsBackorder)
            Me.columnCode = New DataColumn("Code", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCode)
            Me.columnCost = New DataColumn("Cost", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCost)
            Me.columnName = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnQuantity = New DataColumn("Quantity", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantity)
            Me.columnShipmentQuantity = New DataColumn("ShipmentQuantity", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentQuantity)
            Me.columnBackorderShipmentQuantity = New DataColumn("BackorderShipmentQuantity", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBackorderShipmentQuantity)
            Me.columnLength = New DataColumn("Length", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLength)
            Me.columnPrice = New DataColumn("Price", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrice)
            Me.columnWidth = New DataColumn("Width", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWidth)
            Me.columnHeight = New DataColumn("Height", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeight)
            Me.columnWeight = New DataColumn("Weight", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeight)
            Me.columnValue = New DataColumn("Value", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValue)
            Me.columnDropShipper = New DataColumn("DropShipper", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDropShipper)
            ' The True argument makes this constraint the primary key, which is what
            ' FindByItemIDStoreName searches. ItemID alone need not be unique: only the pair
            ' (ItemID, StoreName) must be.
            Me.Constraints.Add(New UniqueConstraint("ItemsKey", New DataColumn() {Me.columnItemID, Me.columnStoreName}, True))
            ' The step is left at its default of 1, so IDs count up 1, 2, 3 from the seed.
            Me.columnItemID.AutoIncrement = True
            Me.columnItemID.AutoIncrementSeed = 1
            ' Both key columns reject DBNull, which is why the ItemID and StoreName properties
            ' have no DBNull handling and no Is...Null pair.
            Me.columnItemID.AllowDBNull = False
            Me.columnStoreName.AllowDBNull = False
            ' Read-only means the column can't be changed once the row is in a table. The ItemID
            ' property setter then throws ReadOnlyException.
            Me.columnItemID.ReadOnly = True
        End Sub

        ''' <summary>
        ''' Returns a detached row that already has its autoincrement ItemID, while StoreName is
        ''' still DBNull. It must be given a StoreName before AddItemsRow, or adding it fails.
        ''' </summary>
        Public Function NewItemsRow() As ItemsRow
            Return CType(Me.NewRow, ItemsRow)
        End Function

        ''' <summary>
        ''' The base NewRow calls this for every row it creates. That is what makes each row of this
        ''' table an ItemsRow, and the casts in the indexer and events rely on it.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ItemsRow(builder)
        End Function

        ''' <summary>
        ''' The base class uses this type when it builds row arrays. That lets arrays returned for
        ''' this table, such as child rows from a relation, be cast to ItemsRow().
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ItemsRow)
        End Function

        ''' <summary>
        ''' The base event is raised first, so plain RowChanged handlers run before the typed
        ''' ItemsRowChanged handlers. The three overrides below keep the same order.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ItemsRowChanged(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ItemsRowChanging(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ItemsRowDeleted(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ItemsRowDeleting(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out at once rather than marking it Deleted as row.Delete
        ''' would. No pending deletion is left for a later update to see. A row not in this table
        ''' makes Remove throw.
        ''' </summary>
        Public Sub RemoveItemsRow(ByVal row As ItemsRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Partial Public Class ItemsRow
        Inherits DataRow

        ''' <summary>
        ''' Cached at construction so that every property reaches the typed column accessors without
        ''' casting Table again.
        ''' </summary>
        Private tableItems As ItemsDataTable

        ''' <summary>
        ''' Only NewRowFromBuilder calls this, so Table is always an ItemsDataTable and the cast
        ''' holds.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableItems = CType(Me.Table, ItemsDataTable)
        End Sub

        ''' <summary>
        ''' There is no DBNull handling because the column disallows null. Once the row is in the
        ''' table, the setter throws, because the column is read-only.
        ''' </summary>
        Public Property ItemID() As Integer
            Get
                Return CType(Me(Me.tableItems.ItemIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableItems.ItemIDColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' StoreName is part of the key, so changing it on an added row is checked against the
        ''' unique constraint. A value already paired with this ItemID throws.
        ''' </summary>
        Public Property StoreName() As String
            Get
                Return CType(Me(Me.tableItems.StoreNameColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tableItems.StoreNameColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading a DBNull value makes the String cast throw InvalidCastException, which is
        ''' rethrown as StrongTypingException. Call IsStoreShipmentIDNull first when the value may
        ''' be missing. The other nullable properties below follow the same pattern.
        ''' </summary>
        Public Property StoreShipmentID() As String
            Get
                Try
                    Return CType(Me(Me.tableItems.StoreShipmentIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableItems.StoreShipmentIDColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' A Boolean can't hold DBNull, so an unset ShipmentIsBackorder can't be read as False. The
        ''' getter throws instead, and IsShipmentIsBackorderNull is the way to tell.
        ''' </summary>
        Public Property ShipmentIsBackorder() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableItems.ShipmentIsBackorderColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.tableItems.ShipmentIsBackorderColumn) = Value
            End Set
        End Property

        Public Property Code() As String
            Get
                Try
                    Return CType(Me(Me.tableItems.CodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableItems.CodeColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Cost is a Decimal column. The getter unboxes it directly, so a DBNull value lands in the
        ''' StrongTypingException path rather than reading as 0.
        ''' </summary>
        Public Property Cost() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableItems.CostColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Decimal)
                Me(Me.tableItems.CostColumn) = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Try
                    Return CType(Me(Me.tableItems.NameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableItems.NameColumn) = Value
            End Set
        End Property

        Public Property Quantity() As Integer
            Get
                Try
                    Return CType(Me(Me.tableItems.QuantityColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableItems.QuantityColumn) = Value
            End Set
        End Property

        Public Property ShipmentQuantity() As Integer
            Get
                Try
                    Return CType(Me(Me.tableItems.ShipmentQuantityColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableItems.ShipmentQuantityColumn) = Value
            End Set
        End Property

        Public Property BackorderShipmentQuantity() As Integer
            Get
                Try
                    Return CType(Me(Me.tableItems.BackorderShipmentQuantityColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableItems.BackorderShipmentQuantityColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Length, Width, Height and Weight are Double columns, while Cost, Price and Value are
        ''' Decimal. Setters must receive the matching type after widening.
        ''' </summary>
        Public Property Length() As Double
            Get
                Try
                    Return CType(Me(Me.tableItems.LengthColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableItems.LengthColumn) = Value
            End Set
        End Property

        Public Property Price() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableItems.PriceColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Decimal)
                Me(Me.tableItems.PriceColumn) = Value
            End Set
        End Property

        Public Property Width() As Double
            Get
                Try
                    Return CType(Me(Me.tableItems.WidthColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableItems.WidthColumn) = Value
            End Set
        End Property

        Public Property Height() As Double
            Get
                Try
                    Return CType(Me(Me.tableItems.HeightColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableItems.HeightColumn) = Value
            End Set
        End Property

        Public Property Weight() As Double
            Get
                Try
                    Return CType(Me(Me.tableItems.WeightColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableItems.WeightColumn) = Value
            End Set
        End Property

        Public Property Value() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableItems.ValueColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Decimal)
                Me(Me.tableItems.ValueColumn) = Value
            End Set
        End Property

        Public Property DropShipper() As String
            Get
                Try
                    Return CType(Me(Me.tableItems.DropShipperColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableItems.DropShipperColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Follows the relation named ShipmentsItems from this table's parent relations. The getter
        ''' returns Nothing when no parent row matches this row's key values.
        ''' </summary>
        Public Property ShipmentsRowParent() As ShipmentsRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ShipmentsItems")), ShipmentsRow)
            End Get
            Set(ByVal Value As ShipmentsRow)
                Me.SetParentRow(Value, Me.Table.ParentRelations("ShipmentsItems"))
            End Set
        End Property

        ''' <summary>
        ''' Use this and the other Is...Null checks before reading a nullable property, whose getter
        ''' throws on DBNull.
        ''' </summary>
        Public Function IsStoreShipmentIDNull() As Boolean
            Return Me.IsNull(Me.tableItems.StoreShipmentIDColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, which this column allows, since only ItemID and StoreName reject null.
        ''' After this call, the StoreShipmentID getter throws until a value is set again.
        ''' </summary>
        Public Sub SetStoreShipmentIDNull()
            Me(Me.tableItems.StoreShipmentIDColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentIsBackorderNull() As Boolean
            Return Me.IsNull(Me.tableItems.ShipmentIsBackorderColumn)
        End Function

        Public Sub SetShipmentIsBackorderNull()
            Me(Me.tableItems.ShipmentIsBackorderColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCodeNull() As Boolean
            Return Me.IsNull(Me.tableItems.CodeColumn)
        End Function

        Public Sub SetCodeNull()
            Me(Me.tableItems.CodeColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCostNull() As Boolean
            Return Me.IsNull(Me.tableItems.CostColumn)
        End Function

        Public Sub SetCostNull()
            Me(Me.tableItems.CostColumn) = System.Convert.DBNull
        End Sub

        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableItems.NameColumn)
        End Function

        Public Sub SetNameNull()
            Me(Me.tableItems.NameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsQuantityNull() As Boolean
            Return Me.IsNull(Me.tableItems.QuantityColumn)
        End Function

        Public Sub SetQuantityNull()
            Me(Me.tableItems.QuantityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentQuantityNull() As Boolean
            Return Me.IsNull(Me.tableItems.ShipmentQuantityColumn)
        End Function

        Public Sub SetShipmentQuantityNull()
            Me(Me.tableItems.ShipmentQuantityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsBackorderShipmentQuantityNull() As Boolean
            Return Me.IsNull(Me.tableItems.BackorderShipmentQuantityColumn)
        End Function

        Public Sub SetBackorderShipmentQuantityNull()
            Me(Me.tableItems.BackorderShipmentQuantityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsLengthNull() As Boolean
            Return Me.IsNull(Me.tableItems.LengthColumn)
        End Function

        Public Sub SetLengthNull()
            Me(Me.tableItems.LengthColumn) = System.Convert.DBNull
        End Sub

        Public Function IsPriceNull() As Boolean
            Return Me.IsNull(Me.tableItems.PriceColumn)
        End Function

        Public Sub SetPriceNull()
            Me(Me.tableItems.PriceColumn) = System.Convert.DBNull
        End Sub

        Public Function IsWidthNull() As Boolean
            Return Me.IsNull(Me.tableItems.WidthColumn)
        End Function

        Public Sub SetWidthNull()
            Me(Me.tableItems.WidthColumn) = System.Convert.DBNull
        End Sub

        Public Function IsHeightNull() As Boolean
            Return Me.IsNull(Me.tableItems.HeightColumn)
        End Function

        Public Sub SetHeightNull()
            Me(Me.tableItems.HeightColumn) = System.Convert.DBNull
        End Sub

        Public Function IsWeightNull() As Boolean
            Return Me.IsNull(Me.tableItems.WeightColumn)
        End Function

        Public Sub SetWeightNull()
            Me(Me.tableItems.WeightColumn) = System.Convert.DBNull
        End Sub

        Public Function IsValueNull() As Boolean
            Return Me.IsNull(Me.tableItems.ValueColumn)
        End Function

        Public Sub SetValueNull()
            Me(Me.tableItems.ValueColumn) = System.Convert.DBNull
        End Sub

        Public Function IsDropShipperNull() As Boolean
            Return Me.IsNull(Me.tableItems.DropShipperColumn)
        End Function

        Public Sub SetDropShipperNull()
            Me(Me.tableItems.DropShipperColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Returns the children through the relation named ItemsItemGiftWraps, or an empty array
        ''' when there are none. The array is built with the child table's row type, so the cast to
        ''' ItemGiftWrapsRow() holds.
        ''' </summary>
        Public Function GetItemGiftWrapsRows() As ItemGiftWrapsRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("ItemsItemGiftWraps")), ItemGiftWrapsRow())
        End Function

        ''' <summary>
        ''' Returns the children through the relation named ItemsItemAttributes, or an empty array
        ''' when there are none. These are the rows that ItemAttributesRow.ItemsRowParent leads back
        ''' from.
        ''' </summary>
        Public Function GetItemAttributesRows() As ItemAttributesRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("ItemsItemAttributes")), ItemAttributesRow())
        End Function

    End Class

    ''' <summary>
    ''' Carries the row and action into the typed Items events. Both are fixed at construction and
    ''' exposed read-only.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ItemsRowChangeEvent
        Inherits EventArgs

        Private eventRow As ItemsRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' The row is the one from the base event, already cast. Action tells whether it was added,
        ''' changed, deleted and so on.
        ''' </summary>
        Public Sub New(ByVal row As ItemsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ItemsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

    End Class

    Partial Public Class ItemAttributesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Like the Items table fields, these are set by InitClass or rebound by InitVars, so each
        ''' instance's accessors use its own columns.
        ''' </summary>
        Private columnAttributeID As DataColumn
        Private columnStoreName As DataColumn
        Private columnItemID As DataColumn
        Private columnName As DataColumn
        Private columnValue As DataColumn
        Private columnItemValueAdjustment As DataColumn
        Private columnItemWeightAdjustment As DataColumn

        ''' <summary>
        ''' These are raised after the matching base DataTable events, with the row already cast to
        ''' ItemAttributesRow.
        ''' </summary>
        Public Event ItemAttributesRowChanged As ItemAttributesRowChangeEventHandler
        Public Event ItemAttributesRowChanging As ItemAttributesRowChangeEventHandler
        Public Event ItemAttributesRowDeleted As ItemAttributesRowChangeEventHandler
        Public Event ItemAttributesRowDeleting As ItemAttributesRowChangeEventHandler

        ''' <summary>
        ''' Builds the columns, key and autoincrement through InitClass. CreateInstance uses this
        ''' constructor for clones.
        ''' </summary>
        Friend Sub New()
            MyBase.New("ItemAttributes")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copy constructor used when a schema is read back: it takes over the table-level
        ''' settings of the given table but adds no columns; InitVars binds them later.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            ' As with the Items table, table.DataSet must be set, since its settings are read for
            ' comparison.
            MyBase.New(table.TableName)
            ' Only settings that differ from the DataSet's are copied. Matching ones keep
            ' following the DataSet.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture name text.
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' The count includes rows marked Deleted until AcceptChanges.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The column accessors return Nothing until InitClass or InitVars has bound them.
        ''' </summary>
        Friend ReadOnly Property AttributeIDColumn() As DataColumn
            Get
                Return Me.columnAttributeID
            End Get
        End Property

        Friend ReadOnly Property StoreNameColumn() As DataColumn
            Get
                Return Me.columnStoreName
            End Get
        End Property

        ''' <summary>
        ''' Unlike in the Items table, ItemID here is an ordinary nullable Integer. It is not
        ''' autoincremented and not part of this table's key.
        ''' </summary>
        Friend ReadOnly Property ItemIDColumn() As DataColumn
            Get
                Return Me.columnItemID
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.columnName
            End Get
        End Property

        Friend ReadOnly Property ValueColumn() As DataColumn
            Get
                Return Me.columnValue
            End Get
        End Property

        Friend ReadOnly Property ItemValueAdjustmentColumn() As DataColumn
            Get
                Return Me.columnItemValueAdjustment
            End Get
        End Property

        Friend ReadOnly Property ItemWeightAdjustmentColumn() As DataColumn
            Get
                Return Me.columnItemWeightAdjustment
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes every row an ItemAttributesRow. An index
        ''' out of range throws.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ItemAttributesRow
            Get
                Return CType(Me.Rows(index), ItemAttributesRow)
            End Get
        End Property

        ''' <summary>
        ''' Adding checks the (AttributeID, StoreName) primary key and the not-null rule on
        ''' StoreName.
        ''' </summary>
        Public Overloads Sub AddItemAttributesRow(ByVal row As ItemAttributesRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' AttributeID is supplied by the autoincrement, while ItemID is taken from the caller. For
        ''' example, the first call on an empty new table gets AttributeID 1 whatever ItemID it
        ''' passes.
        ''' </summary>
        Public Overloads Function AddItemAttributesRow( _
                    ByVal StoreName As String, _
                    ByVal ItemID As Integer, _
                    ByVal Name As String, _
                    ByVal Value As String, _
                    ByVal ItemValueAdjustment As Decimal, _
                    ByVal ItemWeightAdjustment As Double) As ItemAttributesRow
            Dim rowItemAttributesRow As ItemAttributesRow = CType(Me.NewRow, ItemAttributesRow)
            ' Values go by position, in the column order of InitClass; Nothing lets AttributeID count up.
            rowItemAttributesRow.ItemArray = New Object() {Nothing, StoreName, ItemID, Name, Value, ItemValueAdjustment, ItemWeightAdjustment}
            ' Constraint checks run here, so a Nothing StoreName throws before the row is
            ' returned.
            Me.Rows.Add(rowItemAttributesRow)
            Return rowItemAttributesRow
        End Function

        ''' <summary>
        ''' Key values go in key order, AttributeID first and then StoreName. The method returns
        ''' Nothing when no row matches.
        ''' </summary>
        Public Function FindByAttributeIDStoreName( _
                    ByVal AttributeID As Integer, _
                    ByVal StoreName As String) As ItemAttributesRow
            Return CType(Me.Rows.Find(New Object() {AttributeID, StoreName}), ItemAttributesRow)
        End Function

        ''' <summary>
        ''' Enumerates every row in Rows, including any marked Deleted, whose fields can't be read.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone copies the schema through CreateInstance. InitVars then rebinds the
        ''' fields to the clone's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ItemAttributesDataTable = CType(MyBase.Clone, ItemAttributesDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Keeps copies made by the base class typed as ItemAttributesDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ItemAttributesDataTable()
        End Function

        ''' <summary>
        ''' Binds the fields by column name. A missing name leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAttributeID = MyBase.Columns("AttributeID")
            Me.columnStoreName = MyBase.Columns("StoreName")
            Me.columnItemID = MyBase.Columns("ItemID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnValue = MyBase.Columns("Value")
            Me.columnItemValueAdjustment = MyBase.Columns("ItemValueAdjustment")
            Me.columnItemWeightAdjustment = MyBase.Columns("ItemWeightAdjustment")
        End Sub

        ''' <summary>
        ''' Column order here is the position order used by AddItemAttributesRow's ItemArray, so the
        ''' two must change together.
        ''' </summary>
        Private Sub InitClass()
            Me.columnAttributeID = New DataColumn("AttributeID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAttributeID)
            Me.columnStoreName = New DataColumn("StoreName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreName)
            Me.columnItemID = New DataColumn("ItemID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemID)
            Me.columnName = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnValue = New DataColumn("Value", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValue)
            Me.columnItemValueAdjustment = New DataColumn("ItemValueAdjustment", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemValueAdjustment)
            Me.columnItemWeightAdjustment = New DataColumn("ItemWeightAdjustment", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemWeightAdjustment)
            ' True makes (AttributeID, StoreName) the primary key that FindByAttributeIDStoreName
            ' uses.
            Me.Constraints.Add(New UniqueConstraint("ItemAttributesKey", New DataColumn() {Me.columnAttributeID, Me.columnStoreName}, True))
            ' Seed 1 with the default step of 1, so attribute IDs run 1, 2, 3.
            Me.columnAttributeID.AutoIncrement = True
            Me.columnAttributeID.AutoIncrementSeed = 1
            Me.columnAttributeID.AllowDBNull = False
            Me.columnStoreName.AllowDBNull = False
            ' Once the row is in the table, the AttributeID setter throws ReadOnlyException.
            Me.columnAttributeID.ReadOnly = True
        End Sub

        ''' <summary>
        ''' The detached row has its AttributeID assigned already but needs a StoreName before it is
        ''' added.
        ''' </summary>
        Public Function NewItemAttributesRow() As ItemAttributesRow
            Return CType(Me.NewRow, ItemAttributesRow)
        End Function

        ''' <summary>
        ''' Every row the base creates goes through here, which makes all rows ItemAttributesRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ItemAttributesRow(builder)
        End Function

        ''' <summary>
        ''' The base class uses this type to build typed row arrays for this table, such as those
        ''' from GetItemAttributesRows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ItemAttributesRow)
        End Function

        ''' <summary>
        ''' Base handlers run first, then the typed event. The other overrides keep the same order.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ItemAttributesRowChanged(Me, New ItemAttributesRowChangeEvent(CType(e.Row, ItemAttributesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ItemAttributesRowChanging(Me, New ItemAttributesRowChangeEvent(CType(e.Row, ItemAttributesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ItemAttributesRowDeleted(Me, New ItemAttributesRowChangeEvent(CType(e.Row, ItemAttributesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ItemAttributesRowDeleting(Me, New ItemAttributesRowChangeEvent(CType(e.Row, ItemAttributesRow), e.Action))
        End Sub

        ''' <summary>
        ''' Removes the row at once instead of marking it Deleted, so no deletion is left pending.
        ''' </summary>
        Public Sub RemoveItemAttributesRow(ByVal row As ItemAttributesRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Partial Public Class ItemAttributesRow
        Inherits DataRow

        ''' <summary>
        ''' Cached once, so the properties reach the typed column accessors directly.
        ''' </summary>
        Private tableItemAttributes As ItemAttributesDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableItemAttributes = CType(Me.Table, ItemAttributesDataTable)
        End Sub

        ''' <summary>
        ''' The key column disallows null, so there is no DBNull handling. The setter throws once
        ''' the row is added, since the column is read-only.
        ''' </summary>
        Public Property AttributeID() As Integer
            Get
                Return CType(Me(Me.tableItemAttributes.AttributeIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableItemAttributes.AttributeIDColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Changing StoreName on an added row is checked against the (AttributeID, StoreName) key.
        ''' </summary>
        Public Property StoreName() As String
            Get
                Return CType(Me(Me.tableItemAttributes.StoreNameColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tableItemAttributes.StoreNameColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' This ItemID may be DBNull. The getter then throws StrongTypingException, so check
        ''' IsItemIDNull first.
        ''' </summary>
        Public Property ItemID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableItemAttributes.ItemIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableItemAttributes.ItemIDColumn) = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Try
                    Return CType(Me(Me.tableItemAttributes.NameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableItemAttributes.NameColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Value is text here, unlike the Decimal Value column of the Items table.
        ''' </summary>
        Public Property Value() As String
            Get
                Try
                    Return CType(Me(Me.tableItemAttributes.ValueColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableItemAttributes.ValueColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The adjustment getters throw on DBNull rather than returning 0. Use the Is...Null checks
        ''' to tell an unset adjustment from a zero one.
        ''' </summary>
        Public Property ItemValueAdjustment() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableItemAttributes.ItemValueAdjustmentColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Decimal)
                Me(Me.tableItemAttributes.ItemValueAdjustmentColumn) = Value
            End Set
        End Property

        Public Property ItemWeightAdjustment() As Double
            Get
                Try
                    Return CType(Me(Me.tableItemAttributes.ItemWeightAdjustmentColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableItemAttributes.ItemWeightAdjustmentColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Follows the relation named ItemsItemAttributes back to the owning item. The getter
        ''' returns Nothing when no item row matches.
        ''' </summary>
        Public Property ItemsRowParent() As ItemsRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ItemsItemAttributes")), ItemsRow)
            End Get
            Set(ByVal Value As ItemsRow)
                Me.SetParentRow(Value, Me.Table.ParentRelations("ItemsItemAttributes"))
            End Set
        End Property

        ''' <summary>
        ''' Check this before reading ItemID, whose getter throws on DBNull.
        ''' </summary>
        Public Function IsItemIDNull() As Boolean
            Return Me.IsNull(Me.tableItemAttributes.ItemIDColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in ItemID, which the column allows. After this, ItemsRowParent finds no
        ''' parent through a null key.
        ''' </summary>
        Public Sub SetItemIDNull()
            Me(Me.tableItemAttributes.ItemIDColumn) = System.Convert.DBNull
        End Sub

        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableItemAttributes.NameColumn)
        End Function

        Public Sub SetNameNull()
            Me(Me.tableItemAttributes.NameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsValueNull() As Boolean
            Return Me.IsNull(Me.tableItemAttributes.ValueColumn)
        End Function

        Public Sub SetValueNull()
            Me(Me.tableItemAttributes.ValueColumn) = System.Convert.DBNull
        End Sub

        Public Function IsItemValueAdjustmentNull() As Boolean
            Return Me.IsNull(Me.tableItemAttributes.ItemValueAdjustmentColumn)
        End Function

        Public Sub SetItemValueAdjustmentNull()
            Me(Me.tableItemAttributes.ItemValueAdjustmentColumn) = System.Convert.DBNull
        End Sub

        Public Function IsItemWeightAdjustmentNull() As Boolean
            Return Me.IsNull(Me.tableItemAttributes.ItemWeightAdjustmentColumn)
        End Function

        Public Sub SetItemWeightAdjustmentNull()
            Me(Me.tableItemAttributes.ItemWeightAdjustmentColumn) = System.Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Carries the row and action into the typed ItemAttributes events. Both are read-only after
    ''' construction.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ItemAttributesRowChangeEvent
        Inherits EventArgs

        Private eventRow As ItemAttributesRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Receives the row already cast from the base event's row, together with the base action.
        ''' </summary>
        Public Sub New(ByVal row As ItemAttributesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ItemAttributesRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

    End Class

End Class

End Namespace
