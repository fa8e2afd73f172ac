Option Strict Off
Option Explicit On

Imports System
Imports System.Data


Namespace ShipperService
Partial Public Class ShipperDataset
    Inherits DataSet
    
    Partial Public Class ShipmentConflictsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        
        Private Sub InitClass()
            Me.columnStoreShipmentID = New DataColumn("StoreShipmentID", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreShipmentID)
            Me.columnStoreName = New DataColumn("StoreName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreName)
            Me.columnShipmentIsBackorder = New DataColumn("ShipmentIsBackorder", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentIsBackorder)
            Me.columnShipmentID = New DataColumn("ShipmentID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipmentID)
            Me.columnStageID = New DataColumn("StageID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStageID)
            Me.columnOrderNumber = New DataColumn("OrderNumber", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderNumber)
            Me.columnOrderID = New DataColumn("OrderID", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderID)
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
            Me.columnUserData = New DataColumn("UserData", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserData)
            Me.Constraints.Add(New UniqueConstraint("ShipmentConflictsKey", New DataColumn() {Me.columnStoreShipmentID, Me.columnStoreName, Me.columnShipmentIsBackorder}, true))
            Me.columnStoreShipmentID.AllowDBNull = false
            Me.columnStoreName.AllowDBNull = false
            Me.columnShipmentIsBackorder.AllowDBNull = false
            Me.columnUserData.DefaultValue = CType("", String)
        End Sub
        
        Public Function NewShipmentConflictsRow() As ShipmentConflictsRow
            Return CType(Me.NewRow,ShipmentConflictsRow)
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ShipmentConflictsRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ShipmentConflictsRow)
        End Function
        
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ShipmentConflictsRowChanged(Me, New ShipmentConflictsRowChangeEvent(CType(e.Row,ShipmentConflictsRow), e.Action))
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ShipmentConflictsRowChanging(Me, New ShipmentConflictsRowChangeEvent(CType(e.Row,ShipmentConflictsRow), e.Action))
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ShipmentConflictsRowDeleted(Me, New ShipmentConflictsRowChangeEvent(CType(e.Row,ShipmentConflictsRow), e.Action))
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ShipmentConflictsRowDeleting(Me, New ShipmentConflictsRowChangeEvent(CType(e.Row,ShipmentConflictsRow), e.Action))
        End Sub
        
        Public Sub RemoveShipmentConflictsRow(ByVal row As ShipmentConflictsRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>  _
    Partial Public Class ShipmentConflictsRow
        Inherits DataRow
        
        Private tableShipmentConflicts As ShipmentConflictsDataTable
        
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableShipmentConflicts = CType(Me.Table,ShipmentConflictsDataTable)
        End Sub

        Public Property StoreShipmentID As String
            Get
                Return CType(Me(Me.tableShipmentConflicts.StoreShipmentIDColumn),String)
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.StoreShipmentIDColumn) = value
            End Set
        End Property

        Public Property StoreName As String
            Get
                Return CType(Me(Me.tableShipmentConflicts.StoreNameColumn),String)
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.StoreNameColumn) = value
            End Set
        End Property

        Public Property ShipmentIsBackorder As Boolean
            Get
                Return CType(Me(Me.tableShipmentConflicts.ShipmentIsBackorderColumn),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tableShipmentConflicts.ShipmentIsBackorderColumn) = value
            End Set
        End Property

        Public Property ShipmentID As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentIDColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As Integer)
                Me(Me.tableShipmentConflicts.ShipmentIDColumn) = value
            End Set
        End Property

        Public Property StageID As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.StageIDColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As Integer)
                Me(Me.tableShipmentConflicts.StageIDColumn) = value
            End Set
        End Property

        Public Property OrderNumber As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.OrderNumberColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.OrderNumberColumn) = value
            End Set
        End Property

        Public Property OrderID As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.OrderIDColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.OrderIDColumn) = value
            End Set
        End Property

        Public Property OrderDate As Date
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.OrderDateColumn),DateTime)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As Date)
                Me(Me.tableShipmentConflicts.OrderDateColumn) = value
            End Set
        End Property

        Public Property OrderIsVoid As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.OrderIsVoidColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As Boolean)
                Me(Me.tableShipmentConflicts.OrderIsVoidColumn) = value
            End Set
        End Property

        Public Property PaymentIsPending As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.PaymentIsPendingColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As Boolean)
                Me(Me.tableShipmentConflicts.PaymentIsPendingColumn) = value
            End Set
        End Property

        Public Property ConflictType As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.ConflictTypeColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As Integer)
                Me(Me.tableShipmentConflicts.ConflictTypeColumn) = value
            End Set
        End Property

        Public Property ConflictText As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.ConflictTextColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.ConflictTextColumn) = value
            End Set
        End Property

        Public Property BillToCompany As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.BillToCompanyColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.BillToCompanyColumn) = value
            End Set
        End Property

        Public Property BillToAttention As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.BillToAttentionColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.BillToAttentionColumn) = value
            End Set
        End Property

        Public Property BillToAddress1 As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.BillToAddress1Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.BillToAddress1Column) = value
            End Set
        End Property

        Public Property BillToAddress2 As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.BillToAddress2Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.BillToAddress2Column) = value
            End Set
        End Property

        Public Property BillToCity As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.BillToCityColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.BillToCityColumn) = value
            End Set
        End Property

        Public Property BillToState As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.BillToStateColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.BillToStateColumn) = value
            End Set
        End Property

        Public Property BillToZip As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.BillToZipColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.BillToZipColumn) = value
            End Set
        End Property

        Public Property BillToCountry As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.BillToCountryColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.BillToCountryColumn) = value
            End Set
        End Property

        Public Property BillToPhone As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.BillToPhoneColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.BillToPhoneColumn) = value
            End Set
        End Property

        Public Property BillToFax As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.BillToFaxColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.BillToFaxColumn) = value
            End Set
        End Property

        Public Property BillToEmail As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.BillToEmailColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.BillToEmailColumn) = value
            End Set
        End Property

        Public Property ShipToCompany As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.ShipToCompanyColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableShipmentConflicts.ShipToCompanyColumn) = value
            End Set
        End Property

    End Class
    
End Class
End Namespace
