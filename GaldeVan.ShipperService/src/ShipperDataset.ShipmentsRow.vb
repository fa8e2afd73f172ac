' Gives typed read and write access to the fields of one shipment record held in a DataSet table.
' Each property reads or writes its cell through the DataRow indexer, using the column objects
' that tableShipments exposes. Getters follow one of two rules. Most text, numeric and order-date
' properties first check their IsXNull function and return a fallback when the cell holds DBNull.
' The Boolean flags, ConflictType, ShipmentShipDate, ShipmentProcessor and UserData instead let
' the cast fail and rethrow the error as StrongTypingException. The IsXNull and SetXNull pairs at
' the end test for or store a database null directly, which the defaulting getters hide from
' callers.
Partial Public Class ShipperDataset
    Inherits DataSet

    Partial Public Class ShipmentsRow
        Inherits DataRow

        ''' <summary>
        ''' Unlike ShipmentShipDate, a DBNull order date does not throw. The getter checks
        ''' IsOrderDateNull first and returns the shared OrderDate_nullValue, so a caller must
        ''' compare against that value or call IsOrderDateNull to tell a missing date from a real
        ''' one.
        ''' </summary>
        Public Property OrderDate() As Date
            Get
                If Me.IsOrderDateNull Then
                    Return ShipmentsRow.OrderDate_nullValue
                Else
                    ' The cast runs only on a non-null cell, so it converts a stored value and
                    ' never meets DBNull.
                    Return CType(Me(Me.tableShipments.OrderDateColumn), Date)
                End If
            End Get
            Set(ByVal value As Date)
                ' A Date parameter cannot carry a null, so this setter always stores a concrete
                ' date; to return the cell to DBNull, call SetOrderDateNull instead.
                Me(Me.tableShipments.OrderDateColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Boolean flags have no fallback. The getter reads the cell directly and relies on the
        ''' cast failing when no value is present.
        ''' </summary>
        Public Property OrderIsVoid() As Boolean
            Get
                Try
                    ' When the cell holds DBNull, the VB CType conversion to Boolean raises
                    ' InvalidCastException, and that exception is this getter's only signal of a
                    ' null.
                    Return CType(Me(Me.tableShipments.OrderIsVoidColumn), Boolean)
                Catch e As InvalidCastException
                    ' The cast error is kept as the inner exception, so a handler of
                    ' StrongTypingException can still see the conversion that failed; calling
                    ' IsOrderIsVoidNull first avoids the throw entirely.
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' The write goes through the DataRow indexer, so the normal DataRow rules apply,
                ' including column type conversion, change events and tracking of the row's state.
                Me(Me.tableShipments.OrderIsVoidColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Same throwing rule as OrderIsVoid. A new row whose pending flag was never assigned holds
        ''' DBNull unless the column supplies a default value, and reading it then throws.
        ''' </summary>
        Public Property PaymentIsPending() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableShipments.PaymentIsPendingColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableShipments.PaymentIsPendingColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Although this is an Integer, it throws on DBNull rather than returning 0 as
        ''' ShipmentQuantity and ShipmentNumberOfPackages do, so a 0 read here is always a stored
        ''' value.
        ''' </summary>
        Public Property ConflictType() As Integer
            Get
                Try
                    ' A non-null cell is converted by CType; a DBNull cell makes this line fail,
                    ' and the Catch below turns that failure into StrongTypingException.
                    Return CType(Me(Me.tableShipments.ConflictTypeColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableShipments.ConflictTypeColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Returns String.Empty for DBNull, so an empty result does not show whether empty text was
        ''' stored or nothing was stored; IsConflictTextNull makes that distinction.
        ''' </summary>
        Public Property ConflictText() As String
            Get
                If Me.IsConflictTextNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ConflictTextColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                ' Assigning String.Empty stores a real empty string, which differs from DBNull.
                ' Afterwards IsConflictTextNull returns False even though the getter returns the
                ' same empty result as before.
                Me(Me.tableShipments.ConflictTextColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The billing properties from here through BillToEmail all use the empty-string fallback,
        ''' so a partly filled billing block reads as a mix of values and empty strings without
        ''' raising any exception.
        ''' </summary>
        Public Property BillToCompany() As String
            Get
                If Me.IsBillToCompanyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.BillToCompanyColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.BillToCompanyColumn) = value
            End Set
        End Property

        Public Property BillToAttention() As String
            Get
                If Me.IsBillToAttentionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.BillToAttentionColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.BillToAttentionColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' For example, after SetBillToAddress1Null the getter returns an empty string and
        ''' IsBillToAddress1Null returns True; after assigning "A", the getter returns "A" and
        ''' IsBillToAddress1Null returns False.
        ''' </summary>
        Public Property BillToAddress1() As String
            Get
                If Me.IsBillToAddress1Null Then
                    Return String.Empty
                Else
                    ' Reached only when the cell is not null, so the cast converts stored text and
                    ' the empty-string branch above covers the DBNull case.
                    Return CType(Me(Me.tableShipments.BillToAddress1Column), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.BillToAddress1Column) = value
            End Set
        End Property

        Public Property BillToAddress2() As String
            Get
                If Me.IsBillToAddress2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.BillToAddress2Column), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.BillToAddress2Column) = value
            End Set
        End Property

        Public Property BillToCity() As String
            Get
                If Me.IsBillToCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.BillToCityColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.BillToCityColumn) = value
            End Set
        End Property

        Public Property BillToState() As String
            Get
                If Me.IsBillToStateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.BillToStateColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.BillToStateColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The value is kept and returned as text exactly as stored, so leading zeros and letters
        ''' pass through without any numeric conversion.
        ''' </summary>
        Public Property BillToZip() As String
            Get
                If Me.IsBillToZipNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.BillToZipColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.BillToZipColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The country comes back as whatever text was written; nothing here checks its format or
        ''' length.
        ''' </summary>
        Public Property BillToCountry() As String
            Get
                If Me.IsBillToCountryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.BillToCountryColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.BillToCountryColumn) = value
            End Set
        End Property

        Public Property BillToPhone() As String
            Get
                If Me.IsBillToPhoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.BillToPhoneColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.BillToPhoneColumn) = value
            End Set
        End Property

        Public Property BillToFax() As String
            Get
                If Me.IsBillToFaxNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.BillToFaxColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.BillToFaxColumn) = value
            End Set
        End Property

        Public Property BillToEmail() As String
            Get
                If Me.IsBillToEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.BillToEmailColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.BillToEmailColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The ShipTo properties mirror the BillTo group column for column, and each of them falls
        ''' back to String.Empty on DBNull.
        ''' </summary>
        Public Property ShipToCompany() As String
            Get
                If Me.IsShipToCompanyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipToCompanyColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipToCompanyColumn) = value
            End Set
        End Property

        Public Property ShipToAttention() As String
            Get
                If Me.IsShipToAttentionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipToAttentionColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipToAttentionColumn) = value
            End Set
        End Property

        Public Property ShipToAddress1() As String
            Get
                If Me.IsShipToAddress1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipToAddress1Column), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipToAddress1Column) = value
            End Set
        End Property

        Public Property ShipToAddress2() As String
            Get
                If Me.IsShipToAddress2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipToAddress2Column), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipToAddress2Column) = value
            End Set
        End Property

        Public Property ShipToCity() As String
            Get
                If Me.IsShipToCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipToCityColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipToCityColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The state is read as raw stored text, with the same empty-string fallback when the cell
        ''' is DBNull.
        ''' </summary>
        Public Property ShipToState() As String
            Get
                If Me.IsShipToStateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipToStateColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipToStateColumn) = value
            End Set
        End Property

        Public Property ShipToZip() As String
            Get
                If Me.IsShipToZipNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipToZipColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipToZipColumn) = value
            End Set
        End Property

        Public Property ShipToCountry() As String
            Get
                If Me.IsShipToCountryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipToCountryColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipToCountryColumn) = value
            End Set
        End Property

        Public Property ShipToPhone() As String
            Get
                If Me.IsShipToPhoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipToPhoneColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipToPhoneColumn) = value
            End Set
        End Property

        Public Property ShipToFax() As String
            Get
                If Me.IsShipToFaxNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipToFaxColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipToFaxColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' This is the last of the ShipTo text fields; like the others, it cannot report a null
        ''' through its getter.
        ''' </summary>
        Public Property ShipToEmail() As String
            Get
                If Me.IsShipToEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipToEmailColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipToEmailColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the ShipTo text fields around it, this flag throws StrongTypingException on
        ''' DBNull. Code that copies a whole ship-to block must be ready for that exception even
        ''' when every address field reads cleanly.
        ''' </summary>
        Public Property ShipToIsResidential() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableShipments.ShipToIsResidentialColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Storing False is a real value and differs from DBNull; once either value is
                ' written, the getter stops throwing.
                Me(Me.tableShipments.ShipToIsResidentialColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The ShipFrom text fields follow the same empty-string fallback as the BillTo and ShipTo
        ''' groups.
        ''' </summary>
        Public Property ShipFromCompany() As String
            Get
                If Me.IsShipFromCompanyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipFromCompanyColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipFromCompanyColumn) = value
            End Set
        End Property

        Public Property ShipFromAttention() As String
            Get
                If Me.IsShipFromAttentionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipFromAttentionColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipFromAttentionColumn) = value
            End Set
        End Property

        Public Property ShipFromAddress1() As String
            Get
                If Me.IsShipFromAddress1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipFromAddress1Column), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipFromAddress1Column) = value
            End Set
        End Property

        Public Property ShipFromAddress2() As String
            Get
                If Me.IsShipFromAddress2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipFromAddress2Column), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipFromAddress2Column) = value
            End Set
        End Property

        Public Property ShipFromCity() As String
            Get
                If Me.IsShipFromCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipFromCityColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipFromCityColumn) = value
            End Set
        End Property

        Public Property ShipFromState() As String
            Get
                If Me.IsShipFromStateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipFromStateColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipFromStateColumn) = value
            End Set
        End Property

        Public Property ShipFromZip() As String
            Get
                If Me.IsShipFromZipNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipFromZipColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipFromZipColumn) = value
            End Set
        End Property

        Public Property ShipFromCountry() As String
            Get
                If Me.IsShipFromCountryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipFromCountryColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipFromCountryColumn) = value
            End Set
        End Property

        Public Property ShipFromPhone() As String
            Get
                If Me.IsShipFromPhoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipFromPhoneColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipFromPhoneColumn) = value
            End Set
        End Property

        Public Property ShipFromFax() As String
            Get
                If Me.IsShipFromFaxNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipFromFaxColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipFromFaxColumn) = value
            End Set
        End Property

        Public Property ShipFromEmail() As String
            Get
                If Me.IsShipFromEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipFromEmailColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipFromEmailColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Throws on DBNull, while the contact name, memo, store and support email strings below
        ''' default to empty instead. A row can therefore return a readable contact name while this
        ''' flag still throws.
        ''' </summary>
        Public Property ShipNotificationIsRequested() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableShipments.ShipNotificationIsRequestedColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableShipments.ShipNotificationIsRequestedColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The contact name reads as empty when DBNull, independent of whether
        ''' ShipNotificationIsRequested holds a value.
        ''' </summary>
        Public Property ShipNotificationContactName() As String
            Get
                If Me.IsShipNotificationContactNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipNotificationContactNameColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipNotificationContactNameColumn) = value
            End Set
        End Property

        Public Property ShipNotificationMemo() As String
            Get
                If Me.IsShipNotificationMemoNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipNotificationMemoColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipNotificationMemoColumn) = value
            End Set
        End Property

        Public Property ShipNotificationStore() As String
            Get
                If Me.IsShipNotificationStoreNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipNotificationStoreColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipNotificationStoreColumn) = value
            End Set
        End Property

        Public Property ShipNotificationSupportEmail() As String
            Get
                If Me.IsShipNotificationSupportEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipNotificationSupportEmailColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipNotificationSupportEmailColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The carrier is plain text with an empty-string fallback; nothing in this row ties it to
        ''' ShipmentMethod or ShipmentService.
        ''' </summary>
        Public Property ShipmentCarrier() As String
            Get
                If Me.IsShipmentCarrierNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipmentCarrierColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipmentCarrierColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Money columns return Decimal zero on DBNull, so a missing charge and a stored 0.00 read
        ''' the same. For instance, a DBNull giftwrap charge and a stored 0 both return 0D here.
        ''' </summary>
        Public Property ShipmentGiftwrapCharge() As Decimal
            Get
                If Me.IsShipmentGiftwrapChargeNull Then
                    ' The zero is produced as a Decimal so that the fallback has the property's
                    ' own type.
                    Return CType(0, Decimal)
                Else
                    Return CType(Me(Me.tableShipments.ShipmentGiftwrapChargeColumn), Decimal)
                End If
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableShipments.ShipmentGiftwrapChargeColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Same zero fallback as the giftwrap charge; IsShipmentHandlingChargeNull is the way to
        ''' tell whether a charge was actually recorded.
        ''' </summary>
        Public Property ShipmentHandlingCharge() As Decimal
            Get
                If Me.IsShipmentHandlingChargeNull Then
                    Return CType(0, Decimal)
                Else
                    Return CType(Me(Me.tableShipments.ShipmentHandlingChargeColumn), Decimal)
                End If
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableShipments.ShipmentHandlingChargeColumn) = value
            End Set
        End Property

        Public Property ShipmentInstructions() As String
            Get
                If Me.IsShipmentInstructionsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipmentInstructionsColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipmentInstructionsColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The Boolean flags ShipmentIsInsured, ShipmentIsPending and ShipmentIsVoid all throw on
        ''' DBNull, unlike the zero-defaulting numeric properties between them.
        ''' </summary>
        Public Property ShipmentIsInsured() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableShipments.ShipmentIsInsuredColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableShipments.ShipmentIsInsuredColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The pending flag has no default either; a row where it is DBNull cannot be read here
        ''' without a prior null check.
        ''' </summary>
        Public Property ShipmentIsPending() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableShipments.ShipmentIsPendingColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableShipments.ShipmentIsPendingColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' A void flag stored as False reads as False, but a DBNull one throws, so "not void" and
        ''' "unknown" surface differently to the caller.
        ''' </summary>
        Public Property ShipmentIsVoid() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableShipments.ShipmentIsVoidColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableShipments.ShipmentIsVoidColumn) = value
            End Set
        End Property

        Public Property ShipmentMethod() As String
            Get
                If Me.IsShipmentMethodNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipmentMethodColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipmentMethodColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Integer counts return 0 on DBNull. A caller that divides by this value, such as weight
        ''' per package, has to handle the 0 that a missing count produces.
        ''' </summary>
        Public Property ShipmentNumberOfPackages() As Integer
            Get
                If Me.IsShipmentNumberOfPackagesNull Then
                    Return CType(0, Integer)
                Else
                    Return CType(Me(Me.tableShipments.ShipmentNumberOfPackagesColumn), Integer)
                End If
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableShipments.ShipmentNumberOfPackagesColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Returns 0D when the price is DBNull, so a sum over several rows counts each missing
        ''' price as zero rather than failing.
        ''' </summary>
        Public Property ShipmentPrice() As Decimal
            Get
                If Me.IsShipmentPriceNull Then
                    Return CType(0, Decimal)
                Else
                    Return CType(Me(Me.tableShipments.ShipmentPriceColumn), Decimal)
                End If
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableShipments.ShipmentPriceColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The discount is read exactly as stored; the getter does not subtract it from
        ''' ShipmentPrice or apply it anywhere.
        ''' </summary>
        Public Property ShipmentPriceDiscount() As Decimal
            Get
                If Me.IsShipmentPriceDiscountNull Then
                    Return CType(0, Decimal)
                Else
                    Return CType(Me(Me.tableShipments.ShipmentPriceDiscountColumn), Decimal)
                End If
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableShipments.ShipmentPriceDiscountColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' This is a string, but unlike the other text properties it has no empty-string fallback.
        ''' DBNull makes the VB CType conversion to String raise InvalidCastException, which is
        ''' rethrown as StrongTypingException.
        ''' </summary>
        Public Property ShipmentProcessor() As String
            Get
                Try
                    Return CType(Me(Me.tableShipments.ShipmentProcessorColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipmentProcessorColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Quantity defaults to 0 on DBNull, just as ShipmentNumberOfPackages does, so zero can
        ''' mean either a stored zero or a missing value.
        ''' </summary>
        Public Property ShipmentQuantity() As Integer
            Get
                If Me.IsShipmentQuantityNull Then
                    Return CType(0, Integer)
                Else
                    Return CType(Me(Me.tableShipments.ShipmentQuantityColumn), Integer)
                End If
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableShipments.ShipmentQuantityColumn) = value
            End Set
        End Property

        Public Property ShipmentService() As String
            Get
                If Me.IsShipmentServiceNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipmentServiceColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipmentServiceColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Throws on DBNull, in contrast with OrderDate, which returns a shared fallback. The two
        ''' date properties of one row therefore behave differently when empty.
        ''' </summary>
        Public Property ShipmentShipDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableShipments.ShipmentShipDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                ' Writing a date here is the only way through this property to make the getter
                ' stop throwing after the cell held DBNull.
                Me(Me.tableShipments.ShipmentShipDateColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The shipping charge defaults to zero on DBNull, consistent with the other charge
        ''' columns.
        ''' </summary>
        Public Property ShipmentShippingCharge() As Decimal
            Get
                If Me.IsShipmentShippingChargeNull Then
                    Return CType(0, Decimal)
                Else
                    Return CType(Me(Me.tableShipments.ShipmentShippingChargeColumn), Decimal)
                End If
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableShipments.ShipmentShippingChargeColumn) = value
            End Set
        End Property

        Public Property ShipmentTaxCharge() As Decimal
            Get
                If Me.IsShipmentTaxChargeNull Then
                    Return CType(0, Decimal)
                Else
                    Return CType(Me(Me.tableShipments.ShipmentTaxChargeColumn), Decimal)
                End If
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableShipments.ShipmentTaxChargeColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The total is read as stored. Nothing here derives it from the price, shipping, tax,
        ''' handling or giftwrap properties, so it is only as consistent as the code that set it.
        ''' </summary>
        Public Property ShipmentTotalCharge() As Decimal
            Get
                If Me.IsShipmentTotalChargeNull Then
                    Return CType(0, Decimal)
                Else
                    Return CType(Me(Me.tableShipments.ShipmentTotalChargeColumn), Decimal)
                End If
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableShipments.ShipmentTotalChargeColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' With both properties defaulting to zero, a row whose total charge is 25 and whose total
        ''' paid is DBNull reads as 25 charged and 0 paid.
        ''' </summary>
        Public Property ShipmentTotalPaid() As Decimal
            Get
                If Me.IsShipmentTotalPaidNull Then
                    Return CType(0, Decimal)
                Else
                    Return CType(Me(Me.tableShipments.ShipmentTotalPaidColumn), Decimal)
                End If
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableShipments.ShipmentTotalPaidColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The tracking number is text with an empty-string fallback; an empty result may mean none
        ''' was stored.
        ''' </summary>
        Public Property ShipmentTrackingNumber() As String
            Get
                If Me.IsShipmentTrackingNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipments.ShipmentTrackingNumberColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.ShipmentTrackingNumberColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The declared value uses the same Decimal zero fallback as the charge columns.
        ''' </summary>
        Public Property ShipmentValue() As Decimal
            Get
                If Me.IsShipmentValueNull Then
                    Return CType(0, Decimal)
                Else
                    Return CType(Me(Me.tableShipments.ShipmentValueColumn), Decimal)
                End If
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableShipments.ShipmentValueColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The weight is a Double rather than a Decimal and returns 0.0 on DBNull, so a zero weight
        ''' may mean nothing was recorded.
        ''' </summary>
        Public Property ShipmentWeight() As Double
            Get
                If Me.IsShipmentWeightNull Then
                    Return CType(0, Double)
                Else
                    Return CType(Me(Me.tableShipments.ShipmentWeightColumn), Double)
                End If
            End Get
            Set(ByVal value As Double)
                Me(Me.tableShipments.ShipmentWeightColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Like ShipmentProcessor, this string throws StrongTypingException on DBNull instead of
        ''' returning an empty string.
        ''' </summary>
        Public Property UserData() As String
            Get
                Try
                    Return CType(Me(Me.tableShipments.UserDataColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableShipments.UserDataColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' DataRow.IsNull with the column object reports whether the cell holds DBNull; this is the
        ''' check to use before reading any value for this column.
        ''' </summary>
        Public Function IsShipmentIDNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ShipmentIDColumn)
        End Function

        Public Sub SetShipmentIDNull()
            ' Convert.DBNull is the DBNull.Value singleton, so writing it marks the cell null in
            ' the same way a database null loaded into the row would.
            Me(Me.tableShipments.ShipmentIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Returns True when the stage cell holds DBNull, including a cell never assigned in a new
        ''' row whose column has no default value.
        ''' </summary>
        Public Function IsStageIDNull() As Boolean
            Return Me.IsNull(Me.tableShipments.StageIDColumn)
        End Function

        Public Sub SetStageIDNull()
            ' If the column does not allow nulls, the DataRow rejects this write, either
            ' immediately or when a pending edit is ended.
            Me(Me.tableShipments.StageIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A pure check: it only reads the cell and does not change the row's state.
        ''' </summary>
        Public Function IsOrderNumberNull() As Boolean
            Return Me.IsNull(Me.tableShipments.OrderNumberColumn)
        End Function

        Public Sub SetOrderNumberNull()
            ' Like every SetXNull here, this goes through the indexer, so it counts as a change to
            ' the row just as assigning a value would.
            Me(Me.tableShipments.OrderNumberColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether the order id cell currently holds DBNull.
        ''' </summary>
        Public Function IsOrderIDNull() As Boolean
            Return Me.IsNull(Me.tableShipments.OrderIDColumn)
        End Function

        Public Sub SetOrderIDNull()
            ' Clears the order id to DBNull through the same indexer path as a normal assignment.
            Me(Me.tableShipments.OrderIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' This is the guard the OrderDate getter calls before choosing between the stored date and
        ''' OrderDate_nullValue.
        ''' </summary>
        Public Function IsOrderDateNull() As Boolean
            Return Me.IsNull(Me.tableShipments.OrderDateColumn)
        End Function

        Public Sub SetOrderDateNull()
            ' After this call, the OrderDate getter returns OrderDate_nullValue instead of the
            ' previous date.
            Me(Me.tableShipments.OrderDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Calling this before reading OrderIsVoid avoids the StrongTypingException that its getter
        ''' raises on DBNull.
        ''' </summary>
        Public Function IsOrderIsVoidNull() As Boolean
            Return Me.IsNull(Me.tableShipments.OrderIsVoidColumn)
        End Function

        Public Sub SetOrderIsVoidNull()
            ' After this call, the OrderIsVoid getter throws until a Boolean is written again.
            Me(Me.tableShipments.OrderIsVoidColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' This is the check to make before reading PaymentIsPending, whose getter has no fallback.
        ''' </summary>
        Public Function IsPaymentIsPendingNull() As Boolean
            Return Me.IsNull(Me.tableShipments.PaymentIsPendingColumn)
        End Function

        Public Sub SetPaymentIsPendingNull()
            ' Once cleared, PaymentIsPending throws on read rather than returning False.
            Me(Me.tableShipments.PaymentIsPendingColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The ConflictType getter does not call this check itself, so callers must call it to
        ''' avoid the exception.
        ''' </summary>
        Public Function IsConflictTypeNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ConflictTypeColumn)
        End Function

        Public Sub SetConflictTypeNull()
            ' After this call, ConflictType throws instead of returning 0, unlike the Integer
            ' properties that default.
            Me(Me.tableShipments.ConflictTypeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' This is the guard the ConflictText getter uses to decide whether to return String.Empty.
        ''' </summary>
        Public Function IsConflictTextNull() As Boolean
            Return Me.IsNull(Me.tableShipments.ConflictTextColumn)
        End Function

        Public Sub SetConflictTextNull()
            ' After this call, ConflictText returns an empty string and this column's IsNull check
            ' returns True.
            Me(Me.tableShipments.ConflictTextColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' This is the guard behind the BillToCompany getter's empty-string fallback.
        ''' </summary>
        Public Function IsBillToCompanyNull() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToCompanyColumn)
        End Function

        Public Sub SetBillToCompanyNull()
            ' After this call, BillToCompany reads as empty, the same as a stored empty string,
            ' and only IsBillToCompanyNull shows the difference.
            Me(Me.tableShipments.BillToCompanyColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' True means the BillToAttention getter is returning its empty-string fallback rather than
        ''' stored text.
        ''' </summary>
        Public Function IsBillToAttentionNull() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToAttentionColumn)
        End Function

        Public Sub SetBillToAttentionNull()
            ' Clears the attention line so that the getter falls back to String.Empty.
            Me(Me.tableShipments.BillToAttentionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' This is the guard used by BillToAddress1 before it casts the cell to String.
        ''' </summary>
        Public Function IsBillToAddress1Null() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToAddress1Column)
        End Function

        Public Sub SetBillToAddress1Null()
            ' Stores DBNull in the first address line; the getter then returns an empty string.
            Me(Me.tableShipments.BillToAddress1Column) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tells a missing second address line apart from one stored as empty text.
        ''' </summary>
        Public Function IsBillToAddress2Null() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToAddress2Column)
        End Function

        Public Sub SetBillToAddress2Null()
            ' Resets the second address line to DBNull rather than to an empty string.
            Me(Me.tableShipments.BillToAddress2Column) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' This is the guard used by BillToCity to choose the empty-string branch.
        ''' </summary>
        Public Function IsBillToCityNull() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToCityColumn)
        End Function

        Public Sub SetBillToCityNull()
            ' After this call, BillToCity returns an empty string and IsBillToCityNull returns
            ' True until new text is assigned.
            Me(Me.tableShipments.BillToCityColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' This is the guard used by BillToState before it reads the stored text.
        ''' </summary>
        Public Function IsBillToStateNull() As Boolean
            Return Me.IsNull(Me.tableShipments.BillToStateColumn)
        End Function

        Public Sub SetBillToStateNull()
            ' Clears the billing state to DBNull through the indexer, so it counts as a change to
            ' the row like any other write.
            Me(Me.tableShipments.BillToStateColumn) = System.Convert.DBNull
        End Sub

    End Class
End Class
