' Extends the typed ShipperDataset with three pieces: null-check and null-set helpers plus child
' Items navigation for Shipments rows, an EventArgs type that pairs a Shipments row with its
' DataRowAction, and the typed ShipmentConflicts table. The table keeps each DataColumn in a
' private field, filled by name lookup in InitVars, so that its Friend accessors can return
' columns without searching. Rows come in whole or are built from 74 typed values assigned by
' position. They are found by the three-part key of store shipment ID, store name and backorder
' flag. Clone relies on the CreateInstance override to keep copies typed, then calls InitVars to
' point the cached fields at the copy's own columns. Option Strict Off allows implicit narrowing
' conversions and late binding anywhere in this file.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data


Namespace ShipperService
'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
    Partial Public Class ShipperDataset
        Inherits System.Data.DataSet

        Partial Public Class ShipmentsRow
            Inherits System.Data.DataRow

            ''' <summary>
            ''' Looks up the cell through the owning Shipments table's column object rather than by
            ''' column name. It returns True only for DBNull, so a stored 0 reports False. Check it
            ''' before reading the cell as a typed value, because DBNull cannot be converted to a
            ''' number.
            ''' </summary>
            Public Function IsShipmentTaxChargeNull() As Boolean
                Return Me.IsNull(Me.tableShipments.ShipmentTaxChargeColumn)
            End Function

            ''' <summary>
            ''' Writes DBNull.Value, not Nothing, through the row indexer, so the usual DataRow
            ''' rules apply. Column-change events are raised, and the write throws if the column
            ''' does not allow nulls.
            ''' </summary>
            Public Sub SetShipmentTaxChargeNull()
                Me(Me.tableShipments.ShipmentTaxChargeColumn) = System.Convert.DBNull
            End Sub

            ''' <summary>
            ''' Follows the same pattern as the tax-charge pair, so an absent total and a total of 0
            ''' remain different states that callers can tell apart.
            ''' </summary>
            Public Function IsShipmentTotalChargeNull() As Boolean
                Return Me.IsNull(Me.tableShipments.ShipmentTotalChargeColumn)
            End Function

            ''' <summary>
            ''' Clears the total-charge cell to DBNull. Any other cell of the row is left unchanged;
            ''' nothing here recomputes a total from its parts.
            ''' </summary>
            Public Sub SetShipmentTotalChargeNull()
                Me(Me.tableShipments.ShipmentTotalChargeColumn) = System.Convert.DBNull
            End Sub

            ''' <summary>
            ''' A paid amount of 0 and a paid amount that was never set give different answers here:
            ''' False for the first and True for the second.
            ''' </summary>
            Public Function IsShipmentTotalPaidNull() As Boolean
                Return Me.IsNull(Me.tableShipments.ShipmentTotalPaidColumn)
            End Function

            Public Sub SetShipmentTotalPaidNull()
                Me(Me.tableShipments.ShipmentTotalPaidColumn) = System.Convert.DBNull
            End Sub

            ''' <summary>
            ''' Only DBNull counts as null for this text column, so a zero-length tracking number
            ''' stored as text still reports False.
            ''' </summary>
            Public Function IsShipmentTrackingNumberNull() As Boolean
                Return Me.IsNull(Me.tableShipments.ShipmentTrackingNumberColumn)
            End Function

            Public Sub SetShipmentTrackingNumberNull()
                Me(Me.tableShipments.ShipmentTrackingNumberColumn) = System.Convert.DBNull
            End Sub

            ''' <summary>
            ''' Works the same way for the declared-value cell; each Is...Null and Set...Null pair
            ''' in this class touches exactly one column.
            ''' </summary>
            Public Function IsShipmentValueNull() As Boolean
                Return Me.IsNull(Me.tableShipments.ShipmentValueColumn)
            End Function

            Public Sub SetShipmentValueNull()
                Me(Me.tableShipments.ShipmentValueColumn) = System.Convert.DBNull
            End Sub

            ''' <summary>
            ''' Works the same way for the weight cell. The check reads only the current row
            ''' version, through IsNull on the column object.
            ''' </summary>
            Public Function IsShipmentWeightNull() As Boolean
                Return Me.IsNull(Me.tableShipments.ShipmentWeightColumn)
            End Function

            Public Sub SetShipmentWeightNull()
                Me(Me.tableShipments.ShipmentWeightColumn) = System.Convert.DBNull
            End Sub

            ''' <summary>
            ''' Works the same way for the free-form user-data column, which is the last column in
            ''' the ShipmentConflicts row layout below as well.
            ''' </summary>
            Public Function IsUserDataNull() As Boolean
                Return Me.IsNull(Me.tableShipments.UserDataColumn)
            End Function

            Public Sub SetUserDataNull()
                Me(Me.tableShipments.UserDataColumn) = System.Convert.DBNull
            End Sub

            ''' <summary>
            ''' Finds the relation named "ShipmentsItems" among the parent table's child relations
            ''' and returns this row's children through it. It requires that relation to exist on
            ''' the table. When a shipment has no items the result is an empty array, not Nothing.
            ''' The CType succeeds only if the array handed back is an ItemsRow array at run time.
            ''' </summary>
            Public Function GetItemsRows() As ItemsRow()
                Return CType(Me.GetChildRows(Me.Table.ChildRelations("ShipmentsItems")), ItemsRow())
            End Function
        End Class

        ''' <summary>
        ''' Event data that pairs a Shipments row with the DataRowAction that caused the event.
        ''' DebuggerStepThrough makes the debugger step over its members instead of into them.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> _
        Public Class ShipmentsRowChangeEvent
            Inherits EventArgs

            ''' <summary>
            ''' Both fields are set once in the constructor and exposed only through read-only
            ''' properties, so handlers cannot change what the event reports.
            ''' </summary>
            Private eventRow As ShipmentsRow
            Private eventAction As DataRowAction

            ''' <summary>
            ''' Stores the row reference as given, so a handler sees the live row and any later
            ''' changes made to it, not a snapshot.
            ''' </summary>
            Public Sub New(ByVal row As ShipmentsRow, ByVal action As DataRowAction)
                MyBase.New()
                Me.eventRow = row
                Me.eventAction = action
            End Sub

            Public ReadOnly Property Row() As ShipmentsRow
                Get
                    Return Me.eventRow
                End Get
            End Property

            ''' <summary>
            ''' Tells handlers what happened to the row, such as Add, Change or Delete, using the
            ''' standard DataRowAction values.
            ''' </summary>
            Public ReadOnly Property Action() As DataRowAction
                Get
                    Return Me.eventAction
                End Get
            End Property
        End Class

        <System.Diagnostics.DebuggerStepThrough()> _
        Partial Public Class ShipmentConflictsDataTable
            Inherits DataTable
            Implements System.Collections.IEnumerable

            ''' <summary>
            ''' These four events use ShipmentConflictsRowChangeEventHandler, so subscribers receive
            ''' the typed ShipmentConflicts row instead of a plain DataRow.
            ''' </summary>
            Public Event ShipmentConflictsRowChanged As ShipmentConflictsRowChangeEventHandler

            Public Event ShipmentConflictsRowChanging As ShipmentConflictsRowChangeEventHandler

            Public Event ShipmentConflictsRowDeleted As ShipmentConflictsRowChangeEventHandler

            Public Event ShipmentConflictsRowDeleting As ShipmentConflictsRowChangeEventHandler

            ''' <summary>
            ''' Cached column references, one per column, in the same order as the parameters of the
            ''' long AddShipmentConflictsRow overload. Each stays Nothing until InitVars assigns it
            ''' from the Columns collection.
            ''' </summary>
            Private columnStoreShipmentID As DataColumn

            Private columnStoreName As DataColumn

            Private columnShipmentIsBackorder As DataColumn

            Private columnShipmentID As DataColumn

            Private columnStageID As DataColumn

            Private columnOrderNumber As DataColumn

            Private columnOrderID As DataColumn

            Private columnOrderDate As DataColumn

            Private columnOrderIsVoid As DataColumn

            Private columnPaymentIsPending As DataColumn

            ''' <summary>
            ''' Holds an Integer code, per the Add overload's signature, while the free-text
            ''' description sits in the next column.
            ''' </summary>
            Private columnConflictType As DataColumn

            Private columnConflictText As DataColumn

            Private columnBillToCompany As DataColumn

            Private columnBillToAttention As DataColumn

            Private columnBillToAddress1 As DataColumn

            Private columnBillToAddress2 As DataColumn

            Private columnBillToCity As DataColumn

            Private columnBillToState As DataColumn

            Private columnBillToZip As DataColumn

            Private columnBillToCountry As DataColumn

            Private columnBillToPhone As DataColumn

            Private columnBillToFax As DataColumn

            Private columnBillToEmail As DataColumn

            Private columnShipToCompany As DataColumn

            Private columnShipToAttention As DataColumn

            Private columnShipToAddress1 As DataColumn

            Private columnShipToAddress2 As DataColumn

            Private columnShipToCity As DataColumn

            Private columnShipToState As DataColumn

            Private columnShipToZip As DataColumn

            Private columnShipToCountry As DataColumn

            Private columnShipToPhone As DataColumn

            Private columnShipToFax As DataColumn

            Private columnShipToEmail As DataColumn

            Private columnShipToIsResidential As DataColumn

            Private columnShipFromCompany As DataColumn

            Private columnShipFromAttention As DataColumn

            Private columnShipFromAddress1 As DataColumn

            Private columnShipFromAddress2 As DataColumn

            Private columnShipFromCity As DataColumn

            Private columnShipFromState As DataColumn

            Private columnShipFromZip As DataColumn

            Private columnShipFromCountry As DataColumn

            Private columnShipFromPhone As DataColumn

            Private columnShipFromFax As DataColumn

            Private columnShipFromEmail As DataColumn

            Private columnShipNotificationIsRequested As DataColumn

            Private columnShipNotificationContactName As DataColumn

            Private columnShipNotificationMemo As DataColumn

            Private columnShipNotificationStore As DataColumn

            Private columnShipNotificationSupportEmail As DataColumn

            Private columnShipmentCarrier As DataColumn

            Private columnShipmentGiftwrapCharge As DataColumn

            Private columnShipmentHandlingCharge As DataColumn

            Private columnShipmentInstructions As DataColumn

            Private columnShipmentIsInsured As DataColumn

            Private columnShipmentIsPending As DataColumn

            Private columnShipmentIsVoid As DataColumn

            Private columnShipmentMethod As DataColumn

            Private columnShipmentNumberOfPackages As DataColumn

            Private columnShipmentPrice As DataColumn

            Private columnShipmentPriceDiscount As DataColumn

            Private columnShipmentProcessor As DataColumn

            Private columnShipmentQuantity As DataColumn

            Private columnShipmentService As DataColumn

            Private columnShipmentShipDate As DataColumn

            Private columnShipmentShippingCharge As DataColumn

            Private columnShipmentTaxCharge As DataColumn

            Private columnShipmentTotalCharge As DataColumn

            Private columnShipmentTotalPaid As DataColumn

            Private columnShipmentTrackingNumber As DataColumn

            Private columnShipmentValue As DataColumn

            Private columnShipmentWeight As DataColumn

            Private columnUserData As DataColumn

            ''' <summary>
            ''' Names the table "ShipmentConflicts" and then runs InitClass. Every instance created
            ''' through CreateInstance goes through this constructor.
            ''' </summary>
            Friend Sub New()
                MyBase.New("ShipmentConflicts")
                Me.InitClass()
            End Sub

            ''' <summary>
            ''' Copies table-level settings from another table but neither its columns nor its rows.
            ''' The source table must belong to a DataSet, because its settings are compared against
            ''' that DataSet's.
            ''' </summary>
            Friend Sub New(ByVal table As DataTable)
                MyBase.New(table.TableName)
                ' Sets CaseSensitive only when the source table overrides its DataSet. Otherwise
                ' this table keeps inheriting the setting from whichever DataSet it later joins.
                If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                    Me.CaseSensitive = table.CaseSensitive
                End If
                ' Compares the two cultures by their ToString names. For example, a table using
                ' "fr-FR" in a DataSet using "en-US" gets "fr-FR" copied, while matching names
                ' leave Locale inherited.
                If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                    Me.Locale = table.Locale
                End If
                ' Copies the XML namespace only when it differs from the DataSet's, which keeps
                ' the default inheritance in place when the two match.
                If table.Namespace <> table.DataSet.Namespace Then
                    Me.Namespace = table.Namespace
                End If
                ' Prefix, MinimumCapacity and DisplayExpression are copied unconditionally,
                ' because these settings are not inherited from the DataSet.
                Me.Prefix = table.Prefix
                Me.MinimumCapacity = table.MinimumCapacity
                Me.DisplayExpression = table.DisplayExpression
            End Sub

            ''' <summary>
            ''' Returns the number of rows in the Rows collection, deleted-but-not-accepted rows
            ''' included. Browsable(False) hides the property from designers and property grids.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> _
            Public ReadOnly Property Count() As Integer
                Get
                    Return Me.Rows.Count
                End Get
            End Property

            ''' <summary>
            ''' The Friend accessors below return the cached fields directly, so they give back
            ''' Nothing if InitVars has not yet run on this instance. They are visible only inside
            ''' this assembly.
            ''' </summary>
            Friend ReadOnly Property StoreShipmentIDColumn() As DataColumn
                Get
                    Return Me.columnStoreShipmentID
                End Get
            End Property

            Friend ReadOnly Property StoreNameColumn() As DataColumn
                Get
                    Return Me.columnStoreName
                End Get
            End Property

            Friend ReadOnly Property ShipmentIsBackorderColumn() As DataColumn
                Get
                    Return Me.columnShipmentIsBackorder
                End Get
            End Property

            ''' <summary>
            ''' ShipmentID is a separate Integer column and is not part of the key that
            ''' FindByStoreShipmentIDStoreNameShipmentIsBackorder searches.
            ''' </summary>
            Friend ReadOnly Property ShipmentIDColumn() As DataColumn
                Get
                    Return Me.columnShipmentID
                End Get
            End Property

            Friend ReadOnly Property StageIDColumn() As DataColumn
                Get
                    Return Me.columnStageID
                End Get
            End Property

            Friend ReadOnly Property OrderNumberColumn() As DataColumn
                Get
                    Return Me.columnOrderNumber
                End Get
            End Property

            Friend ReadOnly Property OrderIDColumn() As DataColumn
                Get
                    Return Me.columnOrderID
                End Get
            End Property

            Friend ReadOnly Property OrderDateColumn() As DataColumn
                Get
                    Return Me.columnOrderDate
                End Get
            End Property

            Friend ReadOnly Property OrderIsVoidColumn() As DataColumn
                Get
                    Return Me.columnOrderIsVoid
                End Get
            End Property

            Friend ReadOnly Property PaymentIsPendingColumn() As DataColumn
                Get
                    Return Me.columnPaymentIsPending
                End Get
            End Property

            Friend ReadOnly Property ConflictTypeColumn() As DataColumn
                Get
                    Return Me.columnConflictType
                End Get
            End Property

            Friend ReadOnly Property ConflictTextColumn() As DataColumn
                Get
                    Return Me.columnConflictText
                End Get
            End Property

            Friend ReadOnly Property BillToCompanyColumn() As DataColumn
                Get
                    Return Me.columnBillToCompany
                End Get
            End Property

            Friend ReadOnly Property BillToAttentionColumn() As DataColumn
                Get
                    Return Me.columnBillToAttention
                End Get
            End Property

            Friend ReadOnly Property BillToAddress1Column() As DataColumn
                Get
                    Return Me.columnBillToAddress1
                End Get
            End Property

            Friend ReadOnly Property BillToAddress2Column() As DataColumn
                Get
                    Return Me.columnBillToAddress2
                End Get
            End Property

            Friend ReadOnly Property BillToCityColumn() As DataColumn
                Get
                    Return Me.columnBillToCity
                End Get
            End Property

            Friend ReadOnly Property BillToStateColumn() As DataColumn
                Get
                    Return Me.columnBillToState
                End Get
            End Property

            Friend ReadOnly Property BillToZipColumn() As DataColumn
                Get
                    Return Me.columnBillToZip
                End Get
            End Property

            Friend ReadOnly Property BillToCountryColumn() As DataColumn
                Get
                    Return Me.columnBillToCountry
                End Get
            End Property

            Friend ReadOnly Property BillToPhoneColumn() As DataColumn
                Get
                    Return Me.columnBillToPhone
                End Get
            End Property

            Friend ReadOnly Property BillToFaxColumn() As DataColumn
                Get
                    Return Me.columnBillToFax
                End Get
            End Property

            Friend ReadOnly Property BillToEmailColumn() As DataColumn
                Get
                    Return Me.columnBillToEmail
                End Get
            End Property

            Friend ReadOnly Property ShipToCompanyColumn() As DataColumn
                Get
                    Return Me.columnShipToCompany
                End Get
            End Property

            Friend ReadOnly Property ShipToAttentionColumn() As DataColumn
                Get
                    Return Me.columnShipToAttention
                End Get
            End Property

            Friend ReadOnly Property ShipToAddress1Column() As DataColumn
                Get
                    Return Me.columnShipToAddress1
                End Get
            End Property

            Friend ReadOnly Property ShipToAddress2Column() As DataColumn
                Get
                    Return Me.columnShipToAddress2
                End Get
            End Property

            Friend ReadOnly Property ShipToCityColumn() As DataColumn
                Get
                    Return Me.columnShipToCity
                End Get
            End Property

            Friend ReadOnly Property ShipToStateColumn() As DataColumn
                Get
                    Return Me.columnShipToState
                End Get
            End Property

            Friend ReadOnly Property ShipToZipColumn() As DataColumn
                Get
                    Return Me.columnShipToZip
                End Get
            End Property

            Friend ReadOnly Property ShipToCountryColumn() As DataColumn
                Get
                    Return Me.columnShipToCountry
                End Get
            End Property

            Friend ReadOnly Property ShipToPhoneColumn() As DataColumn
                Get
                    Return Me.columnShipToPhone
                End Get
            End Property

            Friend ReadOnly Property ShipToFaxColumn() As DataColumn
                Get
                    Return Me.columnShipToFax
                End Get
            End Property

            Friend ReadOnly Property ShipToEmailColumn() As DataColumn
                Get
                    Return Me.columnShipToEmail
                End Get
            End Property

            Friend ReadOnly Property ShipToIsResidentialColumn() As DataColumn
                Get
                    Return Me.columnShipToIsResidential
                End Get
            End Property

            Friend ReadOnly Property ShipFromCompanyColumn() As DataColumn
                Get
                    Return Me.columnShipFromCompany
                End Get
            End Property

            Friend ReadOnly Property ShipFromAttentionColumn() As DataColumn
                Get
                    Return Me.columnShipFromAttention
                End Get
            End Property

            Friend ReadOnly Property ShipFromAddress1Column() As DataColumn
                Get
                    Return Me.columnShipFromAddress1
                End Get
            End Property

            Friend ReadOnly Property ShipFromAddress2Column() As DataColumn
                Get
                    Return Me.columnShipFromAddress2
                End Get
            End Property

            Friend ReadOnly Property ShipFromCityColumn() As DataColumn
                Get
                    Return Me.columnShipFromCity
                End Get
            End Property

            Friend ReadOnly Property ShipFromStateColumn() As DataColumn
                Get
                    Return Me.columnShipFromState
                End Get
            End Property

            Friend ReadOnly Property ShipFromZipColumn() As DataColumn
                Get
                    Return Me.columnShipFromZip
                End Get
            End Property

            Friend ReadOnly Property ShipFromCountryColumn() As DataColumn
                Get
                    Return Me.columnShipFromCountry
                End Get
            End Property

            Friend ReadOnly Property ShipFromPhoneColumn() As DataColumn
                Get
                    Return Me.columnShipFromPhone
                End Get
            End Property

            Friend ReadOnly Property ShipFromFaxColumn() As DataColumn
                Get
                    Return Me.columnShipFromFax
                End Get
            End Property

            Friend ReadOnly Property ShipFromEmailColumn() As DataColumn
                Get
                    Return Me.columnShipFromEmail
                End Get
            End Property

            Friend ReadOnly Property ShipNotificationIsRequestedColumn() As DataColumn
                Get
                    Return Me.columnShipNotificationIsRequested
                End Get
            End Property

            Friend ReadOnly Property ShipNotificationContactNameColumn() As DataColumn
                Get
                    Return Me.columnShipNotificationContactName
                End Get
            End Property

            Friend ReadOnly Property ShipNotificationMemoColumn() As DataColumn
                Get
                    Return Me.columnShipNotificationMemo
                End Get
            End Property

            Friend ReadOnly Property ShipNotificationStoreColumn() As DataColumn
                Get
                    Return Me.columnShipNotificationStore
                End Get
            End Property

            Friend ReadOnly Property ShipNotificationSupportEmailColumn() As DataColumn
                Get
                    Return Me.columnShipNotificationSupportEmail
                End Get
            End Property

            Friend ReadOnly Property ShipmentCarrierColumn() As DataColumn
                Get
                    Return Me.columnShipmentCarrier
                End Get
            End Property

            Friend ReadOnly Property ShipmentGiftwrapChargeColumn() As DataColumn
                Get
                    Return Me.columnShipmentGiftwrapCharge
                End Get
            End Property

            Friend ReadOnly Property ShipmentHandlingChargeColumn() As DataColumn
                Get
                    Return Me.columnShipmentHandlingCharge
                End Get
            End Property

            Friend ReadOnly Property ShipmentInstructionsColumn() As DataColumn
                Get
                    Return Me.columnShipmentInstructions
                End Get
            End Property

            Friend ReadOnly Property ShipmentIsInsuredColumn() As DataColumn
                Get
                    Return Me.columnShipmentIsInsured
                End Get
            End Property

            Friend ReadOnly Property ShipmentIsPendingColumn() As DataColumn
                Get
                    Return Me.columnShipmentIsPending
                End Get
            End Property

            Friend ReadOnly Property ShipmentIsVoidColumn() As DataColumn
                Get
                    Return Me.columnShipmentIsVoid
                End Get
            End Property

            Friend ReadOnly Property ShipmentMethodColumn() As DataColumn
                Get
                    Return Me.columnShipmentMethod
                End Get
            End Property

            Friend ReadOnly Property ShipmentNumberOfPackagesColumn() As DataColumn
                Get
                    Return Me.columnShipmentNumberOfPackages
                End Get
            End Property

            Friend ReadOnly Property ShipmentPriceColumn() As DataColumn
                Get
                    Return Me.columnShipmentPrice
                End Get
            End Property

            Friend ReadOnly Property ShipmentPriceDiscountColumn() As DataColumn
                Get
                    Return Me.columnShipmentPriceDiscount
                End Get
            End Property

            Friend ReadOnly Property ShipmentProcessorColumn() As DataColumn
                Get
                    Return Me.columnShipmentProcessor
                End Get
            End Property

            Friend ReadOnly Property ShipmentQuantityColumn() As DataColumn
                Get
                    Return Me.columnShipmentQuantity
                End Get
            End Property

            Friend ReadOnly Property ShipmentServiceColumn() As DataColumn
                Get
                    Return Me.columnShipmentService
                End Get
            End Property

            Friend ReadOnly Property ShipmentShipDateColumn() As DataColumn
                Get
                    Return Me.columnShipmentShipDate
                End Get
            End Property

            Friend ReadOnly Property ShipmentShippingChargeColumn() As DataColumn
                Get
                    Return Me.columnShipmentShippingCharge
                End Get
            End Property

            Friend ReadOnly Property ShipmentTaxChargeColumn() As DataColumn
                Get
                    Return Me.columnShipmentTaxCharge
                End Get
            End Property

            Friend ReadOnly Property ShipmentTotalChargeColumn() As DataColumn
                Get
                    Return Me.columnShipmentTotalCharge
                End Get
            End Property

            Friend ReadOnly Property ShipmentTotalPaidColumn() As DataColumn
                Get
                    Return Me.columnShipmentTotalPaid
                End Get
            End Property

            Friend ReadOnly Property ShipmentTrackingNumberColumn() As DataColumn
                Get
                    Return Me.columnShipmentTrackingNumber
                End Get
            End Property

            Friend ReadOnly Property ShipmentValueColumn() As DataColumn
                Get
                    Return Me.columnShipmentValue
                End Get
            End Property

            Friend ReadOnly Property ShipmentWeightColumn() As DataColumn
                Get
                    Return Me.columnShipmentWeight
                End Get
            End Property

            Friend ReadOnly Property UserDataColumn() As DataColumn
                Get
                    Return Me.columnUserData
                End Get
            End Property

            ''' <summary>
            ''' Indexes by position in Rows, which is 0-based. An out-of-range index throws from the
            ''' Rows collection, and a row that is not a ShipmentConflictsRow makes the CType throw
            ''' InvalidCastException.
            ''' </summary>
            Public Default ReadOnly Property Item(ByVal index As Integer) As ShipmentConflictsRow
                Get
                    Return CType(Me.Rows(index), ShipmentConflictsRow)
                End Get
            End Property

            ''' <summary>
            ''' Adds an already-built row. Rows.Add throws if the row already belongs to this or
            ''' another table, and also if it breaks a constraint such as the primary key.
            ''' </summary>
            Public Sub AddShipmentConflictsRow(ByVal row As ShipmentConflictsRow)
                Me.Rows.Add(row)
            End Sub

            ''' <summary>
            ''' Builds and adds a row in one call from 74 values. Every Boolean, Integer, Decimal,
            ''' Double and DateTime parameter is a value type, so this overload cannot leave those
            ''' columns null. Use the row overload together with Set...Null for that.
            ''' </summary>
            Public Function AddShipmentConflictsRow(ByVal StoreShipmentID As String, ByVal StoreName As String, ByVal ShipmentIsBackorder As Boolean, ByVal ShipmentID As Integer, ByVal StageID As Integer, ByVal OrderNumber As String, ByVal OrderID As String, ByVal OrderDate As DateTime, ByVal OrderIsVoid As Boolean, ByVal PaymentIsPending As Boolean, ByVal ConflictType As Integer, ByVal ConflictText As String, ByVal BillToCompany As String, ByVal BillToAttention As String, ByVal BillToAddress1 As String, ByVal BillToAddress2 As String, ByVal BillToCity As String, ByVal BillToState As String, ByVal BillToZip As String, ByVal BillToCountry As String, ByVal BillToPhone As String, ByVal BillToFax As String, ByVal BillToEmail As String, ByVal ShipToCompany As String, ByVal ShipToAttention As String, ByVal ShipToAddress1 As String, ByVal ShipToAddress2 As String, ByVal ShipToCity As String, ByVal ShipToState As String, ByVal ShipToZip As String, ByVal ShipToCountry As String, ByVal ShipToPhone As String, ByVal ShipToFax As String, ByVal ShipToEmail As String, ByVal ShipToIsResidential As Boolean, ByVal ShipFromCompany As String, ByVal ShipFromAttention As String, ByVal ShipFromAddress1 As String, ByVal ShipFromAddress2 As String, ByVal ShipFromCity As String, ByVal ShipFromState As String, ByVal ShipFromZip As String, ByVal ShipFromCountry As String, ByVal ShipFromPhone As String, ByVal ShipFromFax As String, ByVal ShipFromEmail As String, ByVal ShipNotificationIsRequested As Boolean, ByVal ShipNotificationContactName As String, ByVal ShipNotificationMemo As String, ByVal ShipNotificationStore As String, ByVal ShipNotificationSupportEmail As String, ByVal ShipmentCarrier As String, ByVal ShipmentGiftwrapCharge As Decimal, ByVal ShipmentHandlingCharge As Decimal, ByVal ShipmentInstructions As String, ByVal ShipmentIsInsured As Boolean, ByVal ShipmentIsPending As Boolean, ByVal ShipmentIsVoid As Boolean, ByVal ShipmentMethod As String, ByVal ShipmentNumberOfPackages As Integer, ByVal ShipmentPrice As Decimal, ByVal ShipmentPriceDiscount As Decimal, ByVal ShipmentProcessor As String, ByVal ShipmentQuantity As Integer, ByVal ShipmentService As String, ByVal ShipmentShipDate As DateTime, ByVal ShipmentShippingCharge As Decimal, ByVal ShipmentTaxCharge As Decimal, ByVal ShipmentTotalCharge As Decimal, ByVal ShipmentTotalPaid As Decimal, ByVal ShipmentTrackingNumber As String, ByVal ShipmentValue As Decimal, ByVal ShipmentWeight As Double, ByVal UserData As String) As ShipmentConflictsRow
                ' Creates a detached row that carries this table's schema, so no constraint is
                ' checked until the Rows.Add below.
                Dim rowShipmentConflictsRow As ShipmentConflictsRow = CType(Me.NewRow, ShipmentConflictsRow)
                ' ItemArray is positional: the first value goes to the first column, the second to
                ' the second, and so on. The array's order must therefore match the table's column
                ' order exactly, or values land in the wrong columns or fail type conversion. An
                ' array longer than the column count throws ArgumentException.
                rowShipmentConflictsRow.ItemArray = New Object() {StoreShipmentID, StoreName, ShipmentIsBackorder, ShipmentID, StageID, OrderNumber, OrderID, OrderDate, OrderIsVoid, PaymentIsPending, ConflictType, ConflictText, BillToCompany, BillToAttention, BillToAddress1, BillToAddress2, BillToCity, BillToState, BillToZip, BillToCountry, BillToPhone, BillToFax, BillToEmail, ShipToCompany, ShipToAttention, ShipToAddress1, ShipToAddress2, ShipToCity, ShipToState, ShipToZip, ShipToCountry, ShipToPhone, ShipToFax, ShipToEmail, ShipToIsResidential, ShipFromCompany, ShipFromAttention, ShipFromAddress1, ShipFromAddress2, ShipFromCity, ShipFromState, ShipFromZip, ShipFromCountry, ShipFromPhone, ShipFromFax, ShipFromEmail, ShipNotificationIsRequested, ShipNotificationContactName, ShipNotificationMemo, ShipNotificationStore, ShipNotificationSupportEmail, ShipmentCarrier, ShipmentGiftwrapCharge, ShipmentHandlingCharge, ShipmentInstructions, ShipmentIsInsured, ShipmentIsPending, ShipmentIsVoid, ShipmentMethod, ShipmentNumberOfPackages, ShipmentPrice, ShipmentPriceDiscount, ShipmentProcessor, ShipmentQuantity, ShipmentService, ShipmentShipDate, ShipmentShippingCharge, ShipmentTaxCharge, ShipmentTotalCharge, ShipmentTotalPaid, ShipmentTrackingNumber, ShipmentValue, ShipmentWeight, UserData}
                ' Adding the row is the step that enforces constraints. A second row with the same
                ' store shipment ID, store name and backorder flag raises a ConstraintException
                ' here if those columns form the primary key.
                Me.Rows.Add(rowShipmentConflictsRow)
                ' Returns the row that was added, so the caller can read values back or set nulls
                ' without searching the table again.
                Return rowShipmentConflictsRow
            End Function

            ''' <summary>
            ''' Rows.Find matches on the primary key and throws MissingPrimaryKeyException if the
            ''' table has none. It returns Nothing when no row matches.
            ''' </summary>
            Public Function FindByStoreShipmentIDStoreNameShipmentIsBackorder(ByVal StoreShipmentID As String, ByVal StoreName As String, ByVal ShipmentIsBackorder As Boolean) As ShipmentConflictsRow
                ' The key values are passed in the order of the primary-key columns. For example,
                ' {"A100", "Main", True} and {"A100", "Main", False} are two distinct keys, so a
                ' shipment and its backorder can be held side by side.
                Return CType(Me.Rows.Find(New Object() {StoreShipmentID, StoreName, ShipmentIsBackorder}), ShipmentConflictsRow)
            End Function

            ''' <summary>
            ''' Enumerates the Rows collection, so For Each over this table yields rows typed as
            ''' Object that must be cast to ShipmentConflictsRow.
            ''' </summary>
            Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
                Return Me.Rows.GetEnumerator
            End Function

            ''' <summary>
            ''' The base Clone copies only the schema, and it creates the new instance through
            ''' CreateInstance, which is why the CType to this type succeeds.
            ''' </summary>
            Public Overrides Function Clone() As DataTable
                Dim cln As ShipmentConflictsDataTable = CType(MyBase.Clone, ShipmentConflictsDataTable)
                ' Rebinds the cached column fields to the clone's own Columns by name. Without
                ' this call, the typed accessors on the clone would not refer to columns in the
                ' clone's collection.
                cln.InitVars()
                Return cln
            End Function

            ''' <summary>
            ''' DataTable.Clone and Copy call this method to make the new instance. Returning the
            ''' typed class keeps copies typed; the base version would produce a plain DataTable and
            ''' make the cast in Clone fail.
            ''' </summary>
            Protected Overrides Function CreateInstance() As DataTable
                Return New ShipmentConflictsDataTable
            End Function

            ''' <summary>
            ''' Refreshes every cached column field by looking its name up in Columns. A name that
            ''' is not found there leaves that field as Nothing. Call it after the Columns
            ''' collection has been built or replaced, as Clone does.
            ''' </summary>
            Friend Sub InitVars()
                ' The first three lookups are the columns searched together by
                ' FindByStoreShipmentIDStoreNameShipmentIsBackorder.
                Me.columnStoreShipmentID = Me.Columns("StoreShipmentID")
                Me.columnStoreName = Me.Columns("StoreName")
                Me.columnShipmentIsBackorder = Me.Columns("ShipmentIsBackorder")
                Me.columnShipmentID = Me.Columns("ShipmentID")
                Me.columnStageID = Me.Columns("StageID")
                Me.columnOrderNumber = Me.Columns("OrderNumber")
                Me.columnOrderID = Me.Columns("OrderID")
                Me.columnOrderDate = Me.Columns("OrderDate")
                Me.columnOrderIsVoid = Me.Columns("OrderIsVoid")
                Me.columnPaymentIsPending = Me.Columns("PaymentIsPending")
                Me.columnConflictType = Me.Columns("ConflictType")
                Me.columnConflictText = Me.Columns("ConflictText")
                Me.columnBillToCompany = Me.Columns("BillToCompany")
                Me.columnBillToAttention = Me.Columns("BillToAttention")
                Me.columnBillToAddress1 = Me.Columns("BillToAddress1")
                Me.columnBillToAddress2 = Me.Columns("BillToAddress2")
                Me.columnBillToCity = Me.Columns("BillToCity")
                Me.columnBillToState = Me.Columns("BillToState")
                Me.columnBillToZip = Me.Columns("BillToZip")
                Me.columnBillToCountry = Me.Columns("BillToCountry")
                Me.columnBillToPhone = Me.Columns("BillToPhone")
                Me.columnBillToFax = Me.Columns("BillToFax")
                Me.columnBillToEmail = Me.Columns("BillToEmail")
                Me.columnShipToCompany = Me.Columns("ShipToCompany")
                Me.columnShipToAttention = Me.Columns("ShipToAttention")
                Me.columnShipToAddress1 = Me.Columns("ShipToAddress1")
                Me.columnShipToAddress2 = Me.Columns("ShipToAddress2")
                Me.columnShipToCity = Me.Columns("ShipToCity")
                Me.columnShipToState = Me.Columns("ShipToState")
                Me.columnShipToZip = Me.Columns("ShipToZip")
                Me.columnShipToCountry = Me.Columns("ShipToCountry")
                Me.columnShipToPhone = Me.Columns("ShipToPhone")
                Me.columnShipToFax = Me.Columns("ShipToFax")
                Me.columnShipToEmail = Me.Columns("ShipToEmail")
                Me.columnShipToIsResidential = Me.Columns("ShipToIsResidential")
                Me.columnShipFromCompany = Me.Columns("ShipFromCompany")
                Me.columnShipFromAttention = Me.Columns("ShipFromAttention")
                Me.columnShipFromAddress1 = Me.Columns("ShipFromAddress1")
                Me.columnShipFromAddress2 = Me.Columns("ShipFromAddress2")
                Me.columnShipFromCity = Me.Columns("ShipFromCity")
                Me.columnShipFromState = Me.Columns("ShipFromState")
                Me.columnShipFromZip = Me.Columns("ShipFromZip")
                Me.columnShipFromCountry = Me.Columns("ShipFromCountry")
                Me.columnShipFromPhone = Me.Columns("ShipFromPhone")
                Me.columnShipFromFax = Me.Columns("ShipFromFax")
                Me.columnShipFromEmail = Me.Columns("ShipFromEmail")
                Me.columnShipNotificationIsRequested = Me.Columns("ShipNotificationIsRequested")
                Me.columnShipNotificationContactName = Me.Columns("ShipNotificationContactName")
                Me.columnShipNotificationMemo = Me.Columns("ShipNotificationMemo")
                Me.columnShipNotificationStore = Me.Columns("ShipNotificationStore")
                Me.columnShipNotificationSupportEmail = Me.Columns("ShipNotificationSupportEmail")
                Me.columnShipmentCarrier = Me.Columns("ShipmentCarrier")
                Me.columnShipmentGiftwrapCharge = Me.Columns("ShipmentGiftwrapCharge")
                Me.columnShipmentHandlingCharge = Me.Columns("ShipmentHandlingCharge")
                Me.columnShipmentInstructions = Me.Columns("ShipmentInstructions")
                Me.columnShipmentIsInsured = Me.Columns("ShipmentIsInsured")
                Me.columnShipmentIsPending = Me.Columns("ShipmentIsPending")
                Me.columnShipmentIsVoid = Me.Columns("ShipmentIsVoid")
                Me.columnShipmentMethod = Me.Columns("ShipmentMethod")
                Me.columnShipmentNumberOfPackages = Me.Columns("ShipmentNumberOfPackages")
                Me.columnShipmentPrice = Me.Columns("ShipmentPrice")
                Me.columnShipmentPriceDiscount = Me.Columns("ShipmentPriceDiscount")
                Me.columnShipmentProcessor = Me.Columns("ShipmentProcessor")
                Me.columnShipmentQuantity = Me.Columns("ShipmentQuantity")
                Me.columnShipmentService = Me.Columns("ShipmentService")
                Me.columnShipmentShipDate = Me.Columns("ShipmentShipDate")
                Me.columnShipmentShippingCharge = Me.Columns("ShipmentShippingCharge")
                Me.columnShipmentTaxCharge = Me.Columns("ShipmentTaxCharge")
                Me.columnShipmentTotalCharge = Me.Columns("ShipmentTotalCharge")
                Me.columnShipmentTotalPaid = Me.Columns("ShipmentTotalPaid")
                Me.columnShipmentTrackingNumber = Me.Columns("ShipmentTrackingNumber")
                Me.columnShipmentValue = Me.Columns("ShipmentValue")
                Me.columnShipmentWeight = Me.Columns("ShipmentWeight")
                ' UserData is the last field refreshed, matching its last position in the
                ' ItemArray that AddShipmentConflictsRow builds.
                Me.columnUserData = Me.Columns("UserData")
            End Sub

        End Class

    End Class

End Namespace
