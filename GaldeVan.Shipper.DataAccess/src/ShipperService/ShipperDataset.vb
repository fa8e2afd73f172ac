' Holds shipment records in an in-memory table: store and order identifiers, conflict details,
' billing, shipping and sender addresses, notification settings and charges, together with a row
' class that reads and writes those fields through cached column objects. InitClass builds the
' columns in a fixed order and makes store shipment ID, store name and backorder flag a composite
' primary key. InitVars re-binds the same column fields by name when the table is cloned. New rows
' come from NewRow, which goes through NewRowFromBuilder, so every row is a ShipmentsRow that
' caches its owning table for its property accessors. Positional row creation works only while the
' ItemArray order matches the column order from InitClass, and each row change raises the base
' DataTable events before the typed events.
Namespace ShipperService
Partial Public Class ShipperDataset
    Inherits DataSet

    Partial Public Class ShipmentsDataTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Column accessors like this let ShipmentsRow and other code in the same assembly index
        ''' row values by DataColumn object instead of by name. The object returned is whatever
        ''' InitClass or InitVars last stored in the field, so on a cloned table it is the clone's
        ''' own column.
        ''' </summary>
        Friend ReadOnly Property ShipmentValueColumn() As DataColumn
            Get
                Return Me.columnShipmentValue
            End Get
        End Property

        ''' <summary>
        ''' Weight is stored as Double, while the monetary columns around it are Decimal, so
        ''' arithmetic that mixes weight with a charge needs an explicit conversion.
        ''' </summary>
        Friend ReadOnly Property ShipmentWeightColumn() As DataColumn
            Get
                Return Me.columnShipmentWeight
            End Get
        End Property

        ''' <summary>
        ''' UserData is the only column given a default value (an empty string, set in InitClass),
        ''' so a freshly created row holds "" here rather than DBNull.
        ''' </summary>
        Friend ReadOnly Property UserDataColumn() As DataColumn
            Get
                Return Me.columnUserData
            End Get
        End Property

        ''' <summary>
        ''' Default indexer: table(0) returns the first row in the Rows collection cast to
        ''' ShipmentsRow. The cast holds because this table builds its rows through
        ''' NewRowFromBuilder. Positions follow the collection, so they shift when rows are removed,
        ''' and an index outside 0 to Count-1 throws from the underlying collection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ShipmentsRow
            Get
                Return CType(Me.Rows(index), ShipmentsRow)
            End Get
        End Property

        ''' <summary>
        ''' Adds a row previously obtained from NewShipmentsRow. The row must be detached and
        ''' created by this table. Adding checks the primary key and the non-null columns, so a
        ''' duplicate key or an unset key column throws, and the row stays detached.
        ''' </summary>
        Public Overloads Sub AddShipmentsRow(ByVal row As ShipmentsRow)
            ' Only after this call do Find, the indexer and enumeration see the row, and only then
            ' do the row change events fire for it.
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Builds and adds a row in one call from positional values. The parameter list mirrors the
        ''' column order created in InitClass. Adding, removing or reordering a column needs the
        ''' same change here and in the ItemArray below, or values land in the wrong columns or fail
        ''' to fit the column type.
        ''' </summary>
        Public Overloads Function AddShipmentsRow( _
                    ByVal StoreShipmentID As String, _
                    ByVal StoreName As String, _
                    ByVal ShipmentIsBackorder As Boolean, _
                    ByVal ShipmentID As Integer, _
                    ByVal StageID As Integer, _
                    ByVal OrderNumber As String, _
                    ByVal OrderID As String, _
                    ByVal OrderDate As Date, _
                    ByVal OrderIsVoid As Boolean, _
                    ByVal PaymentIsPending As Boolean, _
                    ByVal ConflictType As Integer, _
                    ByVal ConflictText As String, _
                    ByVal BillToCompany As String, _
                    ByVal BillToAttention As String, _
                    ByVal BillToAddress1 As String, _
                    ByVal BillToAddress2 As String, _
                    ByVal BillToCity As String, _
                    ByVal BillToState As String, _
                    ByVal BillToZip As String, _
                    ByVal BillToCountry As String, _
                    ByVal BillToPhone As String, _
                    ByVal BillToFax As String, _
                    ByVal BillToEmail As String, _
                    ByVal ShipToCompany As String, _
                    ByVal ShipToAttention As String, _
                    ByVal ShipToAddress1 As String, _
                    ByVal ShipToAddress2 As String, _
                    ByVal ShipToCity As String, _
                    ByVal ShipToState As String, _
                    ByVal ShipToZip As String, _
                    ByVal ShipToCountry As String, _
                    ByVal ShipToPhone As String, _
                    ByVal ShipToFax As String, _
                    ByVal ShipToEmail As String, _
                    ByVal ShipToIsResidential As Boolean, _
                    ByVal ShipFromCompany As String, _
                    ByVal ShipFromAttention As String, _
                    ByVal ShipFromAddress1 As String, _
                    ByVal ShipFromAddress2 As String, _
                    ByVal ShipFromCity As String, _
                    ByVal ShipFromState As String, _
                    ByVal ShipFromZip As String, _
                    ByVal ShipFromCountry As String, _
                    ByVal ShipFromPhone As String, _
                    ByVal ShipFromFax As String, _
                    ByVal ShipFromEmail As String, _
                    ByVal ShipNotificationIsRequested As Boolean, _
                    ByVal ShipNotificationContactName As String, _
                    ByVal ShipNotificationMemo As String, _
                    ByVal ShipNotificationStore As String, _
                    ByVal ShipNotificationSupportEmail As String, _
                    ByVal ShipmentCarrier As String, _
                    ByVal ShipmentGiftwrapCharge As Decimal, _
                    ByVal ShipmentHandlingCharge As Decimal, _
                    ByVal ShipmentInstructions As String, _
                    ByVal ShipmentIsInsured As Boolean, _
                    ByVal ShipmentIsPending As Boolean, _
                    ByVal ShipmentIsVoid As Boolean, _
                    ByVal ShipmentMethod As String, _
                    ByVal ShipmentNumberOfPackages As Integer, _
                    ByVal ShipmentPrice As Decimal, _
                    ByVal ShipmentPriceDiscount As Decimal, _
                    ByVal ShipmentProcessor As String, _
                    ByVal ShipmentQuantity As Integer, _
                    ByVal ShipmentService As String, _
                    ByVal ShipmentShipDate As Date, _
                    ByVal ShipmentShippingCharge As Decimal, _
                    ByVal ShipmentTaxCharge As Decimal, _
                    ByVal ShipmentTotalCharge As Decimal, _
                    ByVal ShipmentTotalPaid As Decimal, _
                    ByVal ShipmentTrackingNumber As String, _
                    ByVal ShipmentValue As Decimal, _
                    ByVal ShipmentWeight As Double, _
                    ByVal UserData As String) As ShipmentsRow
            ' NewRow goes through NewRowFromBuilder, so the cast always finds a ShipmentsRow that
            ' already carries column defaults, such as the empty UserData.
            Dim rowShipmentsRow As ShipmentsRow = CType(Me.NewRow, ShipmentsRow)
            ' ItemArray assigns by position. Element 0 goes to StoreShipmentID, element 2 to
            ' ShipmentIsBackorder, and the last of the 74 elements to UserData, matching the order
            ' in which InitClass added the 74 columns.
            rowShipmentsRow.ItemArray = New Object() {StoreShipmentID, StoreName, ShipmentIsBackorder, ShipmentID, StageID, OrderNumber, OrderID, OrderDate, OrderIsVoid, PaymentIsPending, ConflictType, ConflictText, BillToCompany, BillToAttention, BillToAddress1, BillToAddress2, BillToCity, BillToState, BillToZip, BillToCountry, BillToPhone, BillToFax, BillToEmail, ShipToCompany, ShipToAttention, ShipToAddress1, ShipToAddress2, ShipToCity, ShipToState, ShipToZip, ShipToCountry, ShipToPhone, ShipToFax, ShipToEmail, ShipToIsResidential, ShipFromCompany, ShipFromAttention, ShipFromAddress1, ShipFromAddress2, ShipFromCity, ShipFromState, ShipFromZip, ShipFromCountry, ShipFromPhone, ShipFromFax, ShipFromEmail, ShipNotificationIsRequested, ShipNotificationContactName, ShipNotificationMemo, ShipNotificationStore, ShipNotificationSupportEmail, ShipmentCarrier, ShipmentGiftwrapCharge, ShipmentHandlingCharge, ShipmentInstructions, ShipmentIsInsured, ShipmentIsPending, ShipmentIsVoid, ShipmentMethod, ShipmentNumberOfPackages, ShipmentPrice, ShipmentPriceDiscount, ShipmentProcessor, ShipmentQuantity, ShipmentService, ShipmentShipDate, ShipmentShippingCharge, ShipmentTaxCharge, ShipmentTotalCharge, ShipmentTotalPaid, ShipmentTrackingNumber, ShipmentValue, ShipmentWeight, UserData}
            ' Adding checks the composite key. A second call with the same store shipment ID,
            ' store name and backorder flag throws ConstraintException here, so the method returns
            ' a row only when it was actually added.
            Me.Rows.Add(rowShipmentsRow)
            ' The returned row is attached to the table, so later edits through its properties
            ' change the stored data and raise the typed row events.
            Return rowShipmentsRow
        End Function

        ''' <summary>
        ''' Looks up a row by the full primary key set in InitClass, with the values given in key
        ''' order: ID, store name, backorder flag. Example: if the table holds a row keyed ("1001",
        ''' "S1", False), a search for ("1001", "S1", True) returns Nothing, because the flag is
        ''' part of the key and two rows may share ID and store name when their flags differ.
        ''' </summary>
        Public Function FindByStoreShipmentIDStoreNameShipmentIsBackorder( _
                    ByVal StoreShipmentID As String, _
                    ByVal StoreName As String, _
                    ByVal ShipmentIsBackorder As Boolean) As ShipmentsRow
            ' Rows.Find returns Nothing when no row matches, and the cast passes Nothing through
            ' unchanged, so callers must test the result before using it.
            Return CType(Me.Rows.Find(New Object() {StoreShipmentID, StoreName, ShipmentIsBackorder}), ShipmentsRow)
        End Function

        ''' <summary>
        ''' Enumeration hands out the Rows collection's entries as untyped objects, so a For Each
        ''' over the table needs a cast or a ShipmentsRow loop variable.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            ' The collection still holds rows marked deleted until changes are accepted, and
            ' reading the current fields of such a row throws.
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone copies the schema and constraints but not the rows. It creates the new
        ''' instance through CreateInstance, which is why the cast to ShipmentsDataTable holds.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ShipmentsDataTable = CType(MyBase.Clone, ShipmentsDataTable)
            ' The clone's column fields must refer to its own columns. InitVars looks each one up
            ' by name, so typed accessors on the clone's rows read the clone's columns and not
            ' this table's.
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' DataTable calls this when it needs a fresh instance of the same type, as in Clone.
        ''' Returning the typed table keeps the copies strongly typed.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ShipmentsDataTable()
        End Function

        ''' <summary>
        ''' Binds every column field to the column of the same name already in Columns, without
        ''' creating any column. Each name here must match the name used in InitClass exactly. A
        ''' name that is not found yields Nothing, and any accessor that uses that field then fails.
        ''' </summary>
        Friend Sub InitVars()
            ' Unlike in InitClass, the order of these assignments has no effect, because each
            ' lookup is by name.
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
            Me.columnUserData = MyBase.Columns("UserData")
        End Sub

        ''' <summary>
        ''' Creates all columns and adds them to Columns. The order of addition sets each column's
        ''' ordinal, which the positional AddShipmentsRow and its ItemArray depend on. Each column
        ''' has no expression (the Nothing argument) and is written as an XML element when the data
        ''' set is serialized. The key constraint, the null rules and the UserData default are set
        ''' after the columns.
        ''' </summary>
        Private Sub InitClass()
            ' StoreShipmentID, StoreName and ShipmentIsBackorder are added first, at ordinals 0 to
            ' 2, and later form the primary key.
            Me.columnStoreShipmentID = New DataColumn("StoreShipmentID", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreShipmentID)
            Me.columnStoreName = New DataColumn("StoreName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreName)
            Me.columnShipmentIsBackorder = New DataColumn("ShipmentIsBackorder", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsBackorder)
            ' ShipmentID and StageID are Integer columns that accept DBNull. Their row getters
            ' turn the cast failure on DBNull into StrongTypingException.
            Me.columnShipmentID = New DataColumn("ShipmentID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentID)
            Me.columnStageID = New DataColumn("StageID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStageID)
            Me.columnOrderNumber = New DataColumn("OrderNumber", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderNumber)
            Me.columnOrderID = New DataColumn("OrderID", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderID)
            Me.columnOrderDate = New DataColumn("OrderDate", GetType(Date), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderDate)
            Me.columnOrderIsVoid = New DataColumn("OrderIsVoid", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderIsVoid)
            Me.columnPaymentIsPending = New DataColumn("PaymentIsPending", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPaymentIsPending)
            ' ConflictType is an Integer and ConflictText a String. Nothing in this table ties the
            ' two together, so the code that writes rows must keep them consistent.
            Me.columnConflictType = New DataColumn("ConflictType", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConflictType)
            Me.columnConflictText = New DataColumn("ConflictText", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConflictText)
            ' The bill-to, ship-to and ship-from groups each add the same eleven String columns in
            ' the same order. Because zip codes and phone numbers are strings, leading zeros and
            ' formatting characters are kept as given.
            Me.columnBillToCompany = New DataColumn("BillToCompany", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToCompany)
            Me.columnBillToAttention = New DataColumn("BillToAttention", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToAttention)
            Me.columnBillToAddress1 = New DataColumn("BillToAddress1", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToAddress1)
            Me.columnBillToAddress2 = New DataColumn("BillToAddress2", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToAddress2)
            Me.columnBillToCity = New DataColumn("BillToCity", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToCity)
            Me.columnBillToState = New DataColumn("BillToState", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToState)
            Me.columnBillToZip = New DataColumn("BillToZip", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToZip)
            Me.columnBillToCountry = New DataColumn("BillToCountry", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToCountry)
            Me.columnBillToPhone = New DataColumn("BillToPhone", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToPhone)
            Me.columnBillToFax = New DataColumn("BillToFax", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToFax)
            Me.columnBillToEmail = New DataColumn("BillToEmail", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToEmail)
            Me.columnShipToCompany = New DataColumn("ShipToCompany", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToCompany)
            Me.columnShipToAttention = New DataColumn("ShipToAttention", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToAttention)
            Me.columnShipToAddress1 = New DataColumn("ShipToAddress1", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToAddress1)
            Me.columnShipToAddress2 = New DataColumn("ShipToAddress2", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToAddress2)
            Me.columnShipToCity = New DataColumn("ShipToCity", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToCity)
            Me.columnShipToState = New DataColumn("ShipToState", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToState)
            Me.columnShipToZip = New DataColumn("ShipToZip", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToZip)
            Me.columnShipToCountry = New DataColumn("ShipToCountry", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToCountry)
            Me.columnShipToPhone = New DataColumn("ShipToPhone", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToPhone)
            Me.columnShipToFax = New DataColumn("ShipToFax", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToFax)
            Me.columnShipToEmail = New DataColumn("ShipToEmail", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToEmail)
            ' ShipToIsResidential is the one Boolean placed inside the address groups, right after
            ' the ship-to email, so it sits at ordinal 34 in the positional row layout.
            Me.columnShipToIsResidential = New DataColumn("ShipToIsResidential", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToIsResidential)
            Me.columnShipFromCompany = New DataColumn("ShipFromCompany", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromCompany)
            Me.columnShipFromAttention = New DataColumn("ShipFromAttention", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromAttention)
            Me.columnShipFromAddress1 = New DataColumn("ShipFromAddress1", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromAddress1)
            Me.columnShipFromAddress2 = New DataColumn("ShipFromAddress2", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromAddress2)
            Me.columnShipFromCity = New DataColumn("ShipFromCity", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromCity)
            Me.columnShipFromState = New DataColumn("ShipFromState", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromState)
            Me.columnShipFromZip = New DataColumn("ShipFromZip", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromZip)
            Me.columnShipFromCountry = New DataColumn("ShipFromCountry", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromCountry)
            Me.columnShipFromPhone = New DataColumn("ShipFromPhone", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromPhone)
            Me.columnShipFromFax = New DataColumn("ShipFromFax", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromFax)
            Me.columnShipFromEmail = New DataColumn("ShipFromEmail", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromEmail)
            ' The notification group is a Boolean flag followed by four String columns. The flag
            ' does not make the other four required, because they accept DBNull regardless.
            Me.columnShipNotificationIsRequested = New DataColumn("ShipNotificationIsRequested", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationIsRequested)
            Me.columnShipNotificationContactName = New DataColumn("ShipNotificationContactName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationContactName)
            Me.columnShipNotificationMemo = New DataColumn("ShipNotificationMemo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationMemo)
            Me.columnShipNotificationStore = New DataColumn("ShipNotificationStore", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationStore)
            Me.columnShipNotificationSupportEmail = New DataColumn("ShipNotificationSupportEmail", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationSupportEmail)
            Me.columnShipmentCarrier = New DataColumn("ShipmentCarrier", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentCarrier)
            ' Charges, price, discount, totals and value use Decimal, so sums of cent amounts do
            ' not pick up binary rounding error. No column expression relates the total charge to
            ' its parts, so the table never computes or checks totals.
            Me.columnShipmentGiftwrapCharge = New DataColumn("ShipmentGiftwrapCharge", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentGiftwrapCharge)
            Me.columnShipmentHandlingCharge = New DataColumn("ShipmentHandlingCharge", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentHandlingCharge)
            Me.columnShipmentInstructions = New DataColumn("ShipmentInstructions", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentInstructions)
            Me.columnShipmentIsInsured = New DataColumn("ShipmentIsInsured", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsInsured)
            Me.columnShipmentIsPending = New DataColumn("ShipmentIsPending", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsPending)
            Me.columnShipmentIsVoid = New DataColumn("ShipmentIsVoid", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsVoid)
            Me.columnShipmentMethod = New DataColumn("ShipmentMethod", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentMethod)
            ' Package count and quantity are plain Integer columns with no range rule, so zero or
            ' negative values are stored as given.
            Me.columnShipmentNumberOfPackages = New DataColumn("ShipmentNumberOfPackages", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentNumberOfPackages)
            Me.columnShipmentPrice = New DataColumn("ShipmentPrice", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentPrice)
            Me.columnShipmentPriceDiscount = New DataColumn("ShipmentPriceDiscount", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentPriceDiscount)
            Me.columnShipmentProcessor = New DataColumn("ShipmentProcessor", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentProcessor)
            Me.columnShipmentQuantity = New DataColumn("ShipmentQuantity", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentQuantity)
            Me.columnShipmentService = New DataColumn("ShipmentService", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentService)
            Me.columnShipmentShipDate = New DataColumn("ShipmentShipDate", GetType(Date), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentShipDate)
            Me.columnShipmentShippingCharge = New DataColumn("ShipmentShippingCharge", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentShippingCharge)
            Me.columnShipmentTaxCharge = New DataColumn("ShipmentTaxCharge", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTaxCharge)
            Me.columnShipmentTotalCharge = New DataColumn("ShipmentTotalCharge", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTotalCharge)
            Me.columnShipmentTotalPaid = New DataColumn("ShipmentTotalPaid", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTotalPaid)
            Me.columnShipmentTrackingNumber = New DataColumn("ShipmentTrackingNumber", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTrackingNumber)
            Me.columnShipmentValue = New DataColumn("ShipmentValue", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentValue)
            Me.columnShipmentWeight = New DataColumn("ShipmentWeight", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentWeight)
            Me.columnUserData = New DataColumn("UserData", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserData)
            ' The third argument, True, makes this unique constraint the table's primary key,
            ' which Rows.Find searches. Uniqueness applies to the combination: ("1001", "S1",
            ' False) and ("1001", "S1", True) may both exist, but a second ("1001", "S1", False)
            ' is rejected.
            Me.Constraints.Add(New UniqueConstraint("ShipmentsKey", New DataColumn() {Me.columnStoreShipmentID, Me.columnStoreName, Me.columnShipmentIsBackorder}, True))
            ' The three key columns reject DBNull. The check runs when a row is added or a value
            ' of an attached row is changed, not when a detached row is created. The other columns
            ' keep the default of accepting DBNull.
            Me.columnStoreShipmentID.AllowDBNull = False
            Me.columnStoreName.AllowDBNull = False
            Me.columnShipmentIsBackorder.AllowDBNull = False
            ' New rows start with UserData set to an empty string, so code that reads it as a
            ' string on a new row gets "" instead of DBNull.
            Me.columnUserData.DefaultValue = ""
        End Sub

        ''' <summary>
        ''' Returns a detached row with defaults applied. It is not in Rows until it is passed to
        ''' AddShipmentsRow, so Find and the indexer do not see it, and the key and null checks run
        ''' only at that point.
        ''' </summary>
        Public Function NewShipmentsRow() As ShipmentsRow
            Return CType(Me.NewRow, ShipmentsRow)
        End Function

        ''' <summary>
        ''' The base NewRow calls this for every new row, which is why each row of this table is a
        ''' ShipmentsRow and the casts elsewhere hold. The builder supplies the table link that the
        ''' ShipmentsRow constructor reads.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ShipmentsRow(builder)
        End Function

        ''' <summary>
        ''' Reports the row class to the DataTable base, so row arrays the base creates are typed as
        ''' ShipmentsRow.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ShipmentsRow)
        End Function

        ''' <summary>
        ''' The base handler runs first, so subscribers to the standard RowChanged event hear of the
        ''' change before subscribers to the typed event. Both receive the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ShipmentsRowChanged(Me, New ShipmentsRowChangeEvent(CType(e.Row, ShipmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Changing events fire before the change is committed. An exception thrown by a handler of
        ''' either the base or the typed event propagates out of the add or edit that caused it.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ShipmentsRowChanging(Me, New ShipmentsRowChangeEvent(CType(e.Row, ShipmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' After deletion the row's current values can no longer be read. Handlers that need field
        ''' values should read them in the Deleting events instead.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ShipmentsRowDeleted(Me, New ShipmentsRowChangeEvent(CType(e.Row, ShipmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Deleting fires while the row's values are still readable. The base event again reaches
        ''' its subscribers before the typed one.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ShipmentsRowDeleting(Me, New ShipmentsRowChangeEvent(CType(e.Row, ShipmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out at once instead of marking it Deleted, so no pending
        ''' deletion remains for a later change-tracking pass. Use the row's Delete method when the
        ''' removal must be tracked. The row must belong to this table.
        ''' </summary>
        Public Sub RemoveShipmentsRow(ByVal row As ShipmentsRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Partial Public Class ShipmentsRow
        Inherits DataRow

        ''' <summary>
        ''' Runs for each row the table creates. It caches the owning table, cast to
        ''' ShipmentsDataTable, so every property can reach its column object without a lookup by
        ''' name.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already linked the row to its table, so Me.Table is set here and the
            ' cached reference stays valid for the life of the row.
            Me.tableShipments = CType(Me.Table, ShipmentsDataTable)
        End Sub

        ''' <summary>
        ''' StoreShipmentID, StoreName and ShipmentIsBackorder have no DBNull handling because the
        ''' table forbids null in them. On a detached row whose key was never assigned, the getter's
        ''' cast of DBNull still throws InvalidCastException directly, not StrongTypingException.
        ''' </summary>
        Public Property StoreShipmentID() As String
            Get
                Return CStr(Me(Me.tableShipments.StoreShipmentIDColumn))
            End Get
            Set(ByVal Value As String)
                ' Changing a key column on an attached row checks the primary key again, so a
                ' value that duplicates another row's key throws ConstraintException.
                Me(Me.tableShipments.StoreShipmentIDColumn) = value
            End Set
        End Property

        Public Property StoreName() As String
            Get
                Return CStr(Me(Me.tableShipments.StoreNameColumn))
            End Get
            Set(ByVal Value As String)
                Me(Me.tableShipments.StoreNameColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The flag is part of the key, so flipping it on an attached row can collide with another
        ''' row that has the same ID and store name.
        ''' </summary>
        Public Property ShipmentIsBackorder() As Boolean
            Get
                Return CBool(Me(Me.tableShipments.ShipmentIsBackorderColumn))
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.tableShipments.ShipmentIsBackorderColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ShipmentID accepts DBNull in the table. When the stored value is DBNull, CInt throws
        ''' InvalidCastException, and the catch wraps it as StrongTypingException with the original
        ''' as the inner exception. Callers must make sure a value exists before reading.
        ''' </summary>
        Public Property ShipmentID() As Integer
            Get
                Try
                    Return CInt(Me(Me.tableShipments.ShipmentIDColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Because the argument is an Integer, this setter cannot store DBNull. Clearing
                ' the value needs an assignment through the row's untyped indexer.
                Me(Me.tableShipments.ShipmentIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as ShipmentID: reading an unset StageID raises StrongTypingException rather
        ''' than returning zero.
        ''' </summary>
        Public Property StageID() As Integer
            Get
                Try
                    Return CInt(Me(Me.tableShipments.StageIDColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableShipments.StageIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' For String columns the same rule holds: CStr on DBNull throws InvalidCastException. An
        ''' unset order number therefore yields StrongTypingException, not Nothing or an empty
        ''' string.
        ''' </summary>
        Public Property OrderNumber() As String
            Get
                Try
                    Return CStr(Me(Me.tableShipments.OrderNumberColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableShipments.OrderNumberColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' OrderID is stored separately from OrderNumber. Each can be DBNull on its own, so a row
        ''' with one set does not guarantee the other can be read.
        ''' </summary>
        Public Property OrderID() As String
            Get
                Try
                    Return CStr(Me(Me.tableShipments.OrderIDColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableShipments.OrderIDColumn) = value
            End Set
        End Property

    End Class

End Class
End Namespace
