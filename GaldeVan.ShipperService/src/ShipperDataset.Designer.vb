Option Strict Off
Option Explicit On

Partial Public Class ShipperDataset
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ShipmentConflictsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event ShipmentConflictsRowDeleting As ShipmentConflictsRowChangeEventHandler
        
        Public Event ShipmentConflictsRowDeleted As ShipmentConflictsRowChangeEventHandler
        
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ShipmentConflictsRowDeletedEvent) Is Nothing) Then
                RaiseEvent ShipmentConflictsRowDeleted(Me, New ShipmentConflictsRowChangeEvent(CType(e.Row,ShipmentConflictsRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ShipmentConflictsRowDeletingEvent) Is Nothing) Then
                RaiseEvent ShipmentConflictsRowDeleting(Me, New ShipmentConflictsRowChangeEvent(CType(e.Row,ShipmentConflictsRow), e.Action))
            End If
        End Sub
        
        Public Sub RemoveShipmentConflictsRow(ByVal row As ShipmentConflictsRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Partial Public Class ShipmentConflictsRow
        Inherits Global.System.Data.DataRow
        
        Private tableShipmentConflicts As ShipmentConflictsDataTable
        
        Private Shared OrderDate_nullValue As Date = Date.Parse("1/1/2000 12:00:00 AM")
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableShipmentConflicts = CType(Me.Table,ShipmentConflictsDataTable)
        End Sub
        
        Public Property StoreShipmentID() As String
            Get
                Return CType(Me(Me.tableShipmentConflicts.StoreShipmentIDColumn),String)
            End Get
            Set
                Me(Me.tableShipmentConflicts.StoreShipmentIDColumn) = value
            End Set
        End Property
        
        Public Property StoreName() As String
            Get
                Return CType(Me(Me.tableShipmentConflicts.StoreNameColumn),String)
            End Get
            Set
                Me(Me.tableShipmentConflicts.StoreNameColumn) = value
            End Set
        End Property
        
        Public Property ShipmentIsBackorder() As Boolean
            Get
                Return CType(Me(Me.tableShipmentConflicts.ShipmentIsBackorderColumn),Boolean)
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentIsBackorderColumn) = value
            End Set
        End Property
        
        Public Property ShipmentID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentIDColumn) = value
            End Set
        End Property
        
        Public Property StageID() As Integer
            Get
                If Me.IsStageIDNull Then
                    Return 0
                Else
                    Return CType(Me(Me.tableShipmentConflicts.StageIDColumn),Integer)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.StageIDColumn) = value
            End Set
        End Property
        
        Public Property OrderNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.OrderNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.OrderNumberColumn) = value
            End Set
        End Property
        
        Public Property OrderID() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.OrderIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.OrderIDColumn) = value
            End Set
        End Property
        
        Public Property OrderDate() As Date
            Get
                If Me.IsOrderDateNull Then
                    Return ShipmentConflictsRow.OrderDate_nullValue
                Else
                    Return CType(Me(Me.tableShipmentConflicts.OrderDateColumn),Date)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.OrderDateColumn) = value
            End Set
        End Property
        
        Public Property OrderIsVoid() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.OrderIsVoidColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.OrderIsVoidColumn) = value
            End Set
        End Property
        
        Public Property PaymentIsPending() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.PaymentIsPendingColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.PaymentIsPendingColumn) = value
            End Set
        End Property
        
        Public Property ConflictType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.ConflictTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.ConflictTypeColumn) = value
            End Set
        End Property
        
        Public Property ConflictText() As String
            Get
                If Me.IsConflictTextNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ConflictTextColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ConflictTextColumn) = value
            End Set
        End Property
        
        Public Property BillToCompany() As String
            Get
                If Me.IsBillToCompanyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.BillToCompanyColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.BillToCompanyColumn) = value
            End Set
        End Property
        
        Public Property BillToAttention() As String
            Get
                If Me.IsBillToAttentionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.BillToAttentionColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.BillToAttentionColumn) = value
            End Set
        End Property
        
        Public Property BillToAddress1() As String
            Get
                If Me.IsBillToAddress1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.BillToAddress1Column),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.BillToAddress1Column) = value
            End Set
        End Property
        
        Public Property BillToAddress2() As String
            Get
                If Me.IsBillToAddress2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.BillToAddress2Column),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.BillToAddress2Column) = value
            End Set
        End Property
        
        Public Property BillToCity() As String
            Get
                If Me.IsBillToCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.BillToCityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.BillToCityColumn) = value
            End Set
        End Property
        
        Public Property BillToState() As String
            Get
                If Me.IsBillToStateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.BillToStateColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.BillToStateColumn) = value
            End Set
        End Property
        
        Public Property BillToZip() As String
            Get
                If Me.IsBillToZipNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.BillToZipColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.BillToZipColumn) = value
            End Set
        End Property
        
        Public Property BillToCountry() As String
            Get
                If Me.IsBillToCountryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.BillToCountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.BillToCountryColumn) = value
            End Set
        End Property
        
        Public Property BillToPhone() As String
            Get
                If Me.IsBillToPhoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.BillToPhoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.BillToPhoneColumn) = value
            End Set
        End Property
        
        Public Property BillToFax() As String
            Get
                If Me.IsBillToFaxNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.BillToFaxColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.BillToFaxColumn) = value
            End Set
        End Property
        
        Public Property BillToEmail() As String
            Get
                If Me.IsBillToEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.BillToEmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.BillToEmailColumn) = value
            End Set
        End Property
        
        Public Property ShipToCompany() As String
            Get
                If Me.IsShipToCompanyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipToCompanyColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipToCompanyColumn) = value
            End Set
        End Property
        
        Public Property ShipToAttention() As String
            Get
                If Me.IsShipToAttentionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipToAttentionColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipToAttentionColumn) = value
            End Set
        End Property
        
        Public Property ShipToAddress1() As String
            Get
                If Me.IsShipToAddress1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipToAddress1Column),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipToAddress1Column) = value
            End Set
        End Property
        
        Public Property ShipToAddress2() As String
            Get
                If Me.IsShipToAddress2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipToAddress2Column),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipToAddress2Column) = value
            End Set
        End Property
        
        Public Property ShipToCity() As String
            Get
                If Me.IsShipToCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipToCityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipToCityColumn) = value
            End Set
        End Property
        
        Public Property ShipToState() As String
            Get
                If Me.IsShipToStateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipToStateColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipToStateColumn) = value
            End Set
        End Property
        
        Public Property ShipToZip() As String
            Get
                If Me.IsShipToZipNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipToZipColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipToZipColumn) = value
            End Set
        End Property
        
        Public Property ShipToCountry() As String
            Get
                If Me.IsShipToCountryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipToCountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipToCountryColumn) = value
            End Set
        End Property
        
        Public Property ShipToPhone() As String
            Get
                If Me.IsShipToPhoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipToPhoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipToPhoneColumn) = value
            End Set
        End Property
        
        Public Property ShipToFax() As String
            Get
                If Me.IsShipToFaxNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipToFaxColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipToFaxColumn) = value
            End Set
        End Property
        
        Public Property ShipToEmail() As String
            Get
                If Me.IsShipToEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipToEmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipToEmailColumn) = value
            End Set
        End Property
        
        Public Property ShipToIsResidential() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.ShipToIsResidentialColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipToIsResidentialColumn) = value
            End Set
        End Property
        
        Public Property ShipFromCompany() As String
            Get
                If Me.IsShipFromCompanyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipFromCompanyColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipFromCompanyColumn) = value
            End Set
        End Property
        
        Public Property ShipFromAttention() As String
            Get
                If Me.IsShipFromAttentionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipFromAttentionColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipFromAttentionColumn) = value
            End Set
        End Property
        
        Public Property ShipFromAddress1() As String
            Get
                If Me.IsShipFromAddress1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipFromAddress1Column),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipFromAddress1Column) = value
            End Set
        End Property
        
        Public Property ShipFromAddress2() As String
            Get
                If Me.IsShipFromAddress2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipFromAddress2Column),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipFromAddress2Column) = value
            End Set
        End Property
        
        Public Property ShipFromCity() As String
            Get
                If Me.IsShipFromCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipFromCityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipFromCityColumn) = value
            End Set
        End Property
        
        Public Property ShipFromState() As String
            Get
                If Me.IsShipFromStateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipFromStateColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipFromStateColumn) = value
            End Set
        End Property
        
        Public Property ShipFromZip() As String
            Get
                If Me.IsShipFromZipNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipFromZipColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipFromZipColumn) = value
            End Set
        End Property
        
        Public Property ShipFromCountry() As String
            Get
                If Me.IsShipFromCountryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipFromCountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipFromCountryColumn) = value
            End Set
        End Property
        
        Public Property ShipFromPhone() As String
            Get
                If Me.IsShipFromPhoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipFromPhoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipFromPhoneColumn) = value
            End Set
        End Property
        
        Public Property ShipFromFax() As String
            Get
                If Me.IsShipFromFaxNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipFromFaxColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipFromFaxColumn) = value
            End Set
        End Property
        
        Public Property ShipFromEmail() As String
            Get
                If Me.IsShipFromEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipFromEmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipFromEmailColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationIsRequested() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.ShipNotificationIsRequestedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipNotificationIsRequestedColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationContactName() As String
            Get
                If Me.IsShipNotificationContactNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipNotificationContactNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipNotificationContactNameColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationMemo() As String
            Get
                If Me.IsShipNotificationMemoNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipNotificationMemoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipNotificationMemoColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationStore() As String
            Get
                If Me.IsShipNotificationStoreNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipNotificationStoreColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipNotificationStoreColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationSupportEmail() As String
            Get
                If Me.IsShipNotificationSupportEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipNotificationSupportEmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipNotificationSupportEmailColumn) = value
            End Set
        End Property
        
        Public Property ShipmentCarrier() As String
            Get
                If Me.IsShipmentCarrierNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentCarrierColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentCarrierColumn) = value
            End Set
        End Property
        
        Public Property ShipmentGiftwrapCharge() As Decimal
            Get
                If Me.IsShipmentGiftwrapChargeNull Then
                    Return CType(0,Decimal)
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentGiftwrapChargeColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentGiftwrapChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentHandlingCharge() As Decimal
            Get
                If Me.IsShipmentHandlingChargeNull Then
                    Return CType(0,Decimal)
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentHandlingChargeColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentHandlingChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentInstructions() As String
            Get
                If Me.IsShipmentInstructionsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentInstructionsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentInstructionsColumn) = value
            End Set
        End Property
        
        Public Property ShipmentIsInsured() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentIsInsuredColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentIsInsuredColumn) = value
            End Set
        End Property
        
        Public Property ShipmentIsPending() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentIsPendingColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentIsPendingColumn) = value
            End Set
        End Property
        
        Public Property ShipmentIsVoid() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentIsVoidColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentIsVoidColumn) = value
            End Set
        End Property
        
        Public Property ShipmentMethod() As String
            Get
                If Me.IsShipmentMethodNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentMethodColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentMethodColumn) = value
            End Set
        End Property
        
        Public Property ShipmentNumberOfPackages() As Integer
            Get
                If Me.IsShipmentNumberOfPackagesNull Then
                    Return 0
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentNumberOfPackagesColumn),Integer)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentNumberOfPackagesColumn) = value
            End Set
        End Property
        
        Public Property ShipmentPrice() As Decimal
            Get
                If Me.IsShipmentPriceNull Then
                    Return CType(0,Decimal)
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentPriceColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentPriceColumn) = value
            End Set
        End Property
        
        Public Property ShipmentPriceDiscount() As Decimal
            Get
                If Me.IsShipmentPriceDiscountNull Then
                    Return CType(0,Decimal)
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentPriceDiscountColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentPriceDiscountColumn) = value
            End Set
        End Property
        
        Public Property ShipmentProcessor() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentProcessorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentProcessorColumn) = value
            End Set
        End Property
        
        Public Property ShipmentQuantity() As Integer
            Get
                If Me.IsShipmentQuantityNull Then
                    Return 0
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentQuantityColumn),Integer)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentQuantityColumn) = value
            End Set
        End Property
        
        Public Property ShipmentService() As String
            Get
                If Me.IsShipmentServiceNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentServiceColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentServiceColumn) = value
            End Set
        End Property
        
        Public Property ShipmentShipDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentShipDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentShipDateColumn) = value
            End Set
        End Property
        
        Public Property ShipmentShippingCharge() As Decimal
            Get
                If Me.IsShipmentShippingChargeNull Then
                    Return CType(0,Decimal)
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentShippingChargeColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentShippingChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentTaxCharge() As Decimal
            Get
                If Me.IsShipmentTaxChargeNull Then
                    Return CType(0,Decimal)
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentTaxChargeColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentTaxChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentTotalCharge() As Decimal
            Get
                If Me.IsShipmentTotalChargeNull Then
                    Return CType(0,Decimal)
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentTotalChargeColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentTotalChargeColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
