Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlTypes

Namespace ShipperService
    
    Partial Public Class ShipperDataset
        Inherits DataSet
        
        Partial Public Class ShipmentConflictsRow
            Inherits DataRow
            
            ''' <summary>
            ''' Like every property of this row, this one keeps no storage of its own. It reads and
            ''' writes through the column object held by the owning table, so the value returned is
            ''' whatever the row holds at that moment. The row must belong to a table that defines
            ''' this column.
            ''' </summary>
            Public Property ShipToAttention() As String
                Get
                    ' Every getter follows the same pattern. It reads the raw Object from the row
                    ' and casts it to the property type. A DBNull value cannot be cast, and the
                    ' resulting InvalidCastException is rethrown as StrongTypingException. There
                    ' is no default value: an empty column never yields Nothing, an empty string,
                    ' zero or False. Callers that may see empty columns have to test the row for
                    ' DBNull before reading.
                    Try 
                        ' Inside a BeginEdit block the indexer returns the proposed value, so a
                        ' value assigned earlier in the same edit is already visible here. Outside
                        ' an edit it returns the current value.
                        Return CType(Me(Me.tableShipmentConflicts.ShipToAttentionColumn),String)
                    Catch e As InvalidCastException
                        ' Any InvalidCastException is reported with this message, not only one
                        ' caused by DBNull. A stored value that cannot convert to the property
                        ' type also ends up here, and the original exception is kept as the inner
                        ' exception to tell the two apart. Exceptions of any other type pass
                        ' through unchanged.
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' The setters do no validation of their own and accept any value of the
                    ' property type. Assigning goes through the DataRow indexer, so the table's
                    ' column-change events fire and an unchanged row becomes Modified. Any
                    ' constraint or read-only violation surfaces from that indexer.
                    Me(Me.tableShipmentConflicts.ShipToAttentionColumn) = value
                End Set
            End Property
            
            Public Property ShipToAddress1() As String
                Get
                    ' On a row that has been deleted, the indexer throws
                    ' DeletedRowInaccessibleException before any cast happens. That exception is
                    ' not an InvalidCastException, so it leaves this getter as it is rather than
                    ' as StrongTypingException.
                    Try 
                        ' Option Strict Off is set for this file, and CType from Object to String
                        ' follows Visual Basic conversion rules. A non-string value held in the
                        ' column is therefore turned into text instead of being rejected: a stored
                        ' Integer 12 reads back as "12".
                        Return CType(Me(Me.tableShipmentConflicts.ShipToAddress1Column),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' The text is written as given, with no trimming and no length check in this
                    ' setter. If the column has a MaxLength, the indexer enforces it and throws
                    ' ArgumentException for longer text.
                    Me(Me.tableShipmentConflicts.ShipToAddress1Column) = value
                End Set
            End Property
            
            ''' <summary>
            ''' If no second address line is stored as DBNull, this getter throws rather than
            ''' returning an empty string. The same holds for the sender's second line.
            ''' </summary>
            Public Property ShipToAddress2() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipToAddress2Column),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' Any string passed here is stored as text, including one of zero length, and
                    ' it reads back without throwing. Only a DBNull written through the row
                    ' indexer makes the getter throw.
                    Me(Me.tableShipmentConflicts.ShipToAddress2Column) = value
                End Set
            End Property
            
            Public Property ShipToCity() As String
                Get
                    Try 
                        ' The cast is the only processing done on read. No case folding or
                        ' whitespace trimming happens, so comparisons against this value see
                        ' exactly the stored text.
                        Return CType(Me(Me.tableShipmentConflicts.ShipToCityColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' A handler on the table's ColumnChanging event can replace the proposed
                    ' value. The value read back afterwards may therefore differ from the value
                    ' assigned here.
                    Me(Me.tableShipmentConflicts.ShipToCityColumn) = value
                End Set
            End Property
            
            Public Property ShipToState() As String
                Get
                    Try 
                        ' The state text is not checked against the country column or any list.
                        ' Any length or format is accepted, subject only to the column's own
                        ' constraints.
                        Return CType(Me(Me.tableShipmentConflicts.ShipToStateColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipToStateColumn) = value
                End Set
            End Property
            
            Public Property ShipToZip() As String
                Get
                    Try 
                        ' The postal code is kept as String, so a code such as 01234 keeps its
                        ' leading zero. Conversion to a numeric type would have reduced it to
                        ' 1234.
                        Return CType(Me(Me.tableShipmentConflicts.ShipToZipColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipToZipColumn) = value
                End Set
            End Property
            
            Public Property ShipToCountry() As String
                Get
                    Try 
                        ' No lookup or code check is applied to the country. A full name and an
                        ' abbreviation are both stored and read back exactly as written.
                        Return CType(Me(Me.tableShipmentConflicts.ShipToCountryColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipToCountryColumn) = value
                End Set
            End Property
            
            Public Property ShipToPhone() As String
                Get
                    Try 
                        ' Phone, fax and e-mail values for both parties are returned as stored
                        ' text. This code applies no format check or normalization to them.
                        Return CType(Me(Me.tableShipmentConflicts.ShipToPhoneColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipToPhoneColumn) = value
                End Set
            End Property
            
            Public Property ShipToFax() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipToFaxColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' For a row that was unchanged before this assignment, the earlier value stays
                    ' available as the Original version until AcceptChanges is called. The change
                    ' can be compared against it or undone with RejectChanges.
                    Me(Me.tableShipmentConflicts.ShipToFaxColumn) = value
                End Set
            End Property
            
            Public Property ShipToEmail() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipToEmailColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipToEmailColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Reading an empty flag throws instead of reporting False, so code that treats a
            ''' missing value as "not residential" must check for DBNull first.
            ''' </summary>
            Public Property ShipToIsResidential() As Boolean
                Get
                    Try 
                        ' Under Visual Basic conversion rules a non-Boolean stored value is
                        ' converted rather than rejected. A number reads as True when it is
                        ' nonzero and as False when it is zero, and the strings "True" and "False"
                        ' parse to the matching flag. Other text raises InvalidCastException,
                        ' which is then wrapped as StrongTypingException.
                        Return CType(Me(Me.tableShipmentConflicts.ShipToIsResidentialColumn),Boolean)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' The setters for Boolean, Integer, Decimal and Date properties cannot store
                    ' an empty value, because their parameter types have no null. Clearing one of
                    ' these columns has to go through the row indexer directly.
                    Me(Me.tableShipmentConflicts.ShipToIsResidentialColumn) = value
                End Set
            End Property
            
            Public Property ShipFromCompany() As String
                Get
                    Try 
                        ' The sender fields match the recipient fields one for one but use
                        ' separate columns. Copying an address from one side to the other has to
                        ' assign each property in turn, because nothing here links the two sets.
                        Return CType(Me(Me.tableShipmentConflicts.ShipFromCompanyColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipFromCompanyColumn) = value
                End Set
            End Property
            
            Public Property ShipFromAttention() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipFromAttentionColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipFromAttentionColumn) = value
                End Set
            End Property
            
            Public Property ShipFromAddress1() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipFromAddress1Column),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipFromAddress1Column) = value
                End Set
            End Property
            
            Public Property ShipFromAddress2() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipFromAddress2Column),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipFromAddress2Column) = value
                End Set
            End Property
            
            Public Property ShipFromCity() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipFromCityColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipFromCityColumn) = value
                End Set
            End Property
            
            Public Property ShipFromState() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipFromStateColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipFromStateColumn) = value
                End Set
            End Property
            
            Public Property ShipFromZip() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipFromZipColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipFromZipColumn) = value
                End Set
            End Property
            
            Public Property ShipFromCountry() As String
                Get
                    Try 
                        ' Sender and recipient countries are not compared anywhere in this row.
                        ' Whether a shipment crosses borders cannot be read from a single property
                        ' and has to be worked out by the caller.
                        Return CType(Me(Me.tableShipmentConflicts.ShipFromCountryColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipFromCountryColumn) = value
                End Set
            End Property
            
            Public Property ShipFromPhone() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipFromPhoneColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipFromPhoneColumn) = value
                End Set
            End Property
            
            Public Property ShipFromFax() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipFromFaxColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipFromFaxColumn) = value
                End Set
            End Property
            
            Public Property ShipFromEmail() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipFromEmailColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipFromEmailColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' This flag is stored separately from the notification contact, memo, store and
            ''' support e-mail columns. Setting it here neither requires those columns nor fills
            ''' them in.
            ''' </summary>
            Public Property ShipNotificationIsRequested() As Boolean
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipNotificationIsRequestedColumn),Boolean)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipNotificationIsRequestedColumn) = value
                End Set
            End Property
            
            Public Property ShipNotificationContactName() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipNotificationContactNameColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipNotificationContactNameColumn) = value
                End Set
            End Property
            
            Public Property ShipNotificationMemo() As String
                Get
                    Try 
                        ' The memo is free text returned exactly as stored. Line breaks and long
                        ' text pass through the cast unchanged.
                        Return CType(Me(Me.tableShipmentConflicts.ShipNotificationMemoColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipNotificationMemoColumn) = value
                End Set
            End Property
            
            Public Property ShipNotificationStore() As String
                Get
                    Try 
                        ' The store value is plain text. No other column of this row is derived
                        ' from it or checked against it.
                        Return CType(Me(Me.tableShipmentConflicts.ShipNotificationStoreColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipNotificationStoreColumn) = value
                End Set
            End Property
            
            Public Property ShipNotificationSupportEmail() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipNotificationSupportEmailColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipNotificationSupportEmailColumn) = value
                End Set
            End Property
            
            Public Property ShipmentCarrier() As String
                Get
                    Try 
                        ' Carrier, method and service are three separate free-text columns with no
                        ' cross-check in this row. A service that does not match the stored
                        ' carrier is accepted and read back without complaint.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentCarrierColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipmentCarrierColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' The charge columns are read as Decimal, so amounts come back without binary
            ''' floating-point rounding, provided the stored value converts to Decimal exactly. An
            ''' empty charge throws instead of reading as 0.
            ''' </summary>
            Public Property ShipmentGiftwrapCharge() As Decimal
                Get
                    Try 
                        ' The conversion to Decimal also accepts other numeric types held in the
                        ' column. A stored Double too large for Decimal's range raises
                        ' OverflowException, which is not an InvalidCastException and so is not
                        ' wrapped.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentGiftwrapChargeColumn),Decimal)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' When the column is Decimal-typed, a Decimal keeps its scale when stored. 5.0
                    ' and 5.00 therefore read back as written, although they compare equal as
                    ' numbers.
                    Me(Me.tableShipmentConflicts.ShipmentGiftwrapChargeColumn) = value
                End Set
            End Property
            
            Public Property ShipmentHandlingCharge() As Decimal
                Get
                    Try 
                        ' If the column holds text, the Visual Basic conversion parses it with the
                        ' current culture. The same stored text such as "12.50" can read
                        ' differently, or fail, on machines that use a different decimal
                        ' separator.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentHandlingChargeColumn),Decimal)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipmentHandlingChargeColumn) = value
                End Set
            End Property
            
            Public Property ShipmentInstructions() As String
                Get
                    Try 
                        ' Instructions are free text with no length or content check in this code.
                        ' The value comes back exactly as it was assigned.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentInstructionsColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipmentInstructionsColumn) = value
                End Set
            End Property
            
            Public Property ShipmentIsInsured() As Boolean
                Get
                    Try 
                        ' A True insured flag does not require the declared value to be filled in.
                        ' On such a row, reading ShipmentValue can still throw if that column is
                        ' empty.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentIsInsuredColumn),Boolean)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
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
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' Only this setter writes the pending column. Clearing the pending state once
                    ' a shipment is processed is left to the caller, because no other property
                    ' here touches it.
                    Me(Me.tableShipmentConflicts.ShipmentIsPendingColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Pending, void and insured are three independent columns. Nothing in this row keeps
            ''' them mutually consistent, so a row can hold any combination of the three.
            ''' </summary>
            Public Property ShipmentIsVoid() As Boolean
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentIsVoidColumn),Boolean)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' Marking a shipment void leaves every charge, price and paid amount in the
                    ' row unchanged. It also leaves the tracking number unchanged.
                    Me(Me.tableShipmentConflicts.ShipmentIsVoidColumn) = value
                End Set
            End Property
            
            Public Property ShipmentMethod() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentMethodColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipmentMethodColumn) = value
                End Set
            End Property
            
            Public Property ShipmentNumberOfPackages() As Integer
                Get
                    ' If the column holds a value outside the Integer range, such as a Long of
                    ' 3000000000, the conversion raises OverflowException. That exception passes
                    ' the Catch unwrapped, unlike the DBNull case.
                    Try 
                        ' The package count has no range check in this code. Zero or a negative
                        ' number is written as given unless a column constraint rejects it.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentNumberOfPackagesColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipmentNumberOfPackagesColumn) = value
                End Set
            End Property
            
            Public Property ShipmentPrice() As Decimal
                Get
                    Try 
                        ' Price, discount and the charge columns are independent. Nothing here
                        ' applies the discount to the price, so a price of 100 with a discount of
                        ' 15 still reads back as 100.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentPriceColumn),Decimal)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipmentPriceColumn) = value
                End Set
            End Property
            
            Public Property ShipmentPriceDiscount() As Decimal
                Get
                    Try 
                        ' The discount is returned as stored, and no sign or unit convention is
                        ' enforced by this row. How it relates to the price is decided by the code
                        ' that writes and reads both columns.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentPriceDiscountColumn),Decimal)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipmentPriceDiscountColumn) = value
                End Set
            End Property
            
            Public Property ShipmentProcessor() As String
                Get
                    Try 
                        ' The processor value is plain text stored independently of the carrier
                        ' and method columns. Nothing here checks it against them.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentProcessorColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipmentProcessorColumn) = value
                End Set
            End Property
            
            Public Property ShipmentQuantity() As Integer
                Get
                    ' If the column holds a floating-point value, the Visual Basic conversion to
                    ' Integer rounds half to even instead of truncating. A stored 2.5 reads as 2,
                    ' and 3.5 reads as 4.
                    Try 
                        ' The quantity is stored apart from the package count. Changing one does
                        ' not change the other.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentQuantityColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipmentQuantityColumn) = value
                End Set
            End Property
            
            Public Property ShipmentService() As String
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentServiceColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipmentServiceColumn) = value
                End Set
            End Property
            
            Public Property ShipmentShipDate() As Date
                Get
                    Try 
                        ' The ship date is returned exactly as stored. This getter applies no
                        ' time-zone or date-only conversion, and an empty date throws instead of
                        ' returning Date.MinValue.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentShipDateColumn),Date)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' The Date is passed to the indexer unchanged. Any adjustment required by the
                    ' column's DateTimeMode is made by the DataColumn, not by this setter.
                    Me(Me.tableShipmentConflicts.ShipmentShipDateColumn) = value
                End Set
            End Property
            
            Public Property ShipmentShippingCharge() As Decimal
                Get
                    Try 
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentShippingChargeColumn),Decimal)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' Writing this charge does not update the total charge. Each amount is a
                    ' separate column.
                    Me(Me.tableShipmentConflicts.ShipmentShippingChargeColumn) = value
                End Set
            End Property
            
            Public Property ShipmentTaxCharge() As Decimal
                Get
                    Try 
                        ' The tax column is read on its own and is not recomputed when the price,
                        ' discount or any charge changes. A caller that changes those has to write
                        ' the tax value again.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentTaxChargeColumn),Decimal)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableShipmentConflicts.ShipmentTaxChargeColumn) = value
                End Set
            End Property
            
            Public Property ShipmentTotalCharge() As Decimal
                Get
                    Try 
                        ' The total is read from its own column, not computed from the price,
                        ' discount, shipping, handling, gift-wrap and tax columns. After changing
                        ' any of those, the caller must also write the total if the two are meant
                        ' to agree.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentTotalChargeColumn),Decimal)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' The total holds whatever was last assigned here. After the shipping charge
                    ' is raised from 10 to 12, this column still reads the old total until the
                    ' caller writes a new one.
                    Me(Me.tableShipmentConflicts.ShipmentTotalChargeColumn) = value
                End Set
            End Property
            
            Public Property ShipmentTotalPaid() As Decimal
                Get
                    Try 
                        ' The amount paid is kept apart from the total charge. This row neither
                        ' compares them nor derives a balance from them.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentTotalPaidColumn),Decimal)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' Paying more than the total is not prevented. A paid amount of 120 against a
                    ' total charge of 100 is stored exactly as given.
                    Me(Me.tableShipmentConflicts.ShipmentTotalPaidColumn) = value
                End Set
            End Property
            
            Public Property ShipmentTrackingNumber() As String
                Get
                    Try 
                        ' The tracking number is kept as text, so any leading zeros or letters are
                        ' preserved. A shipment that has not been tracked yet must be checked for
                        ' DBNull, because this getter throws on it.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentTrackingNumberColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' Writing a tracking number does not clear the pending flag or change any
                    ' other status column. Each property writes only its own column.
                    Me(Me.tableShipmentConflicts.ShipmentTrackingNumberColumn) = value
                End Set
            End Property
            
            Public Property ShipmentValue() As Decimal
                Get
                    Try 
                        ' The declared value is its own Decimal column and is not tied to the
                        ' price or the insured flag in this code. An empty value throws rather
                        ' than reading as 0.
                        Return CType(Me(Me.tableShipmentConflicts.ShipmentValueColumn),Decimal)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                    End Try
                End Get
                Set
                    ' The declared value is stored as given, with no comparison against the price
                    ' or the insured flag. A value of 500 on a shipment priced at 20 is accepted
                    ' without complaint.
                    Me(Me.tableShipmentConflicts.ShipmentValueColumn) = value
                End Set
            End Property
        End Class
        
    End Class
    
End Namespace
