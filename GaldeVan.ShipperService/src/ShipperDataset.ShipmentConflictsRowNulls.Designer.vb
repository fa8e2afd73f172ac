Partial Public Class ShipperDataset
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ShipmentConflictsRow
        Inherits Global.System.Data.DataRow
        
        Public Property ShipmentTotalPaid() As Decimal
            Get
                If Me.IsShipmentTotalPaidNull Then
                    Return CType(0,Decimal)
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentTotalPaidColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentTotalPaidColumn) = value
            End Set
        End Property
        
        Public Property ShipmentTrackingNumber() As String
            Get
                If Me.IsShipmentTrackingNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentTrackingNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentTrackingNumberColumn) = value
            End Set
        End Property
        
        Public Property ShipmentValue() As Decimal
            Get
                If Me.IsShipmentValueNull Then
                    Return CType(0,Decimal)
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentValueColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentValueColumn) = value
            End Set
        End Property
        
        Public Property ShipmentWeight() As Double
            Get
                If Me.IsShipmentWeightNull Then
                    Return CType(0,Double)
                Else
                    Return CType(Me(Me.tableShipmentConflicts.ShipmentWeightColumn),Double)
                End If
            End Get
            Set
                Me(Me.tableShipmentConflicts.ShipmentWeightColumn) = value
            End Set
        End Property
        
        Public Property UserData() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentConflicts.UserDataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentConflicts.UserDataColumn) = value
            End Set
        End Property
        
        Public Function IsShipmentIDNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentIDColumn)
        End Function
        
        Public Sub SetShipmentIDNull()
            Me(Me.tableShipmentConflicts.ShipmentIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsStageIDNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.StageIDColumn)
        End Function
        
        Public Sub SetStageIDNull()
            Me(Me.tableShipmentConflicts.StageIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsOrderNumberNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.OrderNumberColumn)
        End Function
        
        Public Sub SetOrderNumberNull()
            Me(Me.tableShipmentConflicts.OrderNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsOrderIDNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.OrderIDColumn)
        End Function
        
        Public Sub SetOrderIDNull()
            Me(Me.tableShipmentConflicts.OrderIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsOrderDateNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.OrderDateColumn)
        End Function
        
        Public Sub SetOrderDateNull()
            Me(Me.tableShipmentConflicts.OrderDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsOrderIsVoidNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.OrderIsVoidColumn)
        End Function
        
        Public Sub SetOrderIsVoidNull()
            Me(Me.tableShipmentConflicts.OrderIsVoidColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsPaymentIsPendingNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.PaymentIsPendingColumn)
        End Function
        
        Public Sub SetPaymentIsPendingNull()
            Me(Me.tableShipmentConflicts.PaymentIsPendingColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsConflictTypeNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ConflictTypeColumn)
        End Function
        
        Public Sub SetConflictTypeNull()
            Me(Me.tableShipmentConflicts.ConflictTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsConflictTextNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ConflictTextColumn)
        End Function
        
        Public Sub SetConflictTextNull()
            Me(Me.tableShipmentConflicts.ConflictTextColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToCompanyNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.BillToCompanyColumn)
        End Function
        
        Public Sub SetBillToCompanyNull()
            Me(Me.tableShipmentConflicts.BillToCompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToAttentionNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.BillToAttentionColumn)
        End Function
        
        Public Sub SetBillToAttentionNull()
            Me(Me.tableShipmentConflicts.BillToAttentionColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToAddress1Null() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.BillToAddress1Column)
        End Function
        
        Public Sub SetBillToAddress1Null()
            Me(Me.tableShipmentConflicts.BillToAddress1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToAddress2Null() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.BillToAddress2Column)
        End Function
        
        Public Sub SetBillToAddress2Null()
            Me(Me.tableShipmentConflicts.BillToAddress2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToCityNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.BillToCityColumn)
        End Function
        
        Public Sub SetBillToCityNull()
            Me(Me.tableShipmentConflicts.BillToCityColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToStateNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.BillToStateColumn)
        End Function
        
        Public Sub SetBillToStateNull()
            Me(Me.tableShipmentConflicts.BillToStateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToZipNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.BillToZipColumn)
        End Function
        
        Public Sub SetBillToZipNull()
            Me(Me.tableShipmentConflicts.BillToZipColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToCountryNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.BillToCountryColumn)
        End Function
        
        Public Sub SetBillToCountryNull()
            Me(Me.tableShipmentConflicts.BillToCountryColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToPhoneNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.BillToPhoneColumn)
        End Function
        
        Public Sub SetBillToPhoneNull()
            Me(Me.tableShipmentConflicts.BillToPhoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToFaxNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.BillToFaxColumn)
        End Function
        
        Public Sub SetBillToFaxNull()
            Me(Me.tableShipmentConflicts.BillToFaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBillToEmailNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.BillToEmailColumn)
        End Function
        
        Public Sub SetBillToEmailNull()
            Me(Me.tableShipmentConflicts.BillToEmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToCompanyNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipToCompanyColumn)
        End Function
        
        Public Sub SetShipToCompanyNull()
            Me(Me.tableShipmentConflicts.ShipToCompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToAttentionNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipToAttentionColumn)
        End Function
        
        Public Sub SetShipToAttentionNull()
            Me(Me.tableShipmentConflicts.ShipToAttentionColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToAddress1Null() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipToAddress1Column)
        End Function
        
        Public Sub SetShipToAddress1Null()
            Me(Me.tableShipmentConflicts.ShipToAddress1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToAddress2Null() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipToAddress2Column)
        End Function
        
        Public Sub SetShipToAddress2Null()
            Me(Me.tableShipmentConflicts.ShipToAddress2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToCityNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipToCityColumn)
        End Function
        
        Public Sub SetShipToCityNull()
            Me(Me.tableShipmentConflicts.ShipToCityColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToStateNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipToStateColumn)
        End Function
        
        Public Sub SetShipToStateNull()
            Me(Me.tableShipmentConflicts.ShipToStateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToZipNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipToZipColumn)
        End Function
        
        Public Sub SetShipToZipNull()
            Me(Me.tableShipmentConflicts.ShipToZipColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToCountryNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipToCountryColumn)
        End Function
        
        Public Sub SetShipToCountryNull()
            Me(Me.tableShipmentConflicts.ShipToCountryColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToPhoneNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipToPhoneColumn)
        End Function
        
        Public Sub SetShipToPhoneNull()
            Me(Me.tableShipmentConflicts.ShipToPhoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToFaxNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipToFaxColumn)
        End Function
        
        Public Sub SetShipToFaxNull()
            Me(Me.tableShipmentConflicts.ShipToFaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToEmailNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipToEmailColumn)
        End Function
        
        Public Sub SetShipToEmailNull()
            Me(Me.tableShipmentConflicts.ShipToEmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipToIsResidentialNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipToIsResidentialColumn)
        End Function
        
        Public Sub SetShipToIsResidentialNull()
            Me(Me.tableShipmentConflicts.ShipToIsResidentialColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromCompanyNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipFromCompanyColumn)
        End Function
        
        Public Sub SetShipFromCompanyNull()
            Me(Me.tableShipmentConflicts.ShipFromCompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromAttentionNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipFromAttentionColumn)
        End Function
        
        Public Sub SetShipFromAttentionNull()
            Me(Me.tableShipmentConflicts.ShipFromAttentionColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromAddress1Null() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipFromAddress1Column)
        End Function
        
        Public Sub SetShipFromAddress1Null()
            Me(Me.tableShipmentConflicts.ShipFromAddress1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromAddress2Null() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipFromAddress2Column)
        End Function
        
        Public Sub SetShipFromAddress2Null()
            Me(Me.tableShipmentConflicts.ShipFromAddress2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromCityNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipFromCityColumn)
        End Function
        
        Public Sub SetShipFromCityNull()
            Me(Me.tableShipmentConflicts.ShipFromCityColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromStateNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipFromStateColumn)
        End Function
        
        Public Sub SetShipFromStateNull()
            Me(Me.tableShipmentConflicts.ShipFromStateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromZipNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipFromZipColumn)
        End Function
        
        Public Sub SetShipFromZipNull()
            Me(Me.tableShipmentConflicts.ShipFromZipColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromCountryNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipFromCountryColumn)
        End Function
        
        Public Sub SetShipFromCountryNull()
            Me(Me.tableShipmentConflicts.ShipFromCountryColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromPhoneNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipFromPhoneColumn)
        End Function
        
        Public Sub SetShipFromPhoneNull()
            Me(Me.tableShipmentConflicts.ShipFromPhoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromFaxNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipFromFaxColumn)
        End Function
        
        Public Sub SetShipFromFaxNull()
            Me(Me.tableShipmentConflicts.ShipFromFaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipFromEmailNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipFromEmailColumn)
        End Function
        
        Public Sub SetShipFromEmailNull()
            Me(Me.tableShipmentConflicts.ShipFromEmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipNotificationIsRequestedNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipNotificationIsRequestedColumn)
        End Function
        
        Public Sub SetShipNotificationIsRequestedNull()
            Me(Me.tableShipmentConflicts.ShipNotificationIsRequestedColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipNotificationContactNameNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipNotificationContactNameColumn)
        End Function
        
        Public Sub SetShipNotificationContactNameNull()
            Me(Me.tableShipmentConflicts.ShipNotificationContactNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipNotificationMemoNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipNotificationMemoColumn)
        End Function
        
        Public Sub SetShipNotificationMemoNull()
            Me(Me.tableShipmentConflicts.ShipNotificationMemoColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipNotificationStoreNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipNotificationStoreColumn)
        End Function
        
        Public Sub SetShipNotificationStoreNull()
            Me(Me.tableShipmentConflicts.ShipNotificationStoreColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipNotificationSupportEmailNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipNotificationSupportEmailColumn)
        End Function
        
        Public Sub SetShipNotificationSupportEmailNull()
            Me(Me.tableShipmentConflicts.ShipNotificationSupportEmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentCarrierNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentCarrierColumn)
        End Function
        
        Public Sub SetShipmentCarrierNull()
            Me(Me.tableShipmentConflicts.ShipmentCarrierColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentGiftwrapChargeNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentGiftwrapChargeColumn)
        End Function
        
        Public Sub SetShipmentGiftwrapChargeNull()
            Me(Me.tableShipmentConflicts.ShipmentGiftwrapChargeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentHandlingChargeNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentHandlingChargeColumn)
        End Function
        
        Public Sub SetShipmentHandlingChargeNull()
            Me(Me.tableShipmentConflicts.ShipmentHandlingChargeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentInstructionsNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentInstructionsColumn)
        End Function
        
        Public Sub SetShipmentInstructionsNull()
            Me(Me.tableShipmentConflicts.ShipmentInstructionsColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentIsInsuredNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentIsInsuredColumn)
        End Function
        
        Public Sub SetShipmentIsInsuredNull()
            Me(Me.tableShipmentConflicts.ShipmentIsInsuredColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentIsPendingNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentIsPendingColumn)
        End Function
        
        Public Sub SetShipmentIsPendingNull()
            Me(Me.tableShipmentConflicts.ShipmentIsPendingColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentIsVoidNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentIsVoidColumn)
        End Function
        
        Public Sub SetShipmentIsVoidNull()
            Me(Me.tableShipmentConflicts.ShipmentIsVoidColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentMethodNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentMethodColumn)
        End Function
        
        Public Sub SetShipmentMethodNull()
            Me(Me.tableShipmentConflicts.ShipmentMethodColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentNumberOfPackagesNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentNumberOfPackagesColumn)
        End Function
        
        Public Sub SetShipmentNumberOfPackagesNull()
            Me(Me.tableShipmentConflicts.ShipmentNumberOfPackagesColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentPriceNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentPriceColumn)
        End Function
        
        Public Sub SetShipmentPriceNull()
            Me(Me.tableShipmentConflicts.ShipmentPriceColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentPriceDiscountNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentPriceDiscountColumn)
        End Function
        
        Public Sub SetShipmentPriceDiscountNull()
            Me(Me.tableShipmentConflicts.ShipmentPriceDiscountColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentProcessorNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentProcessorColumn)
        End Function
        
        Public Sub SetShipmentProcessorNull()
            Me(Me.tableShipmentConflicts.ShipmentProcessorColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentQuantityNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentQuantityColumn)
        End Function
        
        Public Sub SetShipmentQuantityNull()
            Me(Me.tableShipmentConflicts.ShipmentQuantityColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentServiceNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentServiceColumn)
        End Function
        
        Public Sub SetShipmentServiceNull()
            Me(Me.tableShipmentConflicts.ShipmentServiceColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentShipDateNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentShipDateColumn)
        End Function
        
        Public Sub SetShipmentShipDateNull()
            Me(Me.tableShipmentConflicts.ShipmentShipDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentShippingChargeNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentShippingChargeColumn)
        End Function
        
        Public Sub SetShipmentShippingChargeNull()
            Me(Me.tableShipmentConflicts.ShipmentShippingChargeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentTaxChargeNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentTaxChargeColumn)
        End Function
        
        Public Sub SetShipmentTaxChargeNull()
            Me(Me.tableShipmentConflicts.ShipmentTaxChargeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentTotalChargeNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentTotalChargeColumn)
        End Function
        
        Public Sub SetShipmentTotalChargeNull()
            Me(Me.tableShipmentConflicts.ShipmentTotalChargeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentTotalPaidNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentTotalPaidColumn)
        End Function
        
        Public Sub SetShipmentTotalPaidNull()
            Me(Me.tableShipmentConflicts.ShipmentTotalPaidColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentTrackingNumberNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentTrackingNumberColumn)
        End Function
        
        Public Sub SetShipmentTrackingNumberNull()
            Me(Me.tableShipmentConflicts.ShipmentTrackingNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentValueNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentValueColumn)
        End Function
        
        Public Sub SetShipmentValueNull()
            Me(Me.tableShipmentConflicts.ShipmentValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsShipmentWeightNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.ShipmentWeightColumn)
        End Function
        
        Public Sub SetShipmentWeightNull()
            Me(Me.tableShipmentConflicts.ShipmentWeightColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsUserDataNull() As Boolean
            Return Me.IsNull(Me.tableShipmentConflicts.UserDataColumn)
        End Function
        
        Public Sub SetUserDataNull()
            Me(Me.tableShipmentConflicts.UserDataColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Public Class ShipmentConflictsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ShipmentConflictsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As ShipmentConflictsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As ShipmentConflictsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
