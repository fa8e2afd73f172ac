Namespace ShipperService
Partial Public Class ShipperDataset
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ShipmentsRow
        Inherits Global.System.Data.DataRow
        
        Private tableShipments As ShipmentsDataTable
        
        Public Property OrderDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableShipments.OrderDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.OrderDateColumn) = value
            End Set
        End Property
        
        Public Property OrderIsVoid() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipments.OrderIsVoidColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.OrderIsVoidColumn) = value
            End Set
        End Property
        
        Public Property PaymentIsPending() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipments.PaymentIsPendingColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.PaymentIsPendingColumn) = value
            End Set
        End Property
        
        Public Property ConflictType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ConflictTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ConflictTypeColumn) = value
            End Set
        End Property
        
        Public Property ConflictText() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ConflictTextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ConflictTextColumn) = value
            End Set
        End Property
        
        Public Property BillToCompany() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.BillToCompanyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.BillToCompanyColumn) = value
            End Set
        End Property
        
        Public Property BillToAttention() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.BillToAttentionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.BillToAttentionColumn) = value
            End Set
        End Property
        
        Public Property BillToAddress1() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.BillToAddress1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.BillToAddress1Column) = value
            End Set
        End Property
        
        Public Property BillToAddress2() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.BillToAddress2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.BillToAddress2Column) = value
            End Set
        End Property
        
        Public Property BillToCity() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.BillToCityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.BillToCityColumn) = value
            End Set
        End Property
        
        Public Property BillToState() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.BillToStateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.BillToStateColumn) = value
            End Set
        End Property
        
        Public Property BillToZip() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.BillToZipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.BillToZipColumn) = value
            End Set
        End Property
        
        Public Property BillToCountry() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.BillToCountryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.BillToCountryColumn) = value
            End Set
        End Property
        
        Public Property BillToPhone() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.BillToPhoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.BillToPhoneColumn) = value
            End Set
        End Property
        
        Public Property BillToFax() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.BillToFaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.BillToFaxColumn) = value
            End Set
        End Property
        
        Public Property BillToEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.BillToEmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.BillToEmailColumn) = value
            End Set
        End Property
        
        Public Property ShipToCompany() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipToCompanyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipToCompanyColumn) = value
            End Set
        End Property
        
        Public Property ShipToAttention() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipToAttentionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipToAttentionColumn) = value
            End Set
        End Property
        
        Public Property ShipToAddress1() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipToAddress1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipToAddress1Column) = value
            End Set
        End Property
        
        Public Property ShipToAddress2() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipToAddress2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipToAddress2Column) = value
            End Set
        End Property
        
        Public Property ShipToCity() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipToCityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipToCityColumn) = value
            End Set
        End Property
        
        Public Property ShipToState() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipToStateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipToStateColumn) = value
            End Set
        End Property
        
        Public Property ShipToZip() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipToZipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipToZipColumn) = value
            End Set
        End Property
        
        Public Property ShipToCountry() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipToCountryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipToCountryColumn) = value
            End Set
        End Property
        
        Public Property ShipToPhone() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipToPhoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipToPhoneColumn) = value
            End Set
        End Property
        
        Public Property ShipToFax() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipToFaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipToFaxColumn) = value
            End Set
        End Property
        
        Public Property ShipToEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipToEmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipToEmailColumn) = value
            End Set
        End Property
        
        Public Property ShipToIsResidential() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipToIsResidentialColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipToIsResidentialColumn) = value
            End Set
        End Property
        
        Public Property ShipFromCompany() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipFromCompanyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipFromCompanyColumn) = value
            End Set
        End Property
        
        Public Property ShipFromAttention() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipFromAttentionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipFromAttentionColumn) = value
            End Set
        End Property
        
        Public Property ShipFromAddress1() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipFromAddress1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipFromAddress1Column) = value
            End Set
        End Property
        
        Public Property ShipFromAddress2() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipFromAddress2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipFromAddress2Column) = value
            End Set
        End Property
        
        Public Property ShipFromCity() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipFromCityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipFromCityColumn) = value
            End Set
        End Property
        
        Public Property ShipFromState() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipFromStateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipFromStateColumn) = value
            End Set
        End Property
        
        Public Property ShipFromZip() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipFromZipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipFromZipColumn) = value
            End Set
        End Property
        
        Public Property ShipFromCountry() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipFromCountryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipFromCountryColumn) = value
            End Set
        End Property
        
        Public Property ShipFromPhone() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipFromPhoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipFromPhoneColumn) = value
            End Set
        End Property
        
        Public Property ShipFromFax() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipFromFaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipFromFaxColumn) = value
            End Set
        End Property
        
        Public Property ShipFromEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipFromEmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipFromEmailColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationIsRequested() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipNotificationIsRequestedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipNotificationIsRequestedColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationContactName() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipNotificationContactNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipNotificationContactNameColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationMemo() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipNotificationMemoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipNotificationMemoColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationStore() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipNotificationStoreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipNotificationStoreColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationSupportEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipNotificationSupportEmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipNotificationSupportEmailColumn) = value
            End Set
        End Property
        
        Public Property ShipmentCarrier() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentCarrierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentCarrierColumn) = value
            End Set
        End Property
        
        Public Property ShipmentGiftwrapCharge() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentGiftwrapChargeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentGiftwrapChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentHandlingCharge() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentHandlingChargeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentHandlingChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentInstructions() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentInstructionsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentInstructionsColumn) = value
            End Set
        End Property
        
        Public Property ShipmentIsInsured() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentIsInsuredColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentIsInsuredColumn) = value
            End Set
        End Property
        
        Public Property ShipmentIsPending() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipments.ShipmentIsPendingColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipments.ShipmentIsPendingColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
