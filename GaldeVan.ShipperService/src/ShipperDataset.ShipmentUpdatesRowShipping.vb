Partial Public Class ShipperDataset
    Inherits DataSet
    
    Partial Public Class ShipmentUpdatesRow
        Inherits System.Data.DataRow
        
        ''' <summary>
        ''' The residential flag has no default, so a DBNull here is an error on read and is never
        ''' treated as False. Callers that may see a row without this value should check
        ''' IsShipToIsResidentialNull first.
        ''' </summary>
        Public Property ShipToIsResidential() As Boolean
            Get
                ' CType of DBNull.Value to Boolean throws InvalidCastException, and that exception
                ' is how a null column is detected here without a separate IsNull test.
                Try 
                    ' The indexer reads the row's default version. That is the proposed value
                    ' while an edit is open and the current value otherwise, so a value assigned
                    ' after BeginEdit is what this getter sees before EndEdit.
                    Return CType(Me(Me.tableShipmentUpdates.ShipToIsResidentialColumn),Boolean)
                Catch e As InvalidCastException
                    ' The cast failure is rewrapped so callers catch one typed-dataset exception,
                    ' with the original kept as InnerException. Any InvalidCastException from the
                    ' cast gets this DBNull message, even one with a different cause.
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Assignment goes through the DataRow indexer, so it is subject to the column's
                ' data type and AllowDBNull rules. It also changes the row's RowState like any
                ' other edit.
                Me(Me.tableShipmentUpdates.ShipToIsResidentialColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' ShipFrom strings read as String.Empty when null, so a blank company and a missing one
        ''' look the same through this property. IsShipFromCompanyNull is the only way to tell them
        ''' apart. The other ShipFrom string properties follow the same rule.
        ''' </summary>
        Public Property ShipFromCompany() As String
            Get
                ' The null test must come before the cast, because CType of DBNull.Value to String
                ' throws InvalidCastException.
                If Me.IsShipFromCompanyNull() Then
                    ' Reading never writes anything back. The column stays DBNull, and
                    ' IsShipFromCompanyNull keeps returning True after this branch hands out
                    ' String.Empty.
                    Return String.Empty
                Else
                    ' This branch is reached only when the column holds a value, so the cast sees
                    ' a stored string such as "" or a real company name and returns it as stored,
                    ' with no trimming or case change.
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromCompanyColumn),String)
                End If
            End Get
            Set
                ' Writing String.Empty stores an empty string, not DBNull. IsShipFromCompanyNull
                ' then returns False even though the getter's result looks the same as before, so
                ' clearing the column needs SetShipFromCompanyNull instead.
                Me(Me.tableShipmentUpdates.ShipFromCompanyColumn) = value
            End Set
        End Property
        
        Public Property ShipFromAttention() As String
            Get
                ' Because the null test runs first, this getter never reaches the cast with DBNull
                ' and so never raises StrongTypingException for a missing attention line.
                If Me.IsShipFromAttentionNull() Then
                    ' Returning String.Empty rather than Nothing lets callers use Length, Trim or
                    ' concatenation on the result without their own null check.
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromAttentionColumn),String)
                End If
            End Get
            Set
                ' Each successful assignment raises the table's ColumnChanging and ColumnChanged
                ' events, so any handler attached to those events runs for this column too.
                Me(Me.tableShipmentUpdates.ShipFromAttentionColumn) = value
            End Set
        End Property
        
        Public Property ShipFromAddress1() As String
            Get
                ' Address1 and Address2 are tested separately, so a row can report a blank first
                ' line next to a filled second line. Code that joins the two should allow for an
                ' empty Address1.
                If Me.IsShipFromAddress1Null() Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromAddress1Column),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromAddress1Column) = value
            End Set
        End Property
        
        Public Property ShipFromAddress2() As String
            Get
                ' When Address2 is DBNull this returns "", so ShipFromAddress1 & " " &
                ' ShipFromAddress2 on a row whose first line is "12 Main St" yields "12 Main St "
                ' with a trailing space rather than an error.
                If Me.IsShipFromAddress2Null() Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromAddress2Column),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromAddress2Column) = value
            End Set
        End Property
        
        Public Property ShipFromCity() As String
            Get
                If Me.IsShipFromCityNull() Then
                    Return String.Empty
                Else
                    ' A city stored with surrounding spaces, such as " Springfield ", comes back
                    ' with those spaces, so comparisons should trim first.
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromCityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromCityColumn) = value
            End Set
        End Property
        
        Public Property ShipFromState() As String
            Get
                If Me.IsShipFromStateNull() Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromStateColumn),String)
                End If
            End Get
            Set
                ' No length or format check is applied here. A MaxLength limit, if the table sets
                ' one on this column, is enforced only by the DataColumn when the value is
                ' assigned.
                Me(Me.tableShipmentUpdates.ShipFromStateColumn) = value
            End Set
        End Property
        
        Public Property ShipFromZip() As String
            Get
                If Me.IsShipFromZipNull() Then
                    Return String.Empty
                Else
                    ' The cast is to String, so a ZIP such as 02134 keeps its leading zero through
                    ' this property as long as it was stored as text.
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromZipColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromZipColumn) = value
            End Set
        End Property
        
        Public Property ShipFromCountry() As String
            Get
                If Me.IsShipFromCountryNull() Then
                    ' A null country reads as String.Empty, so a test such as ShipFromCountry =
                    ' "US" simply evaluates to False for a missing value instead of raising an
                    ' error.
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromCountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromCountryColumn) = value
            End Set
        End Property
        
        Public Property ShipFromPhone() As String
            Get
                If Me.IsShipFromPhoneNull() Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromPhoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromPhoneColumn) = value
            End Set
        End Property
        
        Public Property ShipFromFax() As String
            Get
                If Me.IsShipFromFaxNull() Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromFaxColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromFaxColumn) = value
            End Set
        End Property
        
        Public Property ShipFromEmail() As String
            Get
                If Me.IsShipFromEmailNull() Then
                    Return String.Empty
                Else
                    ' No address validation happens on read or write. Whatever text the column
                    ' holds, well formed or not, is returned unchanged.
                    Return CType(Me(Me.tableShipmentUpdates.ShipFromEmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipFromEmailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like ShipToIsResidential, a null notification flag is an error on read and has no False
        ''' fallback.
        ''' </summary>
        Public Property ShipNotificationIsRequested() As Boolean
            Get
                Try 
                    ' A stored True or False is returned directly; the Catch below only comes into
                    ' play when the cast cannot produce a Boolean.
                    Return CType(Me(Me.tableShipmentUpdates.ShipNotificationIsRequestedColumn),Boolean)
                Catch e As InvalidCastException
                    ' Only InvalidCastException is translated. Other exceptions, such as
                    ' DeletedRowInaccessibleException when the row has been deleted, pass through
                    ' this getter unwrapped.
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Once a Boolean is assigned here, the column is no longer DBNull and later reads
                ' return that value instead of throwing.
                Me(Me.tableShipmentUpdates.ShipNotificationIsRequestedColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The notification text fields (contact name, memo, store, support email) read as
        ''' String.Empty when null. Use the matching Is...Null method when absence matters.
        ''' </summary>
        Public Property ShipNotificationContactName() As String
            Get
                If Me.IsShipNotificationContactNameNull() Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipNotificationContactNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipNotificationContactNameColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationMemo() As String
            Get
                If Me.IsShipNotificationMemoNull() Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipNotificationMemoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipNotificationMemoColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationStore() As String
            Get
                If Me.IsShipNotificationStoreNull() Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipNotificationStoreColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipNotificationStoreColumn) = value
            End Set
        End Property
        
        Public Property ShipNotificationSupportEmail() As String
            Get
                If Me.IsShipNotificationSupportEmailNull() Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipNotificationSupportEmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipNotificationSupportEmailColumn) = value
            End Set
        End Property
        
        Public Property ShipmentCarrier() As String
            Get
                ' Carrier, method and service are separate columns, each with its own empty-string
                ' fallback. A row can therefore show a carrier with a blank method or service, and
                ' no error is raised here.
                If Me.IsShipmentCarrierNull() Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentCarrierColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentCarrierColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The money columns read as 0 when null: giftwrap, handling, price, discount, shipping,
        ''' tax, total, paid and value. Sums built from these properties treat a missing charge as
        ''' zero. For example, with ShipmentShippingCharge at 5.00 and ShipmentTaxCharge null, their
        ''' sum is 5.00, with no sign that tax was absent. Test the Is...Null method, not the
        ''' returned value, to learn whether a 0 was stored or defaulted.
        ''' </summary>
        Public Property ShipmentGiftwrapCharge() As Decimal
            Get
                ' The literal 0 is an Integer widened to Decimal 0D, which has no scale. 0D
                ' formats as "0", while a stored 0.00 keeps its two decimal places and formats as
                ' "0.00" with ToString().
                If Me.IsShipmentGiftwrapChargeNull() Then
                    Return 0
                Else
                    ' Decimal keeps exact decimal digits, so a stored 2.50 comes back as 2.50 and
                    ' not as a binary approximation.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentGiftwrapChargeColumn),Decimal)
                End If
            End Get
            Set
                ' This setter performs no range check. A negative charge reaches the column unless
                ' a table-level constraint or event handler rejects it.
                Me(Me.tableShipmentUpdates.ShipmentGiftwrapChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentHandlingCharge() As Decimal
            Get
                ' Handling follows the same null rule as giftwrap. With handling null and giftwrap
                ' at 1.25, the sum of the two properties is 1.25.
                If Me.IsShipmentHandlingChargeNull() Then
                    Return 0
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentHandlingChargeColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentHandlingChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentInstructions() As String
            Get
                If Me.IsShipmentInstructionsNull() Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentInstructionsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentInstructionsColumn) = value
            End Set
        End Property
        
        Public Property ShipmentIsInsured() As Boolean
            Get
                Try 
                    ' An insured flag that was never filled throws here instead of reading as
                    ' False, so an unknown insurance state is never confused with "not insured".
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentIsInsuredColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentIsInsuredColumn) = value
            End Set
        End Property
        
        Public Property ShipmentIsPending() As Boolean
            Get
                Try 
                    ' IsPending and IsVoid are read with no cross-check between them. A row can
                    ' return True for both, and this getter does not reconcile the two.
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
                ' Marking a row void here changes no charge column. The price, totals and other
                ' money properties keep returning their stored values.
                Me(Me.tableShipmentUpdates.ShipmentIsVoidColumn) = value
            End Set
        End Property
        
        Public Property ShipmentMethod() As String
            Get
                If Me.IsShipmentMethodNull() Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentMethodColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentMethodColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' ShipmentNumberOfPackages and ShipmentQuantity return 0 when null, so a 0 can mean either
        ''' an explicit zero or no value.
        ''' </summary>
        Public Property ShipmentNumberOfPackages() As Integer
            Get
                If Me.IsShipmentNumberOfPackagesNull() Then
                    Return 0
                Else
                    ' Dividing by this value needs its own zero test, because a null column reads
                    ' as 0. For example, ShipmentWeight / ShipmentNumberOfPackages with a weight
                    ' of 10.0 and a null package count gives Infinity, since VB's / operator
                    ' yields a Double, and no exception is raised.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentNumberOfPackagesColumn),Integer)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentNumberOfPackagesColumn) = value
            End Set
        End Property
        
        Public Property ShipmentPrice() As Decimal
            Get
                If Me.IsShipmentPriceNull() Then
                    Return 0
                Else
                    ' With price 20.00 and discount 5.00, ShipmentPrice - ShipmentPriceDiscount
                    ' gives 15.00. If the price is null, the same expression gives -5.00, because
                    ' the null reads as 0.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentPriceColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentPriceColumn) = value
            End Set
        End Property
        
        Public Property ShipmentPriceDiscount() As Decimal
            Get
                If Me.IsShipmentPriceDiscountNull() Then
                    Return 0
                Else
                    ' The discount is returned as stored and is not compared with ShipmentPrice
                    ' here, so a discount larger than the price comes back unchanged.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentPriceDiscountColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentPriceDiscountColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike most string properties here, ShipmentProcessor has no String.Empty fallback. A
        ''' DBNull makes the cast fail and surfaces as StrongTypingException, so code that reads it
        ''' must be sure the column holds a value.
        ''' </summary>
        Public Property ShipmentProcessor() As String
            Get
                Try 
                    ' A stored empty string is returned normally, and only DBNull reaches the
                    ' Catch. An empty processor and a missing one therefore behave differently
                    ' here, which is the reverse of the ShipFrom fields.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentProcessorColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentProcessorColumn) = value
            End Set
        End Property
        
        Public Property ShipmentQuantity() As Integer
            Get
                If Me.IsShipmentQuantityNull() Then
                    Return 0
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentQuantityColumn),Integer)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentQuantityColumn) = value
            End Set
        End Property
        
        Public Property ShipmentService() As String
            Get
                If Me.IsShipmentServiceNull() Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentServiceColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentServiceColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The ship date has no placeholder value. A null column throws on read and never yields
        ''' Date.MinValue.
        ''' </summary>
        Public Property ShipmentShipDate() As Date
            Get
                Try 
                    ' The Date is returned as stored, with no time-zone conversion in this getter.
                    ' Comparing it with Date.Now assumes the stored value uses the same clock.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentShipDateColumn),Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning Date.MinValue stores that date as a real value. It does not make the
                ' column null, so the getter returns Date.MinValue afterwards instead of throwing.
                Me(Me.tableShipmentUpdates.ShipmentShipDateColumn) = value
            End Set
        End Property
        
        Public Property ShipmentShippingCharge() As Decimal
            Get
                If Me.IsShipmentShippingChargeNull() Then
                    Return 0
                Else
                    ' The shipping charge is a column of its own. Changing ShipmentMethod,
                    ' ShipmentService or ShipmentCarrier does not alter it.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentShippingChargeColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentShippingChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentTaxCharge() As Decimal
            Get
                If Me.IsShipmentTaxChargeNull() Then
                    Return 0
                Else
                    ' Tax is not derived from ShipmentPrice or the other charges in this row, so a
                    ' stored 0.40 stays 0.40 even after the price changes.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentTaxChargeColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentTaxChargeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' This property reads its own column only. Nothing in this row recomputes it when the
        ''' giftwrap, handling, shipping or tax charges change, so keeping it consistent with them
        ''' is up to whoever sets it.
        ''' </summary>
        Public Property ShipmentTotalCharge() As Decimal
            Get
                ' Charges of giftwrap 1.00, handling 2.00, shipping 5.00 and tax 0.40 add up to
                ' 8.40. This getter still returns whatever was last stored, say 8.00, until a
                ' caller assigns the new sum.
                If Me.IsShipmentTotalChargeNull() Then
                    Return 0
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentTotalChargeColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentTotalChargeColumn) = value
            End Set
        End Property
        
        Public Property ShipmentTotalPaid() As Decimal
            Get
                If Me.IsShipmentTotalPaidNull() Then
                    ' A balance computed as ShipmentTotalCharge - ShipmentTotalPaid reads 8.40
                    ' both when the paid column is null and when 0.00 was recorded as paid.
                    Return 0
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentTotalPaidColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentTotalPaidColumn) = value
            End Set
        End Property
        
        Public Property ShipmentTrackingNumber() As String
            Get
                If Me.IsShipmentTrackingNumberNull() Then
                    Return String.Empty
                Else
                    ' Tracking numbers are kept as strings, so leading zeros and letters come back
                    ' exactly as stored.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentTrackingNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentTrackingNumberColumn) = value
            End Set
        End Property
        
        Public Property ShipmentValue() As Decimal
            Get
                If Me.IsShipmentValueNull() Then
                    ' The declared value is not linked to ShipmentIsInsured. A null value reads as
                    ' 0 whether the insured flag is True or False.
                    Return 0
                Else
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentValueColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentValueColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Weight is a Double read as 0 when null. Unlike the Decimal money columns, it is subject
        ''' to binary floating-point rounding.
        ''' </summary>
        Public Property ShipmentWeight() As Double
            Get
                If Me.IsShipmentWeightNull() Then
                    Return 0
                Else
                    ' A weight stored as 2.2 comes back as the nearest Double. Adding three such
                    ' weights gives 6.6000000000000005 rather than 6.6, so round before comparing
                    ' or displaying.
                    Return CType(Me(Me.tableShipmentUpdates.ShipmentWeightColumn),Double)
                End If
            End Get
            Set
                Me(Me.tableShipmentUpdates.ShipmentWeightColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' UserData uses the same throwing read style as ShipmentProcessor: a DBNull yields
        ''' StrongTypingException, not String.Empty.
        ''' </summary>
        Public Property UserData() As String
            Get
                Try 
                    ' The stored text is returned unparsed; any structure inside UserData is for
                    ' callers to interpret.
                    Return CType(Me(Me.tableShipmentUpdates.UserDataColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                ' After any non-null string is assigned, including "", the getter returns it
                ' instead of throwing.
                Me(Me.tableShipmentUpdates.UserDataColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each Is...Null and Set...Null pair checks or clears one column. Is...Null calls
        ''' DataRow.IsNull, which reports DBNull; a stored empty string or 0 does not count as null.
        ''' Set...Null stores Convert.DBNull. After that, the defaulting properties return
        ''' String.Empty or 0 and the throwing ones raise StrongTypingException.
        ''' </summary>
        Public Function IsShipmentIDNull() As Boolean
            ' DataRow.IsNull with a DataColumn tests the row's default version. While an edit is
            ' open, it reports on the proposed value, not on the last accepted one.
            Return Me.IsNull(Me.tableShipmentUpdates.ShipmentIDColumn)
        End Function
        
        ''' <summary>
        ''' If the column's AllowDBNull is False, ADO.NET rejects storing DBNull with
        ''' NoNullAllowedException. Clearing a required column through these methods therefore fails
        ''' instead of leaving the row half-filled.
        ''' </summary>
        Public Sub SetShipmentIDNull()
            ' Convert.DBNull is the same object as DBNull.Value, so this stores the standard null
            ' marker that IsNull and the getters recognise.
            Me(Me.tableShipmentUpdates.ShipmentIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Function IsStageIDNull() As Boolean
            ' Each Is...Null method only reads one column and has no side effects. It can be
            ' called any number of times without raising column events or changing RowState.
            Return Me.IsNull(Me.tableShipmentUpdates.StageIDColumn)
        End Function
        
        Public Sub SetStageIDNull()
            ' Storing DBNull is an edit like any other. The previous value stays available through
            ' DataRowVersion.Original until AcceptChanges is called.
            Me(Me.tableShipmentUpdates.StageIDColumn) = System.Convert.DBNull
        End Sub
        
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
            ' Clearing the order date leaves the separate ShipmentShipDate column untouched. The
            ' two dates have no linked null state in this row.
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
            ' Clearing this flag is not the same as setting it to False. IsPaymentIsPendingNull
            ' returns True after this call, and False again once a Boolean is stored.
            Me(Me.tableShipmentUpdates.PaymentIsPendingColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' ConflictType and ConflictText are cleared independently. Nothing in this row keeps them
        ''' both set or both null.
        ''' </summary>
        Public Function IsConflictTypeNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ConflictTypeColumn)
        End Function
        
        Public Sub SetConflictTypeNull()
            ' For example, after only this call, IsConflictTypeNull returns True while
            ' IsConflictTextNull still returns False if text was stored.
            Me(Me.tableShipmentUpdates.ConflictTypeColumn) = System.Convert.DBNull
        End Sub
        
        Public Function IsConflictTextNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ConflictTextColumn)
        End Function
        
        Public Sub SetConflictTextNull()
            Me(Me.tableShipmentUpdates.ConflictTextColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The BillTo and ShipTo null checks mirror each other field for field, but each acts on
        ''' its own column. Clearing a BillTo field never touches the matching ShipTo field.
        ''' </summary>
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
        ''' This is the guard to call before reading ShipToIsResidential, whose getter throws on
        ''' DBNull.
        ''' </summary>
        Public Function IsShipToIsResidentialNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipToIsResidentialColumn)
        End Function
        
        ''' <summary>
        ''' After this call, reading ShipToIsResidential raises StrongTypingException until a
        ''' Boolean is assigned again.
        ''' </summary>
        Public Sub SetShipToIsResidentialNull()
            Me(Me.tableShipmentUpdates.ShipToIsResidentialColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This is the test the ShipFromCompany getter runs before its cast. A True result here is
        ''' exactly the case in which that getter returns String.Empty.
        ''' </summary>
        Public Function IsShipFromCompanyNull() As Boolean
            Return Me.IsNull(Me.tableShipmentUpdates.ShipFromCompanyColumn)
        End Function
        
        Public Sub SetShipFromCompanyNull()
            ' After this call the ShipFromCompany getter returns String.Empty, just as it does for
            ' a company stored as "". A DataAdapter update, however, would send NULL for this
            ' column rather than an empty string.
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
            ' After this call ShipFromAddress1 returns String.Empty while ShipFromAddress2 keeps
            ' its value, so an address can end up with a second line but no first.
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
            ' The ShipFromPhone getter reads through this test, so a True result here means that
            ' getter returns String.Empty instead of casting the column.
            Return Me.IsNull(Me.tableShipmentUpdates.ShipFromPhoneColumn)
        End Function
        
    End Class
    
End Class
