Imports System.Collections.Specialized
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web
Imports System.Xml
Imports System.Xml.Xsl

''' -----------------------------------------------------------------------------
''' Project	 : ShipperWebService
''' Class	 : ShipperWebService.Utility
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' Utility contains utility functions that can be called from the web service or
''' from a simple interface program
''' </summary>
''' -----------------------------------------------------------------------------
Public Class Utility

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Accepts a set of filters and applies them against a list of dropshippers to
	''' return a filtered list that removes any entries not allowed to be used given
	''' the filters
	''' </summary>
	''' <param name="shippers">String array of current shipper names</param>
	''' <param name="filters">String array of name filters</param>
	''' <returns>String array of shipper names after filters have been applied</returns>
	''' -----------------------------------------------------------------------------
	Public Shared Function ApplyFiltersToDropShippers(ByVal shippers As String(), _
	  ByVal filters As String()) As String()

		If shippers Is Nothing Then Return Nothing
		If filters Is Nothing Then Return shippers

		Dim result As New ArrayList

		Dim shipper As String
		For Each shipper In shippers
			If Not Utility.FilterOutName(shipper, filters) Then result.Add(shipper)
		Next

		Return CType(result.ToArray(GetType(String)), String())
	End Function

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Accepts a set of filters and applies them against a shipper data set to
	''' remove unwanted items based on the drop shipper
	''' </summary>
	''' <param name="data">Shippers to modify</param>
	''' <param name="options">Operation options that contain drop shipper filters</param>
	''' -----------------------------------------------------------------------------
	Public Shared Sub ApplyFiltersToShipments(ByVal data As ShipperDataset, _
	  ByVal options As SendReceiveOptions)

		If options Is Nothing Then Exit Sub
		If options.DropShipperFilters.Count = 0 Then Exit Sub

		Dim shipment As ShipperDataset.ShipmentsRow
		Dim item As ShipperDataset.ItemsRow
		For Each shipment In data.Shipments.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
			For Each item In data.Items.Select( _
			  String.Format("StoreName='{0}' AND StoreShipmentID='{1}'", _
			  shipment.StoreName.Replace("'", "''"), shipment.StoreShipmentID), _
			  "StoreShipmentID", DataViewRowState.CurrentRows)
				If Utility.FilterOutName(item.DropShipper, options.DropShipperFilters.ToArray) Then
					Utility.DeleteItem(data, item)
				End If
			Next

			' remove shipments with no items
			If data.Items.Select( _
			   String.Format("StoreName='{0}' AND StoreShipmentID='{1}'", _
			   shipment.StoreName.Replace("'", "''"), shipment.StoreShipmentID), _
			   "StoreShipmentID", DataViewRowState.CurrentRows).Length = 0 Then
				Utility.DeleteShipment(data, shipment)
			End If
		Next
		data.AcceptChanges()
	End Sub


	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Accept the options and transform the shipment data before sending it back to
	''' the store
	''' </summary>
	''' <param name="data">ShipperDataset to use as data source</param>
	''' <param name="options">Operation options that contain transformation URL</param>
	''' -----------------------------------------------------------------------------
	Public Shared Sub ApplyTransformation(ByRef data As ShipperDataset, _
	  ByVal options As SendReceiveOptions)

		If options.Style = String.Empty Then Exit Sub

		Dim saveNamespace As String = data.Namespace
		Try
			Dim resolver As New XmlUrlResolver
			resolver.Credentials = CredentialCache.DefaultCredentials
			Dim transform As New XslTransform()

			If (options.Style.ToLower().StartsWith("http:") OrElse options.Style.ToLower().StartsWith("https:")) Then
				transform.Load(options.Style, resolver)
			Else
				If Path.IsPathRooted(options.Style) Then
					transform.Load(options.Style, resolver)
				Else
					Dim builder As New UriBuilder(System.Web.HttpContext.Current.Request.Url)
					builder.Path = Path.Combine(Path.GetDirectoryName(builder.Path), options.Style)
					transform.Load(builder.Uri.AbsoluteUri, resolver)
				End If
			End If

			If Not transform Is Nothing Then
				Dim flatDataset As ShipperDataset = New ShipperDataset
				flatDataset.Merge(data)
				flatDataset.Namespace = String.Empty
				Dim r As DataRelation
				For Each r In flatDataset.Relations
					r.Nested = True
				Next
				Dim xmlData As New XmlDataDocument(flatDataset)

				Dim transformedData As New ShipperDataset
				transformedData.Namespace = String.Empty
				transformedData.ReadXml(transform.Transform(xmlData, Nothing, resolver))
				data = transformedData
				data.Namespace = saveNamespace
			End If
		Catch ioEx As IOException
			Throw New ApplicationException(String.Format("Invalid stylesheet url: {0}", _
			  options.Style), ioEx)
		Catch uriEx As UriFormatException
			Throw New ApplicationException(String.Format("Invalid stylesheet url: {0}", _
			  options.Style), uriEx)
		Catch ex As Exception
			Throw New ApplicationException(String.Format("Invalid stylesheet: {0}", _
			  options.Style), ex)
		End Try
	End Sub

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Accepts a single name and an array of filters.  Returns true if the logic of
	''' the filter applied against the name indicates that the name is not allowed.
	''' </summary>
	''' <param name="name">String name of the shipper to test</param>
	''' <param name="filters">String array of name filters</param>
	''' <returns>A bool indicating true if the name is not allowed, false if allowed</returns>
	''' <remarks>
	''' The filters take the following forms:
	'''	Option		Interpretation
	'''	+ name		Include dropshipper name 
	'''	+*			Include dropshippers with any name 
	'''	+			Include dropshippers with no name 
	'''	- name		Exclude dropshipper name 
	'''	-*			Exclude dropshippers with any name 
	'''	-			Exclude dropshippers with no name 
	''' By default all non-Null names are allowed. If you use the + option and specify 
	''' one or more names, the name must match one of the names specified.
	''' </remarks>
	''' -----------------------------------------------------------------------------
	Public Shared Function FilterOutName(ByVal name As String, ByVal filters As String()) As Boolean
		Dim result As Boolean = False
		Dim hasNameInclude As Boolean = False
		Dim included As Boolean = False
		If Not filters Is Nothing Then
			Dim filter As String
			For Each filter In filters
				If filter.Trim.Length > 0 Then
					Select Case filter.Trim.Substring(0, 1)
						Case "+"
							' this is an include filter.  Once included, no further filters
							' can take effect.  For include filters, that means setting
							' result to false immediatly upon finding a match
							If filter.Trim.Length = 1 Then
								' the entry is just "+" with nothing after it, check to
								' make sure that the name is null
								If name.Trim = String.Empty Then
									result = False
									included = True
								End If
							ElseIf filter.Substring(1).Trim = "*" Then

								' the entry is "+*" so include anything that isn't null
								If name.Trim <> String.Empty Then
									result = False
									included = True
								End If
							Else

								' this is regular inclusion filtering. Include it if the 
								' name is equal to the specified string
								hasNameInclude = True
								If String.Compare(name.Trim, filter.Substring(1).Trim, True, _
								  System.Globalization.CultureInfo.CurrentCulture) = 0 Then
									result = False
									included = True
								End If
							End If

						Case "-"
							' this is an exclude filter.  Once excluded, no further filters
							' can take effect.  For exclude filters, that means setting
							' result to true immediatly upon finding a match
							If filter.Trim.Length = 1 Then
								' the entry is just "-" with nothing after it, make sure 
								' the name is null
								If name.Trim = String.Empty Then
									result = True
								End If
							ElseIf filter.Substring(1).Trim = "*" Then
								' the entry is "-*" so exclude anything that isn't null
								If name.Trim <> String.Empty Then
									result = True
								End If
							Else
								' this is regular exclusion filtering. Exclude it if the
								' drop shipper is equal to the specified string
								If String.Compare(name.Trim, filter.Substring(1).Trim, True, _
								  System.Globalization.CultureInfo.CurrentCulture) = 0 Then
									result = True
								End If
							End If
					End Select
				End If
			Next
		End If
		If hasNameInclude AndAlso Not included Then result = True
		Return result
	End Function

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Attempts to merge duplicate shipments between two datasets
	''' </summary>
	''' <param name="shipments">Original dataset of shipments</param>
	''' <param name="newShipments">New dataset of shipments containing possible updates
	''' to the original set of shipments</param>
	''' <remarks>
	''' The problem being solved here is that there are times when two pickings out
	''' of the store could contain the same shipment.  Work is generally organized by
	''' location in the store, and if two different pickings contain items for the 
	''' same shipment (identified by the shipment ID, store and shipment backorder flag
	''' which make up the unique key for a shipment) then the two shipments need to be
	''' merged to produce one shipment that combines items from both shipments.
	'''
	''' If the counts of child rows don't match, the child rows of the current
	''' shipment are replaced by the child rows of the new shipment.
	''' </remarks>
	''' -----------------------------------------------------------------------------
	Public Shared Sub MergeNewShipments(ByVal shipments As ShipperDataset, ByVal newShipments As ShipperDataset)
		Dim newShipment As ShipperDataset.ShipmentsRow
		For Each newShipment In newShipments.Shipments
			' Find the shipment in the original shipment set.  If the shipment
			' does not exist in the original shipment set, then loadDataRow.  If
			' anything has been changed in the shipment, then mark the changes
			' appropriately and update the conflict description.  Only update
			' when the change is actually part of the received data to avoid
			' bothering the user with conflict prompts for changes that are 
			' actually made on the shipper data server (mostly shipment stage
			' changes, we expect to make those on the server and save with the
			' loading of data)
			Dim currentShipment As ShipperDataset.ShipmentsRow = _
			  shipments.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder( _
			  newShipment.StoreShipmentID, newShipment.StoreName, _
			  newShipment.ShipmentIsBackorder)

			If currentShipment Is Nothing Then
				' if the shipment just doesn't exist at all, then add it to the target
				currentShipment = _
				  shipments.Shipments.LoadDataRow(newShipment.ItemArray, _
				  False)
			Else
				' depending on the pick status of the shipment in the current shipment
				' determine what to do with the updated values.  If the pick status is 
				' currently open then
				'	- Update the shipment in the current data set to include the new
				'	  values (they should be identical unless the shipment has 
				'	  changed after we sent it to the store).
				'
				'	  The shipment won't be picked (shouldn't have shown up in 
				'	  options.ShipmentsSend in this case)
				' if the pick status of the shipment is received updates and the
				' data is different, then add a conflict with the list of
				' differences.
				If currentShipment.StageID = 1 Then
					' sort out whether the shipment changed at all
					Dim col As DataColumn
					For Each col In shipments.Shipments.Columns
						If Not col.AutoIncrement _
						  AndAlso Not currentShipment.IsNull(col) _
						  AndAlso Not newShipment.IsNull(col.ColumnName) Then

							If col.DataType Is GetType(Decimal) Then
								If CDec(currentShipment(col)) <> CDec(newShipment(col.ColumnName)) _
								  Then
									currentShipment(col) = newShipment(col.ColumnName)
								End If
							Else
								If currentShipment(col).ToString.Trim <> _
								  newShipment(col.ColumnName).ToString.Trim Then
									currentShipment(col) = newShipment(col.ColumnName)
								End If
							End If

						End If
					Next

				ElseIf currentShipment.StageID = 2 Then
					' get a list of the differences
					Dim differences As New StringCollection
					Dim col As DataColumn
					For Each col In shipments.Shipments.Columns
						If col.ColumnName <> "StageID" _
						  AndAlso Not col.AutoIncrement _
						  AndAlso Not currentShipment.IsNull(col, DataRowVersion.Original) _
						  AndAlso Not newShipment.IsNull(col.ColumnName) Then

							If col.DataType Is GetType(Decimal) Then
								If CDec(currentShipment(col, DataRowVersion.Original)) <> _
								  CDec(newShipment(col.ColumnName)) Then
									differences.Add(String.Format( _
									  "{0} old value was {1}, new value is {2}", _
									  col.ColumnName, _
									  currentShipment(col, DataRowVersion.Original), _
									  newShipment(col.ColumnName)))
								End If
							Else
								If currentShipment(col, DataRowVersion.Original).ToString <> _
								  newShipment(col.ColumnName).ToString Then
									differences.Add(String.Format( _
									  "{0} old value was: '{1}', new value is '{2}'", _
									  col.ColumnName, currentShipment(col, _
									  DataRowVersion.Original), _
									  newShipment(col.ColumnName)))
								End If
							End If
						End If
					Next

					' if there are differences, update the conflict text
					If differences.Count > 0 Then
						Dim conflictText As New StringBuilder( _
						  "The shipment has changed in the store: ")
						Dim difference As String
						For Each difference In differences
							conflictText.Append(difference + "; ")
						Next
						conflictText.Length -= 2
						Dim conflict As ShipperDataset.ShipmentConflictsRow = _
						  shipments.ShipmentConflicts.Rows.Add(newShipment.ItemArray)
						conflict.ConflictText = conflictText.ToString + "."
						conflict.ConflictType = ShipperServiceBase.ConflictType.ShipmentChanged
					End If
				End If
			End If

			' next, we need to compare the children of the shipment to see if there
			' are new items or attributes added to the shipment.
			Dim newItems As ShipperDataset.ItemsRow() = _
			  CType(newShipment.GetChildRows("ShipmentsItems"), _
			  ShipperDataset.ItemsRow())
			Dim currentItems As ShipperDataset.ItemsRow() = _
			  CType(currentShipment.GetChildRows("ShipmentsItems"), _
			  ShipperDataset.ItemsRow())
			If currentItems.Length <> newItems.Length Then

				' in this case, delete all current items and child rows and
				' then add all items including new item ID 
				Dim x As ShipperDataset.ItemsRow
				For Each x In currentItems
					Dim gw As ShipperDataset.ItemGiftWrapsRow
					For Each gw In x.GetChildRows("ItemsItemGiftWraps")
						gw.Delete()
					Next
					Dim attr As ShipperDataset.ItemAttributesRow
					For Each attr In x.GetChildRows("ItemsItemAttributes")
						attr.Delete()
					Next
					x.Delete()
				Next
				For Each x In newItems
					Dim values As Object() = x.ItemArray
					values(newShipments.Items.ItemIDColumn.Ordinal) = Nothing
					Dim item As ShipperDataset.ItemsRow = _
					  shipments.Items.LoadDataRow(values, False)
					Dim gw As ShipperDataset.ItemGiftWrapsRow
					For Each gw In x.GetChildRows("ItemsItemGiftWraps")
						values = gw.ItemArray
						values(newShipments.ItemGiftWraps.GiftWrapIDColumn. _
						  Ordinal) = Nothing
						values(newShipments.ItemGiftWraps.ItemIDColumn.Ordinal) = _
						  item.ItemID
						shipments.ItemGiftWraps.LoadDataRow(values, False)
					Next
					Dim attr As ShipperDataset.ItemAttributesRow
					For Each attr In x.GetChildRows("ItemsItemAttributes")
						values = attr.ItemArray
						values(newShipments.ItemAttributes.AttributeIDColumn. _
						  Ordinal) = Nothing
						values(newShipments.ItemAttributes.ItemIDColumn.Ordinal) = _
						  item.ItemID
						shipments.ItemAttributes.LoadDataRow(values, False)
					Next
				Next

			Else

				' if the number of items match, try to merge them together
				Dim primaryKey() As DataColumn = shipments.Items.PrimaryKey
				Dim relValues() As DataColumn = _
				  shipments.Relations("ShipmentsItems").ChildKeyConstraint. _
				  Columns
				Dim attributePrimaryKey() As DataColumn = _
				  shipments.ItemAttributes.PrimaryKey
				Dim attributeRelValues() As DataColumn = _
				  shipments.Relations("ItemsItemAttributes").ChildKeyConstraint. _
				  Columns
				Dim giftWrapPrimaryKey() As DataColumn = _
				  shipments.ItemGiftWraps.PrimaryKey
				Dim giftWrapRelValues() As DataColumn = _
				  shipments.Relations("ItemsItemGiftWraps").ChildKeyConstraint. _
				  Columns
				Dim index As Integer
				For index = 0 To newItems.Length - 1
					Dim newItem As ShipperDataset.ItemsRow = newItems(index)
					Dim currentItem As ShipperDataset.ItemsRow = currentItems(index)

					Dim itemColumn As DataColumn
					For Each itemColumn In shipments.Items.Columns
						' do not update data values for primary key or relationship 
						' keys (parent side)
						If Array.IndexOf(primaryKey, itemColumn) = -1 AndAlso _
						  Array.IndexOf(relValues, itemColumn) = -1 AndAlso _
						  Not newItem.IsNull(itemColumn.ColumnName) Then

							If currentItem.IsNull(itemColumn.ColumnName) Then
								' the current value is blank, so overwrite 
								currentItem(itemColumn.ColumnName) = _
								  newItem(itemColumn.ColumnName)
							Else
								If currentItem(itemColumn.ColumnName).ToString = _
								  newItem(itemColumn.ColumnName).ToString _
								  Then
									' the values are the same, so no changes
								Else
									' the values are different, so update to the new
									' value.  Since it isn't picked yet, no conflict or
									' item change will be noted
									currentItem(itemColumn.ColumnName) = _
									  newItem(itemColumn.ColumnName)
								End If
							End If
						End If
					Next

					' the two items will have child rows relating to attributes.
					' assuming there are the same number of attribute rows, we
					' then proceed to merge attribute rows together.
					Dim currentAttributes As ShipperDataset.ItemAttributesRow() = _
					  CType(currentItem.GetChildRows("ItemsItemAttributes"), _
					  ShipperDataset.ItemAttributesRow())
					Dim newAttributes As ShipperDataset.ItemAttributesRow() = _
					  CType(newItem.GetChildRows("ItemsItemAttributes"), _
					  ShipperDataset.ItemAttributesRow())
					If currentAttributes.Length <> newAttributes.Length Then
						' in this case, delete all current attributes and then add all 
						Dim currentAttr As ShipperDataset.ItemAttributesRow
						For Each currentAttr In currentAttributes
							currentAttr.Delete()
						Next
						Dim newAttr As ShipperDataset.ItemAttributesRow
						For Each newAttr In newAttributes
							Dim values As Object() = newAttr.ItemArray
							values(newShipments.ItemAttributes.AttributeIDColumn. _
							  Ordinal) = Nothing
							values(newShipments.ItemAttributes.ItemIDColumn. _
							  Ordinal) = currentItem.ItemID
							shipments.ItemAttributes.LoadDataRow(values, False)
						Next
					Else
						' assuming there are the same number of attributes, then
						' compare them so that updates get made properly
						Dim j As Integer
						For j = 0 To newAttributes.Length - 1
							Dim newAttr As ShipperDataset.ItemAttributesRow = _
							  newAttributes(j)
							Dim currentAttr As ShipperDataset.ItemAttributesRow = _
							  currentAttributes(j)
							Dim attributeColumn As DataColumn

							For Each attributeColumn In _
								shipments.ItemAttributes.Columns

								' only update the non-pk and non-relationship 
								' columns
								If Array.IndexOf(attributePrimaryKey, _
								  attributeColumn) = -1 AndAlso Array.IndexOf( _
								  attributeRelValues, attributeColumn) = -1 _
								  AndAlso Not newAttr.IsNull(attributeColumn. _
								  ColumnName) Then

									If currentAttr.IsNull(attributeColumn. _
									  ColumnName) Then
										' the current value is blank, so
										' overwrite 
										currentAttr(attributeColumn.ColumnName) = _
										newAttr(attributeColumn.ColumnName)
									Else
										If currentAttr(attributeColumn. _
										  ColumnName).ToString = newAttr( _
										  attributeColumn.ColumnName).ToString _
										  Then
											' the values are the same, so no 
											' changes
										Else
											' the values are different, so 
											' update to the new value.
											'
											' Since it isn't picked yet, no 
											' conflict or item change will be 
											' noted
											currentAttr(attributeColumn. _
											  ColumnName) = newAttr( _
											  attributeColumn.ColumnName)
										End If
									End If
								End If
							Next
						Next
					End If

					' next, do the same thing with gift wraps
					Dim currentGiftWraps As ShipperDataset.ItemGiftWrapsRow() = _
					  CType( _
					  currentItem.GetChildRows("ItemsItemGiftWraps"), _
					  ShipperDataset.ItemGiftWrapsRow())
					Dim newGiftWraps As ShipperDataset.ItemGiftWrapsRow() = _
					  CType( _
					  newItem.GetChildRows("ItemsItemGiftWraps"), _
					  ShipperDataset.ItemGiftWrapsRow())
					If currentGiftWraps.Length <> newGiftWraps.Length Then
						' in this case, delete all current gift wraps and then
						' add all 
						Dim currentGiftWrap As ShipperDataset.ItemGiftWrapsRow
						For Each currentGiftWrap In currentGiftWraps
							currentGiftWrap.Delete()
						Next
						Dim newGiftWrap As ShipperDataset.ItemGiftWrapsRow
						For Each newGiftWrap In newGiftWraps
							Dim values As Object() = newGiftWrap.ItemArray
							values(newShipments.ItemGiftWraps.GiftWrapIDColumn. _
							  Ordinal) = Nothing
							values(newShipments.ItemGiftWraps.ItemIDColumn. _
							  Ordinal) = currentItem.ItemID
							shipments.ItemGiftWraps.LoadDataRow(values, False)
						Next
					Else

						' then compare them so that updates get made properly
						Dim j As Integer
						For j = 0 To newGiftWraps.Length - 1
							Dim newGiftWrap As ShipperDataset.ItemGiftWrapsRow = _
							  newGiftWraps(j)
							Dim currentGiftWrap As ShipperDataset.ItemGiftWrapsRow = _
							  currentGiftWraps(j)
							Dim giftWrapColumn As DataColumn

							For Each giftWrapColumn In _
								shipments.ItemGiftWraps.Columns

								' only update the non-pk and non-relationship 
								' columns
								If Array.IndexOf(giftWrapPrimaryKey, _
								  giftWrapColumn) = -1 AndAlso Array.IndexOf( _
								  giftWrapRelValues, giftWrapColumn) = -1 AndAlso _
								  Not newGiftWrap.IsNull(giftWrapColumn. _
								  ColumnName) Then

									If currentGiftWrap.IsNull(giftWrapColumn. _
									  ColumnName) Then
										' the current value is blank, so
										' overwrite 
										currentGiftWrap( _
										  giftWrapColumn.ColumnName) = _
										  newGiftWrap(giftWrapColumn. _
										  ColumnName)
									Else
										If currentGiftWrap(giftWrapColumn. _
										  ColumnName).ToString = _
										  newGiftWrap(giftWrapColumn. _
										  ColumnName).ToString Then
											' the values are the same, so no 
											' changes
										Else
											' the values are different, so 
											' update to the new value.
											'
											' Since it isn't picked yet, no 
											' conflict or item change will be 
											' noted
											currentGiftWrap( _
											  giftWrapColumn.ColumnName) = _
											  newGiftWrap( _
											  giftWrapColumn.ColumnName)
										End If
									End If
								End If
							Next
						Next
					End If
				Next
			End If

			' shipment is now up-to-date, loop back to the next shipment and do 
			' the same thing over again.
		Next

		' there is one more thing to handle, however, and that is if the new shipments
		' do not contain a shipment that existed before in the current shipment set.
		' if the shipment was not open, then we don't really care as we didn't send
		' it anyway.  If the shipment was open, then we need to look for it and 
		' set its stage to received updates and set the conflict text.
		Dim openShipment As ShipperDataset.ShipmentsRow
		For Each openShipment In shipments.Shipments.Select( _
		  "StageID=1 OR StageID=2")
			If shipments.ShipmentConflicts. _
			  FindByStoreShipmentIDStoreNameShipmentIsBackorder( _
			  openShipment.StoreShipmentID, openShipment.StoreName, openShipment.ShipmentIsBackorder) _
			  Is Nothing Then

				If newShipments.Shipments. _
				  FindByStoreShipmentIDStoreNameShipmentIsBackorder( _
				  openShipment.StoreShipmentID, openShipment.StoreName, _
				  openShipment.ShipmentIsBackorder) Is Nothing Then

					' in this case, we need to delete the shipment because no 
					' messages came back on it in the last receive.  However, we
					' must be careful not to delete shipments with errors or
					' conflicts since the store may not be seeing those.
					'
					' note that this assumes that every shipment must come 
					' back in at least once to stay on the server.  It won't 
					' get deleted if any update came back on it, but this is 
					' the best assumption we can make at this point.  It also
					' assumes that the name of the store doesn't change.
					If openShipment.StageID = 2 Then
						shipments.ShipmentUpdates.Rows.Add(openShipment.ItemArray)
					End If
					openShipment.Delete()
				Else
					If openShipment.StageID = 2 Then
						' by now, we know that there were no merge errors. If
						' the shipment is not picked up at the store yet, then
						' it has been removed from the store and needs to be 
						' deleted from the server.  Since that is the case, we
						' need to physically delete the shipment, items, 
						' attributes, and gift wraps for the shipment since
						' we may want to reuse the ID and we can't have two
						' records identical except for the primary key.
						'
						' Since there is no undelete feature at the store, we
						' can actually delete the records.  This will allow
						' the store to save deleted records for its own undelete
						' reference and enforce actually removing those records
						' from the shipper service. 
						Dim x As ShipperDataset.ItemsRow
						For Each x In openShipment.GetItemsRows
							Dim attr As ShipperDataset.ItemAttributesRow
							For Each attr In x.GetItemAttributesRows
								shipments.ItemAttributes. _
								  RemoveItemAttributesRow(attr)
							Next
							Dim gift As ShipperDataset.ItemGiftWrapsRow
							For Each gift In x.GetItemGiftWrapsRows
								shipments.ItemGiftWraps. _
								  RemoveItemGiftWrapsRow(gift)
							Next
							shipments.Items.RemoveItemsRow(x)
						Next
						shipments.Shipments.RemoveShipmentsRow(openShipment)
					End If
				End If
			Else

				'	 the shipment has a conflict now, so it hasn't been sent
				'  and therefore should never be deleted or updated.
				shipments.Shipments.RemoveShipmentsRow(openShipment)
			End If
		Next
	End Sub

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Prepares a dataset on the server for use with the Store based on the settings
	''' in each store's config information.
	''' </summary>
	''' <param name="source">Source data set</param>
	''' <param name="destination">Destination data set</param>
	''' <param name="storename">Name of the store for which to prepare the data set</param>
	''' -----------------------------------------------------------------------------
	Public Shared Sub PrepareShipperDataset(ByVal source As ShipperDataset, ByVal destination As ShipperDataset, _
	  ByVal storename As String)

		' create non-default values for columns that don't have values
		CreateColumnDefaultValues(destination.Shipments)
		CreateColumnDefaultValues(destination.Items)
		CreateColumnDefaultValues(destination.ItemGiftWraps)
		CreateColumnDefaultValues(destination.ItemAttributes)

		' hook fields for Shipments table
		If TypeOf source.Shipments.Columns("StageID").DefaultValue Is DBNull Then
			destination.Shipments.Columns("StageID").DefaultValue = 1
		Else
			destination.Shipments.Columns("StageID").DefaultValue = _
			  source.Shipments.Columns("StageID").DefaultValue
		End If
		If TypeOf source.Shipments.Columns("StoreName").DefaultValue Is DBNull Then
			destination.Shipments.Columns("StoreName").DefaultValue = storename
		Else
			destination.Shipments.Columns("StoreName").DefaultValue = _
			  source.Shipments.Columns("StoreName").DefaultValue
		End If
		destination.Shipments.Columns("ConflictType").DefaultValue = _
		  ShipperServiceBase.ConflictType.None
		destination.Shipments.Columns("OrderIsVoid").DefaultValue = False

		' hook fields for Items table
		If TypeOf source.Items.Columns("StoreName").DefaultValue Is DBNull Then
			destination.Items.Columns("StoreName").DefaultValue = storename
		Else
			destination.Items.Columns("StoreName").DefaultValue = _
			  source.Items.Columns("StoreName").DefaultValue
		End If

		' hook fields for ItemAttributes table
		If TypeOf source.ItemAttributes.Columns("StoreName").DefaultValue Is DBNull Then
			destination.ItemAttributes.Columns("StoreName").DefaultValue = storename
		Else
			destination.ItemAttributes.Columns("StoreName").DefaultValue = _
			  source.ItemAttributes.Columns("StoreName").DefaultValue
		End If

		' hook fields for ItemGiftWraps table
		If TypeOf source.ItemGiftWraps.Columns("StoreName").DefaultValue Is DBNull Then
			destination.ItemGiftWraps.Columns("StoreName").DefaultValue = storename
		Else
			destination.ItemGiftWraps.Columns("StoreName").DefaultValue = _
			  source.ItemGiftWraps.Columns("StoreName").DefaultValue
		End If

		destination.Items.Columns("Height").DefaultValue = 0
		destination.Items.Columns("Length").DefaultValue = 0
		destination.Items.Columns("Width").DefaultValue = 0
		destination.Items.Columns("Weight").DefaultValue = 0.0R

	End Sub

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Fills in default values for all columns if the column does not have a default
	''' value but instead contains a Null
	''' </summary>
	''' <param name="table">Table to be examined</param>
	''' -----------------------------------------------------------------------------
	Private Shared Sub CreateColumnDefaultValues(ByVal table As DataTable)
		Dim col As DataColumn
		For Each col In table.Columns
			If Not col.AutoIncrement AndAlso col.DefaultValue Is Nothing Then
				Select Case col.DataType.ToString
					Case GetType(String).ToString
						col.DefaultValue = String.Empty
					Case GetType(Integer).ToString
						col.DefaultValue = -1
					Case GetType(Decimal).ToString
						col.DefaultValue = 0
					Case GetType(Double).ToString
						col.DefaultValue = 0
					Case GetType(Boolean).ToString
						col.DefaultValue = False
				End Select
			End If
		Next
	End Sub


	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Deletes an item from a dataset.  This is a bit more complicated than just
	''' doing the delete because we need to take care of the child rows manually.
	''' </summary>
	''' <param name="data">Data set containing the shipment</param>
	''' <param name="item">Item to be deleted from the shipment</param>
	''' -----------------------------------------------------------------------------
	Private Shared Sub DeleteItem(ByVal data As ShipperDataset, ByVal item As ShipperDataset.ItemsRow)
		' delete all attribute rows for this item
		Dim attr As ShipperDataset.ItemAttributesRow
		For Each attr In data.ItemAttributes.Select( _
		  String.Format("StoreName='{0}' AND ItemID={1}", item.StoreName.Replace("'", "''"), _
		  item.ItemID), String.Empty, DataViewRowState.CurrentRows)
			attr.Delete()
		Next

		' delete all gift wrap rows for this item
		Dim gift As ShipperDataset.ItemGiftWrapsRow
		For Each gift In data.ItemGiftWraps.Select( _
		  String.Format("StoreName='{0}' AND ItemID={1}", item.StoreName.Replace("'", "''"), _
		  item.ItemID), String.Empty, DataViewRowState.CurrentRows)
			gift.Delete()
		Next

		' delete the item
		item.Delete()
	End Sub

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Deletes a shipment from a dataset.
	''' </summary>
	''' <param name="data">Data set containing the shipment</param>
	''' <param name="shipment">Shipment to be deleted from the data set</param>
	''' -----------------------------------------------------------------------------
	Private Shared Sub DeleteShipment(ByVal data As ShipperDataset, ByVal shipment As ShipperDataset.ShipmentsRow)
		shipment.Delete()
	End Sub
End Class
