' Exposes the cells of a shipment-update data row as typed properties, so callers can read and
' write ship-to, ship-from, notification and shipment fields without indexing the row by column or
' casting. Every getter fetches its column object through tableShipmentUpdates and converts the
' stored Object with CType. It turns an InvalidCastException, which a DBNull cell produces, into a
' StrongTypingException that keeps the original as InnerException. Every setter writes straight
' through the DataRow indexer, so the usual DataRow column rules and table events apply.
' tableShipmentUpdates must be set before any property is touched, because each accessor
' dereferences it.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data


Namespace ShipperService
Partial Public Class ShipperDataset
    Inherits DataSet
    
    Partial Public Class ShipmentUpdatesRow
        Inherits DataRow
        
        ''' <summary>
        ''' Like every String property here, reading a DBNull cell throws instead of returning
        ''' Nothing or an empty string. Code that allows a missing attention line must check the
        ''' row's IsNull for this column before reading it.
        ''' </summary>
        Public Property ShipToAttention() As String
            Get
                ' Only InvalidCastException is caught. Other failures from the indexer pass
                ' through unwrapped, for example DeletedRowInaccessibleException when the row has
                ' been deleted.
                Try 
                    ' Indexing by the DataColumn object skips a name lookup on each read. It
                    ' returns the Default row version, which is the proposed value while an edit
                    ' is open and the current value otherwise.
                    Return CType(Me(Me.tableShipmentUpdates.ShipToAttentionColumn),String)
                Catch e As InvalidCastException
                    ' Example: a row added without a ship-to attention value, whose column has no
                    ' default, holds DBNull. CType to String then fails with InvalidCastException,
                    ' and the caller receives this StrongTypingException. The same message is used
                    ' whatever value failed to convert, so inspect InnerException for the actual
                    ' cause.
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                ' On a row attached to a table, writing through the indexer raises the
                ' ColumnChanging and ColumnChanged events and moves an Unchanged row to Modified.
                ' Handlers on those events therefore run for each property set in this class.
                Me(Me.tableShipmentUpdates.ShipToAttentionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Address lines one and two are separate cells with separate DBNull state. A blank second
        ''' line stored as DBNull makes ShipToAddress2 throw while ShipToAddress1 still reads
        ''' normally.
        ''' </summary>
        Public Property ShipToAddress1() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipToAddress1Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToAddress1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Callers that format a full address should read the second line behind an IsNull check,
        ''' because it is the cell most likely to be empty.
        ''' </summary>
        Public Property ShipToAddress2() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipToAddress2Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToAddress2Column) = value
            End Set
        End Property
        
        Public Property ShipToCity() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipToCityColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToCityColumn) = value
            End Set
        End Property
        
        Public Property ShipToState() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipToStateColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToStateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing here parses, trims or validates the postal code. The string goes to the row as
        ''' given, and any checking is left to the column and its table.
        ''' </summary>
        Public Property ShipToZip() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipToZipColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToZipColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Country is free text with no lookup or normalisation. Two rows may hold different
        ''' spellings of the same country, and this property returns each exactly as stored.
        ''' </summary>
        Public Property ShipToCountry() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipToCountryColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToCountryColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Phone, fax and email setters do no format checks. Whatever string the caller passes is
        ''' handed to the indexer unchanged.
        ''' </summary>
        Public Property ShipToPhone() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipToPhoneColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToPhoneColumn) = value
            End Set
        End Property
        
        Public Property ShipToFax() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipToFaxColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToFaxColumn) = value
            End Set
        End Property
        
        Public Property ShipToEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipToEmailColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToEmailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Boolean cannot be Nothing, so a DBNull cell has no False fallback: the getter throws.
        ''' Code that treats a missing flag as non-residential must test IsNull first.
        ''' </summary>
        Public Property ShipToIsResidential() As Boolean
            Get
                Try 
                    ' CType from Object to Boolean uses the Visual Basic runtime conversion. If
                    ' the cell held the string "True" it would parse to True, and a nonzero number
                    ' would give True, instead of throwing.
                    Return CType(Me(Me.tableShipmentUpdates.ShipToIsResidentialColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipToIsResidentialColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The ship-from properties mirror the ship-to set field for field, with two differences:
        ''' the sender has a company cell and no residential flag, and the recipient has no company
        ''' cell.
        ''' </summary>
        Public Property ShipFromCompany() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromCompanyColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromCompanyColumn) = value
            End Set
        End Property
        
        Public Property ShipFromAttention() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromAttentionColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromAttentionColumn) = value
            End Set
        End Property
        
        Public Property ShipFromAddress1() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromAddress1Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Each setter writes one cell, so changing a whole address takes several writes.
                ' Calling BeginEdit on the row first holds the values as proposed and defers
                ' RowChanging and RowChanged until EndEdit, while the getters here read back the
                ' proposed values in the meantime.
                Me(Me.tableShipmentUpdates.ShipFromAddress1Column) = value
            End Set
        End Property
        
        Public Property ShipFromAddress2() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromAddress2Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromAddress2Column) = value
            End Set
        End Property
        
        Public Property ShipFromCity() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromCityColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromCityColumn) = value
            End Set
        End Property
        
        Public Property ShipFromState() As String
            Get
                Try 
                    ' The state value is returned exactly as stored. No abbreviation or case
                    ' mapping happens, so "ny" and "NY" remain different values.
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromStateColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromStateColumn) = value
            End Set
        End Property
        
        Public Property ShipFromZip() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromZipColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromZipColumn) = value
            End Set
        End Property
        
        Public Property ShipFromCountry() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromCountryColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromCountryColumn) = value
            End Set
        End Property
        
        Public Property ShipFromPhone() As String
            Get
                Try 
                    ' Phone numbers are kept as strings, so separators and extension text survive
                    ' a round trip through getter and setter unchanged.
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromPhoneColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromPhoneColumn) = value
            End Set
        End Property
        
        Public Property ShipFromFax() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromFaxColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromFaxColumn) = value
            End Set
        End Property
        
        Public Property ShipFromEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromEmailColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromEmailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The notification flag is stored independently of the contact, memo, store and support
        ''' email cells. Nothing here requires those cells to be filled when the flag is True or
        ''' cleared when it is False.
        ''' </summary>
        Public Property ShipNotificationIsRequested() As Boolean
            Get
                Try 
                    ' A stored integer such as 0 or 1 converts through the Visual Basic runtime to
                    ' False or True. A DBNull cell still ends in StrongTypingException.
                    Return CType(Me(Me.tableShipmentUpdates.ShipNotificationIsRequestedColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipNotificationIsRequestedColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationContactName() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipNotificationContactNameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipNotificationContactNameColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationMemo() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipNotificationMemoColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipNotificationMemoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like every String getter, reading an unset store cell throws. Notification code that
        ''' reads the store name must either guarantee it is set or check IsNull.
        ''' </summary>
        Public Property ShipNotificationStore() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipNotificationStoreColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipNotificationStoreColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationSupportEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipNotificationSupportEmailColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipNotificationSupportEmailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Carrier, method, service and processor are four free-text cells. The row does not check
        ''' that they agree with one another.
        ''' </summary>
        Public Property ShipmentCarrier() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentCarrierColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentCarrierColumn) = value
            End Set
        End Property
        
        Public Property ShipmentGiftwrapCharge() As Decimal
            Get
                Try 
                    ' If the cell held a Double, CType would convert it to Decimal, so 4.75 reads
                    ' back as 4.75D. A value outside Decimal's range raises OverflowException,
                    ' which this Catch does not wrap.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentGiftwrapChargeColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentGiftwrapChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentHandlingCharge() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentHandlingChargeColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentHandlingChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentInstructions() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentInstructionsColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentInstructionsColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The insured flag and ShipmentValue are separate cells. Setting one does not change the
        ''' other, so a row can be marked insured while its value cell is still DBNull.
        ''' </summary>
        Public Property ShipmentIsInsured() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentIsInsuredColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentIsInsuredColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Pending and void are independent Boolean cells, and no rule here makes them exclusive. A
        ''' row can hold True in both, so code that classifies a shipment must decide which flag
        ''' wins.
        ''' </summary>
        Public Property ShipmentIsPending() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentIsPendingColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentIsPendingColumn) = value
            End Set
        End Property
        
        Public Property ShipmentIsVoid() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentIsVoidColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentIsVoidColumn) = value
            End Set
        End Property
        
        Public Property ShipmentMethod() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentMethodColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentMethodColumn) = value
            End Set
        End Property
        
        Public Property ShipmentNumberOfPackages() As Integer
            Get
                Try 
                    ' CType to Integer on a fractional stored value rounds to the nearest integer
                    ' with halves going to even. For example, 2.5 gives 2 and 3.5 gives 4, rather
                    ' than truncating.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentNumberOfPackagesColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentNumberOfPackagesColumn) = value
            End Set
        End Property
        
        Public Property ShipmentPrice() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentPriceColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentPriceColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The discount is its own cell and is never subtracted from ShipmentPrice here. Both
        ''' properties return exactly what is stored, so a net price such as 40.00 minus 5.00,
        ''' giving 35.00, is the caller's to compute.
        ''' </summary>
        Public Property ShipmentPriceDiscount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentPriceDiscountColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentPriceDiscountColumn) = value
            End Set
        End Property
        
        Public Property ShipmentProcessor() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentProcessorColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentProcessorColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Quantity and number of packages are separate Integer cells with no link between them.
        ''' Zero or negative values are passed to the row as given, since the setter does no range
        ''' check.
        ''' </summary>
        Public Property ShipmentQuantity() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentQuantityColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentQuantityColumn) = value
            End Set
        End Property
        
        Public Property ShipmentService() As String
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentServiceColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentServiceColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The Date property returns the stored value with any time-of-day portion. Nothing here
        ''' truncates it to a calendar date or converts between time zones.
        ''' </summary>
        Public Property ShipmentShipDate() As Date
            Get
                Try 
                    ' A DBNull ship date cannot map to Date, because Date is a value type. An
                    ' unshipped row therefore makes this getter throw rather than return a default
                    ' date.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentShipDateColumn),Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentShipDateColumn) = value
            End Set
        End Property
        
        Public Property ShipmentShippingCharge() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentShippingChargeColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentShippingChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentTaxCharge() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentTaxChargeColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentTaxChargeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The total charge is a stored cell, not a sum computed here. Changing the gift-wrap,
        ''' handling, shipping or tax charge leaves ShipmentTotalCharge at its old value until it is
        ''' written explicitly.
        ''' </summary>
        Public Property ShipmentTotalCharge() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentTotalChargeColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentTotalChargeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Total paid and total charge are independent cells, so any balance is the caller's
        ''' arithmetic. For example, 25.00 charged and 20.00 paid leaves 5.00, and nothing here
        ''' records or enforces it.
        ''' </summary>
        Public Property ShipmentTotalPaid() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentTotalPaidColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentTotalPaidColumn) = value
            End Set
        End Property
        
        Public Property ShipmentTrackingNumber() As String
            Get
                Try 
                    ' A shipment with no tracking number yet holds DBNull here. Reading it throws
                    ' StrongTypingException, so display or lookup code should check IsNull before
                    ' calling this getter.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentTrackingNumberColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentTrackingNumberColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The declared value is separate from the price and charge cells, and none of the Decimal
        ''' properties in this class is derived from another.
        ''' </summary>
        Public Property ShipmentValue() As Decimal
            Get
                Try 
                    ' Decimal conversion keeps base-ten amounts exact, so a stored 0.10 reads back
                    ' as exactly 0.10 rather than a nearby binary fraction.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentValueColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentValueColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
