' Gives the shipper application ODBC access to an Inbox and an Outbox table. Select commands
' filter rows by store name, and the constructor then generates or sets the insert, update and
' delete commands. A shared instance is rebuilt whenever it has been cleared or its adapters
' failed to build. Outbox rows are validated, their address lines are mapped into the ShipTo
' fields, they are stamped with this carrier's Guid and their blanks are filled from the matching
' inbox row. Every result is cut down to the columns of the ShipperDataset Shipments table before
' it is returned.
Imports System.Data.Odbc

Imports GaldeVan.Shipper.CarrierAccess
Imports GaldeVan.Shipper.DataAccess
Imports GaldeVan.Shipper.DataAccess.ShipperService

''' <summary>
''' Data layer whose commands target the Inbox and Outbox tables; callers reach it through the
''' shared Instance property.
''' </summary>
Public Class GalaxyDatalayer
	Inherits DatalayerBase

	''' <summary>
	''' Backs Instance and IsDisposed; it is Nothing before the first Instance call and again after
	''' Dispose.
	''' </summary>
	Private Shared _datalayer As GaldeVan.Shipper.DataAccess.DatalayerBase
	Private Sub InitializeComponent()
		'
		'odcConnection
		'
		Me.Connection.ConnectionString = "DSN=Shipper for Endicia"
		'
		'odcSelectInbox
		'
           Me.InboxSelectCommand.CommandText = "SELECT ss_ShipmentID AS ShipmentID, ss_OrderNumber AS OrderNumber, ss_CarrierRef" & _
               "erence AS CarrierReference, ss_StoreName AS StoreName, ss_ShipperKey AS ShipperK" & _
               "ey, ss_ShipToCompany AS ShipToCompany, ss_ShipToAttention AS ShipToAttention, ss" & _
               "_ShipToAddress1 AS ShipToAddress1, ss_ShipToAddress2 AS ShipToAddress2, ss_ShipT" & _
               "oCity AS ShipToCity, ss_ShipToState AS ShipToState, ss_ShipToZip AS ShipToZip, s" & _
               "s_ShipToCountry AS ShipToCountry, ss_ShipToPhone AS ShipToPhone, ss_ShipToEmail " & _
               "AS ShipToEmail, ss_ShipmentService AS ShipmentService, ss_ShipmentInstructions A" & _
               "S ShipmentInstructions, ss_ShipmentWeight AS ShipmentWeight, ss_ShipmentValue AS" & _
               " ShipmentValue, ss_UserData AS UserData FROM Inbox WHERE (ss_StoreName = ?)"
           Me.InboxSelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_StoreName", System.Data.Odbc.OdbcType.NVarChar, 255, "StoreName"))
           '
           'odcSelectSingleInboxShipment
           '
           Me.InboxShipmentSelectCommand.CommandText = "SELECT ss_ShipmentID AS ShipmentID, ss_OrderNumber AS OrderNumber, ss_CarrierRef" & _
               "erence AS CarrierReference, ss_StoreName AS StoreName, ss_ShipperKey AS ShipperK" & _
               "ey, ss_ShipToCompany AS ShipToCompany, ss_ShipToAttention AS ShipToAttention, " & _
               "ss_ShipToAddress1 AS ShipToAddress1, ss_ShipToAddress2 AS ShipToAddress2, ss_Shi" & _
               "pToCity AS ShipToCity, ss_ShipToState AS ShipToState, ss_ShipToZip AS ShipToZip," & _
               " ss_ShipToCountry AS ShipToCountry, ss_ShipToPhone AS ShipToPhone, ss_ShipToEmai" & _
               "l AS ShipToEmail, ss_ShipmentService AS ShipmentService, ss_ShipmentInstructions" & _
               " AS ShipmentInstructions, ss_ShipmentWeight AS ShipmentWeight, ss_ShipmentValue " & _
               "AS ShipmentValue, ss_UserData AS UserData FROM Inbox WHERE ((ss_StoreName = ?) A" & _
               "ND (ss_ShipperKey = ?))"
           Me.InboxShipmentSelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_StoreName", System.Data.Odbc.OdbcType.NVarChar, 255, "StoreName"))
           Me.InboxShipmentSelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_ShipperKey", System.Data.Odbc.OdbcType.NVarChar, 255, "ShipperKey"))
           '
           'odcSelectOutbox
           '
           Me.OutboxSelectCommand.CommandText = "SELECT ss_StoreName AS StoreName, ss_ShipperKey AS ShipperKey, ss_ShipToCity AS S" & _
               "hipToCity, ss_ShipToState AS ShipToState, ss_ShipToZip AS ShipToZip, ss_ShipToCo" & _
               "untry AS ShipToCountry, ss_ShipmentService AS ShipmentService, ss_ShipmentShippi" & _
               "ngCharge AS ShipmentShippingCharge, ss_ShipmentTrackingNumber AS ShipmentTrackin" & _
               "gNumber, ss_ShipmentValue AS ShipmentValue, ss_ShipmentWeight AS ShipmentWeight," & _
               " ss_EndiciaPostmarkDate AS EndiciaPostmarkDate, ss_EndiciaAddress1 AS EndiciaAddr" & _
               "ess1, ss_EndiciaAddress2 AS EndiciaAddress2, ss_EndiciaAddress3 AS EndiciaAddres" & _
               "s3, ss_EndiciaAddress4 AS EndiciaAddress4 FROM Outbox WHERE (ss_StoreName = ?)"
           Me.OutboxSelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_StoreName", System.Data.Odbc.OdbcType.NVarChar, 255, "StoreName"))

       End Sub

#Region " Constructors and Destructors "

       Public Sub New()
		' The value passed to the base decides Dsn, which replaces the connection string set in
		' InitializeComponent.
		MyBase.New("DSN.Galaxy")
		'This call is required by the Windows Form Designer.
		Me.InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		Try
			Connection.ConnectionString = "DSN=" & Dsn
			' The connection is open while the command builder reads the select command's schema,
			' and the Finally block closes it again whether or not building succeeds.
			Connection.Open()

			' Insert, Update and Delete commands depend on commands generated
			'  at run time.  Make sure SELECT commands are correct before 
			'  executing this step!
			InboxBuilder = New OdbcCommandBuilder(InboxShipmentAdapter)
			' The generated insert and update commands come from InboxShipmentAdapter's select
			' command, so they can only be as correct as that SELECT and the key columns it
			' returns.
			InboxShipmentAdapter.InsertCommand = InboxBuilder.GetInsertCommand
			InboxShipmentAdapter.UpdateCommand = InboxBuilder.GetUpdateCommand
			' This explicit delete replaces any generated one and matches a row by store name and
			' shipper key only.
			InboxShipmentAdapter.DeleteCommand = New Odbc.OdbcCommand( _
			  "DELETE FROM Inbox " & _
			  "WHERE ((ss_StoreName = ?) AND (ss_ShipperKey = ?))", Connection)
			' ODBC binds "?" placeholders by position, so StoreName must be added before
			' ShipperKey; the parameter names play no part in binding.
			InboxShipmentAdapter.DeleteCommand.Parameters.Add( _
			  New System.Data.Odbc.OdbcParameter("@ss_StoreName", System.Data.Odbc.OdbcType.NVarChar, 255, "StoreName"))
			InboxShipmentAdapter.DeleteCommand.Parameters.Add( _
			  New System.Data.Odbc.OdbcParameter("@ss_ShipperKey", System.Data.Odbc.OdbcType.NVarChar, 255, "ShipperKey"))

			' Insert and Update commands are not used by this application.
			' The Delete command depends on commands generated at run time.  
			' Make sure SELECT commands are correct before executing this step!
			OutboxShipmentAdapter.DeleteCommand = New Odbc.OdbcCommand( _
			  "DELETE FROM Outbox " & _
			  "WHERE ((ss_StoreName = ?) AND (ss_ShipperKey = ?))", Connection)
			OutboxShipmentAdapter.DeleteCommand.Parameters.Add( _
			  New System.Data.Odbc.OdbcParameter("@ss_StoreName", System.Data.Odbc.OdbcType.NVarChar, 255, "StoreName"))
			OutboxShipmentAdapter.DeleteCommand.Parameters.Add( _
			  New System.Data.Odbc.OdbcParameter("@ss_ShipperKey", System.Data.Odbc.OdbcType.NVarChar, 255, "ShipperKey"))

			' Instance reads this flag; any exception above leaves it False, so the next Instance
			' call builds a fresh object.
			MyBase.SetAdaptersAreValid(True)
		Catch ex As Exception
			MyBase.SetAdaptersAreValid(False)
		Finally
			Connection.Close()
		End Try
	End Sub

#End Region

#Region " Public Properties "
	''' <summary>
	''' Builds a new GalaxyDatalayer on first use, after Dispose, or when the current one failed to
	''' build its adapters. The IsDisposed check comes first so that AdaptersAreValid is never read
	''' on Nothing.
	''' </summary>
	Public Shared ReadOnly Property Instance() As GalaxyDatalayer
		Get
			If IsDisposed OrElse Not _datalayer.AdaptersAreValid Then
				_datalayer = New GalaxyDatalayer
			End If
			Return _datalayer
		End Get
	End Property

	''' <summary>
	''' True only while the shared field is Nothing, which Dispose brings about.
	''' </summary>
	Public Shared ReadOnly Property IsDisposed() As Boolean
		Get
			Return _datalayer Is Nothing
		End Get
	End Property
#End Region

#Region " Standard Dispose method "
	' Standard Dispose method
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Clearing the shared reference after the base dispose makes the next Instance call create
		' a new object instead of returning a disposed one.
		MyBase.Dispose(disposing)
		' free shared property if possible so an exception doesn't keep it
		' from being finalized again
		_datalayer = Nothing
	End Sub
#End Region

#Region " Public Methods "

	''' <summary>
	''' Fetches through the base, then removes every column whose name is missing from a fresh
	''' ShipperDataset's Shipments table, so callers get only the schema columns.
	''' </summary>
	Public Overrides Function GetInboxShipment(ByVal storename As String, ByVal storeShipmentID As String, ByVal shipmentIsBackorder As Boolean) As ShipperDataset.ShipmentsDataTable
		Dim shipments As ShipperDataset.ShipmentsDataTable
		shipments = MyBase.GetInboxShipment(storename, storeShipmentID, shipmentIsBackorder)

		If Not shipments Is Nothing Then
			Using ds As New ShipperDataset
				' The columns are copied to an array first, because removing items from Columns
				' while enumerating it would throw.
				Dim columns(shipments.Columns.Count - 1) As DataColumn
				Dim col As DataColumn
				shipments.Columns.CopyTo(columns, 0)
				For Each col In columns
					If Not ds.Shipments.Columns.Contains(col.ColumnName) Then
						shipments.Columns.Remove(col)
					End If
				Next
			End Using
		End If

		Return shipments
	End Function

	''' <summary>
	''' Same column trimming as GetInboxShipment, applied to every inbox shipment of the store.
	''' </summary>
	Public Overrides Function GetInboxShipments(ByVal storename As String) As ShipperDataset.ShipmentsDataTable
		Dim shipments As ShipperDataset.ShipmentsDataTable
		shipments = MyBase.GetInboxShipments(storename)

		If Not shipments Is Nothing Then
			Using ds As New ShipperDataset
				Dim columns(shipments.Columns.Count - 1) As DataColumn
				Dim col As DataColumn
				shipments.Columns.CopyTo(columns, 0)
				For Each col In columns
					If Not ds.Shipments.Columns.Contains(col.ColumnName) Then
						shipments.Columns.Remove(col)
					End If
				Next
			End Using
		End If

		Return shipments
	End Function

       ''' <summary>
       ''' Runs in order: drop invalid rows, map address lines, set the processor Guid, fill blanks
       ''' from the inbox, then trim columns.
       ''' </summary>
       Public Overrides Function GetOutboxShipments(ByVal storename As String) As ShipperDataset.ShipmentsDataTable
           Dim shipments As ShipperDataset.ShipmentsDataTable
           shipments = MyBase.GetOutboxShipments(storename)
           If shipments.Count > 0 Then
               Dim shipmentRow As ShipperDataset.ShipmentsRow
               For Each shipmentRow In shipments
				' A row that fails validation is deleted from the Outbox table and marked Deleted.
				' Deleting only changes its state, so the For Each keeps running.
				If Not ShipperDatasetLibrary.ValidateShipmentsRow(shipmentRow, storename) Then
					RemoveShipmentFromOutbox(shipmentRow)
					shipmentRow.Delete()
				End If
			Next
               ' AcceptChanges removes the rows marked Deleted, so the later passes and counts see
               ' only valid rows.
               shipments.AcceptChanges()
		End If
           Dim row As ShipperDataset.ShipmentsRow
           If shipments.Count > 0 Then
               For Each row In shipments
                   Try
                       ' If the postmark text cannot be parsed, the Catch below drops the row from
                       ' both the outbox and the result.
                       If Not row.IsNull("EndiciaPostmarkDate") Then _
                           row.ShipmentShipDate = DateTime.Parse(row.Item("EndiciaPostmarkDate").ToString)
                       'NOTE: We do not stage Galaxy shipments that will have their shipping address displayed on the
                       ' print officed label. Therfore, there is not shipping address in the carrier specific outbox. Instead,
                       ' we copy the address lines we displayed on the print office label, into the "normal" ShipTo fields
                       ' of the shipments table entry.
                       If (row.IsNull("EndiciaAddress4") OrElse row.Item("EndiciaAddress4").ToString = String.Empty) Then
                           If (row.IsNull("EndiciaAddress3") OrElse row.Item("EndiciaAddress3").ToString = String.Empty) Then
                               If (row.IsNull("EndiciaAddress2") OrElse row.Item("EndiciaAddress2").ToString = String.Empty) Then
                                   If (row.IsShipToCountryNull OrElse row.ShipToCountry = String.Empty) Then
                                       ' Blank fields get a single space rather than an empty
                                       ' string. The inbox fill-in below only replaces Null or
                                       ' empty strings, so these fields stay blank.
                                       row.ShipToAddress2 = " "
                                       row.ShipToAddress1 = row.Item("EndiciaAddress1").ToString
                                       row.ShipToCompany = " "
                                       row.ShipToAttention = " "
                                   End If
                               Else
                                   If (row.IsShipToCountryNull OrElse row.ShipToCountry = String.Empty) Then
                                       row.ShipToAddress2 = " "
                                       row.ShipToAddress1 = row.Item("EndiciaAddress2").ToString
                                       row.ShipToCompany = " "
                                       row.ShipToAttention = row.Item("EndiciaAddress1").ToString
                                   Else
                                       row.ShipToAddress2 = " "
                                       row.ShipToAddress1 = row.Item("EndiciaAddress1").ToString
                                       row.ShipToCompany = " "
                                       row.ShipToAttention = " "
                                   End If
                               End If
                           Else
                               If (row.IsShipToCountryNull OrElse row.ShipToCountry = String.Empty) Then
                                   row.ShipToAddress2 = row.Item("EndiciaAddress3").ToString
                                   row.ShipToAddress1 = row.Item("EndiciaAddress2").ToString
                                   row.ShipToCompany = " "
                                   row.ShipToAttention = row.Item("EndiciaAddress1").ToString
                               Else
                                   row.ShipToAddress2 = " "
                                   row.ShipToAddress1 = row.Item("EndiciaAddress2").ToString
                                   row.ShipToCompany = " "
                                   row.ShipToAttention = row.Item("EndiciaAddress1").ToString
                               End If
                           End If
                       Else
                           If (row.IsShipToCountryNull OrElse row.ShipToCountry = String.Empty) Then
                               row.ShipToAddress2 = row.Item("EndiciaAddress4").ToString
                               row.ShipToAddress1 = row.Item("EndiciaAddress3").ToString
                               row.ShipToCompany = row.Item("EndiciaAddress2").ToString
                               row.ShipToAttention = row.Item("EndiciaAddress1").ToString
                           Else
                               row.ShipToAddress2 = row.Item("EndiciaAddress3").ToString
                               row.ShipToAddress1 = row.Item("EndiciaAddress2").ToString
                               row.ShipToCompany = " "
                               row.ShipToAttention = row.Item("EndiciaAddress1").ToString
                           End If
                       End If
                   Catch
                       ' Any failure in this row's mapping or date parse removes the shipment from
                       ' the outbox and deletes the row.
                       RemoveShipmentFromOutbox(row)
                       row.Delete()
                   End Try
               Next
               ' Removes the rows deleted in the Catch before the processor and inbox passes.
               shipments.AcceptChanges()
           End If
           If shipments.Count > 0 Then
               Dim carrier As New GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.Carrier
               For Each row In shipments
                   ' Each remaining row is marked as processed by this carrier's Guid.
                   row.ShipmentProcessor = carrier.Guid
               Next
           End If
           If shipments.Count > 0 Then
               ' This goes through the override above, so the inbox columns are already trimmed to
               ' the Shipments schema.
               Dim inbox As ShipperDataset.ShipmentsDataTable = GetInboxShipments(storename)
               Dim inboxRow As ShipperDataset.ShipmentsRow
               Dim col As DataColumn
               Try
                   If (Not inbox Is Nothing AndAlso inbox.Rows.Count > 0) Then
                       For Each row In shipments
                           ' Matched on the table's key of store shipment ID, store name and
                           ' backorder flag; an outbox row with no inbox counterpart keeps its own
                           ' values.
                           inboxRow = inbox.FindByStoreShipmentIDStoreNameShipmentIsBackorder(row.StoreShipmentID, row.StoreName, row.ShipmentIsBackorder)
                           If Not inboxRow Is Nothing Then
                               For Each col In row.Table.Columns
                                   If inboxRow.Table.Columns.IndexOf(col.ColumnName) > -1 Then
                                       ' Only Null values and empty strings are filled from the
                                       ' inbox. Non-empty values, including the single-space
                                       ' blanks, are kept.
                                       If row.IsNull(col) Then
                                           row.Item(col) = inboxRow.Item(col.ColumnName)
                                       Else
                                           If TypeOf row.Item(col) Is String Then
                                               If String.Equals(row.Item(col), String.Empty) Then _
                                                 row.Item(col) = inboxRow.Item(col.ColumnName)
                                           End If
                                       End If
                                   End If
                               Next
                           End If
                       Next
                   End If
               Finally
                   ' The temporary inbox table is disposed even if the copying throws.
                   If Not inbox Is Nothing Then inbox.Dispose()
               End Try
           End If

           ' Final trim, so the carrier-specific outbox columns used above, such as the
           ' EndiciaAddress lines, are removed where the schema does not define them.
           Using ds As New ShipperDataset
               Dim columns(shipments.Columns.Count - 1) As DataColumn
               Dim col As DataColumn
               shipments.Columns.CopyTo(columns, 0)
               For Each col In columns
                   If Not ds.Shipments.Columns.Contains(col.ColumnName) Then
                       shipments.Columns.Remove(col)
                   End If
               Next
           End Using

           Return shipments
       End Function

       ''' <summary>
       ''' Hands the shipment and carrier reference to the base implementation and returns its
       ''' integer result unchanged.
       ''' </summary>
       Public Function UpdateShipmentInInbox(ByVal shipment As ShipperDataset.ShipmentsRow, ByVal carrierReference As String) As Integer
           Return MyBase.UpdateShipmentInInbox(shipment, carrierReference)
       End Function
#End Region

   End Class
