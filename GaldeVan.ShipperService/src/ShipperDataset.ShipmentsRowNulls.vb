Partial Public Class ShipperDataset
	Inherits DataSet

	Partial Public Class ShipmentsRow
		Inherits DataRow


		''' <summary>
		''' IsNull reports True only when the field holds DBNull, which is what the matching
		''' Set...Null writes. A stored False, zero or empty string each count as not null here.
		''' </summary>
		Public Function IsBillToZipNull() As Boolean

			' Me.tableShipments supplies the DataColumn object itself, so no lookup by column name
			' takes place. IsNull reads the row's default version, which throws for a row already
			' marked Deleted.
			Return Me.IsNull(Me.tableShipments.BillToZipColumn)

		End Function


		''' <summary>
		''' Writing DBNull through the row indexer takes the normal column change path. An
		''' attached row that was Unchanged becomes Modified, and the column and row change
		''' events fire. If the column does not allow DBNull, this assignment throws instead of
		''' clearing the field.
		''' </summary>
		Public Sub SetBillToZipNull()

			' Convert.DBNull is the same object as DBNull.Value. Between BeginEdit and EndEdit the
			' DBNull goes into the proposed version, so CancelEdit brings back the earlier value.
			Me(Me.tableShipments.BillToZipColumn) = System.Convert.DBNull

		End Sub


		Public Function IsBillToCountryNull() As Boolean

			' The result reflects the current value only; a country held in the Original version,
			' kept until AcceptChanges, is not consulted.
			Return Me.IsNull(Me.tableShipments.BillToCountryColumn)

		End Function


		Public Sub SetBillToCountryNull()

			' A row that had a country when its changes were last accepted still holds it in its
			' Original version, so RejectChanges restores it after this call.
			Me(Me.tableShipments.BillToCountryColumn) = System.Convert.DBNull

		End Sub


		Public Function IsBillToPhoneNull() As Boolean

			' Phone and fax are separate columns, so a null phone says nothing about whether a fax
			' number is set; each needs its own check.
			Return Me.IsNull(Me.tableShipments.BillToPhoneColumn)

		End Function


		Public Sub SetBillToPhoneNull()

			Me(Me.tableShipments.BillToPhoneColumn) = System.Convert.DBNull

		End Sub


		Public Function IsBillToFaxNull() As Boolean

			Return Me.IsNull(Me.tableShipments.BillToFaxColumn)

		End Function


		Public Sub SetBillToFaxNull()

			Me(Me.tableShipments.BillToFaxColumn) = System.Convert.DBNull

		End Sub


		Public Function IsBillToEmailNull() As Boolean

			Return Me.IsNull(Me.tableShipments.BillToEmailColumn)

		End Function


		Public Sub SetBillToEmailNull()

			' The current value is not tested first, so every call takes the indexer path whatever
			' the field already holds.
			Me(Me.tableShipments.BillToEmailColumn) = System.Convert.DBNull

		End Sub


		' ShipTo

		Public Function IsShipToCompanyNull() As Boolean

			' Company and Attention are independent columns; a row may carry either, both or
			' neither, and these helpers set no rule between them.
			Return Me.IsNull(Me.tableShipments.ShipToCompanyColumn)

		End Function


		Public Sub SetShipToCompanyNull()

			Me(Me.tableShipments.ShipToCompanyColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipToAttentionNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipToAttentionColumn)

		End Function


		Public Sub SetShipToAttentionNull()

			Me(Me.tableShipments.ShipToAttentionColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipToAddress1Null() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipToAddress1Column)

		End Function


		Public Sub SetShipToAddress1Null()

			' Address1 and Address2 are separate columns, so clearing Address1 leaves Address2
			' where it is rather than moving it up.
			Me(Me.tableShipments.ShipToAddress1Column) = System.Convert.DBNull

		End Sub


		Public Function IsShipToAddress2Null() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipToAddress2Column)

		End Function


		Public Sub SetShipToAddress2Null()

			Me(Me.tableShipments.ShipToAddress2Column) = System.Convert.DBNull

		End Sub


		Public Function IsShipToCityNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipToCityColumn)

		End Function


		Public Sub SetShipToCityNull()

			Me(Me.tableShipments.ShipToCityColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipToStateNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipToStateColumn)

		End Function


		Public Sub SetShipToStateNull()

			Me(Me.tableShipments.ShipToStateColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipToZipNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipToZipColumn)

		End Function


		Public Sub SetShipToZipNull()

			Me(Me.tableShipments.ShipToZipColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipToCountryNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipToCountryColumn)

		End Function


		Public Sub SetShipToCountryNull()

			' ShipToCountry and ShipFromCountry are different columns, so clearing the destination
			' country never changes the origin country.
			Me(Me.tableShipments.ShipToCountryColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipToPhoneNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipToPhoneColumn)

		End Function


		Public Sub SetShipToPhoneNull()

			Me(Me.tableShipments.ShipToPhoneColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipToFaxNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipToFaxColumn)

		End Function


		Public Sub SetShipToFaxNull()

			Me(Me.tableShipments.ShipToFaxColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipToEmailNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipToEmailColumn)

		End Function


		Public Sub SetShipToEmailNull()

			Me(Me.tableShipments.ShipToEmailColumn) = System.Convert.DBNull

		End Sub


		''' <summary>
		''' Clearing this field leaves the rest of the row untouched. Each Set...Null affects
		''' one column only, so clearing related fields needs one call per field.
		''' </summary>
		Public Function IsShipToIsResidentialNull() As Boolean

			' This column can hold True, False or DBNull, and this check is the only way among
			' these helpers to tell the unset state from a stored False.
			Return Me.IsNull(Me.tableShipments.ShipToIsResidentialColumn)

		End Function


		Public Sub SetShipToIsResidentialNull()

			' After this call, reading the field through the row indexer yields DBNull.Value
			' rather than False.
			Me(Me.tableShipments.ShipToIsResidentialColumn) = System.Convert.DBNull

		End Sub


		' ShipFrom

		Public Function IsShipFromCompanyNull() As Boolean

			' The ShipFrom helpers work on their own columns, distinct from the ShipTo ones, so
			' clearing an origin field never affects the destination address.
			Return Me.IsNull(Me.tableShipments.ShipFromCompanyColumn)

		End Function


		Public Sub SetShipFromCompanyNull()

			Me(Me.tableShipments.ShipFromCompanyColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipFromAttentionNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipFromAttentionColumn)

		End Function


		Public Sub SetShipFromAttentionNull()

			Me(Me.tableShipments.ShipFromAttentionColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipFromAddress1Null() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipFromAddress1Column)

		End Function


		Public Sub SetShipFromAddress1Null()

			Me(Me.tableShipments.ShipFromAddress1Column) = System.Convert.DBNull

		End Sub


		Public Function IsShipFromAddress2Null() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipFromAddress2Column)

		End Function


		Public Sub SetShipFromAddress2Null()

			Me(Me.tableShipments.ShipFromAddress2Column) = System.Convert.DBNull

		End Sub


		Public Function IsShipFromCityNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipFromCityColumn)

		End Function


		Public Sub SetShipFromCityNull()

			Me(Me.tableShipments.ShipFromCityColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipFromStateNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipFromStateColumn)

		End Function


		Public Sub SetShipFromStateNull()

			Me(Me.tableShipments.ShipFromStateColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipFromZipNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipFromZipColumn)

		End Function


		Public Sub SetShipFromZipNull()

			Me(Me.tableShipments.ShipFromZipColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipFromCountryNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipFromCountryColumn)

		End Function


		Public Sub SetShipFromCountryNull()

			Me(Me.tableShipments.ShipFromCountryColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipFromPhoneNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipFromPhoneColumn)

		End Function


		Public Sub SetShipFromPhoneNull()

			Me(Me.tableShipments.ShipFromPhoneColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipFromFaxNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipFromFaxColumn)

		End Function


		Public Sub SetShipFromFaxNull()

			Me(Me.tableShipments.ShipFromFaxColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipFromEmailNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipFromEmailColumn)

		End Function


		Public Sub SetShipFromEmailNull()

			Me(Me.tableShipments.ShipFromEmailColumn) = System.Convert.DBNull

		End Sub


		''' <summary>
		''' Clearing the request field does not clear the notification contact, memo, store or
		''' support email. Each of these is cleared by its own Set...Null.
		''' </summary>
		Public Function IsShipNotificationIsRequestedNull() As Boolean

			' Nothing here reads a DBNull request flag as False; a caller that treats null as not
			' requested has to do that mapping itself.
			Return Me.IsNull(Me.tableShipments.ShipNotificationIsRequestedColumn)

		End Function


		Public Sub SetShipNotificationIsRequestedNull()

			Me(Me.tableShipments.ShipNotificationIsRequestedColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipNotificationContactNameNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipNotificationContactNameColumn)

		End Function


		Public Sub SetShipNotificationContactNameNull()

			Me(Me.tableShipments.ShipNotificationContactNameColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipNotificationMemoNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipNotificationMemoColumn)

		End Function


		Public Sub SetShipNotificationMemoNull()

			Me(Me.tableShipments.ShipNotificationMemoColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipNotificationStoreNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipNotificationStoreColumn)

		End Function


		Public Sub SetShipNotificationStoreNull()

			Me(Me.tableShipments.ShipNotificationStoreColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipNotificationSupportEmailNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipNotificationSupportEmailColumn)

		End Function


		Public Sub SetShipNotificationSupportEmailNull()

			Me(Me.tableShipments.ShipNotificationSupportEmailColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentCarrierNull() As Boolean

			' Carrier, method, service and processor are four separate columns, and nulling any
			' one of them leaves the other three as they were.
			Return Me.IsNull(Me.tableShipments.ShipmentCarrierColumn)

		End Function


		Public Sub SetShipmentCarrierNull()

			Me(Me.tableShipments.ShipmentCarrierColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentGiftwrapChargeNull() As Boolean

			' A null charge stays DBNull and nothing here substitutes zero, so code that adds
			' charges together must check each IsNull first.
			Return Me.IsNull(Me.tableShipments.ShipmentGiftwrapChargeColumn)

		End Function


		Public Sub SetShipmentGiftwrapChargeNull()

			Me(Me.tableShipments.ShipmentGiftwrapChargeColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentHandlingChargeNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentHandlingChargeColumn)

		End Function


		Public Sub SetShipmentHandlingChargeNull()

			Me(Me.tableShipments.ShipmentHandlingChargeColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentInstructionsNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentInstructionsColumn)

		End Function


		Public Sub SetShipmentInstructionsNull()

			Me(Me.tableShipments.ShipmentInstructionsColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentIsInsuredNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentIsInsuredColumn)

		End Function


		Public Sub SetShipmentIsInsuredNull()

			Me(Me.tableShipments.ShipmentIsInsuredColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentIsPendingNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentIsPendingColumn)

		End Function


		Public Sub SetShipmentIsPendingNull()

			Me(Me.tableShipments.ShipmentIsPendingColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentIsVoidNull() As Boolean

			' Void, pending and insured are separate flag columns. A void shipment can still hold
			' True in the pending column, because no helper here ties them together.
			Return Me.IsNull(Me.tableShipments.ShipmentIsVoidColumn)

		End Function


		Public Sub SetShipmentIsVoidNull()

			Me(Me.tableShipments.ShipmentIsVoidColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentMethodNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentMethodColumn)

		End Function


		Public Sub SetShipmentMethodNull()

			Me(Me.tableShipments.ShipmentMethodColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentNumberOfPackagesNull() As Boolean

			' The package count and ShipmentQuantity are different columns; clearing one does not
			' clear or change the other.
			Return Me.IsNull(Me.tableShipments.ShipmentNumberOfPackagesColumn)

		End Function


		Public Sub SetShipmentNumberOfPackagesNull()

			Me(Me.tableShipments.ShipmentNumberOfPackagesColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentPriceNull() As Boolean

			' Price and PriceDiscount are cleared independently, so clearing the price keeps any
			' discount already stored.
			Return Me.IsNull(Me.tableShipments.ShipmentPriceColumn)

		End Function


		Public Sub SetShipmentPriceNull()

			Me(Me.tableShipments.ShipmentPriceColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentPriceDiscountNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentPriceDiscountColumn)

		End Function


		Public Sub SetShipmentPriceDiscountNull()

			Me(Me.tableShipments.ShipmentPriceDiscountColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentProcessorNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentProcessorColumn)

		End Function


		Public Sub SetShipmentProcessorNull()

			Me(Me.tableShipments.ShipmentProcessorColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentQuantityNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentQuantityColumn)

		End Function


		Public Sub SetShipmentQuantityNull()

			Me(Me.tableShipments.ShipmentQuantityColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentServiceNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentServiceColumn)

		End Function


		Public Sub SetShipmentServiceNull()

			Me(Me.tableShipments.ShipmentServiceColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentShipDateNull() As Boolean

			' Clearing the date stores DBNull, not DateTime.MinValue, so a date check must go
			' through this method rather than compare against a sentinel date.
			Return Me.IsNull(Me.tableShipments.ShipmentShipDateColumn)

		End Function


		Public Sub SetShipmentShipDateNull()

			Me(Me.tableShipments.ShipmentShipDateColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentShippingChargeNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentShippingChargeColumn)

		End Function


		Public Sub SetShipmentShippingChargeNull()

			Me(Me.tableShipments.ShipmentShippingChargeColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentTaxChargeNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentTaxChargeColumn)

		End Function


		Public Sub SetShipmentTaxChargeNull()

			Me(Me.tableShipments.ShipmentTaxChargeColumn) = System.Convert.DBNull

		End Sub


		''' <summary>
		''' Clearing the total does not touch the price, discount or individual charges, and
		''' nothing here recomputes it from them.
		''' </summary>
		Public Function IsShipmentTotalChargeNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentTotalChargeColumn)

		End Function


		Public Sub SetShipmentTotalChargeNull()

			Me(Me.tableShipments.ShipmentTotalChargeColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentTotalPaidNull() As Boolean

			' Total paid and total charge are separate columns; clearing either one leaves the
			' other untouched.
			Return Me.IsNull(Me.tableShipments.ShipmentTotalPaidColumn)

		End Function


		Public Sub SetShipmentTotalPaidNull()

			Me(Me.tableShipments.ShipmentTotalPaidColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentTrackingNumberNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentTrackingNumberColumn)

		End Function


		Public Sub SetShipmentTrackingNumberNull()

			Me(Me.tableShipments.ShipmentTrackingNumberColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentValueNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentValueColumn)

		End Function


		Public Sub SetShipmentValueNull()

			Me(Me.tableShipments.ShipmentValueColumn) = System.Convert.DBNull

		End Sub


		Public Function IsShipmentWeightNull() As Boolean

			Return Me.IsNull(Me.tableShipments.ShipmentWeightColumn)

		End Function


		Public Sub SetShipmentWeightNull()

			Me(Me.tableShipments.ShipmentWeightColumn) = System.Convert.DBNull

		End Sub


		Public Function IsUserDataNull() As Boolean

			' UserData is tested and cleared like every other column here; these helpers never
			' look at its contents.
			Return Me.IsNull(Me.tableShipments.UserDataColumn)

		End Function


		Public Sub SetUserDataNull()

			Me(Me.tableShipments.UserDataColumn) = System.Convert.DBNull

		End Sub


		Public Function GetItemsRows() As ItemsRow()

			' The relation is looked up by the name "ShipmentsItems" on this row's table. If
			' no relation of that name exists, the lookup yields Nothing and GetChildRows
			' throws. A shipment with no items gets an empty array rather than Nothing. The
			' cast to ItemsRow() holds only because the child table builds its row arrays as
			' ItemsRow.
			Return CType(Me.GetChildRows(Me.Table.ChildRelations("ShipmentsItems")), ItemsRow())

		End Function


	End Class

	''' <summary>
	''' DebuggerStepThrough makes the debugger step over this class's members instead of into
	''' them.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()> _
	Public Class ShipmentsRowChangeEvent
		Inherits EventArgs

		''' <summary>
		''' Holds a reference to the row passed in, not a copy, so handlers that edit Row are
		''' editing the table's own row.
		''' </summary>
		Private eventRow As ShipmentsRow

		''' <summary>
		''' DataRowAction tells which change the event reports, for example Add, Change, Delete or
		''' Commit.
		''' </summary>
		Private eventAction As DataRowAction


		''' <summary>
		''' Holds the row and the action reported by a change event. Neither argument is
		''' checked, so a Nothing row is passed through unchanged.
		''' </summary>
		Public Sub New(ByVal row As ShipmentsRow, ByVal action As DataRowAction)
			' EventArgs has only this parameterless constructor to chain to.
			MyBase.New()
			Me.eventRow = row
			Me.eventAction = action
		End Sub


		Public ReadOnly Property Row() As ShipmentsRow
			Get
				' There is no setter, so every handler sees the row fixed when the arguments were
				' built.
				Return Me.eventRow
			End Get
		End Property


		Public ReadOnly Property Action() As DataRowAction
			Get
				' Like Row, this is fixed at construction and cannot be changed by a handler.
				Return Me.eventAction
			End Get
		End Property
	End Class

	<System.Diagnostics.DebuggerStepThrough()> _
	Partial Public Class ShipmentConflictsDataTable
		Inherits DataTable
		Implements IEnumerable


		''' <summary>
		''' The -ing and -ed pair mirrors DataTable's RowChanging and RowChanged, which fire before
		''' and after a row change is applied. Here they use the typed
		''' ShipmentConflictsRowChangeEventHandler.
		''' </summary>
		Public Event ShipmentConflictsRowChanging As ShipmentConflictsRowChangeEventHandler

		Public Event ShipmentConflictsRowChanged As ShipmentConflictsRowChangeEventHandler

		''' <summary>
		''' Each column field backs the Friend ...Column property of the same name. Until it is
		''' assigned, that property returns Nothing.
		''' </summary>
		Private columnStoreShipmentID As DataColumn

		''' <summary>
		''' Many of these fields share names with the Shipments columns handled in ShipmentsRow, but
		''' a DataColumn belongs to one table only, so these are separate objects of this table.
		''' </summary>
		Private columnStoreName As DataColumn

		Private columnShipmentIsBackorder As DataColumn

		''' <summary>
		''' ShipmentID and StoreShipmentID are held in separate fields; nothing here links one value
		''' to the other.
		''' </summary>
		Private columnShipmentID As DataColumn

		Private columnStageID As DataColumn

		Private columnOrderNumber As DataColumn

		Private columnOrderID As DataColumn

		Private columnOrderDate As DataColumn

		Private columnOrderIsVoid As DataColumn

		Private columnPaymentIsPending As DataColumn

		''' <summary>
		''' ConflictType and ConflictText are separate columns, and no code here keeps the two
		''' consistent.
		''' </summary>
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

		''' <summary>
		''' Only the destination address has a residential flag column; the ShipFrom fields below
		''' have none.
		''' </summary>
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

		''' <summary>
		''' Because each property returns its field directly, a new column needs both its own field
		''' here and a matching Friend property.
		''' </summary>
		Private columnUserData As DataColumn


		''' <summary>
		''' Friend, so only code in this assembly can create the table. "ShipmentConflicts" is
		''' the name the table is found by in its DataSet's table collection and in XML.
		''' </summary>
		Friend Sub New()
			' The base constructor sets TableName before InitClass runs, so InitClass works on a
			' table that already carries its name.
			MyBase.New("ShipmentConflicts")
			Me.InitClass()
		End Sub


		''' <summary>
		''' Builds this table from another table's settings. The source table must belong to a
		''' DataSet, because table.DataSet is read directly and would throw if it were Nothing.
		''' </summary>
		Friend Sub New(ByVal table As DataTable)
			' Only the table name and the settings below are taken from the source; no columns,
			' rows or constraints are copied. Unlike the parameterless constructor, this one does
			' not call InitClass, so the column fields remain Nothing here.
			MyBase.New(table.TableName)
			' Case sensitivity, locale and namespace are copied only where the source table
			' overrides its DataSet's value. Otherwise this table keeps inheriting them from
			' whichever DataSet it is added to.
			If table.CaseSensitive <> table.DataSet.CaseSensitive Then
				' Setting CaseSensitive explicitly fixes its value, so the table stops following
				' later changes to its DataSet's setting.
				Me.CaseSensitive = table.CaseSensitive
			End If
			' Locales are compared by their culture names, so two separate CultureInfo objects
			' for the same culture count as equal and nothing is copied.
			If table.Locale.ToString <> table.DataSet.Locale.ToString Then
				' For example, a source table on fr-FR inside a DataSet on en-US compares "fr-FR"
				' with "en-US", finds them different, and the new table takes fr-FR. With both on
				' en-US, the locale is left to follow the DataSet.
				Me.Locale = table.Locale
			End If
			If table.Namespace <> table.DataSet.Namespace Then
				' The namespaces are compared as strings with <>, and the source value is copied
				' only when the two differ.
				Me.Namespace = table.Namespace
			End If
			' Prefix, minimum capacity and display expression are copied unconditionally,
			' whether or not they differ from the defaults.
			Me.Prefix = table.Prefix
			' MinimumCapacity sets how many rows the table reserves room for before it has to
			' grow. It does not limit how many rows can be added.
			Me.MinimumCapacity = table.MinimumCapacity
			' The display expression is copied as text only.
			Me.DisplayExpression = table.DisplayExpression
		End Sub


		''' <summary>
		''' Browsable(False) keeps Count out of the designer's property grid. It always equals
		''' Rows.Count.
		''' </summary>
		<System.ComponentModel.Browsable(False)> _
		Public ReadOnly Property Count() As Integer
			Get
				' Rows.Count includes rows marked Deleted until AcceptChanges removes them. For
				' example, three rows with one deleted give 3 before AcceptChanges and 2 after.
				Return Me.Rows.Count
			End Get
		End Property


		''' <summary>
		''' The column properties are Friend, so code outside this assembly has to reach columns
		''' through Columns by name.
		''' </summary>
		Friend ReadOnly Property StoreShipmentIDColumn() As DataColumn
			Get
				' Returns the stored field directly instead of looking the column up in Columns,
				' so a column later removed from Columns is still returned here.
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
				' Reads the same field that the conflict-type column was stored in; the property
				' and its field always hold the same object.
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
				' Each of these properties returns Nothing on a table built by the
				' DataTable-copying constructor, since that constructor assigns no column fields.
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
				' Passing this to DataRow.IsNull while it is still Nothing gets an exception
				' rather than a False result.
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
				' Returns the destination's residential flag column; no ShipFrom counterpart
				' exists among this table's fields.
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
				' Like every column property here it is read-only, so the backing field can be
				' replaced only from inside this class.
				Return Me.columnShipFromAddress1
			End Get
		End Property

	End Class

End Class
