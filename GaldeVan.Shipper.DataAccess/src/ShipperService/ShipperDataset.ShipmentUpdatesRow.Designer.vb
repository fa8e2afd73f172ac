Namespace ShipperService
Partial Public Class ShipperDataset
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ShipmentUpdatesDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private Sub InitClass()
            Me.columnStoreShipmentID = New Global.System.Data.DataColumn("StoreShipmentID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreShipmentID)
            Me.columnStoreName = New Global.System.Data.DataColumn("StoreName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreName)
            Me.columnShipmentIsBackorder = New Global.System.Data.DataColumn("ShipmentIsBackorder", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsBackorder)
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
            Me.columnConflictType = New Global.System.Data.DataColumn("ConflictType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConflictType)
            Me.columnConflictText = New Global.System.Data.DataColumn("ConflictText", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConflictText)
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
            Me.columnShipmentWeight = New Global.System.Data.DataColumn("ShipmentWeight", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentWeight)
            Me.columnUserData = New Global.System.Data.DataColumn("UserData", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserData)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("ShipmentUpdatesKey", New Global.System.Data.DataColumn() {Me.columnStoreShipmentID, Me.columnStoreName, Me.columnShipmentIsBackorder}, true))
            Me.columnStoreShipmentID.AllowDBNull = false
            Me.columnStoreName.AllowDBNull = false
            Me.columnShipmentIsBackorder.AllowDBNull = false
            Me.columnUserData.DefaultValue = CType("",String)
        End Sub
        
        Public Function NewShipmentUpdatesRow() As ShipmentUpdatesRow
            Return CType(Me.NewRow,ShipmentUpdatesRow)
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ShipmentUpdatesRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ShipmentUpdatesRow)
        End Function
        
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ShipmentUpdatesRowChangedEvent) Is Nothing) Then
                RaiseEvent ShipmentUpdatesRowChanged(Me, New ShipmentUpdatesRowChangeEvent(CType(e.Row,ShipmentUpdatesRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ShipmentUpdatesRowChangingEvent) Is Nothing) Then
                RaiseEvent ShipmentUpdatesRowChanging(Me, New ShipmentUpdatesRowChangeEvent(CType(e.Row,ShipmentUpdatesRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ShipmentUpdatesRowDeletedEvent) Is Nothing) Then
                RaiseEvent ShipmentUpdatesRowDeleted(Me, New ShipmentUpdatesRowChangeEvent(CType(e.Row,ShipmentUpdatesRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ShipmentUpdatesRowDeletingEvent) Is Nothing) Then
                RaiseEvent ShipmentUpdatesRowDeleting(Me, New ShipmentUpdatesRowChangeEvent(CType(e.Row,ShipmentUpdatesRow), e.Action))
            End If
        End Sub
        
        Public Sub RemoveShipmentUpdatesRow(ByVal row As ShipmentUpdatesRow)
            Me.Rows.Remove(row)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class ShipmentUpdatesRow
        Inherits Global.System.Data.DataRow
        
        Private tableShipmentUpdates As ShipmentUpdatesDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableShipmentUpdates = CType(Me.Table,ShipmentUpdatesDataTable)
        End Sub
        
        Public Property StoreShipmentID() As String
            Get
                Return CType(Me(Me.tableShipmentUpdates.StoreShipmentIDColumn),String)
            End Get
            Set
                Me(Me.tableShipmentUpdates.StoreShipmentIDColumn) = value
            End Set
        End Property
        
        Public Property StoreName() As String
            Get
                Return CType(Me(Me.tableShipmentUpdates.StoreNameColumn),String)
            End Get
            Set
                Me(Me.tableShipmentUpdates.StoreNameColumn) = value
            End Set
        End Property
        
        Public Property ShipmentIsBackorder() As Boolean
            Get
                Return CType(Me(Me.tableShipmentUpdates.ShipmentIsBackorderColumn),Boolean)
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentIsBackorderColumn) = value
            End Set
        End Property
        
        Public Property ShipmentID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentIDColumn) = value
            End Set
        End Property
        
        Public Property StageID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.StageIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.StageIDColumn) = value
            End Set
        End Property
        
        Public Property OrderNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.OrderNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.OrderNumberColumn) = value
            End Set
        End Property
        
        Public Property OrderID() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.OrderIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.OrderIDColumn) = value
            End Set
        End Property
        
        Public Property OrderDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.OrderDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.OrderDateColumn) = value
            End Set
        End Property
        
        Public Property OrderIsVoid() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.OrderIsVoidColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.OrderIsVoidColumn) = value
            End Set
        End Property
        
        Public Property PaymentIsPending() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.PaymentIsPendingColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.PaymentIsPendingColumn) = value
            End Set
        End Property
        
        Public Property ConflictType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ConflictTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ConflictTypeColumn) = value
            End Set
        End Property
        
        Public Property ConflictText() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ConflictTextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ConflictTextColumn) = value
            End Set
        End Property
        
        Public Property BillToCompany() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.BillToCompanyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToCompanyColumn) = value
            End Set
        End Property
        
        Public Property BillToAttention() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.BillToAttentionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToAttentionColumn) = value
            End Set
        End Property
        
        Public Property BillToAddress1() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.BillToAddress1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToAddress1Column) = value
            End Set
        End Property
        
        Public Property BillToAddress2() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.BillToAddress2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToAddress2Column) = value
            End Set
        End Property
        
        Public Property BillToCity() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.BillToCityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToCityColumn) = value
            End Set
        End Property
        
        Public Property BillToState() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.BillToStateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToStateColumn) = value
            End Set
        End Property
        
        Public Property BillToZip() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.BillToZipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToZipColumn) = value
            End Set
        End Property
        
        Public Property BillToCountry() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.BillToCountryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToCountryColumn) = value
            End Set
        End Property
        
        Public Property BillToPhone() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.BillToPhoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToPhoneColumn) = value
            End Set
        End Property
        
        Public Property BillToFax() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.BillToFaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToFaxColumn) = value
            End Set
        End Property
        
        Public Property BillToEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.BillToEmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.BillToEmailColumn) = value
            End Set
        End Property
        
        Public Property ShipToCompany() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipToCompanyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToCompanyColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
