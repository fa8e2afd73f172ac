' Holds the schema and typed row access for one table of shipment updates inside a DataSet.
' InitClass adds every column with its type, then makes three of them a primary key.
' NewShipmentUpdatesRow relies on the overridden NewRowFromBuilder to create rows of the typed row
' class. That row class keeps a reference to its owning table, so each property reaches its column
' object directly. Row change and delete notifications from the base DataTable are re-raised as
' typed events after the base handlers run, and the row getters treat DBNull in one of three ways:
' a direct cast, a StrongTypingException wrapper, or a fallback value of 0, an empty string or a
' fixed date.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data

Partial Public Class ShipperDataset
    Inherits System.Data.DataSet
    
    Partial Public Class ShipmentUpdatesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        
        ''' <summary>
        ''' Builds the whole schema in one pass. Columns get ordinals in the order they are added
        ''' here, from StoreShipmentID first to UserData last, so anything that reads cells by
        ''' position depends on this order, and inserting a column in the middle shifts every later
        ''' ordinal. Each column is created with a null expression, so none is computed, and with
        ''' MappingType.Element, so each one serializes as an XML element rather than an attribute.
        ''' </summary>
        Private Sub InitClass()
            Me.columnStoreShipmentID = New DataColumn("StoreShipmentID", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreShipmentID)
            Me.columnStoreName = New DataColumn("StoreName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreName)
            ' This Boolean is part of the key added below, so one store shipment can appear in at
            ' most two rows: one with False here and one with True, for the same StoreShipmentID
            ' and StoreName.
            Me.columnShipmentIsBackorder = New DataColumn("ShipmentIsBackorder", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsBackorder)
            ' Int32 with no default, so a new row holds DBNull here until it is assigned, and
            ' reading it through the property before then fails.
            Me.columnShipmentID = New DataColumn("ShipmentID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentID)
            Me.columnStageID = New DataColumn("StageID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStageID)
            Me.columnOrderNumber = New DataColumn("OrderNumber", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderNumber)
            Me.columnOrderID = New DataColumn("OrderID", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderID)
            ' DateTime column whose getter never returns DBNull; a missing value reads as the
            ' shared OrderDate_nullValue instead.
            Me.columnOrderDate = New DataColumn("OrderDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderDate)
            Me.columnOrderIsVoid = New DataColumn("OrderIsVoid", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderIsVoid)
            Me.columnPaymentIsPending = New DataColumn("PaymentIsPending", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPaymentIsPending)
            Me.columnConflictType = New DataColumn("ConflictType", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConflictType)
            Me.columnConflictText = New DataColumn("ConflictText", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConflictText)
            Me.columnBillToCompany = New DataColumn("BillToCompany", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToCompany)
            Me.columnBillToAttention = New DataColumn("BillToAttention", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToAttention)
            Me.columnBillToAddress1 = New DataColumn("BillToAddress1", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToAddress1)
            Me.columnBillToAddress2 = New DataColumn("BillToAddress2", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToAddress2)
            Me.columnBillToCity = New DataColumn("BillToCity", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToCity)
            Me.columnBillToState = New DataColumn("BillToState", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToState)
            Me.columnBillToZip = New DataColumn("BillToZip", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToZip)
            Me.columnBillToCountry = New DataColumn("BillToCountry", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToCountry)
            Me.columnBillToPhone = New DataColumn("BillToPhone", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToPhone)
            Me.columnBillToFax = New DataColumn("BillToFax", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToFax)
            Me.columnBillToEmail = New DataColumn("BillToEmail", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToEmail)
            Me.columnShipToCompany = New DataColumn("ShipToCompany", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToCompany)
            Me.columnShipToAttention = New DataColumn("ShipToAttention", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToAttention)
            Me.columnShipToAddress1 = New DataColumn("ShipToAddress1", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToAddress1)
            Me.columnShipToAddress2 = New DataColumn("ShipToAddress2", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToAddress2)
            Me.columnShipToCity = New DataColumn("ShipToCity", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToCity)
            Me.columnShipToState = New DataColumn("ShipToState", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToState)
            Me.columnShipToZip = New DataColumn("ShipToZip", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToZip)
            Me.columnShipToCountry = New DataColumn("ShipToCountry", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToCountry)
            Me.columnShipToPhone = New DataColumn("ShipToPhone", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToPhone)
            Me.columnShipToFax = New DataColumn("ShipToFax", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToFax)
            Me.columnShipToEmail = New DataColumn("ShipToEmail", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToEmail)
            ' Boolean with no default, so it stays DBNull on new rows until set, as do the other
            ' non-key Boolean columns in this table.
            Me.columnShipToIsResidential = New DataColumn("ShipToIsResidential", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToIsResidential)
            Me.columnShipFromCompany = New DataColumn("ShipFromCompany", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromCompany)
            Me.columnShipFromAttention = New DataColumn("ShipFromAttention", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromAttention)
            Me.columnShipFromAddress1 = New DataColumn("ShipFromAddress1", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromAddress1)
            Me.columnShipFromAddress2 = New DataColumn("ShipFromAddress2", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromAddress2)
            Me.columnShipFromCity = New DataColumn("ShipFromCity", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromCity)
            Me.columnShipFromState = New DataColumn("ShipFromState", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromState)
            Me.columnShipFromZip = New DataColumn("ShipFromZip", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromZip)
            Me.columnShipFromCountry = New DataColumn("ShipFromCountry", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromCountry)
            Me.columnShipFromPhone = New DataColumn("ShipFromPhone", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromPhone)
            Me.columnShipFromFax = New DataColumn("ShipFromFax", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromFax)
            Me.columnShipFromEmail = New DataColumn("ShipFromEmail", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromEmail)
            Me.columnShipNotificationIsRequested = New DataColumn("ShipNotificationIsRequested", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationIsRequested)
            Me.columnShipNotificationContactName = New DataColumn("ShipNotificationContactName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationContactName)
            Me.columnShipNotificationMemo = New DataColumn("ShipNotificationMemo", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationMemo)
            Me.columnShipNotificationStore = New DataColumn("ShipNotificationStore", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationStore)
            Me.columnShipNotificationSupportEmail = New DataColumn("ShipNotificationSupportEmail", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationSupportEmail)
            Me.columnShipmentCarrier = New DataColumn("ShipmentCarrier", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentCarrier)
            ' Money amounts here and below are Decimal, so sums and comparisons of charges avoid
            ' binary floating-point rounding; ShipmentWeight is the only Double column.
            Me.columnShipmentGiftwrapCharge = New DataColumn("ShipmentGiftwrapCharge", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentGiftwrapCharge)
            Me.columnShipmentHandlingCharge = New DataColumn("ShipmentHandlingCharge", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentHandlingCharge)
            Me.columnShipmentInstructions = New DataColumn("ShipmentInstructions", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentInstructions)
            Me.columnShipmentIsInsured = New DataColumn("ShipmentIsInsured", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsInsured)
            Me.columnShipmentIsPending = New DataColumn("ShipmentIsPending", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsPending)
            Me.columnShipmentIsVoid = New DataColumn("ShipmentIsVoid", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsVoid)
            Me.columnShipmentMethod = New DataColumn("ShipmentMethod", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentMethod)
            ' Package count and ShipmentQuantity are Int32 columns, so assigning a value outside
            ' the Int32 range fails at conversion rather than being stored.
            Me.columnShipmentNumberOfPackages = New DataColumn("ShipmentNumberOfPackages", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentNumberOfPackages)
            Me.columnShipmentPrice = New DataColumn("ShipmentPrice", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentPrice)
            Me.columnShipmentPriceDiscount = New DataColumn("ShipmentPriceDiscount", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentPriceDiscount)
            Me.columnShipmentProcessor = New DataColumn("ShipmentProcessor", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentProcessor)
            Me.columnShipmentQuantity = New DataColumn("ShipmentQuantity", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentQuantity)
            Me.columnShipmentService = New DataColumn("ShipmentService", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentService)
            Me.columnShipmentShipDate = New DataColumn("ShipmentShipDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentShipDate)
            Me.columnShipmentShippingCharge = New DataColumn("ShipmentShippingCharge", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentShippingCharge)
            Me.columnShipmentTaxCharge = New DataColumn("ShipmentTaxCharge", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTaxCharge)
            Me.columnShipmentTotalCharge = New DataColumn("ShipmentTotalCharge", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTotalCharge)
            Me.columnShipmentTotalPaid = New DataColumn("ShipmentTotalPaid", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTotalPaid)
            Me.columnShipmentTrackingNumber = New DataColumn("ShipmentTrackingNumber", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTrackingNumber)
            Me.columnShipmentValue = New DataColumn("ShipmentValue", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentValue)
            Me.columnShipmentWeight = New DataColumn("ShipmentWeight", GetType(System.Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentWeight)
            ' UserData is the last column added and the only one given a default value, set at the
            ' end of this method.
            Me.columnUserData = New DataColumn("UserData", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserData)
            ' Passing True as the last argument makes this constraint the table's primary key, so
            ' the three columns together must be unique and Rows.Find can locate a row by them.
            ' Example: two rows with StoreShipmentID "A1" and the same StoreName may coexist only
            ' if one has ShipmentIsBackorder False and the other True; adding a third row with
            ' either value raises ConstraintException. The constraint is added after all columns
            ' exist because it refers to them.
            Constraints.Add(New UniqueConstraint("ShipmentUpdatesKey", New DataColumn() {Me.columnStoreShipmentID, Me.columnStoreName, Me.columnShipmentIsBackorder}, true))
            ' Key columns reject DBNull, so all three must be set before a row is added; adding a
            ' row that leaves any of them unset raises NoNullAllowedException.
            Me.columnStoreShipmentID.AllowDBNull = false
            Me.columnStoreName.AllowDBNull = false
            Me.columnShipmentIsBackorder.AllowDBNull = false
            ' New rows start with an empty string in UserData rather than DBNull. Every other
            ' column starts as DBNull until assigned.
            Me.columnUserData.DefaultValue = ""
        End Sub
        
        ''' <summary>
        ''' Creates a detached row with this table's schema and defaults. It is not in Rows until it
        ''' is added, so the key and non-null rules are only checked at that point. The cast
        ''' succeeds because NewRow builds its row through NewRowFromBuilder.
        ''' </summary>
        Public Function NewShipmentUpdatesRow() As ShipmentUpdatesRow
            Return CType(Me.NewRow,ShipmentUpdatesRow)
        End Function
        
        ''' <summary>
        ''' The base DataTable calls this whenever it needs a row object, including for NewRow and
        ''' when loading data. This makes every row of this table a ShipmentUpdatesRow, which is
        ''' what the casts in NewShipmentUpdatesRow and the event overrides depend on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ShipmentUpdatesRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base DataTable which row class it holds, so that it can create arrays of the
        ''' typed row class.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ShipmentUpdatesRow)
        End Function
        
        ''' <summary>
        ''' The base handler runs first, so the untyped RowChanged event fires before the typed one.
        ''' The typed event carries the same row and action, for example Add when a row joins the
        ''' table or Change after a field is set on an attached row.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ShipmentUpdatesRowChanged(Me, New ShipmentUpdatesRowChangeEvent(CType(e.Row,ShipmentUpdatesRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Fires before a change is applied, after untyped RowChanging handlers have seen it. An
        ''' exception thrown by a typed handler propagates to the code that added the row or set the
        ''' field.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ShipmentUpdatesRowChanging(Me, New ShipmentUpdatesRowChangeEvent(CType(e.Row,ShipmentUpdatesRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' By the time this fires the row is in the Deleted state, so reading its columns through
        ''' the typed properties, which use the current version, raises
        ''' DeletedRowInaccessibleException.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ShipmentUpdatesRowDeleted(Me, New ShipmentUpdatesRowChangeEvent(CType(e.Row,ShipmentUpdatesRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Fires before the deletion takes effect, while the row's current values can still be read
        ''' through the typed properties.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ShipmentUpdatesRowDeleting(Me, New ShipmentUpdatesRowChangeEvent(CType(e.Row,ShipmentUpdatesRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the collection entirely instead of leaving it marked
        ''' Deleted, so a later adapter update has no deleted row to act on. Calling Delete on the
        ''' row keeps the deletion tracked.
        ''' </summary>
        Public Sub RemoveShipmentUpdatesRow(ByVal row As ShipmentUpdatesRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Partial Public Class ShipmentUpdatesRow
        Inherits DataRow
        
        ''' <summary>
        ''' Typed reference to the owning table, set once in the constructor so that each property
        ''' can reach its column object without recasting Table on every access.
        ''' </summary>
        Private tableShipmentUpdates As ShipmentUpdatesDataTable
        
        ''' <summary>
        ''' Returned by the OrderDate getter when that cell is DBNull. It is shared by all rows and
        ''' parsed once, when the class is first used.
        ''' </summary>
        Private Shared OrderDate_nullValue As Date = Date.Parse("1/1/2000 12:00:00 AM")
        
        ''' <summary>
        ''' Only code in the same assembly can construct rows; the table's NewRowFromBuilder passes
        ''' its builder here. The base constructor has already set Table, which is why the cast can
        ''' run right after it.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableShipmentUpdates = CType(Me.Table,ShipmentUpdatesDataTable)
        End Sub
        
        ''' <summary>
        ''' Key column whose getter casts with no DBNull handling, so reading it on a new row before
        ''' assignment raises InvalidCastException, not StrongTypingException. Setting it on a row
        ''' already in the table re-checks the primary key and raises ConstraintException if another
        ''' row would then share all three key values.
        ''' </summary>
        Public Property StoreShipmentID() As String
            Get
                Return CType(Me(Me.tableShipmentUpdates.StoreShipmentIDColumn),String)
            End Get
            Set
                Me(Me.tableShipmentUpdates.StoreShipmentIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Second part of the key. The same StoreShipmentID under a different StoreName is a
        ''' distinct row.
        ''' </summary>
        Public Property StoreName() As String
            Get
                Return CType(Me(Me.tableShipmentUpdates.StoreNameColumn),String)
            End Get
            Set
                Me(Me.tableShipmentUpdates.StoreNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Third key part. Unlike the other Boolean getters it has no DBNull handling, because the
        ''' column disallows DBNull once the row is in the table.
        ''' </summary>
        Public Property ShipmentIsBackorder() As Boolean
            Get
                Return CType(Me(Me.tableShipmentUpdates.ShipmentIsBackorderColumn),Boolean)
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentIsBackorderColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Non-key column read without a fallback. A DBNull cell makes the cast throw
        ''' InvalidCastException, which is rethrown as StrongTypingException with the original kept
        ''' as the inner exception, so callers must know the value was set.
        ''' </summary>
        Public Property ShipmentID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentIDColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns 0 for DBNull, so a stored 0 and a missing value look the same here;
        ''' IsStageIDNull tells them apart. Example: a new row reads StageID as 0 until it is set,
        ''' then returns whatever was stored.
        ''' </summary>
        Public Property StageID() As Integer
            Get
                If Me.IsStageIDNull Then
                    Return 0
                Else
                    Return CType(Me(Me.tableShipmentUpdates.StageIDColumn),Integer)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.StageIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same wrapping as ShipmentID: an unset order number raises StrongTypingException
        ''' instead of returning an empty string, unlike ConflictText and the address properties
        ''' below.
        ''' </summary>
        Public Property OrderNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.OrderNumberColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.OrderNumberColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Typed as String in the schema, unlike the Int32 ShipmentID. A DBNull cell raises
        ''' StrongTypingException.
        ''' </summary>
        Public Property OrderID() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.OrderIDColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.OrderIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Substitutes OrderDate_nullValue for DBNull, so this property alone cannot tell a missing
        ''' date from that exact date; IsOrderDateNull does. The getter only reads: the fallback is
        ''' returned but never stored in the row.
        ''' </summary>
        Public Property OrderDate() As Date
            Get
                If Me.IsOrderDateNull Then
                    Return CType(ShipmentUpdatesRow.OrderDate_nullValue,Date)
                Else
                    Return CType(Me(Me.tableShipmentUpdates.OrderDateColumn),Date)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.OrderDateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean read with no fallback. An unset flag throws StrongTypingException instead of
        ''' reading as False.
        ''' </summary>
        Public Property OrderIsVoid() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.OrderIsVoidColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.OrderIsVoidColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like OrderIsVoid, a missing value raises StrongTypingException rather than being treated
        ''' as False.
        ''' </summary>
        Public Property PaymentIsPending() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.PaymentIsPendingColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.PaymentIsPendingColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike StageID, this Integer has no zero fallback, so DBNull raises
        ''' StrongTypingException.
        ''' </summary>
        Public Property ConflictType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ConflictTypeColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ConflictTypeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns String.Empty for DBNull, so empty text and missing text read the same;
        ''' IsConflictTextNull separates them.
        ''' </summary>
        Public Property ConflictText() As String
            Get
                If Me.IsConflictTextNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ConflictTextColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ConflictTextColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' From here on every string getter follows one rule: DBNull reads as String.Empty, so
        ''' callers can format or join these values without null checks. Writing String.Empty stores
        ''' a real empty string, so IsBillToCompanyNull turns False after such a write even though
        ''' the getter returns the same text.
        ''' </summary>
        Public Property BillToCompany() As String
            Get
                If Me.IsBillToCompanyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.BillToCompanyColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToCompanyColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same empty-string fallback as BillToCompany. The setter writes straight to the cell,
        ''' which raises the table's changing and changed events when the row is attached.
        ''' </summary>
        Public Property BillToAttention() As String
            Get
                If Me.IsBillToAttentionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.BillToAttentionColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToAttentionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' A DBNull first address line reads as an empty string, so an unset address is
        ''' indistinguishable here from one explicitly cleared to empty.
        ''' </summary>
        Public Property BillToAddress1() As String
            Get
                If Me.IsBillToAddress1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.BillToAddress1Column),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToAddress1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' When this cell is DBNull it reads as an empty string, so code that joins Address1 and
        ''' Address2 should test for empty before adding a separator.
        ''' </summary>
        Public Property BillToAddress2() As String
            Get
                If Me.IsBillToAddress2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.BillToAddress2Column),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToAddress2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' City uses the same DBNull-to-empty rule; no length or format limits are set on this
        ''' column in InitClass.
        ''' </summary>
        Public Property BillToCity() As String
            Get
                If Me.IsBillToCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.BillToCityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToCityColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' State is a plain String column, so any text is accepted; the schema does not restrict it
        ''' to codes.
        ''' </summary>
        Public Property BillToState() As String
            Get
                If Me.IsBillToStateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.BillToStateColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToStateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Zip is stored as a String, so leading zeros and postal codes containing letters keep
        ''' their exact form.
        ''' </summary>
        Public Property BillToZip() As String
            Get
                If Me.IsBillToZipNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.BillToZipColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToZipColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Country is free text under the same empty-string fallback; nothing in the schema ties it
        ''' to a code list.
        ''' </summary>
        Public Property BillToCountry() As String
            Get
                If Me.IsBillToCountryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.BillToCountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToCountryColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Phone and fax are plain strings with no format enforced by the schema; a missing value
        ''' reads as empty.
        ''' </summary>
        Public Property BillToPhone() As String
            Get
                If Me.IsBillToPhoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.BillToPhoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToPhoneColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same rule as BillToPhone: DBNull reads as String.Empty.
        ''' </summary>
        Public Property BillToFax() As String
            Get
                If Me.IsBillToFaxNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.BillToFaxColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToFaxColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Email follows the same fallback, so a caller sending mail must test for an empty string
        ''' rather than for Nothing.
        ''' </summary>
        Public Property BillToEmail() As String
            Get
                If Me.IsBillToEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.BillToEmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToEmailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Ship-to properties mirror the bill-to ones column for column, each with the same
        ''' empty-string fallback for DBNull.
        ''' </summary>
        Public Property ShipToCompany() As String
            Get
                If Me.IsShipToCompanyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipToCompanyColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToCompanyColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Attention line for the ship-to party. It reads as empty when unset and is stored exactly
        ''' as assigned.
        ''' </summary>
        Public Property ShipToAttention() As String
            Get
                If Me.IsShipToAttentionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipToAttentionColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToAttentionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' A DBNull first line reads as empty, so a shipment with no ship-to address set still
        ''' returns text here instead of failing.
        ''' </summary>
        Public Property ShipToAddress1() As String
            Get
                If Me.IsShipToAddress1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipToAddress1Column),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToAddress1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Second ship-to line reads as empty when DBNull, so the same separator check as for
        ''' BillToAddress2 applies when joining lines.
        ''' </summary>
        Public Property ShipToAddress2() As String
            Get
                If Me.IsShipToAddress2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipToAddress2Column),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToAddress2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same DBNull-to-empty rule as BillToCity.
        ''' </summary>
        Public Property ShipToCity() As String
            Get
                If Me.IsShipToCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipToCityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToCityColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Free-text state with the same empty-string fallback.
        ''' </summary>
        Public Property ShipToState() As String
            Get
                If Me.IsShipToStateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipToStateColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToStateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a String for the same reason as BillToZip: leading zeros are preserved.
        ''' </summary>
        Public Property ShipToZip() As String
            Get
                If Me.IsShipToZipNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipToZipColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToZipColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Country reads as empty when unset; the schema accepts any text.
        ''' </summary>
        Public Property ShipToCountry() As String
            Get
                If Me.IsShipToCountryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipToCountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToCountryColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Phone reads as empty when unset, with no format check in the schema.
        ''' </summary>
        Public Property ShipToPhone() As String
            Get
                If Me.IsShipToPhoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipToPhoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToPhoneColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Fax uses the same empty-string fallback as the other contact fields.
        ''' </summary>
        Public Property ShipToFax() As String
            Get
                If Me.IsShipToFaxNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipToFaxColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToFaxColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last typed property of the row. An unset ship-to email reads as String.Empty, never as
        ''' Nothing.
        ''' </summary>
        Public Property ShipToEmail() As String
            Get
                If Me.IsShipToEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipToEmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToEmailColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
