'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
Partial Public Class ShipperDataset
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ShipmentConflictsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Returns the column field set by InitClass, or by InitVars after a clone. It is Nothing
        ''' if neither has run for this instance.
        ''' </summary>
        Friend ReadOnly Property ShipFromAddress2Column() As Global.System.Data.DataColumn
            Get
                ' ShipFromAddress2 is a String column at position 38 of the 74 columns, counting
                ' from 0, so it takes the 39th value in AddShipmentConflictsRow's ItemArray. It
                ' allows DBNull and has no default, so a row from NewRow holds DBNull here until
                ' the column is set.
                Return Me.columnShipFromAddress2
            End Get
        End Property
        
        ''' <summary>
        ''' ShipFromCity is a String column at position 39, right after ShipFromAddress2. Like every
        ''' ship-from column from 35 to 45, it is outside the primary key, so editing it cannot
        ''' cause a duplicate key error.
        ''' </summary>
        Friend ReadOnly Property ShipFromCityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipFromCity
            End Get
        End Property
        
        ''' <summary>
        ''' ShipFromState is a String column at position 40. The accessor is Friend, so only code in
        ''' the same assembly can reach the DataColumn object through it. Other callers have to look
        ''' the column up in Columns by name.
        ''' </summary>
        Friend ReadOnly Property ShipFromStateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipFromState
            End Get
        End Property
        
        ''' <summary>
        ''' ShipFromZip is held as a String at position 41. Leading zeros and letters in postal
        ''' codes are stored exactly as given, and no numeric conversion happens on assignment.
        ''' </summary>
        Friend ReadOnly Property ShipFromZipColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipFromZip
            End Get
        End Property
        
        ''' <summary>
        ''' ShipFromCountry is a String column at position 42. The field is returned directly, so on
        ''' a table made by Clone it is correct only because Clone calls InitVars before handing the
        ''' copy out.
        ''' </summary>
        Friend ReadOnly Property ShipFromCountryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipFromCountry
            End Get
        End Property
        
        ''' <summary>
        ''' ShipFromPhone sits at position 43. No length or format rule is set on the phone, fax or
        ''' email columns of any address block, so any text is accepted.
        ''' </summary>
        Friend ReadOnly Property ShipFromPhoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipFromPhone
            End Get
        End Property
        
        ''' <summary>
        ''' ShipFromFax is a String column at position 44. It allows DBNull and has no default.
        ''' </summary>
        Friend ReadOnly Property ShipFromFaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipFromFax
            End Get
        End Property
        
        ''' <summary>
        ''' ShipFromEmail, at position 45, is the last column of the ship-from block.
        ''' ShipNotificationIsRequested follows it at 46, both in InitClass and in the ItemArray
        ''' list.
        ''' </summary>
        Friend ReadOnly Property ShipFromEmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipFromEmail
            End Get
        End Property
        
        ''' <summary>
        ''' ShipNotificationIsRequested is a Boolean column at position 46. The column itself allows
        ''' DBNull, but a row built by the long AddShipmentConflictsRow overload stores True or
        ''' False here.
        ''' </summary>
        Friend ReadOnly Property ShipNotificationIsRequestedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipNotificationIsRequested
            End Get
        End Property
        
        ''' <summary>
        ''' ShipNotificationContactName is a String column at position 47. It allows DBNull and has
        ''' no default.
        ''' </summary>
        Friend ReadOnly Property ShipNotificationContactNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipNotificationContactName
            End Get
        End Property
        
        ''' <summary>
        ''' ShipNotificationMemo is a String column at position 48. No MaxLength is set, so the
        ''' table neither cuts nor rejects long memo text.
        ''' </summary>
        Friend ReadOnly Property ShipNotificationMemoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipNotificationMemo
            End Get
        End Property
        
        ''' <summary>
        ''' ShipNotificationStore is a String column at position 49. It is separate from StoreName,
        ''' which is part of the key, so changing this column has no effect on Find.
        ''' </summary>
        Friend ReadOnly Property ShipNotificationStoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipNotificationStore
            End Get
        End Property
        
        ''' <summary>
        ''' ShipNotificationSupportEmail is a String column at position 50. It closes the
        ''' notification block, and the shipment columns begin at 51.
        ''' </summary>
        Friend ReadOnly Property ShipNotificationSupportEmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipNotificationSupportEmail
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentCarrier is a String column at position 51. It opens the shipment block, which
        ''' runs through ShipmentWeight at 72.
        ''' </summary>
        Friend ReadOnly Property ShipmentCarrierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentCarrier
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentGiftwrapCharge is a Decimal column at position 52. A value of another numeric
        ''' type is converted to Decimal when it is stored. A value that cannot be converted throws.
        ''' </summary>
        Friend ReadOnly Property ShipmentGiftwrapChargeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentGiftwrapCharge
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentHandlingCharge is a Decimal column at position 53. A row from the long Add
        ''' overload holds a number here, 0 if that is what the caller passed, and never DBNull.
        ''' </summary>
        Friend ReadOnly Property ShipmentHandlingChargeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentHandlingCharge
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentInstructions is a String column at position 54. It sits between the two charge
        ''' columns before it and the three Boolean shipment flags after it.
        ''' </summary>
        Friend ReadOnly Property ShipmentInstructionsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentInstructions
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentIsInsured is a Boolean column at position 55, the first of three adjacent
        ''' Boolean flags at 55 to 57. Swapping two of them in the ItemArray list would not fail,
        ''' because the types match. It would instead store each flag in the other's column without
        ''' any error.
        ''' </summary>
        Friend ReadOnly Property ShipmentIsInsuredColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentIsInsured
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentIsPending is a Boolean column at position 56. It is distinct from
        ''' PaymentIsPending at position 9. Both are Boolean, so mixing them up still compiles and
        ''' runs.
        ''' </summary>
        Friend ReadOnly Property ShipmentIsPendingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentIsPending
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentIsVoid is a Boolean column at position 57. It is separate from OrderIsVoid at
        ''' position 8.
        ''' </summary>
        Friend ReadOnly Property ShipmentIsVoidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentIsVoid
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentMethod is a String column at position 58. It holds free text, and the table sets
        ''' no list of allowed values.
        ''' </summary>
        Friend ReadOnly Property ShipmentMethodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentMethod
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentNumberOfPackages is an Integer column at position 59. ShipmentQuantity at 63 is
        ''' also Integer, so swapping the two in the ItemArray would go unnoticed at run time.
        ''' </summary>
        Friend ReadOnly Property ShipmentNumberOfPackagesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentNumberOfPackages
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentPrice is a Decimal column at position 60. No Expression links it to the
        ''' discount, charges or totals. Every amount column is stored exactly as given.
        ''' </summary>
        Friend ReadOnly Property ShipmentPriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentPrice
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentPriceDiscount is a Decimal column at position 61, directly after ShipmentPrice.
        ''' </summary>
        Friend ReadOnly Property ShipmentPriceDiscountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentPriceDiscount
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentProcessor is a String column at position 62. It allows DBNull and has no
        ''' default.
        ''' </summary>
        Friend ReadOnly Property ShipmentProcessorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentProcessor
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentQuantity is an Integer column at position 63. A value outside the Integer range
        ''' cannot be stored, and converting such a value throws.
        ''' </summary>
        Friend ReadOnly Property ShipmentQuantityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentQuantity
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentService is a String column at position 64. It is kept apart from ShipmentMethod
        ''' at 58 and ShipmentCarrier at 51.
        ''' </summary>
        Friend ReadOnly Property ShipmentServiceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentService
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentShipDate is a Date column at position 65. It and OrderDate at 7 are the table's
        ''' only Date columns.
        ''' </summary>
        Friend ReadOnly Property ShipmentShipDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentShipDate
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentShippingCharge is a Decimal column at position 66, the first of four Decimal
        ''' amounts in a row at 66 to 69. Their order in the ItemArray must match InitClass exactly,
        ''' because the types cannot catch a swap.
        ''' </summary>
        Friend ReadOnly Property ShipmentShippingChargeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentShippingCharge
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentTaxCharge is a Decimal column at position 67.
        ''' </summary>
        Friend ReadOnly Property ShipmentTaxChargeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentTaxCharge
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentTotalCharge is a Decimal column at position 68. The table does not compute it
        ''' from the other charges. Any agreement with them is up to the code that sets it.
        ''' </summary>
        Friend ReadOnly Property ShipmentTotalChargeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentTotalCharge
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentTotalPaid is a Decimal column at position 69, the last of the four adjacent
        ''' amounts.
        ''' </summary>
        Friend ReadOnly Property ShipmentTotalPaidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentTotalPaid
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentTrackingNumber is a String column at position 70. It is not part of the key, so
        ''' two rows may share a tracking number.
        ''' </summary>
        Friend ReadOnly Property ShipmentTrackingNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentTrackingNumber
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentValue is a Decimal column at position 71.
        ''' </summary>
        Friend ReadOnly Property ShipmentValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentValue
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentWeight is a Double column at position 72 and the only floating-point column.
        ''' </summary>
        Friend ReadOnly Property ShipmentWeightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShipmentWeight
            End Get
        End Property
        
        ''' <summary>
        ''' UserData is a String column at position 73. It is the last column and the only one with
        ''' a default value.
        ''' </summary>
        Friend ReadOnly Property UserDataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserData
            End Get
        End Property
        
        ''' <summary>
        ''' The index is the row's position in Rows, not its key. A position outside 0 to Rows.Count
        ''' - 1 throws.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ShipmentConflictsRow
            Get
                ' The cast cannot fail for a row of this table, because NewRowFromBuilder makes
                ' every row a ShipmentConflictsRow. Index 0 is the first row in collection order,
                ' which need not match key order.
                Return CType(Me.Rows(index),ShipmentConflictsRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The row must come from this table's NewRow and not already belong to a table. Otherwise
        ''' the add throws, and key violations throw as in the other overload.
        ''' </summary>
        Public Overloads Sub AddShipmentConflictsRow(ByVal row As ShipmentConflictsRow)
            ' On success the row's RowState becomes Added, and the changing and changed events
            ' fire before this returns. Passing Nothing throws.
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Adds a fully populated row in one call and returns it. The Boolean, Integer, Decimal,
        ''' Double and Date parameters are value types and cannot carry DBNull. So every such column
        ''' in a row built here holds a real value, for example False, 0 or Date.MinValue. Use
        ''' NewShipmentConflictsRow and set only the wanted fields to leave columns null.
        ''' </summary>
        Public Overloads Function AddShipmentConflictsRow( _
                    ByVal StoreShipmentID As String,  _
                    ByVal StoreName As String,  _
                    ByVal ShipmentIsBackorder As Boolean,  _
                    ByVal ShipmentID As Integer,  _
                    ByVal StageID As Integer,  _
                    ByVal OrderNumber As String,  _
                    ByVal OrderID As String,  _
                    ByVal OrderDate As Date,  _
                    ByVal OrderIsVoid As Boolean,  _
                    ByVal PaymentIsPending As Boolean,  _
                    ByVal ConflictType As Integer,  _
                    ByVal ConflictText As String,  _
                    ByVal BillToCompany As String,  _
                    ByVal BillToAttention As String,  _
                    ByVal BillToAddress1 As String,  _
                    ByVal BillToAddress2 As String,  _
                    ByVal BillToCity As String,  _
                    ByVal BillToState As String,  _
                    ByVal BillToZip As String,  _
                    ByVal BillToCountry As String,  _
                    ByVal BillToPhone As String,  _
                    ByVal BillToFax As String,  _
                    ByVal BillToEmail As String,  _
                    ByVal ShipToCompany As String,  _
                    ByVal ShipToAttention As String,  _
                    ByVal ShipToAddress1 As String,  _
                    ByVal ShipToAddress2 As String,  _
                    ByVal ShipToCity As String,  _
                    ByVal ShipToState As String,  _
                    ByVal ShipToZip As String,  _
                    ByVal ShipToCountry As String,  _
                    ByVal ShipToPhone As String,  _
                    ByVal ShipToFax As String,  _
                    ByVal ShipToEmail As String,  _
                    ByVal ShipToIsResidential As Boolean,  _
                    ByVal ShipFromCompany As String,  _
                    ByVal ShipFromAttention As String,  _
                    ByVal ShipFromAddress1 As String,  _
                    ByVal ShipFromAddress2 As String,  _
                    ByVal ShipFromCity As String,  _
                    ByVal ShipFromState As String,  _
                    ByVal ShipFromZip As String,  _
                    ByVal ShipFromCountry As String,  _
                    ByVal ShipFromPhone As String,  _
                    ByVal ShipFromFax As String,  _
                    ByVal ShipFromEmail As String,  _
                    ByVal ShipNotificationIsRequested As Boolean,  _
                    ByVal ShipNotificationContactName As String,  _
                    ByVal ShipNotificationMemo As String,  _
                    ByVal ShipNotificationStore As String,  _
                    ByVal ShipNotificationSupportEmail As String,  _
                    ByVal ShipmentCarrier As String,  _
                    ByVal ShipmentGiftwrapCharge As Decimal,  _
                    ByVal ShipmentHandlingCharge As Decimal,  _
                    ByVal ShipmentInstructions As String,  _
                    ByVal ShipmentIsInsured As Boolean,  _
                    ByVal ShipmentIsPending As Boolean,  _
                    ByVal ShipmentIsVoid As Boolean,  _
                    ByVal ShipmentMethod As String,  _
                    ByVal ShipmentNumberOfPackages As Integer,  _
                    ByVal ShipmentPrice As Decimal,  _
                    ByVal ShipmentPriceDiscount As Decimal,  _
                    ByVal ShipmentProcessor As String,  _
                    ByVal ShipmentQuantity As Integer,  _
                    ByVal ShipmentService As String,  _
                    ByVal ShipmentShipDate As Date,  _
                    ByVal ShipmentShippingCharge As Decimal,  _
                    ByVal ShipmentTaxCharge As Decimal,  _
                    ByVal ShipmentTotalCharge As Decimal,  _
                    ByVal ShipmentTotalPaid As Decimal,  _
                    ByVal ShipmentTrackingNumber As String,  _
                    ByVal ShipmentValue As Decimal,  _
                    ByVal ShipmentWeight As Double,  _
                    ByVal UserData As String) As ShipmentConflictsRow
            ' NewRow creates a detached ShipmentConflictsRow through NewRowFromBuilder. The
            ' ItemArray below then supplies values for all 74 columns.
            Dim rowShipmentConflictsRow As ShipmentConflictsRow = CType(Me.NewRow,ShipmentConflictsRow)
            ' ItemArray is positional. The array must list one value per column, in exactly the
            ' order InitClass adds the columns. Moving, inserting or removing a column there
            ' without changing this list puts values into the wrong columns, or fails converting a
            ' value to that column's type.
            rowShipmentConflictsRow.ItemArray = New Object() {StoreShipmentID, StoreName, ShipmentIsBackorder, ShipmentID, StageID, OrderNumber, OrderID, OrderDate, OrderIsVoid, PaymentIsPending, ConflictType, ConflictText, BillToCompany, BillToAttention, BillToAddress1, BillToAddress2, BillToCity, BillToState, BillToZip, BillToCountry, BillToPhone, BillToFax, BillToEmail, ShipToCompany, ShipToAttention, ShipToAddress1, ShipToAddress2, ShipToCity, ShipToState, ShipToZip, ShipToCountry, ShipToPhone, ShipToFax, ShipToEmail, ShipToIsResidential, ShipFromCompany, ShipFromAttention, ShipFromAddress1, ShipFromAddress2, ShipFromCity, ShipFromState, ShipFromZip, ShipFromCountry, ShipFromPhone, ShipFromFax, ShipFromEmail, ShipNotificationIsRequested, ShipNotificationContactName, ShipNotificationMemo, ShipNotificationStore, ShipNotificationSupportEmail, ShipmentCarrier, ShipmentGiftwrapCharge, ShipmentHandlingCharge, ShipmentInstructions, ShipmentIsInsured, ShipmentIsPending, ShipmentIsVoid, ShipmentMethod, ShipmentNumberOfPackages, ShipmentPrice, ShipmentPriceDiscount, ShipmentProcessor, ShipmentQuantity, ShipmentService, ShipmentShipDate, ShipmentShippingCharge, ShipmentTaxCharge, ShipmentTotalCharge, ShipmentTotalPaid, ShipmentTrackingNumber, ShipmentValue, ShipmentWeight, UserData}
            ' Adding the row checks the key constraint and fires the changing and changed events.
            ' A duplicate key or a null StoreShipmentID or StoreName throws here, and the row is
            ' then not in the table.
            Me.Rows.Add(rowShipmentConflictsRow)
            ' The returned row is the same object that Rows now holds, so later edits through it
            ' change the table directly.
            Return rowShipmentConflictsRow
        End Function
        
        ''' <summary>
        ''' The three values form one composite key. A row whose backorder flag is True is a
        ''' different row from one with the same StoreShipmentID and StoreName but False. For
        ''' example, after a row ("A1", "S", False) is added, Find("A1", "S", True) returns Nothing.
        ''' </summary>
        Public Function FindByStoreShipmentIDStoreNameShipmentIsBackorder(ByVal StoreShipmentID As String, ByVal StoreName As String, ByVal ShipmentIsBackorder As Boolean) As ShipmentConflictsRow
            ' The values must follow the primary key column order. The result is Nothing when no
            ' row matches. How StoreShipmentID and StoreName are compared for case follows the
            ' table's CaseSensitive setting.
            Return CType(Me.Rows.Find(New Object() {StoreShipmentID, StoreName, ShipmentIsBackorder}),ShipmentConflictsRow)
        End Function
        
        ''' <summary>
        ''' Yields each row as a DataRow object. Adding or removing rows while a loop is running
        ''' over this enumerator throws.
        ''' </summary>
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' The DataRowCollection enumerator is returned unchanged, so a For Each over the table
            ' yields rows in Rows order. Declaring the loop variable as ShipmentConflictsRow casts
            ' each item, which works for rows this table creates.
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The clone belongs to no DataSet and holds no rows. Only the structure carries over.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone copies the schema and constraints into a new instance made by
            ' CreateInstance, but no rows. The typed column fields of that copy are still unset at
            ' this point.
            Dim cln As ShipmentConflictsDataTable = CType(MyBase.Clone,ShipmentConflictsDataTable)
            ' Rebinds the column fields to the clone's own DataColumn objects. Without this, every
            ' typed column accessor on the clone returns Nothing.
            cln.InitVars
            ' The result is typed as DataTable to match the base signature. Callers cast it back
            ' to ShipmentConflictsDataTable to use the typed members.
            Return cln
        End Function
        
        ''' <summary>
        ''' Clone and Copy in the base class create their result through this method. Returning the
        ''' typed class lets the cast in Clone succeed.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' A new instance is made on every call, so a clone never shares its DataTable object
            ' with this table.
            Return New ShipmentConflictsDataTable()
        End Function
        
        ''' <summary>
        ''' Looks columns up by name in the existing collection instead of creating them. A name
        ''' that no longer matches a column in InitClass leaves its field Nothing, and no error is
        ''' raised here.
        ''' </summary>
        Friend Sub InitVars()
            ' The name lookup also matches a column whose name differs only in case, as long as
            ' just one column matches that way. So a change of case alone still binds. The three
            ' key columns come first here, as in InitClass.
            Me.columnStoreShipmentID = MyBase.Columns("StoreShipmentID")
            Me.columnStoreName = MyBase.Columns("StoreName")
            Me.columnShipmentIsBackorder = MyBase.Columns("ShipmentIsBackorder")
            Me.columnShipmentID = MyBase.Columns("ShipmentID")
            Me.columnStageID = MyBase.Columns("StageID")
            Me.columnOrderNumber = MyBase.Columns("OrderNumber")
            Me.columnOrderID = MyBase.Columns("OrderID")
            Me.columnOrderDate = MyBase.Columns("OrderDate")
            Me.columnOrderIsVoid = MyBase.Columns("OrderIsVoid")
            Me.columnPaymentIsPending = MyBase.Columns("PaymentIsPending")
            Me.columnConflictType = MyBase.Columns("ConflictType")
            Me.columnConflictText = MyBase.Columns("ConflictText")
            Me.columnBillToCompany = MyBase.Columns("BillToCompany")
            Me.columnBillToAttention = MyBase.Columns("BillToAttention")
            Me.columnBillToAddress1 = MyBase.Columns("BillToAddress1")
            Me.columnBillToAddress2 = MyBase.Columns("BillToAddress2")
            Me.columnBillToCity = MyBase.Columns("BillToCity")
            Me.columnBillToState = MyBase.Columns("BillToState")
            Me.columnBillToZip = MyBase.Columns("BillToZip")
            Me.columnBillToCountry = MyBase.Columns("BillToCountry")
            Me.columnBillToPhone = MyBase.Columns("BillToPhone")
            Me.columnBillToFax = MyBase.Columns("BillToFax")
            Me.columnBillToEmail = MyBase.Columns("BillToEmail")
            Me.columnShipToCompany = MyBase.Columns("ShipToCompany")
            Me.columnShipToAttention = MyBase.Columns("ShipToAttention")
            Me.columnShipToAddress1 = MyBase.Columns("ShipToAddress1")
            Me.columnShipToAddress2 = MyBase.Columns("ShipToAddress2")
            Me.columnShipToCity = MyBase.Columns("ShipToCity")
            Me.columnShipToState = MyBase.Columns("ShipToState")
            Me.columnShipToZip = MyBase.Columns("ShipToZip")
            Me.columnShipToCountry = MyBase.Columns("ShipToCountry")
            Me.columnShipToPhone = MyBase.Columns("ShipToPhone")
            Me.columnShipToFax = MyBase.Columns("ShipToFax")
            Me.columnShipToEmail = MyBase.Columns("ShipToEmail")
            Me.columnShipToIsResidential = MyBase.Columns("ShipToIsResidential")
            Me.columnShipFromCompany = MyBase.Columns("ShipFromCompany")
            Me.columnShipFromAttention = MyBase.Columns("ShipFromAttention")
            Me.columnShipFromAddress1 = MyBase.Columns("ShipFromAddress1")
            Me.columnShipFromAddress2 = MyBase.Columns("ShipFromAddress2")
            Me.columnShipFromCity = MyBase.Columns("ShipFromCity")
            Me.columnShipFromState = MyBase.Columns("ShipFromState")
            Me.columnShipFromZip = MyBase.Columns("ShipFromZip")
            Me.columnShipFromCountry = MyBase.Columns("ShipFromCountry")
            Me.columnShipFromPhone = MyBase.Columns("ShipFromPhone")
            Me.columnShipFromFax = MyBase.Columns("ShipFromFax")
            Me.columnShipFromEmail = MyBase.Columns("ShipFromEmail")
            Me.columnShipNotificationIsRequested = MyBase.Columns("ShipNotificationIsRequested")
            Me.columnShipNotificationContactName = MyBase.Columns("ShipNotificationContactName")
            Me.columnShipNotificationMemo = MyBase.Columns("ShipNotificationMemo")
            Me.columnShipNotificationStore = MyBase.Columns("ShipNotificationStore")
            Me.columnShipNotificationSupportEmail = MyBase.Columns("ShipNotificationSupportEmail")
            Me.columnShipmentCarrier = MyBase.Columns("ShipmentCarrier")
            Me.columnShipmentGiftwrapCharge = MyBase.Columns("ShipmentGiftwrapCharge")
            Me.columnShipmentHandlingCharge = MyBase.Columns("ShipmentHandlingCharge")
            Me.columnShipmentInstructions = MyBase.Columns("ShipmentInstructions")
            Me.columnShipmentIsInsured = MyBase.Columns("ShipmentIsInsured")
            Me.columnShipmentIsPending = MyBase.Columns("ShipmentIsPending")
            Me.columnShipmentIsVoid = MyBase.Columns("ShipmentIsVoid")
            Me.columnShipmentMethod = MyBase.Columns("ShipmentMethod")
            Me.columnShipmentNumberOfPackages = MyBase.Columns("ShipmentNumberOfPackages")
            Me.columnShipmentPrice = MyBase.Columns("ShipmentPrice")
            Me.columnShipmentPriceDiscount = MyBase.Columns("ShipmentPriceDiscount")
            Me.columnShipmentProcessor = MyBase.Columns("ShipmentProcessor")
            Me.columnShipmentQuantity = MyBase.Columns("ShipmentQuantity")
            Me.columnShipmentService = MyBase.Columns("ShipmentService")
            Me.columnShipmentShipDate = MyBase.Columns("ShipmentShipDate")
            Me.columnShipmentShippingCharge = MyBase.Columns("ShipmentShippingCharge")
            Me.columnShipmentTaxCharge = MyBase.Columns("ShipmentTaxCharge")
            Me.columnShipmentTotalCharge = MyBase.Columns("ShipmentTotalCharge")
            Me.columnShipmentTotalPaid = MyBase.Columns("ShipmentTotalPaid")
            Me.columnShipmentTrackingNumber = MyBase.Columns("ShipmentTrackingNumber")
            Me.columnShipmentValue = MyBase.Columns("ShipmentValue")
            Me.columnShipmentWeight = MyBase.Columns("ShipmentWeight")
            ' This list must name every column that InitClass creates. A column added there but
            ' not here works on the original table, yet its field stays Nothing on every clone.
            Me.columnUserData = MyBase.Columns("UserData")
        End Sub
        
        ''' <summary>
        ''' Builds the schema. The order in which columns are added here is the order
        ''' AddShipmentConflictsRow relies on for its ItemArray.
        ''' </summary>
        Private Sub InitClass()
            ' StoreShipmentID is column 0 and the first key column, so Find takes its value first.
            Me.columnStoreShipmentID = New Global.System.Data.DataColumn("StoreShipmentID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreShipmentID)
            Me.columnStoreName = New Global.System.Data.DataColumn("StoreName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreName)
            ' The third key column is a Boolean. Each StoreShipmentID and StoreName pair can
            ' therefore appear at most twice: once with False and once with True.
            Me.columnShipmentIsBackorder = New Global.System.Data.DataColumn("ShipmentIsBackorder", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsBackorder)
            ' ShipmentID is an Integer outside the primary key, so nothing in the table stops two
            ' rows from sharing one ShipmentID.
            Me.columnShipmentID = New Global.System.Data.DataColumn("ShipmentID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentID)
            Me.columnStageID = New Global.System.Data.DataColumn("StageID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStageID)
            Me.columnOrderNumber = New Global.System.Data.DataColumn("OrderNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderNumber)
            Me.columnOrderID = New Global.System.Data.DataColumn("OrderID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderID)
            Me.columnOrderDate = New Global.System.Data.DataColumn("OrderDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderDate)
            Me.columnOrderIsVoid = New Global.System.Data.DataColumn("OrderIsVoid", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderIsVoid)
            Me.columnPaymentIsPending = New Global.System.Data.DataColumn("PaymentIsPending", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPaymentIsPending)
            ' ConflictType is a plain Integer with no constraint or list of values, so the table
            ' accepts any Integer. ConflictText next to it is free text.
            Me.columnConflictType = New Global.System.Data.DataColumn("ConflictType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConflictType)
            Me.columnConflictText = New Global.System.Data.DataColumn("ConflictText", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConflictText)
            ' The bill-to block takes positions 12 to 22. It holds eleven String columns in the
            ' order Company, Attention, Address1, Address2, City, State, Zip, Country, Phone, Fax,
            ' Email. The ship-to and ship-from blocks repeat that order.
            Me.columnBillToCompany = New Global.System.Data.DataColumn("BillToCompany", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToCompany)
            Me.columnBillToAttention = New Global.System.Data.DataColumn("BillToAttention", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToAttention)
            Me.columnBillToAddress1 = New Global.System.Data.DataColumn("BillToAddress1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToAddress1)
            Me.columnBillToAddress2 = New Global.System.Data.DataColumn("BillToAddress2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToAddress2)
            Me.columnBillToCity = New Global.System.Data.DataColumn("BillToCity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToCity)
            Me.columnBillToState = New Global.System.Data.DataColumn("BillToState", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToState)
            Me.columnBillToZip = New Global.System.Data.DataColumn("BillToZip", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToZip)
            Me.columnBillToCountry = New Global.System.Data.DataColumn("BillToCountry", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToCountry)
            Me.columnBillToPhone = New Global.System.Data.DataColumn("BillToPhone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToPhone)
            Me.columnBillToFax = New Global.System.Data.DataColumn("BillToFax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToFax)
            Me.columnBillToEmail = New Global.System.Data.DataColumn("BillToEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToEmail)
            ' The ship-to block takes positions 23 to 33 in the same eleven-column order, followed
            ' by one extra Boolean at 34.
            Me.columnShipToCompany = New Global.System.Data.DataColumn("ShipToCompany", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToCompany)
            Me.columnShipToAttention = New Global.System.Data.DataColumn("ShipToAttention", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToAttention)
            Me.columnShipToAddress1 = New Global.System.Data.DataColumn("ShipToAddress1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToAddress1)
            Me.columnShipToAddress2 = New Global.System.Data.DataColumn("ShipToAddress2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToAddress2)
            Me.columnShipToCity = New Global.System.Data.DataColumn("ShipToCity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToCity)
            Me.columnShipToState = New Global.System.Data.DataColumn("ShipToState", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToState)
            Me.columnShipToZip = New Global.System.Data.DataColumn("ShipToZip", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToZip)
            Me.columnShipToCountry = New Global.System.Data.DataColumn("ShipToCountry", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToCountry)
            Me.columnShipToPhone = New Global.System.Data.DataColumn("ShipToPhone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToPhone)
            Me.columnShipToFax = New Global.System.Data.DataColumn("ShipToFax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToFax)
            Me.columnShipToEmail = New Global.System.Data.DataColumn("ShipToEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToEmail)
            ' ShipToIsResidential, at 34, has no counterpart in the bill-to or ship-from blocks.
            ' Ship-from therefore starts at 35, one place later than a plain repeat of the
            ' eleven-column pattern would put it.
            Me.columnShipToIsResidential = New Global.System.Data.DataColumn("ShipToIsResidential", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToIsResidential)
            Me.columnShipFromCompany = New Global.System.Data.DataColumn("ShipFromCompany", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromCompany)
            Me.columnShipFromAttention = New Global.System.Data.DataColumn("ShipFromAttention", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromAttention)
            Me.columnShipFromAddress1 = New Global.System.Data.DataColumn("ShipFromAddress1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromAddress1)
            Me.columnShipFromAddress2 = New Global.System.Data.DataColumn("ShipFromAddress2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromAddress2)
            Me.columnShipFromCity = New Global.System.Data.DataColumn("ShipFromCity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromCity)
            Me.columnShipFromState = New Global.System.Data.DataColumn("ShipFromState", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromState)
            Me.columnShipFromZip = New Global.System.Data.DataColumn("ShipFromZip", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromZip)
            Me.columnShipFromCountry = New Global.System.Data.DataColumn("ShipFromCountry", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromCountry)
            Me.columnShipFromPhone = New Global.System.Data.DataColumn("ShipFromPhone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromPhone)
            Me.columnShipFromFax = New Global.System.Data.DataColumn("ShipFromFax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromFax)
            Me.columnShipFromEmail = New Global.System.Data.DataColumn("ShipFromEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromEmail)
            ' The notification block takes positions 46 to 50: one Boolean followed by four
            ' Strings.
            Me.columnShipNotificationIsRequested = New Global.System.Data.DataColumn("ShipNotificationIsRequested", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationIsRequested)
            Me.columnShipNotificationContactName = New Global.System.Data.DataColumn("ShipNotificationContactName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationContactName)
            Me.columnShipNotificationMemo = New Global.System.Data.DataColumn("ShipNotificationMemo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationMemo)
            Me.columnShipNotificationStore = New Global.System.Data.DataColumn("ShipNotificationStore", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationStore)
            Me.columnShipNotificationSupportEmail = New Global.System.Data.DataColumn("ShipNotificationSupportEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationSupportEmail)
            ' The shipment block, 51 to 72, mixes String, Decimal, Boolean, Integer, Date and
            ' Double columns. A value placed in the wrong slot here is the most likely to fail
            ' conversion when the ItemArray is set.
            Me.columnShipmentCarrier = New Global.System.Data.DataColumn("ShipmentCarrier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentCarrier)
            Me.columnShipmentGiftwrapCharge = New Global.System.Data.DataColumn("ShipmentGiftwrapCharge", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentGiftwrapCharge)
            Me.columnShipmentHandlingCharge = New Global.System.Data.DataColumn("ShipmentHandlingCharge", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentHandlingCharge)
            Me.columnShipmentInstructions = New Global.System.Data.DataColumn("ShipmentInstructions", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentInstructions)
            Me.columnShipmentIsInsured = New Global.System.Data.DataColumn("ShipmentIsInsured", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsInsured)
            Me.columnShipmentIsPending = New Global.System.Data.DataColumn("ShipmentIsPending", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsPending)
            Me.columnShipmentIsVoid = New Global.System.Data.DataColumn("ShipmentIsVoid", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsVoid)
            Me.columnShipmentMethod = New Global.System.Data.DataColumn("ShipmentMethod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentMethod)
            Me.columnShipmentNumberOfPackages = New Global.System.Data.DataColumn("ShipmentNumberOfPackages", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentNumberOfPackages)
            Me.columnShipmentPrice = New Global.System.Data.DataColumn("ShipmentPrice", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentPrice)
            Me.columnShipmentPriceDiscount = New Global.System.Data.DataColumn("ShipmentPriceDiscount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentPriceDiscount)
            Me.columnShipmentProcessor = New Global.System.Data.DataColumn("ShipmentProcessor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentProcessor)
            Me.columnShipmentQuantity = New Global.System.Data.DataColumn("ShipmentQuantity", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentQuantity)
            Me.columnShipmentService = New Global.System.Data.DataColumn("ShipmentService", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentService)
            Me.columnShipmentShipDate = New Global.System.Data.DataColumn("ShipmentShipDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentShipDate)
            Me.columnShipmentShippingCharge = New Global.System.Data.DataColumn("ShipmentShippingCharge", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentShippingCharge)
            Me.columnShipmentTaxCharge = New Global.System.Data.DataColumn("ShipmentTaxCharge", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTaxCharge)
            Me.columnShipmentTotalCharge = New Global.System.Data.DataColumn("ShipmentTotalCharge", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTotalCharge)
            Me.columnShipmentTotalPaid = New Global.System.Data.DataColumn("ShipmentTotalPaid", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTotalPaid)
            Me.columnShipmentTrackingNumber = New Global.System.Data.DataColumn("ShipmentTrackingNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTrackingNumber)
            Me.columnShipmentValue = New Global.System.Data.DataColumn("ShipmentValue", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentValue)
            ' Weight is a Double, while money and value columns are Decimal, so charges keep exact
            ' decimal amounts.
            Me.columnShipmentWeight = New Global.System.Data.DataColumn("ShipmentWeight", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentWeight)
            ' UserData is added last, at position 73, so it is also the last entry in the
            ' ItemArray.
            Me.columnUserData = New Global.System.Data.DataColumn("UserData", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserData)
            ' Passing true makes this constraint the table's primary key, so Rows.Find works. The
            ' column order here (StoreShipmentID, StoreName, ShipmentIsBackorder) is the order
            ' Find expects its key values in. A second row with the same three values is rejected
            ' with a ConstraintException when it is added or when its key is edited.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("ShipmentConflictsKey", New Global.System.Data.DataColumn() {Me.columnStoreShipmentID, Me.columnStoreName, Me.columnShipmentIsBackorder}, true))
            ' Primary key columns already reject nulls. These settings state the same rule on each
            ' key column directly.
            Me.columnStoreShipmentID.AllowDBNull = false
            ' StoreShipmentID and StoreName must both be set on a row from NewShipmentConflictsRow
            ' before it is added, or the add throws.
            Me.columnStoreName.AllowDBNull = false
            ' ShipmentIsBackorder starts as DBNull on a new row, with no default. It must be given
            ' True or False before the row is added, or the add throws.
            Me.columnShipmentIsBackorder.AllowDBNull = false
            ' Only UserData has a default. A row from NewRow reads "" for UserData, while every
            ' other non-key column starts as DBNull until set.
            Me.columnUserData.DefaultValue = CType("",String)
        End Sub
        
        ''' <summary>
        ''' The returned row is detached. It does not appear in Rows, and its key is not checked,
        ''' until it is passed to AddShipmentConflictsRow.
        ''' </summary>
        Public Function NewShipmentConflictsRow() As ShipmentConflictsRow
            ' Until the row is added, its RowState is Detached. Dropping the row leaves no trace
            ' in the table.
            Return CType(Me.NewRow,ShipmentConflictsRow)
        End Function
        
        ''' <summary>
        ''' The base NewRow calls this method, so every row this table creates is a
        ''' ShipmentConflictsRow. The casts in NewShipmentConflictsRow, AddShipmentConflictsRow and
        ''' the row events depend on that.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Only the row object is created here. Column defaults such as UserData's are filled
            ' in by the base NewRow, not by this method.
            Return New ShipmentConflictsRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class which row type to use when it builds arrays of rows for this table.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            ' This must name the same type that NewRowFromBuilder creates, so the row arrays the
            ' base class builds, for example from Select, can hold this table's rows.
            Return GetType(ShipmentConflictsRow)
        End Function
        
        ''' <summary>
        ''' The base handler runs first, then the typed event is raised with the same action. The
        ''' change has already been applied when this runs.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Calling the base first lets the plain RowChanged event reach its handlers before the
            ' typed event does.
            MyBase.OnRowChanged(e)
            ' Handlers receive the table as sender and the same DataRowAction, for example Add
            ' after AddShipmentConflictsRow or Change after an edit.
            RaiseEvent ShipmentConflictsRowChanged(Me, New ShipmentConflictsRowChangeEvent(CType(e.Row,ShipmentConflictsRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised before the change is applied. A handler that throws aborts the add or edit.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' As in OnRowChanged, handlers of the plain RowChanging event run before the typed
            ' ones.
            MyBase.OnRowChanging(e)
            ' Handlers get the same DataRowAction as the base event, so they can tell an Add from
            ' a Change or a Delete before it takes effect.
            RaiseEvent ShipmentConflictsRowChanging(Me, New ShipmentConflictsRowChangeEvent(CType(e.Row,ShipmentConflictsRow), e.Action))
        End Sub
        
    End Class
    
End Class
