Namespace ShipperService
Partial Public Class ShipperDataset
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ShipmentsRow
        Inherits Global.System.Data.DataRow
        
        Public Property ShipmentIsVoid() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentIsVoidColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentIsVoidColumn) = value
            End Set
        End Property
        
        Public Property ShipmentMethod() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentMethodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentMethodColumn) = value
            End Set
        End Property
        
        Public Property ShipmentNumberOfPackages() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentNumberOfPackagesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentNumberOfPackagesColumn) = value
            End Set
        End Property
        
        Public Property ShipmentPrice() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentPriceColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentPriceColumn) = value
            End Set
        End Property
        
        Public Property ShipmentPriceDiscount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentPriceDiscountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentPriceDiscountColumn) = value
            End Set
        End Property
        
        Public Property ShipmentProcessor() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentProcessorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentProcessorColumn) = value
            End Set
        End Property
        
        Public Property ShipmentQuantity() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentQuantityColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentQuantityColumn) = value
            End Set
        End Property
        
        Public Property ShipmentService() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentServiceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentServiceColumn) = value
            End Set
        End Property
        
        Public Property ShipmentShipDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentShipDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentShipDateColumn) = value
            End Set
        End Property
        
        Public Property ShipmentShippingCharge() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentShippingChargeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentShippingChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentTaxCharge() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentTaxChargeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentTaxChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentTotalCharge() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentTotalChargeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentTotalChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentTotalPaid() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentTotalPaidColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentTotalPaidColumn) = value
            End Set
        End Property
        
        Public Property ShipmentTrackingNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentTrackingNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentTrackingNumberColumn) = value
            End Set
        End Property
        
        Public Property ShipmentValue() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentValueColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentValueColumn) = value
            End Set
        End Property
        
        Public Property ShipmentWeight() As Double
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentWeightColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentWeightColumn) = value
            End Set
        End Property
        
        Public Property UserData() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.UserDataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.UserDataColumn) = value
            End Set
        End Property
        
        Public Function IsShipmentIDNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentIDColumn)
        End Function
        
        Public Sub SetShipmentIDNull()
            Me(Me.tableShipments.ShipmentIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsStageIDNull() As Boolean
            Return Me.IsNull(Me.tableShipments.StageIDColumn)
        End Function
        
        Public Sub SetStageIDNull()
            Me(Me.tableShipments.StageIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsOrderNumberNull() As Boolean
            Return Me.IsNull(Me.tableShipments.OrderNumberColumn)
        End Function
        
        Public Sub SetOrderNumberNull()
            Me(Me.tableShipments.OrderNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsOrderIDNull() As Boolean
            Return Me.IsNull(Me.tableShipments.OrderIDColumn)
        End Function
        
        Public Sub SetOrderIDNull()
            Me(Me.tableShipments.OrderIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsOrderDateNull() As Boolean
            Return Me.IsNull(Me.tableShipments.OrderDateColumn)
        End Function
        
        Public Sub SetOrderDateNull()
            Me(Me.tableShipments.OrderDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsOrderIsVoidNull() As Boolean
            Return Me.IsNull(Me.tableShipments.OrderIsVoidColumn)
        End Function
        
        Public Sub SetOrderIsVoidNull()
            Me(Me.tableShipments.OrderIsVoidColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsPaymentIsPendingNull() As Boolean
            Return Me.IsNull(Me.tableShipments.PaymentIsPendingColumn)
        End Function
        
        Public Sub SetPaymentIsPendingNull()
            Me(Me.tableShipments.PaymentIsPendingColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsConflictTypeNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ConflictTypeColumn)
        End Function
        
        Public Sub SetConflictTypeNull()
            Me(Me.tableShipments.ConflictTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsConflictTextNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ConflictTextColumn)
        End Function
        
        Public Sub SetConflictTextNull()
            Me(Me.tableShipments.ConflictTextColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToCompanyNull() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToCompanyColumn)
        End Function
        
        Public Sub SetBillToCompanyNull()
            Me(Me.tableShipments.BillToCompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToAttentionNull() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToAttentionColumn)
        End Function
        
        Public Sub SetBillToAttentionNull()
            Me(Me.tableShipments.BillToAttentionColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToAddress1Null() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToAddress1Column)
        End Function
        
        Public Sub SetBillToAddress1Null()
            Me(Me.tableShipments.BillToAddress1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToAddress2Null() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToAddress2Column)
        End Function
        
        Public Sub SetBillToAddress2Null()
            Me(Me.tableShipments.BillToAddress2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToCityNull() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToCityColumn)
        End Function
        
        Public Sub SetBillToCityNull()
            Me(Me.tableShipments.BillToCityColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToStateNull() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToStateColumn)
        End Function
        
        Public Sub SetBillToStateNull()
            Me(Me.tableShipments.BillToStateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToZipNull() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToZipColumn)
        End Function
        
        Public Sub SetBillToZipNull()
            Me(Me.tableShipments.BillToZipColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToCountryNull() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToCountryColumn)
        End Function
        
        Public Sub SetBillToCountryNull()
            Me(Me.tableShipments.BillToCountryColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToPhoneNull() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToPhoneColumn)
        End Function
        
        Public Sub SetBillToPhoneNull()
            Me(Me.tableShipments.BillToPhoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToFaxNull() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToFaxColumn)
        End Function
        
        Public Sub SetBillToFaxNull()
            Me(Me.tableShipments.BillToFaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToEmailNull() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToEmailColumn)
        End Function
        
        Public Sub SetBillToEmailNull()
            Me(Me.tableShipments.BillToEmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToCompanyNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipToCompanyColumn)
        End Function
        
        Public Sub SetShipToCompanyNull()
            Me(Me.tableShipments.ShipToCompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToAttentionNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipToAttentionColumn)
        End Function
        
        Public Sub SetShipToAttentionNull()
            Me(Me.tableShipments.ShipToAttentionColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToAddress1Null() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipToAddress1Column)
        End Function
        
        Public Sub SetShipToAddress1Null()
            Me(Me.tableShipments.ShipToAddress1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToAddress2Null() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipToAddress2Column)
        End Function
        
        Public Sub SetShipToAddress2Null()
            Me(Me.tableShipments.ShipToAddress2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToCityNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipToCityColumn)
        End Function
        
        Public Sub SetShipToCityNull()
            Me(Me.tableShipments.ShipToCityColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToStateNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipToStateColumn)
        End Function
        
        Public Sub SetShipToStateNull()
            Me(Me.tableShipments.ShipToStateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToZipNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipToZipColumn)
        End Function
        
        Public Sub SetShipToZipNull()
            Me(Me.tableShipments.ShipToZipColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToCountryNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipToCountryColumn)
        End Function
        
        Public Sub SetShipToCountryNull()
            Me(Me.tableShipments.ShipToCountryColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToPhoneNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipToPhoneColumn)
        End Function
        
        Public Sub SetShipToPhoneNull()
            Me(Me.tableShipments.ShipToPhoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToFaxNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipToFaxColumn)
        End Function
        
        Public Sub SetShipToFaxNull()
            Me(Me.tableShipments.ShipToFaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToEmailNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipToEmailColumn)
        End Function
        
        Public Sub SetShipToEmailNull()
            Me(Me.tableShipments.ShipToEmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToIsResidentialNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipToIsResidentialColumn)
        End Function
        
        Public Sub SetShipToIsResidentialNull()
            Me(Me.tableShipments.ShipToIsResidentialColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromCompanyNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipFromCompanyColumn)
        End Function
        
        Public Sub SetShipFromCompanyNull()
            Me(Me.tableShipments.ShipFromCompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromAttentionNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipFromAttentionColumn)
        End Function
        
        Public Sub SetShipFromAttentionNull()
            Me(Me.tableShipments.ShipFromAttentionColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromAddress1Null() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipFromAddress1Column)
        End Function
        
        Public Sub SetShipFromAddress1Null()
            Me(Me.tableShipments.ShipFromAddress1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromAddress2Null() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipFromAddress2Column)
        End Function
        
        Public Sub SetShipFromAddress2Null()
            Me(Me.tableShipments.ShipFromAddress2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromCityNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipFromCityColumn)
        End Function
        
        Public Sub SetShipFromCityNull()
            Me(Me.tableShipments.ShipFromCityColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromStateNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipFromStateColumn)
        End Function
        
        Public Sub SetShipFromStateNull()
            Me(Me.tableShipments.ShipFromStateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromZipNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipFromZipColumn)
        End Function
        
        Public Sub SetShipFromZipNull()
            Me(Me.tableShipments.ShipFromZipColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromCountryNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipFromCountryColumn)
        End Function
        
        Public Sub SetShipFromCountryNull()
            Me(Me.tableShipments.ShipFromCountryColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromPhoneNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipFromPhoneColumn)
        End Function
        
        Public Sub SetShipFromPhoneNull()
            Me(Me.tableShipments.ShipFromPhoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromFaxNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipFromFaxColumn)
        End Function
        
        Public Sub SetShipFromFaxNull()
            Me(Me.tableShipments.ShipFromFaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromEmailNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipFromEmailColumn)
        End Function
        
        Public Sub SetShipFromEmailNull()
            Me(Me.tableShipments.ShipFromEmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipNotificationIsRequestedNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipNotificationIsRequestedColumn)
        End Function
        
        Public Sub SetShipNotificationIsRequestedNull()
            Me(Me.tableShipments.ShipNotificationIsRequestedColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipNotificationContactNameNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipNotificationContactNameColumn)
        End Function
        
        Public Sub SetShipNotificationContactNameNull()
            Me(Me.tableShipments.ShipNotificationContactNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipNotificationMemoNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipNotificationMemoColumn)
        End Function
        
        Public Sub SetShipNotificationMemoNull()
            Me(Me.tableShipments.ShipNotificationMemoColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipNotificationStoreNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipNotificationStoreColumn)
        End Function
        
        Public Sub SetShipNotificationStoreNull()
            Me(Me.tableShipments.ShipNotificationStoreColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipNotificationSupportEmailNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipNotificationSupportEmailColumn)
        End Function
        
        Public Sub SetShipNotificationSupportEmailNull()
            Me(Me.tableShipments.ShipNotificationSupportEmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentCarrierNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentCarrierColumn)
        End Function
        
        Public Sub SetShipmentCarrierNull()
            Me(Me.tableShipments.ShipmentCarrierColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentGiftwrapChargeNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentGiftwrapChargeColumn)
        End Function
        
        Public Sub SetShipmentGiftwrapChargeNull()
            Me(Me.tableShipments.ShipmentGiftwrapChargeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentHandlingChargeNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentHandlingChargeColumn)
        End Function
        
        Public Sub SetShipmentHandlingChargeNull()
            Me(Me.tableShipments.ShipmentHandlingChargeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentInstructionsNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentInstructionsColumn)
        End Function
        
        Public Sub SetShipmentInstructionsNull()
            Me(Me.tableShipments.ShipmentInstructionsColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentIsInsuredNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentIsInsuredColumn)
        End Function
        
        Public Sub SetShipmentIsInsuredNull()
            Me(Me.tableShipments.ShipmentIsInsuredColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentIsPendingNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentIsPendingColumn)
        End Function
        
        Public Sub SetShipmentIsPendingNull()
            Me(Me.tableShipments.ShipmentIsPendingColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentIsVoidNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentIsVoidColumn)
        End Function
        
        Public Sub SetShipmentIsVoidNull()
            Me(Me.tableShipments.ShipmentIsVoidColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentMethodNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentMethodColumn)
        End Function
        
        Public Sub SetShipmentMethodNull()
            Me(Me.tableShipments.ShipmentMethodColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentNumberOfPackagesNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentNumberOfPackagesColumn)
        End Function
        
        Public Sub SetShipmentNumberOfPackagesNull()
            Me(Me.tableShipments.ShipmentNumberOfPackagesColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentPriceNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentPriceColumn)
        End Function
        
        Public Sub SetShipmentPriceNull()
            Me(Me.tableShipments.ShipmentPriceColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentPriceDiscountNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentPriceDiscountColumn)
        End Function
        
        Public Sub SetShipmentPriceDiscountNull()
            Me(Me.tableShipments.ShipmentPriceDiscountColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentProcessorNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentProcessorColumn)
        End Function
        
        Public Sub SetShipmentProcessorNull()
            Me(Me.tableShipments.ShipmentProcessorColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentQuantityNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentQuantityColumn)
        End Function
        
        Public Sub SetShipmentQuantityNull()
            Me(Me.tableShipments.ShipmentQuantityColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentServiceNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentServiceColumn)
        End Function
        
        Public Sub SetShipmentServiceNull()
            Me(Me.tableShipments.ShipmentServiceColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentShipDateNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentShipDateColumn)
        End Function
        
        Public Sub SetShipmentShipDateNull()
            Me(Me.tableShipments.ShipmentShipDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentShippingChargeNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentShippingChargeColumn)
        End Function
        
        Public Sub SetShipmentShippingChargeNull()
            Me(Me.tableShipments.ShipmentShippingChargeColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
