Option Strict Off
Option Explicit On

Namespace ShipperService

Partial Public Class ShipperDataset

    Partial Public Class ShipmentsDataTable

        ''' <summary>
        ''' Column handles. InitVars fills them by name from the table's columns; a column absent
        ''' from a loaded schema leaves its field Nothing.
        ''' </summary>
        Private columnStoreShipmentID As DataColumn
        Private columnStoreName As DataColumn
        ''' <summary>
        ''' Third part of the key that ties items to a shipment, alongside StoreShipmentID and
        ''' StoreName.
        ''' </summary>
        Private columnShipmentIsBackorder As DataColumn
        Private columnShipmentID As DataColumn
        Private columnStageID As DataColumn
        Private columnOrderNumber As DataColumn
        Private columnOrderID As DataColumn
        Private columnOrderDate As DataColumn
        Private columnOrderIsVoid As DataColumn
        Private columnPaymentIsPending As DataColumn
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
        ''' Typed counterparts of the DataTable row events, carrying a ShipmentsRowChangeEvent with
        ''' the typed row and the action.
        ''' </summary>
        Public Event ShipmentsRowChanged As ShipmentsRowChangeEventHandler
        Public Event ShipmentsRowChanging As ShipmentsRowChangeEventHandler
        Public Event ShipmentsRowDeleted As ShipmentsRowChangeEventHandler
        Public Event ShipmentsRowDeleting As ShipmentsRowChangeEventHandler

        ''' <summary>
        ''' Used by ShipperDataset.InitClass when it builds a new, empty dataset.
        ''' </summary>
        Friend Sub New()
            MyBase.New("Shipments")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copy constructor used when a schema is read back: it takes over the table-level
        ''' settings of the given table but adds no columns; InitVars binds them later.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            ' Case sensitivity, locale and namespace are copied only where the source table
            ' differed from its own dataset. Where they matched, the property is left alone, so
            ' this table keeps inheriting it from the ShipperDataset it joins. The source must
            ' belong to a DataSet, as tables taken from a parsed schema do.
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales compare by culture name, so "en-US" against "en-US" counts as equal and
            ' nothing is copied.
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            ' These three are copied unconditionally.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted, which Rows keeps until
        ''' AcceptChanges.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The first three column accessors give the key columns that ShipperDataset.InitClass uses
        ''' for the ShipmentsItems constraint and relation. They must already be set when that code
        ''' runs, which the parameterless constructor arranges by calling InitClass.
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

        ''' <summary>
        ''' Because the parent key is the triple, the same StoreShipmentID and StoreName may appear
        ''' in two Shipments rows, once with ShipmentIsBackorder True and once with False.
        ''' </summary>
        Friend ReadOnly Property ShipmentIsBackorderColumn() As DataColumn
            Get
                Return Me.columnShipmentIsBackorder
            End Get
        End Property

        ''' <summary>
        ''' ShipmentID is a separate column from StoreShipmentID and plays no part in the link to
        ''' Items.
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

        ''' <summary>
        ''' The Friend accessors expose columns to code in the same assembly, such as the typed row
        ''' properties that read and write through them; callers outside the assembly use the typed
        ''' row properties instead.
        ''' </summary>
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

    End Class

    Partial Public Class ShipmentUpdatesDataTable


        ''' <summary>
        ''' Builds an empty table named ShipmentUpdates, with its columns created by InitClass.
        ''' </summary>
        Friend Sub New()
            MyBase.New("ShipmentUpdates")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copy constructor used when a schema is read back: it takes over the table-level
        ''' settings of the given table but adds no columns; InitVars binds them later.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            ' Uses the same conditional copying as the Shipments copy constructor: only settings
            ' that differ from the source table's dataset are taken over.
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' StoreShipmentID, StoreName and ShipmentIsBackorder are the columns
        ''' FindByStoreShipmentIDStoreNameShipmentIsBackorder searches on, in that order.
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
        ''' Typed indexer over Rows. The index runs from 0 to Count - 1 and includes rows marked
        ''' Deleted, whose current values cannot be read through the typed properties.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ShipmentUpdatesRow
            Get
                Return CType(Me.Rows(index), ShipmentUpdatesRow)
            End Get
        End Property

        ''' <summary>
        ''' Adds a row built by this table's NewRow; Rows.Add refuses a row already in a table or
        ''' one made by another table. Key and constraint checks run here, so a duplicate key throws
        ''' and the row stays out.
        ''' </summary>
        Public Overloads Sub AddShipmentUpdatesRow(ByVal row As ShipmentUpdatesRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Builds and adds a row from one argument per column. Every non-String parameter is a
        ''' value type, so this overload cannot leave such a column DBNull: passing 0 or
        ''' Date.MinValue stores that value. To leave one of those columns null, call the matching
        ''' Set...Null afterwards.
        ''' </summary>
        Public Overloads Function AddShipmentUpdatesRow( _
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
                    ByVal UserData As String) As ShipmentUpdatesRow
            ' The 74 arguments map one to one onto columns: StoreShipmentID lands in column 0,
            ' ShipmentWeight in column 72 and UserData in column 73. A table holding fewer columns
            ' than values makes the ItemArray assignment throw.
            Dim rowShipmentUpdatesRow As ShipmentUpdatesRow = CType(Me.NewRow, ShipmentUpdatesRow)
            ' Values go by position, in the column order of InitClass.
            rowShipmentUpdatesRow.ItemArray = New Object() {StoreShipmentID, StoreName, ShipmentIsBackorder, ShipmentID, StageID, OrderNumber, OrderID, OrderDate, OrderIsVoid, PaymentIsPending, ConflictType, ConflictText, BillToCompany, BillToAttention, BillToAddress1, BillToAddress2, BillToCity, BillToState, BillToZip, BillToCountry, BillToPhone, BillToFax, BillToEmail, ShipToCompany, ShipToAttention, ShipToAddress1, ShipToAddress2, ShipToCity, ShipToState, ShipToZip, ShipToCountry, ShipToPhone, ShipToFax, ShipToEmail, ShipToIsResidential, ShipFromCompany, ShipFromAttention, ShipFromAddress1, ShipFromAddress2, ShipFromCity, ShipFromState, ShipFromZip, ShipFromCountry, ShipFromPhone, ShipFromFax, ShipFromEmail, ShipNotificationIsRequested, ShipNotificationContactName, ShipNotificationMemo, ShipNotificationStore, ShipNotificationSupportEmail, ShipmentCarrier, ShipmentGiftwrapCharge, ShipmentHandlingCharge, ShipmentInstructions, ShipmentIsInsured, ShipmentIsPending, ShipmentIsVoid, ShipmentMethod, ShipmentNumberOfPackages, ShipmentPrice, ShipmentPriceDiscount, ShipmentProcessor, ShipmentQuantity, ShipmentService, ShipmentShipDate, ShipmentShippingCharge, ShipmentTaxCharge, ShipmentTotalCharge, ShipmentTotalPaid, ShipmentTrackingNumber, ShipmentValue, ShipmentWeight, UserData}
            ' Rows.Add runs the constraint checks and raises the row-change events; if it throws,
            ' the row remains detached and nothing is returned.
            Me.Rows.Add(rowShipmentUpdatesRow)
            Return rowShipmentUpdatesRow
        End Function

        ''' <summary>
        ''' Looks the row up through the table's primary key, which must be these three columns in
        ''' this order; with no primary key, Find throws instead of returning. No match returns
        ''' Nothing. Matching follows the table's CaseSensitive, inherited as False from
        ''' ShipperDataset unless set, so StoreName "storea" finds "StoreA".
        ''' </summary>
        Public Function FindByStoreShipmentIDStoreNameShipmentIsBackorder( _
                    ByVal StoreShipmentID As String, _
                    ByVal StoreName As String, _
                    ByVal ShipmentIsBackorder As Boolean) As ShipmentUpdatesRow
            Return CType(Me.Rows.Find(New Object() {StoreShipmentID, StoreName, ShipmentIsBackorder}), ShipmentUpdatesRow)
        End Function

        ''' <summary>
        ''' Lets For Each walk Rows directly; items come back as Object and need a cast to
        ''' ShipmentUpdatesRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' MyBase.Clone creates the new table through CreateInstance and copies the schema but no
        ''' rows; InitVars then binds the clone's column fields to the columns the clone actually
        ''' holds.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ShipmentUpdatesDataTable = CType(MyBase.Clone, ShipmentUpdatesDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Clone and Copy call this to get an instance of the same class, which keeps the result
        ''' typed.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ShipmentUpdatesDataTable()
        End Function

        ''' <summary>
        ''' Looks up all 74 columns by name. It runs after Clone and, through
        ''' ShipperDataset.InitVars, after a schema has been merged into a table made by the copy
        ''' constructor; any name the schema lacks leaves its field Nothing.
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

    End Class

    Partial Public Class ShipmentUpdatesRow


        ''' <summary>
        ''' Reading a DBNull value makes the cast throw InvalidCastException, which is rethrown as
        ''' StrongTypingException with the original as inner exception; call IsShipmentWeightNull
        ''' first when the column may be null.
        ''' </summary>
        Public Property ShipmentWeight() As Double
            Get
                Try
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentWeightColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                ' Assigning goes through the row indexer, so it raises the row-change events and,
                ' outside BeginEdit, is checked against constraints at once.
                Me(Me.tableShipmentUpdates.ShipmentWeightColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' For a String column, DBNull still does not come back as Nothing: the conversion throws,
        ''' and the getter turns that into StrongTypingException just as the numeric getters do.
        ''' </summary>
        Public Property UserData() As String
            Get
                Try
                    Return CType(Me(Me.tableShipmentUpdates.UserDataColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableShipmentUpdates.UserDataColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Each Is...Null reads the current version of the row; on a row marked Deleted that
        ''' version is gone, and the call throws instead of returning.
        ''' </summary>
        Public Function IsShipmentIDNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentIDColumn)
        End Function

        ''' <summary>
        ''' Each Set...Null stores DBNull through the row indexer; a column whose AllowDBNull is
        ''' False refuses it with an exception.
        ''' </summary>
        Public Sub SetShipmentIDNull()
            Me(Me.tableShipmentUpdates.ShipmentIDColumn) = System.Convert.DBNull
        End Sub

        Public Function IsStageIDNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.StageIDColumn)
        End Function

        Public Sub SetStageIDNull()
            Me(Me.tableShipmentUpdates.StageIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' For a String column, IsOrderNumberNull separates a missing value from an empty string,
        ''' which is a stored value.
        ''' </summary>
        Public Function IsOrderNumberNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.OrderNumberColumn)
        End Function

        Public Sub SetOrderNumberNull()
            Me(Me.tableShipmentUpdates.OrderNumberColumn) = System.Convert.DBNull
        End Sub

        Public Function IsOrderIDNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.OrderIDColumn)
        End Function

        Public Sub SetOrderIDNull()
            Me(Me.tableShipmentUpdates.OrderIDColumn) = System.Convert.DBNull
        End Sub

        Public Function IsOrderDateNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.OrderDateColumn)
        End Function

        Public Sub SetOrderDateNull()
            Me(Me.tableShipmentUpdates.OrderDateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsOrderIsVoidNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.OrderIsVoidColumn)
        End Function

        Public Sub SetOrderIsVoidNull()
            Me(Me.tableShipmentUpdates.OrderIsVoidColumn) = System.Convert.DBNull
        End Sub

        Public Function IsPaymentIsPendingNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.PaymentIsPendingColumn)
        End Function

        Public Sub SetPaymentIsPendingNull()
            Me(Me.tableShipmentUpdates.PaymentIsPendingColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' ConflictType is an Integer column, so DBNull and 0 are different states: 0 is a stored
        ''' value, and DBNull means none is stored.
        ''' </summary>
        Public Function IsConflictTypeNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ConflictTypeColumn)
        End Function

        Public Sub SetConflictTypeNull()
            Me(Me.tableShipmentUpdates.ConflictTypeColumn) = System.Convert.DBNull
        End Sub

        Public Function IsConflictTextNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ConflictTextColumn)
        End Function

        Public Sub SetConflictTextNull()
            Me(Me.tableShipmentUpdates.ConflictTextColumn) = System.Convert.DBNull
        End Sub

        Public Function IsBillToCompanyNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.BillToCompanyColumn)
        End Function

        Public Sub SetBillToCompanyNull()
            Me(Me.tableShipmentUpdates.BillToCompanyColumn) = System.Convert.DBNull
        End Sub

        Public Function IsBillToAttentionNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.BillToAttentionColumn)
        End Function

        Public Sub SetBillToAttentionNull()
            Me(Me.tableShipmentUpdates.BillToAttentionColumn) = System.Convert.DBNull
        End Sub

        Public Function IsBillToAddress1Null() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.BillToAddress1Column)
        End Function

        Public Sub SetBillToAddress1Null()
            Me(Me.tableShipmentUpdates.BillToAddress1Column) = System.Convert.DBNull
        End Sub

        Public Function IsBillToAddress2Null() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.BillToAddress2Column)
        End Function

        Public Sub SetBillToAddress2Null()
            Me(Me.tableShipmentUpdates.BillToAddress2Column) = System.Convert.DBNull
        End Sub

        Public Function IsBillToCityNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.BillToCityColumn)
        End Function

        Public Sub SetBillToCityNull()
            Me(Me.tableShipmentUpdates.BillToCityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsBillToStateNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.BillToStateColumn)
        End Function

        Public Sub SetBillToStateNull()
            Me(Me.tableShipmentUpdates.BillToStateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsBillToZipNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.BillToZipColumn)
        End Function

        Public Sub SetBillToZipNull()
            Me(Me.tableShipmentUpdates.BillToZipColumn) = System.Convert.DBNull
        End Sub

        Public Function IsBillToCountryNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.BillToCountryColumn)
        End Function

        Public Sub SetBillToCountryNull()
            Me(Me.tableShipmentUpdates.BillToCountryColumn) = System.Convert.DBNull
        End Sub

        Public Function IsBillToPhoneNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.BillToPhoneColumn)
        End Function

        Public Sub SetBillToPhoneNull()
            Me(Me.tableShipmentUpdates.BillToPhoneColumn) = System.Convert.DBNull
        End Sub

        Public Function IsBillToFaxNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.BillToFaxColumn)
        End Function

        Public Sub SetBillToFaxNull()
            Me(Me.tableShipmentUpdates.BillToFaxColumn) = System.Convert.DBNull
        End Sub

        Public Function IsBillToEmailNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.BillToEmailColumn)
        End Function

        Public Sub SetBillToEmailNull()
            Me(Me.tableShipmentUpdates.BillToEmailColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipToCompanyNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipToCompanyColumn)
        End Function

        Public Sub SetShipToCompanyNull()
            Me(Me.tableShipmentUpdates.ShipToCompanyColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipToAttentionNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipToAttentionColumn)
        End Function

        Public Sub SetShipToAttentionNull()
            Me(Me.tableShipmentUpdates.ShipToAttentionColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipToAddress1Null() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipToAddress1Column)
        End Function

        Public Sub SetShipToAddress1Null()
            Me(Me.tableShipmentUpdates.ShipToAddress1Column) = System.Convert.DBNull
        End Sub

        Public Function IsShipToAddress2Null() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipToAddress2Column)
        End Function

        Public Sub SetShipToAddress2Null()
            Me(Me.tableShipmentUpdates.ShipToAddress2Column) = System.Convert.DBNull
        End Sub

        Public Function IsShipToCityNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipToCityColumn)
        End Function

        Public Sub SetShipToCityNull()
            Me(Me.tableShipmentUpdates.ShipToCityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipToStateNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipToStateColumn)
        End Function

        Public Sub SetShipToStateNull()
            Me(Me.tableShipmentUpdates.ShipToStateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipToZipNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipToZipColumn)
        End Function

        Public Sub SetShipToZipNull()
            Me(Me.tableShipmentUpdates.ShipToZipColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipToCountryNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipToCountryColumn)
        End Function

        Public Sub SetShipToCountryNull()
            Me(Me.tableShipmentUpdates.ShipToCountryColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipToPhoneNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipToPhoneColumn)
        End Function

        Public Sub SetShipToPhoneNull()
            Me(Me.tableShipmentUpdates.ShipToPhoneColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipToFaxNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipToFaxColumn)
        End Function

        Public Sub SetShipToFaxNull()
            Me(Me.tableShipmentUpdates.ShipToFaxColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipToEmailNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipToEmailColumn)
        End Function

        Public Sub SetShipToEmailNull()
            Me(Me.tableShipmentUpdates.ShipToEmailColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' For a Boolean column such as ShipToIsResidential, IsNull being True is not the same as
        ''' False; when the flag may be missing, both cases need testing.
        ''' </summary>
        Public Function IsShipToIsResidentialNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipToIsResidentialColumn)
        End Function

        Public Sub SetShipToIsResidentialNull()
            Me(Me.tableShipmentUpdates.ShipToIsResidentialColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipFromCompanyNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipFromCompanyColumn)
        End Function

        Public Sub SetShipFromCompanyNull()
            Me(Me.tableShipmentUpdates.ShipFromCompanyColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipFromAttentionNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipFromAttentionColumn)
        End Function

        Public Sub SetShipFromAttentionNull()
            Me(Me.tableShipmentUpdates.ShipFromAttentionColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipFromAddress1Null() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipFromAddress1Column)
        End Function

        Public Sub SetShipFromAddress1Null()
            Me(Me.tableShipmentUpdates.ShipFromAddress1Column) = System.Convert.DBNull
        End Sub

        Public Function IsShipFromAddress2Null() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipFromAddress2Column)
        End Function

        Public Sub SetShipFromAddress2Null()
            Me(Me.tableShipmentUpdates.ShipFromAddress2Column) = System.Convert.DBNull
        End Sub

        Public Function IsShipFromCityNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipFromCityColumn)
        End Function

        Public Sub SetShipFromCityNull()
            Me(Me.tableShipmentUpdates.ShipFromCityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipFromStateNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipFromStateColumn)
        End Function

        Public Sub SetShipFromStateNull()
            Me(Me.tableShipmentUpdates.ShipFromStateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipFromZipNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipFromZipColumn)
        End Function

        Public Sub SetShipFromZipNull()
            Me(Me.tableShipmentUpdates.ShipFromZipColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipFromCountryNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipFromCountryColumn)
        End Function

        Public Sub SetShipFromCountryNull()
            Me(Me.tableShipmentUpdates.ShipFromCountryColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipFromPhoneNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipFromPhoneColumn)
        End Function

        Public Sub SetShipFromPhoneNull()
            Me(Me.tableShipmentUpdates.ShipFromPhoneColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipFromFaxNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipFromFaxColumn)
        End Function

        Public Sub SetShipFromFaxNull()
            Me(Me.tableShipmentUpdates.ShipFromFaxColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipFromEmailNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipFromEmailColumn)
        End Function

        Public Sub SetShipFromEmailNull()
            Me(Me.tableShipmentUpdates.ShipFromEmailColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipNotificationIsRequestedNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipNotificationIsRequestedColumn)
        End Function

        Public Sub SetShipNotificationIsRequestedNull()
            Me(Me.tableShipmentUpdates.ShipNotificationIsRequestedColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipNotificationContactNameNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipNotificationContactNameColumn)
        End Function

        Public Sub SetShipNotificationContactNameNull()
            Me(Me.tableShipmentUpdates.ShipNotificationContactNameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipNotificationMemoNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipNotificationMemoColumn)
        End Function

        Public Sub SetShipNotificationMemoNull()
            Me(Me.tableShipmentUpdates.ShipNotificationMemoColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipNotificationStoreNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipNotificationStoreColumn)
        End Function

        Public Sub SetShipNotificationStoreNull()
            Me(Me.tableShipmentUpdates.ShipNotificationStoreColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipNotificationSupportEmailNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipNotificationSupportEmailColumn)
        End Function

        Public Sub SetShipNotificationSupportEmailNull()
            Me(Me.tableShipmentUpdates.ShipNotificationSupportEmailColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentCarrierNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentCarrierColumn)
        End Function

        Public Sub SetShipmentCarrierNull()
            Me(Me.tableShipmentUpdates.ShipmentCarrierColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tells a missing charge (DBNull) apart from a stored Decimal charge of 0.
        ''' </summary>
        Public Function IsShipmentGiftwrapChargeNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentGiftwrapChargeColumn)
        End Function

        Public Sub SetShipmentGiftwrapChargeNull()
            Me(Me.tableShipmentUpdates.ShipmentGiftwrapChargeColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentHandlingChargeNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentHandlingChargeColumn)
        End Function

        Public Sub SetShipmentHandlingChargeNull()
            Me(Me.tableShipmentUpdates.ShipmentHandlingChargeColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentInstructionsNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentInstructionsColumn)
        End Function

        Public Sub SetShipmentInstructionsNull()
            Me(Me.tableShipmentUpdates.ShipmentInstructionsColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentIsInsuredNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentIsInsuredColumn)
        End Function

        Public Sub SetShipmentIsInsuredNull()
            Me(Me.tableShipmentUpdates.ShipmentIsInsuredColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentIsPendingNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentIsPendingColumn)
        End Function

        Public Sub SetShipmentIsPendingNull()
            Me(Me.tableShipmentUpdates.ShipmentIsPendingColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentIsVoidNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentIsVoidColumn)
        End Function

        Public Sub SetShipmentIsVoidNull()
            Me(Me.tableShipmentUpdates.ShipmentIsVoidColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentMethodNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentMethodColumn)
        End Function

        Public Sub SetShipmentMethodNull()
            Me(Me.tableShipmentUpdates.ShipmentMethodColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The full-row Add overload always stores a number here, so after that overload only
        ''' SetShipmentNumberOfPackagesNull can leave this column DBNull.
        ''' </summary>
        Public Function IsShipmentNumberOfPackagesNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentNumberOfPackagesColumn)
        End Function

        Public Sub SetShipmentNumberOfPackagesNull()
            Me(Me.tableShipmentUpdates.ShipmentNumberOfPackagesColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentPriceNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentPriceColumn)
        End Function

        Public Sub SetShipmentPriceNull()
            Me(Me.tableShipmentUpdates.ShipmentPriceColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentPriceDiscountNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentPriceDiscountColumn)
        End Function

        Public Sub SetShipmentPriceDiscountNull()
            Me(Me.tableShipmentUpdates.ShipmentPriceDiscountColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentProcessorNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentProcessorColumn)
        End Function

        Public Sub SetShipmentProcessorNull()
            Me(Me.tableShipmentUpdates.ShipmentProcessorColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentQuantityNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentQuantityColumn)
        End Function

        Public Sub SetShipmentQuantityNull()
            Me(Me.tableShipmentUpdates.ShipmentQuantityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentServiceNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentServiceColumn)
        End Function

        Public Sub SetShipmentServiceNull()
            Me(Me.tableShipmentUpdates.ShipmentServiceColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull and Date.MinValue are different states for the ship date, and the full-row Add
        ''' overload stores Date.MinValue as given rather than DBNull.
        ''' </summary>
        Public Function IsShipmentShipDateNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentShipDateColumn)
        End Function

        Public Sub SetShipmentShipDateNull()
            Me(Me.tableShipmentUpdates.ShipmentShipDateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentShippingChargeNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentShippingChargeColumn)
        End Function

        Public Sub SetShipmentShippingChargeNull()
            Me(Me.tableShipmentUpdates.ShipmentShippingChargeColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentTaxChargeNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentTaxChargeColumn)
        End Function

        Public Sub SetShipmentTaxChargeNull()
            Me(Me.tableShipmentUpdates.ShipmentTaxChargeColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentTotalChargeNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentTotalChargeColumn)
        End Function

        Public Sub SetShipmentTotalChargeNull()
            Me(Me.tableShipmentUpdates.ShipmentTotalChargeColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentTotalPaidNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentTotalPaidColumn)
        End Function

        Public Sub SetShipmentTotalPaidNull()
            Me(Me.tableShipmentUpdates.ShipmentTotalPaidColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentTrackingNumberNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentTrackingNumberColumn)
        End Function

        Public Sub SetShipmentTrackingNumberNull()
            Me(Me.tableShipmentUpdates.ShipmentTrackingNumberColumn) = System.Convert.DBNull
        End Sub

        Public Function IsShipmentValueNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentValueColumn)
        End Function

        Public Sub SetShipmentValueNull()
            Me(Me.tableShipmentUpdates.ShipmentValueColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Test this before reading ShipmentWeight, whose getter throws on DBNull.
        ''' </summary>
        Public Function IsShipmentWeightNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentWeightColumn)
        End Function

        Public Sub SetShipmentWeightNull()
            Me(Me.tableShipmentUpdates.ShipmentWeightColumn) = System.Convert.DBNull
        End Sub

        Public Function IsUserDataNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.UserDataColumn)
        End Function

        ''' <summary>
        ''' After SetUserDataNull, IsUserDataNull returns True and the UserData getter throws
        ''' StrongTypingException instead of returning Nothing.
        ''' </summary>
        Public Sub SetUserDataNull()
            Me(Me.tableShipmentUpdates.UserDataColumn) = System.Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Event data for the typed ShipmentUpdates row events: it holds the row and the DataRowAction
    ''' passed to the constructor, both fixed for the life of the object.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ShipmentUpdatesRowChangeEvent
        Inherits EventArgs

        Private eventRow As ShipmentUpdatesRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ShipmentUpdatesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ShipmentUpdatesRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

    End Class

    Partial Public Class ItemGiftWrapsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column handles, created by InitClass for a new table and rebound by name in InitVars;
        ''' GiftWrapID and StoreName together form the primary key.
        ''' </summary>
        Private columnGiftWrapID As DataColumn
        Private columnStoreName As DataColumn
        Private columnItemID As DataColumn
        Private columnWrapTo As DataColumn
        Private columnWrapFrom As DataColumn
        Private columnMessage As DataColumn

        ''' <summary>
        ''' Raised by the OnRow overrides below after the base DataTable event, with the row already
        ''' cast to ItemGiftWrapsRow.
        ''' </summary>
        Public Event ItemGiftWrapsRowChanged As ItemGiftWrapsRowChangeEventHandler
        Public Event ItemGiftWrapsRowChanging As ItemGiftWrapsRowChangeEventHandler
        Public Event ItemGiftWrapsRowDeleted As ItemGiftWrapsRowChangeEventHandler
        Public Event ItemGiftWrapsRowDeleting As ItemGiftWrapsRowChangeEventHandler

        ''' <summary>
        ''' Creates the table with its six columns, its key and the auto-increment setup.
        ''' </summary>
        Friend Sub New()
            MyBase.New("ItemGiftWraps")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copy constructor used when a schema is read back: it takes over the table-level
        ''' settings of the given table but adds no columns; InitVars binds them later.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            ' Copies table-level settings under the same rule as the Shipments copy constructor.
            ' The key and auto-increment settings then come from the merged schema, because this
            ' constructor does not call InitClass.
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' GiftWrapID is auto-incremented, read-only once its row is in the table, and the first
        ''' part of the primary key.
        ''' </summary>
        Friend ReadOnly Property GiftWrapIDColumn() As DataColumn
            Get
                Return Me.columnGiftWrapID
            End Get
        End Property

        Friend ReadOnly Property StoreNameColumn() As DataColumn
            Get
                Return Me.columnStoreName
            End Get
        End Property

        ''' <summary>
        ''' ItemID, together with StoreName, is the child side of the ItemsItemGiftWraps link to
        ''' Items.
        ''' </summary>
        Friend ReadOnly Property ItemIDColumn() As DataColumn
            Get
                Return Me.columnItemID
            End Get
        End Property

        Friend ReadOnly Property WrapToColumn() As DataColumn
            Get
                Return Me.columnWrapTo
            End Get
        End Property

        Friend ReadOnly Property WrapFromColumn() As DataColumn
            Get
                Return Me.columnWrapFrom
            End Get
        End Property

        Friend ReadOnly Property MessageColumn() As DataColumn
            Get
                Return Me.columnMessage
            End Get
        End Property

        ''' <summary>
        ''' Typed indexer; the cast holds because every row of this table is built by
        ''' NewRowFromBuilder.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ItemGiftWrapsRow
            Get
                Return CType(Me.Rows(index), ItemGiftWrapsRow)
            End Get
        End Property

        ''' <summary>
        ''' The row must come from this table, for example through NewItemGiftWrapsRow. Rows.Add
        ''' checks the primary key and, while the dataset enforces constraints, the link to Items.
        ''' It throws on a duplicate GiftWrapID and StoreName pair, or on an ItemID and StoreName
        ''' pair with no matching item.
        ''' </summary>
        Public Overloads Sub AddItemGiftWrapsRow(ByVal row As ItemGiftWrapsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' There is no GiftWrapID parameter because the column numbers itself: in a new table with
        ''' seed 1 and the default step of 1, the first row gets 1 and the next gets 2, whatever its
        ''' StoreName. ItemID is an Integer, so the row always names an item, and with constraints
        ''' enforced that item must exist with the same StoreName.
        ''' </summary>
        Public Overloads Function AddItemGiftWrapsRow( _
                    ByVal StoreName As String, _
                    ByVal ItemID As Integer, _
                    ByVal WrapTo As String, _
                    ByVal WrapFrom As String, _
                    ByVal Message As String) As ItemGiftWrapsRow
            Dim rowItemGiftWrapsRow As ItemGiftWrapsRow = CType(Me.NewRow, ItemGiftWrapsRow)
            ' Values go by position, in the column order of InitClass; Nothing lets GiftWrapID count up.
            rowItemGiftWrapsRow.ItemArray = New Object() {Nothing, StoreName, ItemID, WrapTo, WrapFrom, Message}
            ' Adding raises RowChanging and RowChanged, so the typed events below fire from inside
            ' this call.
            Me.Rows.Add(rowItemGiftWrapsRow)
            Return rowItemGiftWrapsRow
        End Function

        ''' <summary>
        ''' Looks the row up through the primary key set in InitClass, with values in key order,
        ''' GiftWrapID then StoreName, and returns Nothing when no row matches. StoreName matches
        ''' without regard to case while the table is not case-sensitive.
        ''' </summary>
        Public Function FindByGiftWrapIDStoreName( _
                    ByVal GiftWrapID As Integer, _
                    ByVal StoreName As String) As ItemGiftWrapsRow
            Return CType(Me.Rows.Find(New Object() {GiftWrapID, StoreName}), ItemGiftWrapsRow)
        End Function

        ''' <summary>
        ''' Enumerates Rows, including rows marked Deleted.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' InitVars rebinds the clone's column fields, by name, to the columns the clone actually
        ''' holds.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ItemGiftWrapsDataTable = CType(MyBase.Clone, ItemGiftWrapsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Returning the typed class keeps Clone and Copy typed; the instance comes from the
        ''' parameterless constructor and so goes through InitClass.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ItemGiftWrapsDataTable()
        End Function

        ''' <summary>
        ''' Rebinds all six fields by name; InitClass sets the same fields directly.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnGiftWrapID = MyBase.Columns("GiftWrapID")
            Me.columnStoreName = MyBase.Columns("StoreName")
            Me.columnItemID = MyBase.Columns("ItemID")
            Me.columnWrapTo = MyBase.Columns("WrapTo")
            Me.columnWrapFrom = MyBase.Columns("WrapFrom")
            Me.columnMessage = MyBase.Columns("Message")
        End Sub

        ''' <summary>
        ''' The column order here fixes the ItemArray positions used by AddItemGiftWrapsRow:
        ''' GiftWrapID 0, StoreName 1, ItemID 2, WrapTo 3, WrapFrom 4, Message 5.
        ''' </summary>
        Private Sub InitClass()
            Me.columnGiftWrapID = New DataColumn("GiftWrapID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGiftWrapID)
            Me.columnStoreName = New DataColumn("StoreName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoreName)
            Me.columnItemID = New DataColumn("ItemID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemID)
            Me.columnWrapTo = New DataColumn("WrapTo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrapTo)
            Me.columnWrapFrom = New DataColumn("WrapFrom", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrapFrom)
            Me.columnMessage = New DataColumn("Message", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMessage)
            ' True makes this unique constraint the primary key, which FindByGiftWrapIDStoreName
            ' needs. Uniqueness applies to the pair, not to GiftWrapID alone.
            Me.Constraints.Add(New UniqueConstraint("ItemGiftWrapsKey", New DataColumn() {Me.columnGiftWrapID, Me.columnStoreName}, True))
            ' Numbering starts at 1 and steps by 1; the value is assigned when NewRow builds the
            ' row, before it is added.
            Me.columnGiftWrapID.AutoIncrement = True
            Me.columnGiftWrapID.AutoIncrementSeed = 1
            ' Both key columns reject DBNull, so a row without a StoreName cannot be added.
            Me.columnGiftWrapID.AllowDBNull = False
            Me.columnStoreName.AllowDBNull = False
            ' ReadOnly blocks changes once the row is in the table: the GiftWrapID setter then
            ' throws, while a detached row can still take a value.
            Me.columnGiftWrapID.ReadOnly = True
        End Sub

        ''' <summary>
        ''' Returns a detached row with its GiftWrapID already drawn; add it with
        ''' AddItemGiftWrapsRow.
        ''' </summary>
        Public Function NewItemGiftWrapsRow() As ItemGiftWrapsRow
            Return CType(Me.NewRow, ItemGiftWrapsRow)
        End Function

        ''' <summary>
        ''' DataTable calls this for every row it creates, including rows loaded by Merge or
        ''' ReadXml, which is what makes the casts in this class hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ItemGiftWrapsRow(builder)
        End Function

        ''' <summary>
        ''' Tells DataTable which row type to use when it builds row arrays, such as those returned
        ''' by Select.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ItemGiftWrapsRow)
        End Function

        ''' <summary>
        ''' The base call comes first, so plain RowChanged handlers run before the typed
        ''' ItemGiftWrapsRowChanged handlers.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ItemGiftWrapsRowChanged(Me, New ItemGiftWrapsRowChangeEvent(CType(e.Row, ItemGiftWrapsRow), e.Action))
        End Sub

        ''' <summary>
        ''' An exception from a RowChanging handler, typed or not, stops the change before it is
        ''' applied.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ItemGiftWrapsRowChanging(Me, New ItemGiftWrapsRowChangeEvent(CType(e.Row, ItemGiftWrapsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised once the row is marked Deleted, when its current values can no longer be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ItemGiftWrapsRowDeleted(Me, New ItemGiftWrapsRowChangeEvent(CType(e.Row, ItemGiftWrapsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the delete, while the row's values are still readable; a handler that
        ''' throws stops the delete.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ItemGiftWrapsRowDeleting(Me, New ItemGiftWrapsRowChangeEvent(CType(e.Row, ItemGiftWrapsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Rows.Remove deletes and accepts in one step, so the row vanishes without a Deleted state
        ''' left for a diffgram or a later RejectChanges.
        ''' </summary>
        Public Sub RemoveItemGiftWrapsRow(ByVal row As ItemGiftWrapsRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Partial Public Class ItemGiftWrapsRow
        Inherits DataRow

        ''' <summary>
        ''' Cached owning table, set once at construction; the properties read their column handles
        ''' through it.
        ''' </summary>
        Private tableItemGiftWraps As ItemGiftWrapsDataTable

        ''' <summary>
        ''' Rows are created only through NewRowFromBuilder, and the builder ties each row to this
        ''' table.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableItemGiftWraps = CType(Me.Table, ItemGiftWrapsDataTable)
        End Sub

        ''' <summary>
        ''' There is no DBNull guard here because the column disallows DBNull, so a row in the table
        ''' always has a number. Setting it works only before the row is added, since the column is
        ''' ReadOnly afterwards.
        ''' </summary>
        Public Property GiftWrapID() As Integer
            Get
                Return CType(Me(Me.tableItemGiftWraps.GiftWrapIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableItemGiftWraps.GiftWrapIDColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Also unguarded, as StoreName rejects DBNull. It is part of both the primary key and the
        ''' link to Items, so while constraints are enforced a new value must match an item's
        ''' StoreName with the same ItemID.
        ''' </summary>
        Public Property StoreName() As String
            Get
                Return CType(Me(Me.tableItemGiftWraps.StoreNameColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tableItemGiftWraps.StoreNameColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' ItemID may be DBNull; reading it then throws StrongTypingException, so check
        ''' IsItemIDNull first.
        ''' </summary>
        Public Property ItemID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableItemGiftWraps.ItemIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableItemGiftWraps.ItemIDColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' WrapTo, WrapFrom and Message are String columns with no constraints set in InitClass;
        ''' each getter throws on DBNull the same way ItemID does.
        ''' </summary>
        Public Property WrapTo() As String
            Get
                Try
                    Return CType(Me(Me.tableItemGiftWraps.WrapToColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableItemGiftWraps.WrapToColumn) = Value
            End Set
        End Property

        Public Property WrapFrom() As String
            Get
                Try
                    Return CType(Me(Me.tableItemGiftWraps.WrapFromColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableItemGiftWraps.WrapFromColumn) = Value
            End Set
        End Property

        Public Property Message() As String
            Get
                Try
                    Return CType(Me(Me.tableItemGiftWraps.MessageColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableItemGiftWraps.MessageColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Navigates the ItemsItemGiftWraps relation, found by name on the table. Getting it
        ''' returns the Items row whose ItemID and StoreName equal this row's, or Nothing when none
        ''' does. Setting it copies the parent's ItemID and StoreName into this row, so a parent
        ''' with ItemID 7 and StoreName "StoreA" leaves the row holding 7 and "StoreA".
        ''' </summary>
        Public Property ItemsRowParent() As ItemsRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ItemsItemGiftWraps")), ItemsRow)
            End Get
            Set(ByVal Value As ItemsRow)
                Me.SetParentRow(Value, Me.Table.ParentRelations("ItemsItemGiftWraps"))
            End Set
        End Property

        ''' <summary>
        ''' While ItemID is DBNull, ItemsRowParent returns Nothing, since no item can match a null
        ''' ItemID.
        ''' </summary>
        Public Function IsItemIDNull() As Boolean
            Return Me.IsNull(Me.tableItemGiftWraps.ItemIDColumn)
        End Function

        ''' <summary>
        ''' Clearing ItemID detaches the wrap from its item without removing the row.
        ''' </summary>
        Public Sub SetItemIDNull()
            Me(Me.tableItemGiftWraps.ItemIDColumn) = System.Convert.DBNull
        End Sub

        Public Function IsWrapToNull() As Boolean
            Return Me.IsNull(Me.tableItemGiftWraps.WrapToColumn)
        End Function

        Public Sub SetWrapToNull()
            Me(Me.tableItemGiftWraps.WrapToColumn) = System.Convert.DBNull
        End Sub

        Public Function IsWrapFromNull() As Boolean
            Return Me.IsNull(Me.tableItemGiftWraps.WrapFromColumn)
        End Function

        Public Sub SetWrapFromNull()
            Me(Me.tableItemGiftWraps.WrapFromColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMessageNull() As Boolean
            Return Me.IsNull(Me.tableItemGiftWraps.MessageColumn)
        End Function

        Public Sub SetMessageNull()
            Me(Me.tableItemGiftWraps.MessageColumn) = System.Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Event data for the typed gift-wrap events, built by the OnRow overrides above from the row
    ''' and action of the DataTable event.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ItemGiftWrapsRowChangeEvent
        Inherits EventArgs

        Private eventRow As ItemGiftWrapsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ItemGiftWrapsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ItemGiftWrapsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

    End Class

End Class

End Namespace
