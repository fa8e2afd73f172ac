' Defines a strongly typed in-memory table of shipment records, plus a typed row class that reads
' and writes its columns. InitClass builds 74 columns in a fixed order and a composite primary key
' made of StoreShipmentID, StoreName and ShipmentIsBackorder. AddShipmentsRow depends on that same
' column order when it fills ItemArray by position. InitVars re-binds the cached column fields by
' name on a cloned table. Every row the table creates comes through NewRowFromBuilder as a
' ShipmentsRow, which caches its owning table for column lookups, and row change and delete
' notifications are re-raised as typed events after the base handlers run.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data


Partial Public Class ShipperDataset
    Inherits DataSet
    
    Partial Public Class ShipmentsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        
        ''' <summary>
        ''' Returns the cached DataColumn field rather than looking the column up by name, so row
        ''' properties can index by column object. The field is only meaningful once InitClass or
        ''' InitVars has assigned it; on a clone it still points at the source table's column until
        ''' InitVars runs.
        ''' </summary>
        Friend ReadOnly Property ShipmentValueColumn() As DataColumn
            Get
                Return Me.columnShipmentValue
            End Get
        End Property
        
        ''' <summary>
        ''' ShipmentWeight is the only Double column; ShipmentValue and the charge and price columns
        ''' are Decimal. Code that reads or writes through this column object must use Double, or
        ''' the value is converted on assignment.
        ''' </summary>
        Friend ReadOnly Property ShipmentWeightColumn() As DataColumn
            Get
                Return Me.columnShipmentWeight
            End Get
        End Property
        
        ''' <summary>
        ''' UserData is the one column InitClass gives a default value (an empty string). A row
        ''' created without an explicit UserData therefore holds "" rather than DBNull.
        ''' </summary>
        Friend ReadOnly Property UserDataColumn() As DataColumn
            Get
                Return Me.columnUserData
            End Get
        End Property
        
        ''' <summary>
        ''' Indexes Rows by position and casts the result. The cast holds because NewRowFromBuilder
        ''' makes the table create ShipmentsRow instances. An index outside 0 to Rows.Count - 1
        ''' throws from the Rows collection. Positions follow insertion order, and removing a row
        ''' shifts every later index down by one.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ShipmentsRow
            Get
                Return CType(Me.Rows(index), ShipmentsRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Attaches a row that was built separately, typically with NewShipmentsRow and then filled
        ''' through its properties. The ShipmentsKey constraint and the non-null key columns are
        ''' checked at this point. The row must belong to this table and must not already be in it,
        ''' otherwise Rows.Add throws.
        ''' </summary>
        Public Overloads Sub AddShipmentsRow(ByVal row As ShipmentsRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds and attaches a row from one argument per column and returns it. The arguments are
        ''' packed into ItemArray, which assigns by position. Their order must therefore match the
        ''' order InitClass adds columns: StoreShipmentID lands in column 0 and UserData in column
        ''' 73. Adding, removing or reordering a column means changing this parameter list, the
        ''' array below and InitClass together.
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
            ' NewRow yields a detached ShipmentsRow that already holds the column defaults.
            ' UserData is "" and every other column is DBNull until ItemArray overwrites it.
            Dim rowShipmentsRow As ShipmentsRow = CType(Me.NewRow, ShipmentsRow)
            ' Each element is converted to its column's type as it is stored. A value that can't
            ' be converted raises an exception here, while the row is still detached, so the table
            ' is left unchanged. A Nothing element leaves that column at its default, so a Nothing
            ' key string stays DBNull.
            rowShipmentsRow.ItemArray = New Object() {StoreShipmentID, StoreName, ShipmentIsBackorder, ShipmentID, StageID, OrderNumber, OrderID, OrderDate, OrderIsVoid, PaymentIsPending, ConflictType, ConflictText, BillToCompany, BillToAttention, BillToAddress1, BillToAddress2, BillToCity, BillToState, BillToZip, BillToCountry, BillToPhone, BillToFax, BillToEmail, ShipToCompany, ShipToAttention, ShipToAddress1, ShipToAddress2, ShipToCity, ShipToState, ShipToZip, ShipToCountry, ShipToPhone, ShipToFax, ShipToEmail, ShipToIsResidential, ShipFromCompany, ShipFromAttention, ShipFromAddress1, ShipFromAddress2, ShipFromCity, ShipFromState, ShipFromZip, ShipFromCountry, ShipFromPhone, ShipFromFax, ShipFromEmail, ShipNotificationIsRequested, ShipNotificationContactName, ShipNotificationMemo, ShipNotificationStore, ShipNotificationSupportEmail, ShipmentCarrier, ShipmentGiftwrapCharge, ShipmentHandlingCharge, ShipmentInstructions, ShipmentIsInsured, ShipmentIsPending, ShipmentIsVoid, ShipmentMethod, ShipmentNumberOfPackages, ShipmentPrice, ShipmentPriceDiscount, ShipmentProcessor, ShipmentQuantity, ShipmentService, ShipmentShipDate, ShipmentShippingCharge, ShipmentTaxCharge, ShipmentTotalCharge, ShipmentTotalPaid, ShipmentTrackingNumber, ShipmentValue, ShipmentWeight, UserData}
            ' Attaching enforces ShipmentsKey. A second row with the same StoreShipmentID,
            ' StoreName and ShipmentIsBackorder throws ConstraintException, and a null key column
            ' throws NoNullAllowedException. In both cases the row is not added.
            Me.Rows.Add(rowShipmentsRow)
            ' Returns the attached instance itself, so later edits through its properties act on
            ' the table's row and raise the table's row events.
            Return rowShipmentsRow
        End Function
        
        ''' <summary>
        ''' Looks a row up by the full composite key. Rows.Find only works because InitClass
        ''' registers ShipmentsKey as the primary key, and the values must be given in key column
        ''' order. It returns Nothing when no row matches. For example, ("A1", "North", False) and
        ''' ("A1", "North", True) are two separate rows, and each is found only with its own flag.
        ''' </summary>
        Public Function FindByStoreShipmentIDStoreNameShipmentIsBackorder( _
                    ByVal StoreShipmentID As String, _
                    ByVal StoreName As String, _
                    ByVal ShipmentIsBackorder As Boolean) As ShipmentsRow
            Return CType(Me.Rows.Find(New Object() {StoreShipmentID, StoreName, ShipmentIsBackorder}), ShipmentsRow)
        End Function
        
        ''' <summary>
        ''' Hands out the Rows enumerator directly, so each item is a ShipmentsRow typed as Object.
        ''' Rows that have been marked Deleted but not yet accepted are still enumerated, and
        ''' reading their current values throws DeletedRowInaccessibleException.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base Clone copies the structure (columns and constraints) but no rows. It obtains
        ''' the new table from CreateInstance.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            ' This cast succeeds only because CreateInstance returns a ShipmentsDataTable.
            ' InitVars must then run so the clone's column fields refer to the clone's own
            ' columns. Without that step, typed accessors on the clone would pass the source
            ' table's columns to its rows and fail.
            Dim cln As ShipmentsDataTable = CType(MyBase.Clone, ShipmentsDataTable)
            cln.InitVars()
            Return cln
        End Function
        
        ''' <summary>
        ''' The base class calls this when it needs a fresh table of the same kind, for example
        ''' during Clone. Returning a plain DataTable would make the cast in Clone throw.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ShipmentsDataTable
        End Function
        
        ''' <summary>
        ''' Finds each column by name in the current Columns collection, so every name here must
        ''' match the name InitClass gives that column exactly. A name that isn't found yields
        ''' Nothing, and any accessor that later uses that field fails.
        ''' </summary>
        Friend Sub InitVars()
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
        ''' Creates the columns in the order that fixes their ItemArray positions, then adds the key
        ''' and the column rules. A Nothing expression makes each column a plain stored value rather
        ''' than a computed one. MappingType.Element makes each column serialize as a child element
        ''' when the dataset is written as XML.
        ''' </summary>
        Private Sub InitClass()
            Me.columnStoreShipmentID = New DataColumn( _
                        "StoreShipmentID", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreShipmentID)
            Me.columnStoreName = New DataColumn( _
                        "StoreName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreName)
            Me.columnShipmentIsBackorder = New DataColumn( _
                        "ShipmentIsBackorder", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsBackorder)
            Me.columnShipmentID = New DataColumn( _
                        "ShipmentID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentID)
            Me.columnStageID = New DataColumn( _
                        "StageID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStageID)
            Me.columnOrderNumber = New DataColumn( _
                        "OrderNumber", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderNumber)
            Me.columnOrderID = New DataColumn( _
                        "OrderID", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderID)
            Me.columnOrderDate = New DataColumn( _
                        "OrderDate", GetType(Date), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderDate)
            Me.columnOrderIsVoid = New DataColumn( _
                        "OrderIsVoid", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderIsVoid)
            Me.columnPaymentIsPending = New DataColumn( _
                        "PaymentIsPending", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPaymentIsPending)
            Me.columnConflictType = New DataColumn( _
                        "ConflictType", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConflictType)
            Me.columnConflictText = New DataColumn( _
                        "ConflictText", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConflictText)
            Me.columnBillToCompany = New DataColumn( _
                        "BillToCompany", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToCompany)
            Me.columnBillToAttention = New DataColumn( _
                        "BillToAttention", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToAttention)
            Me.columnBillToAddress1 = New DataColumn( _
                        "BillToAddress1", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToAddress1)
            Me.columnBillToAddress2 = New DataColumn( _
                        "BillToAddress2", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToAddress2)
            Me.columnBillToCity = New DataColumn( _
                        "BillToCity", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToCity)
            Me.columnBillToState = New DataColumn( _
                        "BillToState", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToState)
            Me.columnBillToZip = New DataColumn( _
                        "BillToZip", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToZip)
            Me.columnBillToCountry = New DataColumn( _
                        "BillToCountry", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToCountry)
            Me.columnBillToPhone = New DataColumn( _
                        "BillToPhone", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToPhone)
            Me.columnBillToFax = New DataColumn( _
                        "BillToFax", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToFax)
            Me.columnBillToEmail = New DataColumn( _
                        "BillToEmail", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillToEmail)
            Me.columnShipToCompany = New DataColumn( _
                        "ShipToCompany", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToCompany)
            Me.columnShipToAttention = New DataColumn( _
                        "ShipToAttention", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToAttention)
            Me.columnShipToAddress1 = New DataColumn( _
                        "ShipToAddress1", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToAddress1)
            Me.columnShipToAddress2 = New DataColumn( _
                        "ShipToAddress2", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToAddress2)
            Me.columnShipToCity = New DataColumn( _
                        "ShipToCity", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToCity)
            Me.columnShipToState = New DataColumn( _
                        "ShipToState", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToState)
            Me.columnShipToZip = New DataColumn( _
                        "ShipToZip", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToZip)
            Me.columnShipToCountry = New DataColumn( _
                        "ShipToCountry", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToCountry)
            Me.columnShipToPhone = New DataColumn( _
                        "ShipToPhone", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToPhone)
            Me.columnShipToFax = New DataColumn( _
                        "ShipToFax", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToFax)
            Me.columnShipToEmail = New DataColumn( _
                        "ShipToEmail", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToEmail)
            Me.columnShipToIsResidential = New DataColumn( _
                        "ShipToIsResidential", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipToIsResidential)
            Me.columnShipFromCompany = New DataColumn( _
                        "ShipFromCompany", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromCompany)
            Me.columnShipFromAttention = New DataColumn( _
                        "ShipFromAttention", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromAttention)
            Me.columnShipFromAddress1 = New DataColumn( _
                        "ShipFromAddress1", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromAddress1)
            Me.columnShipFromAddress2 = New DataColumn( _
                        "ShipFromAddress2", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromAddress2)
            Me.columnShipFromCity = New DataColumn( _
                        "ShipFromCity", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromCity)
            Me.columnShipFromState = New DataColumn( _
                        "ShipFromState", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromState)
            Me.columnShipFromZip = New DataColumn( _
                        "ShipFromZip", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromZip)
            Me.columnShipFromCountry = New DataColumn( _
                        "ShipFromCountry", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromCountry)
            Me.columnShipFromPhone = New DataColumn( _
                        "ShipFromPhone", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromPhone)
            Me.columnShipFromFax = New DataColumn( _
                        "ShipFromFax", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromFax)
            Me.columnShipFromEmail = New DataColumn( _
                        "ShipFromEmail", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipFromEmail)
            Me.columnShipNotificationIsRequested = New DataColumn( _
                        "ShipNotificationIsRequested", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationIsRequested)
            Me.columnShipNotificationContactName = New DataColumn( _
                        "ShipNotificationContactName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationContactName)
            Me.columnShipNotificationMemo = New DataColumn( _
                        "ShipNotificationMemo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationMemo)
            Me.columnShipNotificationStore = New DataColumn( _
                        "ShipNotificationStore", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationStore)
            Me.columnShipNotificationSupportEmail = New DataColumn( _
                        "ShipNotificationSupportEmail", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipNotificationSupportEmail)
            Me.columnShipmentCarrier = New DataColumn( _
                        "ShipmentCarrier", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentCarrier)
            Me.columnShipmentGiftwrapCharge = New DataColumn( _
                        "ShipmentGiftwrapCharge", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentGiftwrapCharge)
            Me.columnShipmentHandlingCharge = New DataColumn( _
                        "ShipmentHandlingCharge", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentHandlingCharge)
            Me.columnShipmentInstructions = New DataColumn( _
                        "ShipmentInstructions", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentInstructions)
            Me.columnShipmentIsInsured = New DataColumn( _
                        "ShipmentIsInsured", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsInsured)
            Me.columnShipmentIsPending = New DataColumn( _
                        "ShipmentIsPending", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsPending)
            Me.columnShipmentIsVoid = New DataColumn( _
                        "ShipmentIsVoid", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsVoid)
            Me.columnShipmentMethod = New DataColumn( _
                        "ShipmentMethod", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentMethod)
            Me.columnShipmentNumberOfPackages = New DataColumn( _
                        "ShipmentNumberOfPackages", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentNumberOfPackages)
            Me.columnShipmentPrice = New DataColumn( _
                        "ShipmentPrice", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentPrice)
            Me.columnShipmentPriceDiscount = New DataColumn( _
                        "ShipmentPriceDiscount", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentPriceDiscount)
            Me.columnShipmentProcessor = New DataColumn( _
                        "ShipmentProcessor", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentProcessor)
            Me.columnShipmentQuantity = New DataColumn( _
                        "ShipmentQuantity", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentQuantity)
            Me.columnShipmentService = New DataColumn( _
                        "ShipmentService", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentService)
            Me.columnShipmentShipDate = New DataColumn( _
                        "ShipmentShipDate", GetType(Date), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentShipDate)
            Me.columnShipmentShippingCharge = New DataColumn( _
                        "ShipmentShippingCharge", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentShippingCharge)
            Me.columnShipmentTaxCharge = New DataColumn( _
                        "ShipmentTaxCharge", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTaxCharge)
            Me.columnShipmentTotalCharge = New DataColumn( _
                        "ShipmentTotalCharge", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTotalCharge)
            Me.columnShipmentTotalPaid = New DataColumn( _
                        "ShipmentTotalPaid", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTotalPaid)
            Me.columnShipmentTrackingNumber = New DataColumn( _
                        "ShipmentTrackingNumber", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentTrackingNumber)
            Me.columnShipmentValue = New DataColumn( _
                        "ShipmentValue", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentValue)
            Me.columnShipmentWeight = New DataColumn( _
                        "ShipmentWeight", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentWeight)
            Me.columnUserData = New DataColumn( _
                        "UserData", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserData)
            ' Registers the three columns together as a single unique key. The final True makes
            ' the constraint the table's PrimaryKey, which Find depends on. Only the combination
            ' has to be unique: many rows may share a StoreName, or share a StoreShipmentID that
            ' differs by store or by backorder flag.
            Me.Constraints.Add(New UniqueConstraint( _
                        "ShipmentsKey", New DataColumn() {Me.columnStoreShipmentID, Me.columnStoreName, Me.columnShipmentIsBackorder}, True))
            ' These three lines keep the key columns non-null, so every added row must supply all
            ' three. Every other column accepts DBNull, which is why some row getters guard
            ' against it.
            Me.columnStoreShipmentID.AllowDBNull = false
            Me.columnStoreName.AllowDBNull = false
            Me.columnShipmentIsBackorder.AllowDBNull = false
            ' Sets the default that NewRow applies to each new row. For example, AddShipmentsRow
            ' with UserData as Nothing ends up storing "", not DBNull.
            Me.columnUserData.DefaultValue = CType("", String)
        End Sub
        
        ''' <summary>
        ''' Returns a detached row holding only the defaults, which are not yet validated against
        ''' the key. It must be passed to AddShipmentsRow(row) to join the table. Until
        ''' StoreShipmentID is set, reading it throws a plain InvalidCastException, because that
        ''' getter has no DBNull guard.
        ''' </summary>
        Public Function NewShipmentsRow() As ShipmentsRow
            Return CType(Me.NewRow, ShipmentsRow)
        End Function
        
        ''' <summary>
        ''' The DataTable calls this whenever it materializes a row, including through NewRow. Every
        ''' cast to ShipmentsRow in this class depends on it.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ShipmentsRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the DataTable which element type to use when it builds row arrays. Arrays it
        ''' returns can therefore hold ShipmentsRow objects.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ShipmentsRow)
        End Function
        
        ''' <summary>
        ''' Runs the base handling first, so ordinary RowChanged subscribers see the change before
        ''' the typed event. The typed event carries the same row, cast, and the same action (add,
        ''' change, commit and so on).
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ShipmentsRowChanged(Me, New ShipmentsRowChangeEvent(CType(e.Row, ShipmentsRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised before the change is applied. An exception thrown by a subscriber aborts the
        ''' change, so the row keeps its previous values.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ShipmentsRowChanging(Me, New ShipmentsRowChangeEvent(CType(e.Row, ShipmentsRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' By the time this fires, the row is in the Deleted state. Its current values can no
        ''' longer be read, so subscribers have to use the original version.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ShipmentsRowDeleted(Me, New ShipmentsRowChangeEvent(CType(e.Row, ShipmentsRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Fires before the delete takes effect, while the row's values are still readable.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ShipmentsRowDeleting(Me, New ShipmentsRowChangeEvent(CType(e.Row, ShipmentsRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Rows.Remove detaches the row outright instead of marking it Deleted. It therefore leaves
        ''' no pending deletion for change tracking to report. Passing a row that isn't in this
        ''' table throws.
        ''' </summary>
        Public Sub RemoveShipmentsRow(ByVal row As ShipmentsRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>  _
    Partial Public Class ShipmentsRow
        Inherits DataRow
        
        ''' <summary>
        ''' The owning table, captured once at construction. Every property uses it to reach the
        ''' cached column objects instead of looking columns up by name.
        ''' </summary>
        Private tableShipments As ShipmentsDataTable
        
        ''' <summary>
        ''' Parsed once for the whole class using the current culture. Because the day and the month
        ''' are both 1, the culture's day/month order doesn't change the result.
        ''' </summary>
        Private Shared OrderDate_nullValue As Date = Date.Parse("1/1/2000 12:00:00 AM")
        
        ''' <summary>
        ''' The builder comes from the table that is creating the row.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The cast assumes the owning table is a ShipmentsDataTable; any other table type
            ' would throw InvalidCastException here.
            Me.tableShipments = CType(Me.Table,ShipmentsDataTable)
        End Sub
        
        ''' <summary>
        ''' A key column with no DBNull guard. Rows in the table can't hold null here, but a
        ''' detached row whose key has not yet been set throws InvalidCastException on read.
        ''' </summary>
        Public Property StoreShipmentID() As String
            Get
                Return CType(Me(Me.tableShipments.StoreShipmentIDColumn),String)
            End Get
            Set
                ' On a row that is in the table, the assignment raises the changing and changed
                ' events and re-checks ShipmentsKey. Giving the row another row's key throws
                ' ConstraintException, and the old value is kept.
                Me(Me.tableShipments.StoreShipmentIDColumn) = value
            End Set
        End Property
        
        Public Property StoreName() As String
            Get
                Return CType(Me(Me.tableShipments.StoreNameColumn),String)
            End Get
            Set
                Me(Me.tableShipments.StoreNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Part of the key. Flipping the flag changes which identity the row has, so the row then
        ''' clashes with any row that already holds the other flag value for the same ID and store.
        ''' </summary>
        Public Property ShipmentIsBackorder() As Boolean
            Get
                Return CType(Me(Me.tableShipments.ShipmentIsBackorderColumn),Boolean)
            End Get
            Set
                Me(Me.tableShipments.ShipmentIsBackorderColumn) = value
            End Set
        End Property
        
        Public Property ShipmentID() As Integer
            Get
                ' A DBNull cell makes this cast fail with InvalidCastException. The Try turns that
                ' failure into a StrongTypingException that names the cause.
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentIDColumn),Integer)
                Catch e As InvalidCastException
                    ' Keeps the cast failure as the inner exception, so the original error is
                    ' still visible to whoever catches this.
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentIDColumn) = value
            End Set
        End Property
        
        Public Property StageID() As Integer
            Get
                ' A null StageID reads as 0 instead of throwing, so callers can't tell a stored 0
                ' from a missing value. They must check IsStageIDNull themselves when the
                ' difference matters.
                If Me.IsStageIDNull Then
                    Return 0
                Else
                    Return CType(Me(Me.tableShipments.StageIDColumn),Integer)
                End If
            End Get
            Set
                ' Any integer is stored as given, including 0, which then reads back the same as a
                ' null would.
                Me(Me.tableShipments.StageIDColumn) = value
            End Set
        End Property
        
        Public Property OrderNumber() As String
            Get
                Try 
                    ' Same guard as ShipmentID: DBNull becomes a StrongTypingException, and an
                    ' empty string is returned as it is.
                    Return CType(Me(Me.tableShipments.OrderNumberColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                ' The value is stored with no checks; OrderNumber takes part in no constraint.
                Me(Me.tableShipments.OrderNumberColumn) = value
            End Set
        End Property
        
        Public Property OrderID() As String
            Get
                Try 
                    ' OrderID is stored as a String column, so the getter returns the text
                    ' unchanged. A DBNull cell fails the cast below, and that failure is rethrown
                    ' as a StrongTypingException.
                    Return CType(Me(Me.tableShipments.OrderIDColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                ' The assignment raises the row's change events when the row is attached, just as
                ' the key setters do.
                Me(Me.tableShipments.OrderIDColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
