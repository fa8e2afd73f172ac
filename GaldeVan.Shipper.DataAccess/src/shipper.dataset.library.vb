' Fills DBNull columns of the shipper dataset's typed rows (items, item attributes, gift wraps,
' shipments, conflicts, updates) with fixed defaults, merges a row into a table by primary key,
' and checks rows before use. Each backfill walks its row's table columns by name, leaves key
' columns untouched, and throws on any column name it does not list, so a schema change needs a
' matching case here. The validators reject rows with a missing or null key column or a store name
' that differs, ignoring case, from the caller's. Three shared, empty typed tables are read only
' for their PrimaryKey columns. Whether a validator runs before or after the matching backfill
' changes what it can catch: a backfill fills some columns the validators test for null.
Imports GaldeVan.Shipper.DataAccess.ShipperService.ShipperDataset

Public Class ShipperDatasetLibrary

#Region " Declarations "

	''' <summary>
	''' Shared by every caller and never given rows in this class; ValidateShipmentsRow reads only
	''' its PrimaryKey, which gives the key column names a shipments row must carry.
	''' </summary>
	Private Shared _shipments As New ShipperService.ShipperDataset.ShipmentsDataTable
	''' <summary>
	''' Read only for its PrimaryKey in ValidateShipmentConflictsRow.
	''' </summary>
	Private Shared _conflicts As New ShipperService.ShipperDataset.ShipmentConflictsDataTable
	''' <summary>
	''' Read only for its PrimaryKey in ValidateShipmentUpdatesRow.
	''' </summary>
	Private Shared _updates As New ShipperService.ShipperDataset.ShipmentUpdatesDataTable

#End Region

	''' <summary>
	''' Replaces each DBNull column of an item row with a fixed default, in place and outside edit
	''' mode, so each assignment takes effect as it is made. Nothing is returned, and there is no
	''' way to tell whether anything changed.
	''' </summary>
	Public Shared Sub BackfillItemsRow(ByVal item As ItemsRow)
		' A null row is rejected before the loop, because the loop reads the row's Table.
		If item Is Nothing Then Throw New ArgumentException("item")

		'backfill a row to make sure it has default values loaded 
		'(especially for data access on heterogeneous sources)

		Dim column As DataColumn
		' Columns are visited in the table's column order. The first unknown name throws, and any
		' defaults already written to earlier columns stay in the row.
		For Each column In item.Table.Columns

			Select Case column.ColumnName
				' Key columns are never defaulted, so a null ItemID or StoreName stays null after
				' the backfill.
				Case "ItemID", "StoreName"
					'do nothing, since this is the key
				Case "StoreShipmentID"
					' Once this fills a null StoreShipmentID with an empty string,
					' ValidateItemsRow's null test on that column can no longer fail for this row.
					If item.IsStoreShipmentIDNull Then
						item.StoreShipmentID = String.Empty
					End If
				Case "ShipmentIsBackorder"
					If item.IsShipmentIsBackorderNull Then
						item.ShipmentIsBackorder = False
					End If
				Case "Code"
					If item.IsCodeNull Then
						item.Code = String.Empty
					End If
				' Numeric columns default to zero. For example, an item with null Cost and
				' Quantity leaves with Cost = 0 and Quantity = 0, and its Price is untouched if it
				' was already set.
				Case "Cost"
					If item.IsCostNull Then
						item.Cost = 0
					End If
				Case "Name"
					If item.IsNameNull Then
						item.Name = String.Empty
					End If
				Case "Quantity"
					If item.IsQuantityNull Then
						item.Quantity = 0
					End If
				Case "ShipmentQuantity"
					If item.IsShipmentQuantityNull Then
						item.ShipmentQuantity = 0
					End If
				Case "BackorderShipmentQuantity"
					If item.IsBackorderShipmentQuantityNull Then
						item.BackorderShipmentQuantity = 0
					End If
				Case "Length"
					If item.IsLengthNull Then
						item.Length = 0
					End If
				Case "Price"
					If item.IsPriceNull Then
						item.Price = 0
					End If
				Case "Width"
					If item.IsWidthNull Then
						item.Width = 0
					End If
				Case "Height"
					If item.IsHeightNull Then
						item.Height = 0
					End If
				Case "Weight"
					If item.IsWeightNull Then
						item.Weight = 0
					End If
				Case "Value"
					If item.IsValueNull Then
						item.Value = 0
					End If
				Case "DropShipper"
					If item.IsDropShipperNull Then
						item.DropShipper = String.Empty
					End If
				' Any column not listed above, including one added to the schema later, aborts the
				' backfill with the column name as the exception's parameter name.
				Case Else
					Throw New ArgumentOutOfRangeException(column.ColumnName)
			End Select

		Next

	End Sub

	''' <summary>
	''' Works the same way as BackfillItemsRow, for attribute rows. The only non-text, non-zero
	''' default is ItemID.
	''' </summary>
	Public Shared Sub BackfillItemAttributesRow(ByVal attribute As ItemAttributesRow)
		If attribute Is Nothing Then Throw New ArgumentException("item")

		'backfill a row to make sure it has default values loaded 
		'(especially for data access on heterogeneous sources)

		Dim column As DataColumn
		' Visits the attribute table's columns in order; an unknown name throws after earlier
		' columns may already have been filled.
		For Each column In attribute.Table.Columns

			Select Case column.ColumnName
				' A null AttributeID or StoreName is left as is.
				Case "AttributeID", "StoreName"
					'do nothing, since this is the key
				Case "ItemID"
					If attribute.IsItemIDNull Then
						' -1 stands in for a missing parent item. After this,
						' ValidateItemAttributesRow's IsItemIDNull test passes for the row.
						attribute.ItemID = -1
					End If
				Case "Name"
					If attribute.IsNameNull Then
						attribute.Name = String.Empty
					End If
				Case "Value"
					If attribute.IsValueNull Then
						attribute.Value = String.Empty
					End If
				Case "ItemValueAdjustment"
					If attribute.IsItemValueAdjustmentNull Then
						attribute.ItemValueAdjustment = 0
					End If
				Case "ItemWeightAdjustment"
					If attribute.IsItemWeightAdjustmentNull Then
						attribute.ItemWeightAdjustment = 0
					End If
				Case Else
					' Columns outside this list stop the backfill with
					' ArgumentOutOfRangeException.
					Throw New ArgumentOutOfRangeException(column.ColumnName)
			End Select

		Next

	End Sub

	''' <summary>
	''' Same column-by-column backfill for gift-wrap rows. The text fields become empty strings and
	''' a null ItemID becomes -1.
	''' </summary>
	Public Shared Sub BackfillItemGiftWrapsRow(ByVal giftwrap As ItemGiftWrapsRow)
		If giftwrap Is Nothing Then Throw New ArgumentException("item")

		'backfill a row to make sure it has default values loaded 
		'(especially for data access on heterogeneous sources)

		Dim column As DataColumn
		For Each column In giftwrap.Table.Columns

			Select Case column.ColumnName
				' Key columns are skipped, so a null GiftWrapID or StoreName survives the
				' backfill.
				Case "GiftWrapID", "StoreName"
					'do nothing, since this is the key
				Case "ItemID"
					If giftwrap.IsItemIDNull Then
						' After this -1 is written, ValidateItemGiftWrapsRow's IsItemIDNull test
						' no longer rejects the row.
						giftwrap.ItemID = -1
					End If
				Case "WrapTo"
					If giftwrap.IsWrapToNull Then
						giftwrap.WrapTo = String.Empty
					End If
				Case "WrapFrom"
					If giftwrap.IsWrapFromNull Then
						giftwrap.WrapFrom = String.Empty
					End If
				Case "Message"
					If giftwrap.IsMessageNull Then
						giftwrap.Message = String.Empty
					End If
				Case Else
					' Any column not named above aborts with ArgumentOutOfRangeException.
					Throw New ArgumentOutOfRangeException(column.ColumnName)
			End Select

		Next

	End Sub

	''' <summary>
	''' Backfills a shipment row inside one edit and returns how many columns were changed. For
	''' example, a row whose only nulls are OrderDate and ShipmentCarrier returns 2: OrderDate
	''' becomes the current local time and ShipmentCarrier an empty string. A row with no null
	''' non-key columns returns 0.
	''' </summary>
	Public Shared Function BackfillShipmentsRow(ByVal shipment As ShipmentsRow) As Integer
		If shipment Is Nothing Then Throw New ArgumentNullException("conflict")

		'backfill a row to make sure it has default values loaded 
		'(especially for data access on heterogeneous sources)

		Dim returnvalue As Integer = 0

		Try
			' Edit mode holds the defaults as proposed values until the Finally block either
			' commits them with EndEdit or discards them with CancelEdit.
			shipment.BeginEdit()

			Dim column As DataColumn
			For Each column In shipment.Table.Columns

				Select Case column.ColumnName
					' The four key columns are not defaulted, so a null key stays null and
					' ValidateShipmentsRow's key check rejects the row.
					Case "ShipmentID", "StoreShipmentID", "StoreName", "ShipmentIsBackorder"
						'do nothing, since this is the key
					Case "StageID"
						If shipment.IsStageIDNull Then
							' ValidateShipmentsRow requires StageID to be a defined
							' Config.ShipmentStages value.
							shipment.StageID = Config.ShipmentStages.Inbox
							returnvalue += 1
						End If
					Case "OrderID"
						If shipment.IsOrderIDNull Then
							shipment.OrderID = String.Empty
							returnvalue += 1
						End If
					Case "OrderNumber"
						If shipment.IsOrderNumberNull Then
							shipment.OrderNumber = String.Empty
							returnvalue += 1
						End If
					Case "OrderDate"
						If shipment.IsOrderDateNull Then
							' OrderDate takes the current local time, unlike ShipmentShipDate
							' further down, which is stored as a UTC value.
							shipment.OrderDate = DateTime.Now
							returnvalue += 1
						End If
					Case "OrderIsVoid"
						If shipment.IsOrderIsVoidNull Then
							shipment.OrderIsVoid = False
							returnvalue += 1
						End If
					Case "PaymentIsPending"
						If shipment.IsPaymentIsPendingNull Then
							shipment.PaymentIsPending = False
							returnvalue += 1
						End If
					Case "ConflictType"
						If shipment.IsConflictTypeNull Then
							' Shipments default ConflictType to NoConflict, as updates do; the
							' conflict backfill uses StoreConflict.
							shipment.ConflictType = ShipperService.ConflictType.NoConflict
							returnvalue += 1
						End If
					Case "ConflictText"
						If shipment.IsConflictTextNull Then
							shipment.ConflictText = String.Empty
							returnvalue += 1
						End If
					Case "BillToCompany"
						If shipment.IsBillToCompanyNull Then
							shipment.BillToCompany = String.Empty
							returnvalue += 1
						End If
					Case "BillToAttention"
						If shipment.IsBillToAttentionNull Then
							shipment.BillToAttention = String.Empty
							returnvalue += 1
						End If
					Case "BillToAddress1"
						If shipment.IsBillToAddress1Null Then
							shipment.BillToAddress1 = String.Empty
							returnvalue += 1
						End If
					Case "BillToAddress2"
						If shipment.IsBillToAddress2Null Then
							shipment.BillToAddress2 = String.Empty
							returnvalue += 1
						End If
					Case "BillToCity"
						If shipment.IsBillToCityNull Then
							shipment.BillToCity = String.Empty
							returnvalue += 1
						End If
					Case "BillToState"
						If shipment.IsBillToStateNull Then
							shipment.BillToState = String.Empty
							returnvalue += 1
						End If
					Case "BillToZip"
						If shipment.IsBillToZipNull Then
							shipment.BillToZip = String.Empty
							returnvalue += 1
						End If
					Case "BillToCountry"
						If shipment.IsBillToCountryNull Then
							shipment.BillToCountry = String.Empty
							returnvalue += 1
						End If
					Case "BillToPhone"
						If shipment.IsBillToPhoneNull Then
							shipment.BillToPhone = String.Empty
							returnvalue += 1
						End If
					Case "BillToFax"
						If shipment.IsBillToFaxNull Then
							shipment.BillToFax = String.Empty
							returnvalue += 1
						End If
					Case "BillToEmail"
						If shipment.IsBillToEmailNull Then
							shipment.BillToEmail = String.Empty
							returnvalue += 1
						End If
					Case "ShipToCompany"
						If shipment.IsShipToCompanyNull Then
							shipment.ShipToCompany = String.Empty
							returnvalue += 1
						End If
					Case "ShipToAttention"
						If shipment.IsShipToAttentionNull Then
							shipment.ShipToAttention = String.Empty
							returnvalue += 1
						End If
					Case "ShipToAddress1"
						If shipment.IsShipToAddress1Null Then
							shipment.ShipToAddress1 = String.Empty
							returnvalue += 1
						End If
					Case "ShipToAddress2"
						If shipment.IsShipToAddress2Null Then
							shipment.ShipToAddress2 = String.Empty
							returnvalue += 1
						End If
					Case "ShipToCity"
						If shipment.IsShipToCityNull Then
							shipment.ShipToCity = String.Empty
							returnvalue += 1
						End If
					Case "ShipToState"
						If shipment.IsShipToStateNull Then
							shipment.ShipToState = String.Empty
							returnvalue += 1
						End If
					Case "ShipToZip"
						If shipment.IsShipToZipNull Then
							shipment.ShipToZip = String.Empty
							returnvalue += 1
						End If
					Case "ShipToCountry"
						If shipment.IsShipToCountryNull Then
							shipment.ShipToCountry = String.Empty
							returnvalue += 1
						End If
					Case "ShipToPhone"
						If shipment.IsShipToPhoneNull Then
							shipment.ShipToPhone = String.Empty
							returnvalue += 1
						End If
					Case "ShipToFax"
						If shipment.IsShipToFaxNull Then
							shipment.ShipToFax = String.Empty
							returnvalue += 1
						End If
					Case "ShipToEmail"
						If shipment.IsShipToEmailNull Then
							shipment.ShipToEmail = String.Empty
							returnvalue += 1
						End If
					Case "ShipToIsResidential"
						If shipment.IsShipToIsResidentialNull Then
							' A missing residential flag defaults to True, not False like the
							' other flags in this row.
							shipment.ShipToIsResidential = True
							returnvalue += 1
						End If
					Case "ShipFromCompany"
						If shipment.IsShipFromCompanyNull Then
							shipment.ShipFromCompany = String.Empty
							returnvalue += 1
						End If
					Case "ShipFromAttention"
						If shipment.IsShipFromAttentionNull Then
							shipment.ShipFromAttention = String.Empty
							returnvalue += 1
						End If
					Case "ShipFromAddress1"
						If shipment.IsShipFromAddress1Null Then
							shipment.ShipFromAddress1 = String.Empty
							returnvalue += 1
						End If
					Case "ShipFromAddress2"
						If shipment.IsShipFromAddress2Null Then
							shipment.ShipFromAddress2 = String.Empty
							returnvalue += 1
						End If
					Case "ShipFromCity"
						If shipment.IsShipFromCityNull Then
							shipment.ShipFromCity = String.Empty
							returnvalue += 1
						End If
					Case "ShipFromState"
						If shipment.IsShipFromStateNull Then
							shipment.ShipFromState = String.Empty
							returnvalue += 1
						End If
					Case "ShipFromZip"
						If shipment.IsShipFromZipNull Then
							shipment.ShipFromZip = String.Empty
							returnvalue += 1
						End If
					Case "ShipFromCountry"
						If shipment.IsShipFromCountryNull Then
							shipment.ShipFromCountry = String.Empty
							returnvalue += 1
						End If
					Case "ShipFromPhone"
						If shipment.IsShipFromPhoneNull Then
							shipment.ShipFromPhone = String.Empty
							returnvalue += 1
						End If
					Case "ShipFromFax"
						If shipment.IsShipFromFaxNull Then
							shipment.ShipFromFax = String.Empty
							returnvalue += 1
						End If
					Case "ShipFromEmail"
						If shipment.IsShipFromEmailNull Then
							shipment.ShipFromEmail = String.Empty
							returnvalue += 1
						End If
					Case "ShipNotificationIsRequested"
						If shipment.IsShipNotificationIsRequestedNull Then
							shipment.ShipNotificationIsRequested = False
							returnvalue += 1
						End If
					Case "ShipNotificationContactName"
						If shipment.IsShipNotificationContactNameNull Then
							shipment.ShipNotificationContactName = String.Empty
							returnvalue += 1
						End If
					Case "ShipNotificationMemo"
						If shipment.IsShipNotificationMemoNull Then
							shipment.ShipNotificationMemo = String.Empty
							returnvalue += 1
						End If
					Case "ShipNotificationStore"
						If shipment.IsShipNotificationStoreNull Then
							shipment.ShipNotificationStore = String.Empty
							returnvalue += 1
						End If
					Case "ShipNotificationSupportEmail"
						If shipment.IsShipNotificationSupportEmailNull Then
							shipment.ShipNotificationSupportEmail = String.Empty
							returnvalue += 1
						End If
					Case "ShipmentIsPending"
						If shipment.IsShipmentIsPendingNull Then
							shipment.ShipmentIsPending = False
							returnvalue += 1
						End If
					Case "ShipmentQuantity"
						If shipment.IsShipmentQuantityNull Then
							shipment.ShipmentQuantity = 0
							returnvalue += 1
						End If
					Case "ShipmentWeight"
						If shipment.IsShipmentWeightNull Then
							shipment.ShipmentWeight = 0
							returnvalue += 1
						End If
					Case "ShipmentPrice"
						If shipment.IsShipmentPriceNull Then
							shipment.ShipmentPrice = 0
							returnvalue += 1
						End If
					Case "ShipmentPriceDiscount"
						If shipment.IsShipmentPriceDiscountNull Then
							shipment.ShipmentPriceDiscount = 0
							returnvalue += 1
						End If
					Case "ShipmentValue"
						If shipment.IsShipmentValueNull Then
							shipment.ShipmentValue = 0
							returnvalue += 1
						End If
					Case "ShipmentIsVoid"
						If shipment.IsShipmentIsVoidNull Then
							shipment.ShipmentIsVoid = False
							returnvalue += 1
						End If
					Case "ShipmentCarrier"
						If shipment.IsShipmentCarrierNull Then
							shipment.ShipmentCarrier = String.Empty
							returnvalue += 1
						End If
					Case "ShipmentMethod"
						If shipment.IsShipmentMethodNull Then
							shipment.ShipmentMethod = String.Empty
							returnvalue += 1
						End If
					Case "ShipmentService"
						If shipment.IsShipmentServiceNull Then
							shipment.ShipmentService = String.Empty
							returnvalue += 1
						End If
					Case "ShipmentInstructions"
						If shipment.IsShipmentInstructionsNull Then
							shipment.ShipmentInstructions = String.Empty
							returnvalue += 1
						End If
					Case "ShipmentIsInsured"
						If shipment.IsShipmentIsInsuredNull Then
							shipment.ShipmentIsInsured = False
							returnvalue += 1
						End If
					Case "ShipmentNumberOfPackages"
						If shipment.IsShipmentNumberOfPackagesNull Then
							' A shipment with no package count is treated as one package, not
							' zero.
							shipment.ShipmentNumberOfPackages = 1
							returnvalue += 1
						End If
					Case "ShipmentShipDate"
						If shipment.IsShipmentShipDateNull Then
							' Today's local midnight converted to UTC. In a zone ahead of UTC this
							' lands on the previous day's evening; in a zone behind UTC it lands
							' on the same day.
							shipment.ShipmentShipDate = Date.Today.ToUniversalTime
							returnvalue += 1
						End If
					Case "ShipmentTrackingNumber"
						If shipment.IsShipmentTrackingNumberNull Then
							shipment.ShipmentTrackingNumber = String.Empty
							returnvalue += 1
						End If
					Case "ShipmentGiftwrapCharge"
						If shipment.IsShipmentGiftwrapChargeNull Then
							shipment.ShipmentGiftwrapCharge = 0
							returnvalue += 1
						End If
					Case "ShipmentHandlingCharge"
						If shipment.IsShipmentHandlingChargeNull Then
							shipment.ShipmentHandlingCharge = 0
							returnvalue += 1
						End If
					Case "ShipmentShippingCharge"
						If shipment.IsShipmentShippingChargeNull Then
							shipment.ShipmentShippingCharge = 0
							returnvalue += 1
						End If
					Case "ShipmentTaxCharge"
						If shipment.IsShipmentTaxChargeNull Then
							shipment.ShipmentTaxCharge = 0
							returnvalue += 1
						End If
					Case "ShipmentTotalCharge"
						If shipment.IsShipmentTotalChargeNull Then
							shipment.ShipmentTotalCharge = 0
							returnvalue += 1
						End If
					Case "ShipmentTotalPaid"
						If shipment.IsShipmentTotalPaidNull Then
							shipment.ShipmentTotalPaid = 0
							returnvalue += 1
						End If
					Case "ShipmentProcessor"
						If shipment.IsShipmentProcessorNull Then
							shipment.ShipmentProcessor = String.Empty
							returnvalue += 1
						End If
					Case "UserData"
						If shipment.IsUserDataNull Then
							shipment.UserData = String.Empty
							returnvalue += 1
						End If
					Case Else
						' Throwing here still runs the Finally block. If some defaults were
						' already counted, EndEdit commits them; otherwise the edit is cancelled.
						Throw New ArgumentOutOfRangeException(column.ColumnName)
				End Select

			Next

			' The count is returned only after the Finally block has ended or cancelled the edit.
			Return returnvalue

		Finally
			' Any change commits the edit. With a count of 0 nothing was proposed, so CancelEdit
			' closes the edit without touching the row.
			If returnvalue > 0 Then
				shipment.EndEdit()
			Else
				shipment.CancelEdit()
			End If
		End Try

	End Function

	''' <summary>
	''' Backfills a conflict row with the same column set and defaults as BackfillShipmentsRow,
	''' except for ConflictType. It uses no edit mode and returns no count.
	''' </summary>
	Public Shared Sub BackfillShipmentConflictsRow(ByVal conflict As ShipmentConflictsRow)
		If conflict Is Nothing Then Throw New ArgumentNullException("conflict")

		'backfill a row to make sure it has default values loaded 
		'(especially for data access on heterogeneous sources)

		Dim column As DataColumn
		For Each column In conflict.Table.Columns

			Select Case column.ColumnName
				' Key columns stay as they are, so a null key here later fails
				' ValidateShipmentConflictsRow.
				Case "ShipmentID", "StoreShipmentID", "StoreName", "ShipmentIsBackorder"
					'do nothing, since this is the key
				Case "StageID"
					If conflict.IsStageIDNull Then
						' A missing stage starts at Inbox, the same default the shipments and
						' updates backfills use.
						conflict.StageID = Config.ShipmentStages.Inbox
					End If
				Case "OrderID"
					If conflict.IsOrderIDNull Then
						conflict.OrderID = String.Empty
					End If
				Case "OrderNumber"
					If conflict.IsOrderNumberNull Then
						conflict.OrderNumber = String.Empty
					End If
				Case "OrderDate"
					If conflict.IsOrderDateNull Then
						' Current local time, matching the shipments backfill.
						conflict.OrderDate = DateTime.Now
					End If
				Case "OrderIsVoid"
					If conflict.IsOrderIsVoidNull Then
						conflict.OrderIsVoid = False
					End If
				Case "PaymentIsPending"
					If conflict.IsPaymentIsPendingNull Then
						conflict.PaymentIsPending = False
					End If
				Case "ConflictType"
					If conflict.IsConflictTypeNull Then
						' Conflict rows default ConflictType to StoreConflict, a defined value
						' other than the NoConflict that ValidateShipmentConflictsRow rejects.
						conflict.ConflictType = ShipperService.ConflictType.StoreConflict
					End If
				Case "ConflictText"
					If conflict.IsConflictTextNull Then
						conflict.ConflictText = String.Empty
					End If
				Case "BillToCompany"
					If conflict.IsBillToCompanyNull Then
						conflict.BillToCompany = String.Empty
					End If
				Case "BillToAttention"
					If conflict.IsBillToAttentionNull Then
						conflict.BillToAttention = String.Empty
					End If
				Case "BillToAddress1"
					If conflict.IsBillToAddress1Null Then
						conflict.BillToAddress1 = String.Empty
					End If
				Case "BillToAddress2"
					If conflict.IsBillToAddress2Null Then
						conflict.BillToAddress2 = String.Empty
					End If
				Case "BillToCity"
					If conflict.IsBillToCityNull Then
						conflict.BillToCity = String.Empty
					End If
				Case "BillToState"
					If conflict.IsBillToStateNull Then
						conflict.BillToState = String.Empty
					End If
				Case "BillToZip"
					If conflict.IsBillToZipNull Then
						conflict.BillToZip = String.Empty
					End If
				Case "BillToCountry"
					If conflict.IsBillToCountryNull Then
						conflict.BillToCountry = String.Empty
					End If
				Case "BillToPhone"
					If conflict.IsBillToPhoneNull Then
						conflict.BillToPhone = String.Empty
					End If
				Case "BillToFax"
					If conflict.IsBillToFaxNull Then
						conflict.BillToFax = String.Empty
					End If
				Case "BillToEmail"
					If conflict.IsBillToEmailNull Then
						conflict.BillToEmail = String.Empty
					End If
				Case "ShipToCompany"
					If conflict.IsShipToCompanyNull Then
						conflict.ShipToCompany = String.Empty
					End If
				Case "ShipToAttention"
					If conflict.IsShipToAttentionNull Then
						conflict.ShipToAttention = String.Empty
					End If
				Case "ShipToAddress1"
					If conflict.IsShipToAddress1Null Then
						conflict.ShipToAddress1 = String.Empty
					End If
				Case "ShipToAddress2"
					If conflict.IsShipToAddress2Null Then
						conflict.ShipToAddress2 = String.Empty
					End If
				Case "ShipToCity"
					If conflict.IsShipToCityNull Then
						conflict.ShipToCity = String.Empty
					End If
				Case "ShipToState"
					If conflict.IsShipToStateNull Then
						conflict.ShipToState = String.Empty
					End If
				Case "ShipToZip"
					If conflict.IsShipToZipNull Then
						conflict.ShipToZip = String.Empty
					End If
				Case "ShipToCountry"
					If conflict.IsShipToCountryNull Then
						conflict.ShipToCountry = String.Empty
					End If
				Case "ShipToPhone"
					If conflict.IsShipToPhoneNull Then
						conflict.ShipToPhone = String.Empty
					End If
				Case "ShipToFax"
					If conflict.IsShipToFaxNull Then
						conflict.ShipToFax = String.Empty
					End If
				Case "ShipToEmail"
					If conflict.IsShipToEmailNull Then
						conflict.ShipToEmail = String.Empty
					End If
				Case "ShipToIsResidential"
					If conflict.IsShipToIsResidentialNull Then
						conflict.ShipToIsResidential = True
					End If
				Case "ShipFromCompany"
					If conflict.IsShipFromCompanyNull Then
						conflict.ShipFromCompany = String.Empty
					End If
				Case "ShipFromAttention"
					If conflict.IsShipFromAttentionNull Then
						conflict.ShipFromAttention = String.Empty
					End If
				Case "ShipFromAddress1"
					If conflict.IsShipFromAddress1Null Then
						conflict.ShipFromAddress1 = String.Empty
					End If
				Case "ShipFromAddress2"
					If conflict.IsShipFromAddress2Null Then
						conflict.ShipFromAddress2 = String.Empty
					End If
				Case "ShipFromCity"
					If conflict.IsShipFromCityNull Then
						conflict.ShipFromCity = String.Empty
					End If
				Case "ShipFromState"
					If conflict.IsShipFromStateNull Then
						conflict.ShipFromState = String.Empty
					End If
				Case "ShipFromZip"
					If conflict.IsShipFromZipNull Then
						conflict.ShipFromZip = String.Empty
					End If
				Case "ShipFromCountry"
					If conflict.IsShipFromCountryNull Then
						conflict.ShipFromCountry = String.Empty
					End If
				Case "ShipFromPhone"
					If conflict.IsShipFromPhoneNull Then
						conflict.ShipFromPhone = String.Empty
					End If
				Case "ShipFromFax"
					If conflict.IsShipFromFaxNull Then
						conflict.ShipFromFax = String.Empty
					End If
				Case "ShipFromEmail"
					If conflict.IsShipFromEmailNull Then
						conflict.ShipFromEmail = String.Empty
					End If
				Case "ShipNotificationIsRequested"
					If conflict.IsShipNotificationIsRequestedNull Then
						conflict.ShipNotificationIsRequested = False
					End If
				Case "ShipNotificationContactName"
					If conflict.IsShipNotificationContactNameNull Then
						conflict.ShipNotificationContactName = String.Empty
					End If
				Case "ShipNotificationMemo"
					If conflict.IsShipNotificationMemoNull Then
						conflict.ShipNotificationMemo = String.Empty
					End If
				Case "ShipNotificationStore"
					If conflict.IsShipNotificationStoreNull Then
						conflict.ShipNotificationStore = String.Empty
					End If
				Case "ShipNotificationSupportEmail"
					If conflict.IsShipNotificationSupportEmailNull Then
						conflict.ShipNotificationSupportEmail = String.Empty
					End If
				Case "ShipmentIsPending"
					If conflict.IsShipmentIsPendingNull Then
						conflict.ShipmentIsPending = False
					End If
				Case "ShipmentQuantity"
					If conflict.IsShipmentQuantityNull Then
						conflict.ShipmentQuantity = 0
					End If
				Case "ShipmentWeight"
					If conflict.IsShipmentWeightNull Then
						conflict.ShipmentWeight = 0
					End If
				Case "ShipmentPrice"
					If conflict.IsShipmentPriceNull Then
						conflict.ShipmentPrice = 0
					End If
				Case "ShipmentPriceDiscount"
					If conflict.IsShipmentPriceDiscountNull Then
						conflict.ShipmentPriceDiscount = 0
					End If
				Case "ShipmentValue"
					If conflict.IsShipmentValueNull Then
						conflict.ShipmentValue = 0
					End If
				Case "ShipmentIsVoid"
					If conflict.IsShipmentIsVoidNull Then
						conflict.ShipmentIsVoid = False
					End If
				Case "ShipmentCarrier"
					If conflict.IsShipmentCarrierNull Then
						conflict.ShipmentCarrier = String.Empty
					End If
				Case "ShipmentMethod"
					If conflict.IsShipmentMethodNull Then
						conflict.ShipmentMethod = String.Empty
					End If
				Case "ShipmentService"
					If conflict.IsShipmentServiceNull Then
						conflict.ShipmentService = String.Empty
					End If
				Case "ShipmentInstructions"
					If conflict.IsShipmentInstructionsNull Then
						conflict.ShipmentInstructions = String.Empty
					End If
				Case "ShipmentIsInsured"
					If conflict.IsShipmentIsInsuredNull Then
						conflict.ShipmentIsInsured = False
					End If
				Case "ShipmentNumberOfPackages"
					If conflict.IsShipmentNumberOfPackagesNull Then
						conflict.ShipmentNumberOfPackages = 1
					End If
				Case "ShipmentShipDate"
					If conflict.IsShipmentShipDateNull Then
						' UTC conversion of today's local midnight, as in BackfillShipmentsRow.
						conflict.ShipmentShipDate = Date.Today.ToUniversalTime
					End If
				Case "ShipmentTrackingNumber"
					If conflict.IsShipmentTrackingNumberNull Then
						conflict.ShipmentTrackingNumber = String.Empty
					End If
				Case "ShipmentGiftwrapCharge"
					If conflict.IsShipmentGiftwrapChargeNull Then
						conflict.ShipmentGiftwrapCharge = 0
					End If
				Case "ShipmentHandlingCharge"
					If conflict.IsShipmentHandlingChargeNull Then
						conflict.ShipmentHandlingCharge = 0
					End If
				Case "ShipmentShippingCharge"
					If conflict.IsShipmentShippingChargeNull Then
						conflict.ShipmentShippingCharge = 0
					End If
				Case "ShipmentTaxCharge"
					If conflict.IsShipmentTaxChargeNull Then
						conflict.ShipmentTaxCharge = 0
					End If
				Case "ShipmentTotalCharge"
					If conflict.IsShipmentTotalChargeNull Then
						conflict.ShipmentTotalCharge = 0
					End If
				Case "ShipmentTotalPaid"
					If conflict.IsShipmentTotalPaidNull Then
						conflict.ShipmentTotalPaid = 0
					End If
				Case "ShipmentProcessor"
					If conflict.IsShipmentProcessorNull Then
						conflict.ShipmentProcessor = String.Empty
					End If
				Case "UserData"
					If conflict.IsUserDataNull Then
						conflict.UserData = String.Empty
					End If
				Case Else
					' An unlisted column stops the backfill; columns visited before it keep their
					' defaults.
					Throw New ArgumentOutOfRangeException(column.ColumnName)
			End Select

		Next

	End Sub

	''' <summary>
	''' Backfills an update row with the shipment defaults, including NoConflict for ConflictType.
	''' Changes apply directly, with no edit mode and no count.
	''' </summary>
	Public Shared Sub BackfillShipmentUpdatesRow(ByVal update As ShipmentUpdatesRow)
		If update Is Nothing Then Throw New ArgumentNullException("update")

		'backfill a row to make sure it has default values loaded 
		'(especially for data access on heterogeneous sources)

		Dim column As DataColumn
		For Each column In update.Table.Columns

			Select Case column.ColumnName
				' Update keys are not defaulted; a null key is caught later by
				' ValidateShipmentUpdatesRow.
				Case "ShipmentID", "StoreShipmentID", "StoreName", "ShipmentIsBackorder"
					'do nothing, since this is the key
				Case "StageID"
					If update.IsStageIDNull Then
						' A null stage becomes Inbox, so the row carries a defined stage value.
						update.StageID = Config.ShipmentStages.Inbox
					End If
				Case "OrderID"
					If update.IsOrderIDNull Then
						update.OrderID = String.Empty
					End If
				Case "OrderNumber"
					If update.IsOrderNumberNull Then
						update.OrderNumber = String.Empty
					End If
				Case "OrderDate"
					If update.IsOrderDateNull Then
						update.OrderDate = DateTime.Now
					End If
				Case "OrderIsVoid"
					If update.IsOrderIsVoidNull Then
						update.OrderIsVoid = False
					End If
				Case "PaymentIsPending"
					If update.IsPaymentIsPendingNull Then
						update.PaymentIsPending = False
					End If
				Case "ConflictType"
					If update.IsConflictTypeNull Then
						update.ConflictType = ShipperService.ConflictType.NoConflict
					End If
				Case "ConflictText"
					If update.IsConflictTextNull Then
						update.ConflictText = String.Empty
					End If
				Case "BillToCompany"
					If update.IsBillToCompanyNull Then
						update.BillToCompany = String.Empty
					End If
				Case "BillToAttention"
					If update.IsBillToAttentionNull Then
						update.BillToAttention = String.Empty
					End If
				Case "BillToAddress1"
					If update.IsBillToAddress1Null Then
						update.BillToAddress1 = String.Empty
					End If
				Case "BillToAddress2"
					If update.IsBillToAddress2Null Then
						update.BillToAddress2 = String.Empty
					End If
				Case "BillToCity"
					If update.IsBillToCityNull Then
						update.BillToCity = String.Empty
					End If
				Case "BillToState"
					If update.IsBillToStateNull Then
						update.BillToState = String.Empty
					End If
				Case "BillToZip"
					If update.IsBillToZipNull Then
						update.BillToZip = String.Empty
					End If
				Case "BillToCountry"
					If update.IsBillToCountryNull Then
						update.BillToCountry = String.Empty
					End If
				Case "BillToPhone"
					If update.IsBillToPhoneNull Then
						update.BillToPhone = String.Empty
					End If
				Case "BillToFax"
					If update.IsBillToFaxNull Then
						update.BillToFax = String.Empty
					End If
				Case "BillToEmail"
					If update.IsBillToEmailNull Then
						update.BillToEmail = String.Empty
					End If
				Case "ShipToCompany"
					If update.IsShipToCompanyNull Then
						update.ShipToCompany = String.Empty
					End If
				Case "ShipToAttention"
					If update.IsShipToAttentionNull Then
						update.ShipToAttention = String.Empty
					End If
				Case "ShipToAddress1"
					If update.IsShipToAddress1Null Then
						update.ShipToAddress1 = String.Empty
					End If
				Case "ShipToAddress2"
					If update.IsShipToAddress2Null Then
						update.ShipToAddress2 = String.Empty
					End If
				Case "ShipToCity"
					If update.IsShipToCityNull Then
						update.ShipToCity = String.Empty
					End If
				Case "ShipToState"
					If update.IsShipToStateNull Then
						update.ShipToState = String.Empty
					End If
				Case "ShipToZip"
					If update.IsShipToZipNull Then
						update.ShipToZip = String.Empty
					End If
				Case "ShipToCountry"
					If update.IsShipToCountryNull Then
						update.ShipToCountry = String.Empty
					End If
				Case "ShipToPhone"
					If update.IsShipToPhoneNull Then
						update.ShipToPhone = String.Empty
					End If
				Case "ShipToFax"
					If update.IsShipToFaxNull Then
						update.ShipToFax = String.Empty
					End If
				Case "ShipToEmail"
					If update.IsShipToEmailNull Then
						update.ShipToEmail = String.Empty
					End If
				Case "ShipToIsResidential"
					If update.IsShipToIsResidentialNull Then
						update.ShipToIsResidential = True
					End If
				Case "ShipFromCompany"
					If update.IsShipFromCompanyNull Then
						update.ShipFromCompany = String.Empty
					End If
				Case "ShipFromAttention"
					If update.IsShipFromAttentionNull Then
						update.ShipFromAttention = String.Empty
					End If
				Case "ShipFromAddress1"
					If update.IsShipFromAddress1Null Then
						update.ShipFromAddress1 = String.Empty
					End If
				Case "ShipFromAddress2"
					If update.IsShipFromAddress2Null Then
						update.ShipFromAddress2 = String.Empty
					End If
				Case "ShipFromCity"
					If update.IsShipFromCityNull Then
						update.ShipFromCity = String.Empty
					End If
				Case "ShipFromState"
					If update.IsShipFromStateNull Then
						update.ShipFromState = String.Empty
					End If
				Case "ShipFromZip"
					If update.IsShipFromZipNull Then
						update.ShipFromZip = String.Empty
					End If
				Case "ShipFromCountry"
					If update.IsShipFromCountryNull Then
						update.ShipFromCountry = String.Empty
					End If
				Case "ShipFromPhone"
					If update.IsShipFromPhoneNull Then
						update.ShipFromPhone = String.Empty
					End If
				Case "ShipFromFax"
					If update.IsShipFromFaxNull Then
						update.ShipFromFax = String.Empty
					End If
				Case "ShipFromEmail"
					If update.IsShipFromEmailNull Then
						update.ShipFromEmail = String.Empty
					End If
				Case "ShipNotificationIsRequested"
					If update.IsShipNotificationIsRequestedNull Then
						update.ShipNotificationIsRequested = False
					End If
				Case "ShipNotificationContactName"
					If update.IsShipNotificationContactNameNull Then
						update.ShipNotificationContactName = String.Empty
					End If
				Case "ShipNotificationMemo"
					If update.IsShipNotificationMemoNull Then
						update.ShipNotificationMemo = String.Empty
					End If
				Case "ShipNotificationStore"
					If update.IsShipNotificationStoreNull Then
						update.ShipNotificationStore = String.Empty
					End If
				Case "ShipNotificationSupportEmail"
					If update.IsShipNotificationSupportEmailNull Then
						update.ShipNotificationSupportEmail = String.Empty
					End If
				Case "ShipmentIsPending"
					If update.IsShipmentIsPendingNull Then
						update.ShipmentIsPending = False
					End If
				Case "ShipmentQuantity"
					If update.IsShipmentQuantityNull Then
						update.ShipmentQuantity = 0
					End If
				Case "ShipmentWeight"
					If update.IsShipmentWeightNull Then
						update.ShipmentWeight = 0
					End If
				Case "ShipmentPrice"
					If update.IsShipmentPriceNull Then
						update.ShipmentPrice = 0
					End If
				Case "ShipmentPriceDiscount"
					If update.IsShipmentPriceDiscountNull Then
						update.ShipmentPriceDiscount = 0
					End If
				Case "ShipmentValue"
					If update.IsShipmentValueNull Then
						update.ShipmentValue = 0
					End If
				Case "ShipmentIsVoid"
					If update.IsShipmentIsVoidNull Then
						update.ShipmentIsVoid = False
					End If
				Case "ShipmentCarrier"
					If update.IsShipmentCarrierNull Then
						update.ShipmentCarrier = String.Empty
					End If
				Case "ShipmentMethod"
					If update.IsShipmentMethodNull Then
						update.ShipmentMethod = String.Empty
					End If
				Case "ShipmentService"
					If update.IsShipmentServiceNull Then
						update.ShipmentService = String.Empty
					End If
				Case "ShipmentInstructions"
					If update.IsShipmentInstructionsNull Then
						update.ShipmentInstructions = String.Empty
					End If
				Case "ShipmentIsInsured"
					If update.IsShipmentIsInsuredNull Then
						update.ShipmentIsInsured = False
					End If
				Case "ShipmentNumberOfPackages"
					If update.IsShipmentNumberOfPackagesNull Then
						update.ShipmentNumberOfPackages = 1
					End If
				Case "ShipmentShipDate"
					If update.IsShipmentShipDateNull Then
						' UTC form of local midnight, as in the other shipment-shaped backfills.
						update.ShipmentShipDate = Date.Today.ToUniversalTime
					End If
				Case "ShipmentTrackingNumber"
					If update.IsShipmentTrackingNumberNull Then
						update.ShipmentTrackingNumber = String.Empty
					End If
				Case "ShipmentGiftwrapCharge"
					If update.IsShipmentGiftwrapChargeNull Then
						update.ShipmentGiftwrapCharge = 0
					End If
				Case "ShipmentHandlingCharge"
					If update.IsShipmentHandlingChargeNull Then
						update.ShipmentHandlingCharge = 0
					End If
				Case "ShipmentShippingCharge"
					If update.IsShipmentShippingChargeNull Then
						update.ShipmentShippingCharge = 0
					End If
				Case "ShipmentTaxCharge"
					If update.IsShipmentTaxChargeNull Then
						update.ShipmentTaxCharge = 0
					End If
				Case "ShipmentTotalCharge"
					If update.IsShipmentTotalChargeNull Then
						update.ShipmentTotalCharge = 0
					End If
				Case "ShipmentTotalPaid"
					If update.IsShipmentTotalPaidNull Then
						update.ShipmentTotalPaid = 0
					End If
				Case "ShipmentProcessor"
					If update.IsShipmentProcessorNull Then
						update.ShipmentProcessor = String.Empty
					End If
				Case "UserData"
					If update.IsUserDataNull Then
						update.UserData = String.Empty
					End If
				Case Else
					' An unknown column name aborts the backfill; earlier defaults remain set.
					Throw New ArgumentOutOfRangeException(column.ColumnName)
			End Select

		Next

	End Sub

	''' <summary>
	''' Merges a source row into a table by primary key and returns the resulting row in that table.
	''' A missing key adds a new row. A key held by a deleted row replaces that row. Otherwise the
	''' existing row is updated column by column, and fAcceptChanges decides whether the result is
	''' left Unchanged.
	''' </summary>
	Public Shared Function LoadDataRow(ByVal table As DataTable, ByVal row As DataRow, ByVal fAcceptChanges As Boolean) As DataRow

		' One slot per primary-key column. A table without a primary key gives an empty array, and
		' Rows.Find then throws.
		Dim keys(table.PrimaryKey.Length - 1) As Object
		Dim i As Integer
		For i = 0 To table.PrimaryKey.Length - 1
			Dim column As DataColumn = table.PrimaryKey(i)
			' Key values are read from the source by column name, so the source row must carry a
			' column for every target key name.
			keys(i) = row(column.ColumnName)
		Next

		Dim targetrow As DataRow = table.Rows.Find(keys)
		If targetrow Is Nothing Then
			' With no match, LoadDataRow adds the source's values by position. The source table's
			' column order must line up with the target's, or values land in the wrong columns.
			Return table.LoadDataRow(row.ItemArray, fAcceptChanges)
		ElseIf targetrow.RowState = DataRowState.Deleted Then
			' Accepting a deleted row removes it from the table, which frees the key for the
			' freshly loaded row.
			targetrow.AcceptChanges()
			Return table.LoadDataRow(row.ItemArray, fAcceptChanges)
		Else
			' Only columns with the same name in both tables are merged. Target-only columns keep
			' their values, and source-only columns are ignored.
			Dim column As DataColumn
			For Each column In table.Columns
				If row.Table.Columns.Contains(column.ColumnName) Then
					' Null target and non-null source: the source value is copied. Both null:
					' nothing happens.
					If targetrow.IsNull(column) Then
						If Not row.IsNull(column.ColumnName) Then
							targetrow.Item(column) = row.Item(column.ColumnName)
						End If
					ElseIf row.IsNull(column.ColumnName) Then
						' A null in the source clears a non-null target value, so nulls win over
						' existing data.
						targetrow.Item(column) = DBNull.Value
					ElseIf TypeOf targetrow.Item(column) Is IComparable Then
						' Both values are present: a value is written only when CompareTo says
						' they differ. For example, a target Cost of 5 and a source Cost of 7 give
						' a non-zero result, and 7 is written. Values that are not IComparable,
						' such as byte arrays, are never overwritten.
						If CType(targetrow.Item(column), IComparable).CompareTo(row(column.ColumnName)) <> 0 Then
							targetrow.Item(column) = row.Item(column.ColumnName)
						End If
					End If
				End If
			Next

			If fAcceptChanges Then
				' Accepting here makes the merged values the row's original values and resets it
				' to Unchanged.
				targetrow.AcceptChanges()
			End If

			' The existing row object is returned, not the source row, so callers keep working
			' with the table's own instance.
			Return targetrow
		End If

	End Function

	''' <summary>
	''' Accepts an attribute row only if it has an ItemID and belongs to the given store.
	''' </summary>
	Public Shared Function ValidateItemAttributesRow(ByVal attribute As ItemAttributesRow, ByVal storename As String) As Boolean

		' This can only fail before BackfillItemAttributesRow runs, since that backfill turns a
		' null ItemID into -1.
		If attribute.IsItemIDNull Then Return False
		' Store names are compared case-insensitively under the current UI culture, so "Main" and
		' "MAIN" compare as 0 and the row passes.
		If String.Compare(attribute.StoreName, storename, True, System.Globalization.CultureInfo.CurrentUICulture) <> 0 Then Return False

		Return True
	End Function

	''' <summary>
	''' Accepts a gift-wrap row only if it has an ItemID and its store matches, ignoring case.
	''' </summary>
	Public Shared Function ValidateItemGiftWrapsRow(ByVal giftwrap As ItemGiftWrapsRow, ByVal storename As String) As Boolean

		' A backfilled gift wrap always passes this test, because the backfill writes -1 for a
		' null ItemID.
		If giftwrap.IsItemIDNull Then Return False
		If String.Compare(giftwrap.StoreName, storename, True, System.Globalization.CultureInfo.CurrentUICulture) <> 0 Then Return False

		Return True
	End Function

	''' <summary>
	''' Accepts an item row when both shipment link columns are present and the store matches.
	''' ItemID is not checked here.
	''' </summary>
	Public Shared Function ValidateItemsRow(ByVal item As ItemsRow, ByVal storename As String) As Boolean

		' Both of these null tests are satisfied by BackfillItemsRow's defaults, so they reject
		' rows only when run before that backfill.
		If item.IsStoreShipmentIDNull Then Return False
		If item.IsShipmentIsBackorderNull Then Return False
		If String.Compare(item.StoreName, storename, True, System.Globalization.CultureInfo.CurrentUICulture) <> 0 Then Return False

		Return True
	End Function

	''' <summary>
	''' Accepts a conflict row when every key column exists and is non-null, the store matches, and
	''' ConflictType is a defined value other than NoConflict.
	''' </summary>
	Public Shared Function ValidateShipmentConflictsRow(ByVal conflict As ShipmentConflictsRow, ByVal storename As String) As Boolean

		Dim column As DataColumn
		' Key columns come from the shared conflicts table's schema, not from the passed row's
		' table, so a row from a table missing a key column is rejected.
		For Each column In _conflicts.PrimaryKey
			If Not conflict.Table.Columns.Contains(column.ColumnName) Then
				Return False
			End If
			If conflict.IsNull(column.ColumnName) Then
				Return False
			End If
		Next

		' The store check runs only after every key column has proved present and non-null.
		If String.Compare(conflict.StoreName, storename, True, System.Globalization.CultureInfo.CurrentUICulture) <> 0 Then Return False

		'make sure the enum value is defined
		If Not [Enum].IsDefined(GetType(ShipperService.ConflictType), conflict.ConflictType) Then Return False
		' A conflict row must record an actual conflict. NoConflict fails here even though it is a
		' defined value; this is why the conflict backfill defaults to StoreConflict.
		If conflict.ConflictType = ShipperService.ConflictType.NoConflict Then Return False

		Return True
	End Function

    ''' <summary>
    ''' Accepts a shipment row when its key columns, taken from the shared shipments schema, are
    ''' present and non-null, the store matches ignoring case, and StageID holds a defined
    ''' Config.ShipmentStages value.
    ''' </summary>
    Public Shared Function ValidateShipmentsRow(ByVal shipment As ShipmentsRow, ByVal storename As String) As Boolean

        Dim column As DataColumn
        ' Checked case by case: a missing key column or a null key value returns False straight
        ' away, before any other column is read.
        For Each column In _shipments.PrimaryKey
            If Not shipment.Table.Columns.Contains(column.ColumnName) Then
                Return False
            End If
            If shipment.IsNull(column.ColumnName) Then
                Return False
            End If
        Next

        ' Same case-insensitive, current-UI-culture comparison as the other validators.
        If String.Compare(shipment.StoreName, storename, True, System.Globalization.CultureInfo.CurrentUICulture) <> 0 Then Return False
        ' A null StageID is rejected before the enum check reads the value. BackfillShipmentsRow
        ' would otherwise have replaced it with Inbox.
        If shipment.IsStageIDNull Then Return False

        'make sure the enum value is defined
        If Not [Enum].IsDefined(GetType(Config.ShipmentStages), shipment.StageID) Then Return False

		Return True
	End Function

	''' <summary>
	''' The lightest shipment-shaped check. Only key presence and the store match are tested;
	''' StageID and ConflictType are not validated for updates.
	''' </summary>
	Public Shared Function ValidateShipmentUpdatesRow(ByVal update As ShipmentUpdatesRow, ByVal storename As String) As Boolean

		Dim column As DataColumn
		' Key columns come from the shared updates table's schema, and each must exist on the
		' passed row's table and be non-null.
		For Each column In _updates.PrimaryKey
			If Not update.Table.Columns.Contains(column.ColumnName) Then
				Return False
			End If
			If update.IsNull(column.ColumnName) Then
				Return False
			End If
		Next

		' A differing store name, ignoring case, rejects the update; otherwise it passes.
		If String.Compare(update.StoreName, storename, True, System.Globalization.CultureInfo.CurrentUICulture) <> 0 Then Return False

		Return True
	End Function

End Class
