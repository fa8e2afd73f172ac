' Reads and writes WorldShip Inbox and Outbox shipment tables over ODBC, through one shared
' instance that `Instance` rebuilds whenever it is missing or its adapters failed to set up. The
' constructor sets up the select commands, then opens the connection once to derive insert and
' update commands and to attach hand-written delete commands, and records whether that worked.
' Each read fills a `ShipmentsDataTable` through the base class, expands phone fields and US zip
' fields, drops columns outside the standard Shipments schema, and accepts changes. The outbox
' read also discards invalid, voided and duplicate rows, converts UPS date strings, stamps a
' carrier Guid and fills blanks from matching inbox rows. `UpdateShipmentInInbox` prepares
' WorldShip-specific parameter values before handing the row to the base update.
Imports System.Text.RegularExpressions
Imports System.Globalization
Imports System.Reflection
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports GaldeVan.Shipper.DataAccess
Imports GaldeVan.Shipper.CarrierAccess
Imports GaldeVan.Shipper.DataAccess.ShipperService

''' <summary>
''' One instance at a time is kept in `_datalayer`; callers reach it through `Instance` rather than
''' `New`.
''' </summary>
Public Class WorldShipDatalayer : Inherits DatalayerBase

    ' This datalayer is a singleton. 
    ' In a web context, using a singleton datalayer makes for signficant memory savings. 
    ' Therefore, we maintain a shared reference to the single instance of this class.
    Private Shared _datalayer As DatalayerBase

    ''' <summary>
    ''' Exactly eight digits, read later as yyyyMMdd; the compiled patterns are shared by every call
    ''' of `ConvertUPSDate`.
    ''' </summary>
    Private Shared upsDatePattern As New Regex("^\d{8}$", RegexOptions.Compiled)
    ''' <summary>
    ''' Exactly fourteen digits, read later as yyyyMMddHHmmss.
    ''' </summary>
    Private Shared upsDateTimePattern As New Regex("^\d{14}$", RegexOptions.Compiled)

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
        ' Clearing the shared reference makes `IsDisposed` report True and makes the next
        ' `Instance` call build a fresh object.
        _datalayer = Nothing
    End Sub

    ' The following code is necessary for design support using the Windows Form Designer
    ' It can be modified using the Windows Form Designer. Do not modify the following code
    ' using the editor.
    Private Sub InitializeComponent()
        Me.OutboxSelectCommand.CommandText = "SELECT ss_ShipmentID AS ShipmentID, ss_StoreName AS StoreName, ss_ShipperKey a" & _
        "s ShipperKey, ss_ShipToCompany AS ShipToCompany, ss_ShipToAttention AS ShipToAt" & _
        "tention, ss_ShipToAddress1 AS ShipToAddress1, ss_ShipToAddress2 AS ShipToAddress" & _
        "2, ss_ShipToCity AS ShipToCity, ss_ShipToState AS ShipToState, ss_ShipToZip AS S" & _
        "hipToZip, ss_ShipToCountry AS ShipToCountry, ss_ShipToPhone AS ShipToPhone, ss_S" & _
        "hipToFax AS ShipToFax, ss_ShipToEmail AS ShipToEmail, ss_ShipToIsResidential AS " & _
        "ShipToIsResidential, ss_ShipFromCompany AS ShipFromCompany, ss_ShipFromAttention" & _
        " AS ShipFromAttention, ss_ShipFromAddress1 AS ShipFromAddress1, ss_ShipFromAddre" & _
        "ss2 AS ShipFromAddress2, ss_ShipFromCity AS ShipFromCity, ss_ShipFromState AS Sh" & _
        "ipFromState, ss_ShipFromZip AS ShipFromZip, ss_ShipFromCountry AS ShipFromCountr" & _
        "y, ss_ShipFromPhone AS ShipFromPhone, ss_ShipFromFax AS ShipFromFax, ss_ShipFrom" & _
        "Email AS ShipFromEmail, ss_ShipmentIsVoid AS ShipmentIsVoid, ss_ShipmentService " & _
        "AS ShipmentService, ss_ShipmentWeight AS ShipmentWeight, ss_ShipmentValue AS Shi" & _
        "pmentValue, ss_ShipmentNumberOfPackages AS ShipmentNumberOfPackages, ss_Shipment" & _
        "ShippingCharge AS ShipmentShippingCharge, ss_ShipmentTrackingNumber AS ShipmentT" & _
        "rackingNumber, ss_UPSShipmentTrackingNumber AS UPSShipmentTrackingNumber, ss_UPS" & _
        "ShipDate AS UPSShipDate FROM Outbox WHERE (ss_StoreName = ?)"
        Me.OutboxSelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_StoreName", System.Data.Odbc.OdbcType.NVarChar, 255, "StoreName"))
        Me.Connection.ConnectionString = "DSN=Shipper for UPS"
        Me.InboxSelectCommand.CommandText = "SELECT ss_ShipmentID AS ShipmentID, ss_OrderNumber AS OrderNumber, ss_CarrierRef" & _
        "erence AS CarrierReference, ss_StoreName AS StoreName, ss_ShipperKey as ShipperK" & _
        "ey, ss_ShipToCompany AS ShipToCompany, ss_ShipToAttention AS ShipToAttention, ss" & _
        "_ShipToAddress1 AS ShipToAddress1, ss_ShipToAddress2 AS ShipToAddress2, ss_ShipT" & _
        "oCity AS ShipToCity, ss_ShipToState AS ShipToState, ss_ShipToZip AS ShipToZip, s" & _
        "s_ShipToCountry AS ShipToCountry, ss_ShipToPhone AS ShipToPhone, ss_ShipToFax AS" & _
        " ShipToFax, ss_ShipToEmail AS ShipToEmail, ss_ShipToIsResidential AS ShipToIsResi" & _
        "dential, ss_ShipFromCompany AS ShipFromCompany, ss_ShipFromAttention AS ShipFromA" & _
        "ttention, ss_ShipFromAddress1 AS ShipFromAddress1, ss_ShipFromAddress2 AS ShipFr" & _
        "omAddress2, ss_ShipFromCity AS ShipFromCity, ss_ShipFromState AS ShipFromState, " & _
        "ss_ShipFromZip AS ShipFromZip, ss_ShipFromCountry AS ShipFromCountry, ss_ShipFro" & _
        "mPhone AS ShipFromPhone, ss_ShipFromFax AS ShipFromFax, ss_ShipmentService AS Sh" & _
        "ipmentService, ss_ShipmentInstructions AS ShipmentInstructions, ss_ShipmentWeigh" & _
        "t AS ShipmentWeight, ss_ShipmentValue AS ShipmentValue, ss_ShipmentIsInsured AS " & _
        "ShipmentIsInsured, ss_ShipNotificationIsRequested AS ShipNotificationIsRequested" & _
        ", ss_ShipNotificationContactName AS ShipNotificationContactName, ss_ShipNotifica" & _
        "tionMemo AS ShipNotificationMemo, ss_ShipNotificationStore AS ShipNotificationSt" & _
        "ore, ss_ShipNotificationSupportEmail AS ShipNotificationSupportEmail, ss_UserDat" & _
        "a AS UserData, ss_UPSBillingOption AS UPSBillingOption, ss_UPSPackageType AS UPS" & _
        "PackageType FROM Inbox WHERE (ss_StoreName = ?)"
        Me.InboxSelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_StoreName", System.Data.Odbc.OdbcType.NVarChar, 255, "StoreName"))
        Me.InboxShipmentSelectCommand.CommandText = "SELECT ss_ShipmentID AS ShipmentID, ss_OrderNumber AS OrderNumber, ss_CarrierRef" & _
        "erence AS CarrierReference, ss_StoreName AS StoreName, ss_ShipperKey as ShipperK" & _
        "ey, ss_ShipToCompany AS ShipToCompany, ss_ShipToAttention AS ShipToAttention, ss" & _
        "_ShipToAddress1 AS ShipToAddress1, ss_ShipToAddress2 AS ShipToAddress2, ss_ShipT" & _
        "oCity AS ShipToCity, ss_ShipToState AS ShipToState, ss_ShipToZip AS ShipToZip, s" & _
        "s_ShipToCountry AS ShipToCountry, ss_ShipToPhone AS ShipToPhone, ss_ShipToFax AS" & _
        " ShipToFax, ss_ShipToEmail AS ShipToEmail, ss_ShipToIsResidential AS ShipToIsResi" & _
        "dential, ss_ShipFromCompany AS ShipFromCompany, ss_ShipFromAttention AS ShipFromA" & _
        "ttention, ss_ShipFromAddress1 AS ShipFromAddress1, ss_ShipFromAddress2 AS ShipFr" & _
        "omAddress2, ss_ShipFromCity AS ShipFromCity, ss_ShipFromState AS ShipFromState, " & _
        "ss_ShipFromZip AS ShipFromZip, ss_ShipFromCountry AS ShipFromCountry, ss_ShipFro" & _
        "mPhone AS ShipFromPhone, ss_ShipFromFax AS ShipFromFax, ss_ShipmentService AS Sh" & _
        "ipmentService, ss_ShipmentInstructions AS ShipmentInstructions, ss_ShipmentWeigh" & _
        "t AS ShipmentWeight, ss_ShipmentValue AS ShipmentValue, ss_ShipmentIsInsured AS " & _
        "ShipmentIsInsured, ss_ShipNotificationIsRequested AS ShipNotificationIsRequested" & _
        ", ss_ShipNotificationContactName AS ShipNotificationContactName, ss_ShipNotifica" & _
        "tionMemo AS ShipNotificationMemo, ss_ShipNotificationStore AS ShipNotificationSt" & _
        "ore, ss_ShipNotificationSupportEmail AS ShipNotificationSupportEmail, ss_UserDat" & _
        "a AS UserData, ss_UPSBillingOption AS UPSBillingOption, ss_UPSPackageType AS UPS" & _
        "PackageType FROM Inbox WHERE ((ss_StoreName = ?) AND (ss_ShipperKey = ?))"
        Me.InboxShipmentSelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_StoreName", System.Data.Odbc.OdbcType.NVarChar, 255, "StoreName"))
        Me.InboxShipmentSelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_ShipperKey", System.Data.Odbc.OdbcType.NVarChar, 255, "ShipperKey"))

    End Sub

    Public Sub New()
        MyBase.New("DSN.WorldShip")
        InitializeComponent()
        Try
            ' Replaces the connection string set in `InitializeComponent` with the `Dsn` value
            ' that the base class holds.
            Connection.ConnectionString = String.Format("DSN={0}", Dsn)
            ' The connection is opened so the command builder can read the Inbox schema; the
            ' Finally block closes it whether or not setup succeeded.
            Connection.Open()
            Me.InboxBuilder = New Odbc.OdbcCommandBuilder(Me.InboxShipmentAdapter)
            Me.InboxShipmentAdapter.InsertCommand = Me.InboxBuilder.GetInsertCommand()
            Me.InboxShipmentAdapter.UpdateCommand = Me.InboxBuilder.GetUpdateCommand()
            ' ODBC binds ? placeholders by position, so the two parameters below must stay in the
            ' order store name, then shipper key.
            Me.InboxShipmentAdapter.DeleteCommand = New Odbc.OdbcCommand("DELETE FROM Inbox WHERE ((ss_StoreName = ?) AND (ss_ShipperKey = ?))", Me.Connection)
            Me.InboxShipmentAdapter.DeleteCommand.Parameters.Add(New Odbc.OdbcParameter("@ss_StoreName", Odbc.OdbcType.NVarChar, 255, "StoreName"))
            Me.InboxShipmentAdapter.DeleteCommand.Parameters.Add(New Odbc.OdbcParameter("@ss_ShipperKey", Odbc.OdbcType.NVarChar, 255, "ShipperKey"))
            ' Outbox rows are deleted by their shipment tracking number alone, bound from the
            ' `ShipmentTrackingNumber` source column.
            Me.OutboxShipmentAdapter.DeleteCommand = New Odbc.OdbcCommand("DELETE FROM Outbox WHERE (ss_ShipmentTrackingNumber = ?)", Me.Connection)
            Me.OutboxShipmentAdapter.DeleteCommand.Parameters.Add(New Odbc.OdbcParameter("@ss_ShipmentTrackingNumber", Odbc.OdbcType.NVarChar, 255, "ShipmentTrackingNumber"))
            ' `Instance` reads this flag; it is set only after every command above was built.
            SetAdaptersAreValid(True)
        Catch ex As Exception
            ' Any setup exception leaves the adapters marked invalid, so the next `Instance` call
            ' discards this object and constructs another.
            SetAdaptersAreValid(False)
        Finally
            Connection.Close()
        End Try
    End Sub

#Region "Public Properties"

    Public Shared ReadOnly Property Instance() As WorldShipDatalayer
        Get
            ' A new object is built on first use and again whenever the previous one failed to
            ' initialize; a live valid instance is reused.
            If _datalayer Is Nothing OrElse Not _datalayer.AdaptersAreValid Then
                _datalayer = New WorldShipDatalayer
            End If
            ' The cast holds because this property is the only place that stores an object in
            ' `_datalayer`.
            Return CType(_datalayer, WorldShipDatalayer)
        End Get
    End Property

    Public Shared ReadOnly Property IsDisposed() As Boolean
        Get
            ' True before the first `Instance` call and after `Dispose`.
            Return _datalayer Is Nothing
        End Get
    End Property

#End Region

#Region "Inbox and Outbox methods"

    ''' <summary>
    ''' Returns the inbox rows for one store shipment, post-processed the same way as
    ''' `GetInboxShipments`.
    ''' </summary>
    Public Overrides Function GetInboxShipment(ByVal storename As String, ByVal storeShipmentID As String, ByVal shipmentIsBackorder As Boolean) As ShipperDataset.ShipmentsDataTable

        Dim inboxTable As ShipperDataset.ShipmentsDataTable = MyBase.GetInboxShipment(storename, storeShipmentID, shipmentIsBackorder)

        Dim shipment As ShipperDataset.ShipmentsRow
        For Each shipment In inboxTable
            DatabaseUtilities.ExpandPhoneField(shipment, shipment.Table.Columns("ShipToPhone"))
            DatabaseUtilities.ExpandPhoneField(shipment, shipment.Table.Columns("ShipToFax"))
            DatabaseUtilities.ExpandPhoneField(shipment, shipment.Table.Columns("ShipFromPhone"))
            DatabaseUtilities.ExpandPhoneField(shipment, shipment.Table.Columns("ShipFromFax"))

            ' The null test comes first because the typed `ShipToCountry` accessor throws on a
            ' DBNull value; zips are expanded only when the country is exactly "US".
            If Not shipment.IsShipToCountryNull AndAlso shipment.ShipToCountry = "US" Then
                DatabaseUtilities.ExpandZipField(shipment, shipment.Table.Columns("ShipToZip"))
            End If
            If Not shipment.IsShipFromCountryNull AndAlso shipment.ShipFromCountry = "US" Then
                DatabaseUtilities.ExpandZipField(shipment, shipment.Table.Columns("ShipFromZip"))
            End If
        Next

        Dim temp As New ShipperDataset
        Using temp
            ' Columns are copied to an array first, because removing from `Columns` while
            ' enumerating it would throw.
            Dim columns As DataColumn() = New DataColumn(inboxTable.Columns.Count - 1) {}
            inboxTable.Columns.CopyTo(columns, 0)
            For Each column As DataColumn In columns
                ' The throwaway `ShipperDataset` supplies the reference Shipments schema, and any
                ' column that the query returned beyond it is removed.
                If Not temp.Shipments.Columns.Contains(column.ColumnName) Then
                    inboxTable.Columns.Remove(column)
                End If
            Next
        End Using
        ' Accepting changes makes the phone and zip expansions look like stored values rather than
        ' pending edits.
        inboxTable.AcceptChanges()

        Return inboxTable
    End Function

    ''' <summary>
    ''' Returns every inbox row for the store, with the same field expansion and column trimming as
    ''' `GetInboxShipment`.
    ''' </summary>
    Public Overrides Function GetInboxShipments(ByVal storename As String) As ShipperDataset.ShipmentsDataTable
        Dim inboxTable As ShipperDataset.ShipmentsDataTable = MyBase.GetInboxShipments(storename)

        Dim shipment As ShipperDataset.ShipmentsRow
        For Each shipment In inboxTable
            DatabaseUtilities.ExpandPhoneField(shipment, shipment.Table.Columns("ShipToPhone"))
            DatabaseUtilities.ExpandPhoneField(shipment, shipment.Table.Columns("ShipToFax"))
            DatabaseUtilities.ExpandPhoneField(shipment, shipment.Table.Columns("ShipFromPhone"))
            DatabaseUtilities.ExpandPhoneField(shipment, shipment.Table.Columns("ShipFromFax"))

            If Not shipment.IsShipToCountryNull AndAlso shipment.ShipToCountry = "US" Then
                DatabaseUtilities.ExpandZipField(shipment, shipment.Table.Columns("ShipToZip"))
            End If
            If Not shipment.IsShipFromCountryNull AndAlso shipment.ShipFromCountry = "US" Then
                DatabaseUtilities.ExpandZipField(shipment, shipment.Table.Columns("ShipFromZip"))
            End If
        Next

        Dim temp As New ShipperDataset
        Using temp
            Dim columns As DataColumn() = New DataColumn(inboxTable.Columns.Count - 1) {}
            inboxTable.Columns.CopyTo(columns, 0)
            For Each column As DataColumn In columns
                If Not temp.Shipments.Columns.Contains(column.ColumnName) Then
                    inboxTable.Columns.Remove(column)
                End If
            Next
        End Using
        inboxTable.AcceptChanges()

        Return inboxTable
    End Function

    Public Overrides Function GetOutboxShipments(ByVal storename As String) As ShipperDataset.ShipmentsDataTable
        Dim outboxTable As ShipperDataset.ShipmentsDataTable = MyBase.GetOutboxShipments(storename)
        ' An empty outbox skips all cleanup and goes straight to the column trimming below.
        If outboxTable.Count > 0 Then

            ' First pass for invalid records
            Dim shipment As ShipperDataset.ShipmentsRow
            For Each shipment In outboxTable
                If Not ShipperDatasetLibrary.ValidateShipmentsRow(shipment, storename) Then
                    ' Rows loaded by the adapter are Unchanged, so `Delete` only marks them and
                    ' the For Each can continue; `AcceptChanges` then removes them so later
                    ' `Select` calls and loops skip them.
                    RemoveShipmentFromOutbox(shipment)
                    shipment.Delete()
                End If
            Next
            outboxTable.AcceptChanges()

            ' Second pass to deal with canceled shipments
            Dim cancelFilterExpression As String
            Dim currentRow As ShipperDataset.ShipmentsRow
            Dim voidRow As ShipperDataset.ShipmentsRow
            ' A voided row cancels a non-void row with the same tracking number, and both are
            ' removed. Example: A (not void, T1), B (void, T1) and C (not void, T2) leave only C.
            For Each currentRow In outboxTable.Select("ShipmentIsVoid = 0")
                cancelFilterExpression = String.Format("ShipmentIsVoid = 1 and ShipmentTrackingNumber = '{0}'", currentRow.ShipmentTrackingNumber)
                If outboxTable.Select(cancelFilterExpression).Length > 0 Then
                    For Each voidRow In outboxTable.Select(cancelFilterExpression)
                        RemoveShipmentFromOutbox(voidRow)
                        voidRow.Delete()
                    Next
                    RemoveShipmentFromOutbox(currentRow)
                    currentRow.Delete()
                End If
            Next
            outboxTable.AcceptChanges()

            ' The array is a snapshot sorted by ascending `ShipmentID`, so the lowest ID for each
            ' UPS tracking number survives; the `RowState` check skips rows already deleted in
            ' this loop. Example: IDs 3, 5 and 9 sharing one number keep 3.
            For Each currentRow In outboxTable.Select(String.Empty, "ShipmentID")
                If currentRow.RowState <> DataRowState.Deleted AndAlso Not currentRow.IsNull("UPSShipmentTrackingNumber") Then
                    Dim filterExpression As String = String.Format("UPSShipmentTrackingNumber = '{0}'", currentRow.Item("UPSShipmentTrackingNumber"))
                    Dim duplicateShipment As ShipperDataset.ShipmentsRow
                    For Each duplicateShipment In outboxTable.Select(filterExpression)
                        If Not Object.ReferenceEquals(currentRow, duplicateShipment) Then
                            RemoveShipmentFromOutbox(duplicateShipment)
                            duplicateShipment.Delete()
                        End If
                    Next
                End If
            Next
            outboxTable.AcceptChanges()

            ' Sorted descending, so for each store, store shipment ID and backorder flag the
            ' highest `ShipmentID` is kept. Example: IDs 4 and 7 for the same order keep 7.
            For Each currentRow In outboxTable.Select(String.Empty, "ShipmentID DESC")
                If currentRow.RowState <> DataRowState.Deleted Then

                    ' Single quotes in the store name are doubled for the filter syntax; the
                    ' Boolean formats as True or False, which the filter reads as a literal.
                    Dim filterExpression As String = String.Format( _
                    "StoreName = '{0}' and StoreShipmentID = '{1}' and ShipmentIsBackorder = {2}", _
                                        currentRow.StoreName.Replace("'", "''"), currentRow.StoreShipmentID, currentRow.ShipmentIsBackorder)

                    Dim duplicateShipment As ShipperDataset.ShipmentsRow
                    For Each duplicateShipment In outboxTable.Select(filterExpression)
                        If Not Object.ReferenceEquals(currentRow, duplicateShipment) Then
                            RemoveShipmentFromOutbox(duplicateShipment)
                            duplicateShipment.Delete()
                        End If
                    Next

                End If
            Next
            outboxTable.AcceptChanges()

            For Each shipment In outboxTable
                ' Rows with no UPS date keep whatever `ShipmentShipDate` they already had.
                If Not shipment.IsNull("UPSShipDate") Then
                    shipment.ShipmentShipDate = ConvertUPSDate(shipment.Item("UPSShipDate"))
                End If
            Next

            For Each shipment In outboxTable
                ' Same expansion as on the inbox path, so outbox and inbox values share one format
                ' before the merge below.
                DatabaseUtilities.ExpandPhoneField(shipment, shipment.Table.Columns("ShipToPhone"))
                DatabaseUtilities.ExpandPhoneField(shipment, shipment.Table.Columns("ShipToFax"))
                DatabaseUtilities.ExpandPhoneField(shipment, shipment.Table.Columns("ShipFromPhone"))
                DatabaseUtilities.ExpandPhoneField(shipment, shipment.Table.Columns("ShipFromFax"))

                If Not shipment.IsShipToCountryNull AndAlso shipment.ShipToCountry = "US" Then
                    DatabaseUtilities.ExpandZipField(shipment, shipment.Table.Columns("ShipToZip"))
                End If
                If Not shipment.IsShipFromCountryNull AndAlso shipment.ShipFromCountry = "US" Then
                    DatabaseUtilities.ExpandZipField(shipment, shipment.Table.Columns("ShipFromZip"))
                End If
            Next

            If outboxTable.Count > 0 Then
                Dim carrier As New Carrier
                For Each shipment In outboxTable
                    ' Every remaining outbox row is marked with the `Guid` of a newly created
                    ' `Carrier` as its processor.
                    shipment.ShipmentProcessor = carrier.Guid
                Next
            End If

            ' Transfer missing data from matching inbox rows into outbox rows
            If outboxTable.Count > 0 Then
                ' This class's own `GetInboxShipments` is used, so inbox values are already
                ' expanded and trimmed; Using disposes the table after the merge.
                Dim inboxTable As ShipperDataset.ShipmentsDataTable = GetInboxShipments(storename)
                Using inboxTable
                    If inboxTable.Rows.Count > 0 Then
                        Dim locateMatchingInboxShipment As ShipperDataset.ShipmentsRow
                        Dim column As DataColumn
                        For Each shipment In outboxTable
                            ' Matching is by store shipment ID, store name and backorder flag; an
                            ' outbox row with no inbox match is left as it is.
                            locateMatchingInboxShipment = inboxTable.FindByStoreShipmentIDStoreNameShipmentIsBackorder(shipment.StoreShipmentID, shipment.StoreName, shipment.ShipmentIsBackorder)
                            If Not locateMatchingInboxShipment Is Nothing Then
                                For Each column In shipment.Table.Columns
                                    ' Only columns present in both tables are considered. A null
                                    ' or exactly empty outbox string takes the inbox value, while
                                    ' whitespace and any non-null non-string value are kept.
                                    If locateMatchingInboxShipment.Table.Columns.IndexOf(column.ColumnName) > -1 Then
                                        If shipment.IsNull(column) Then
                                            shipment.Item(column) = locateMatchingInboxShipment.Item(column.ColumnName)
                                        ElseIf TypeOf shipment.Item(column) Is String Then
                                            If CType(shipment.Item(column), String) = String.Empty Then
                                                shipment.Item(column) = locateMatchingInboxShipment.Item(column.ColumnName)
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    End If
                End Using
            End If

        End If

        ' Trimming runs even for an empty outbox, so callers always get the standard column set.
        Dim temp As New ShipperDataset
        Using temp
            Dim columns As DataColumn() = New DataColumn(outboxTable.Columns.Count - 1) {}
            outboxTable.Columns.CopyTo(columns, 0)
            For Each column As DataColumn In columns
                If Not temp.Shipments.Columns.Contains(column.ColumnName) Then
                    outboxTable.Columns.Remove(column)
                End If
            Next
        End Using
        ' The merged, converted and stamped values are accepted, so the returned table has no
        ' pending changes.
        outboxTable.AcceptChanges()

        Return outboxTable
    End Function

    ''' <summary>
    ''' Values for the WorldShip-only columns are wrapped as ODBC parameters; the base overload
    ''' decides how they are applied to the row identified by `carrierReference`, and its Integer
    ''' result is returned unchanged.
    ''' </summary>
    Public Function UpdateShipmentInInbox(ByVal shipment As ShipperDataset.ShipmentsRow, ByVal carrierReference As String, ByVal billingOption As String, ByVal packageType As String) As Integer
        Dim UPSBillingOption As New OdbcParameter("UPSBillingOption", billingOption)
        Dim UPSPackageType As New OdbcParameter("UPSPackageType", packageType)
        ' Phone and fax values are passed through `CompressPhoneFieldValue` before writing, the
        ' storage-side counterpart to the expansion done on every read.
        Dim ShipToPhone As New OdbcParameter("ShipToPhone", DatabaseUtilities.CompressPhoneFieldValue(shipment.Item("ShipToPhone")))
        Dim ShipToFax As New OdbcParameter("ShipToFax", DatabaseUtilities.CompressPhoneFieldValue(shipment.Item("ShipToFax")))
        Dim ShipFromPhone As New OdbcParameter("ShipFromPhone", DatabaseUtilities.CompressPhoneFieldValue(shipment.Item("ShipFromPhone")))
        Dim ShipFromFax As New OdbcParameter("ShipFromFax", DatabaseUtilities.CompressPhoneFieldValue(shipment.Item("ShipFromFax")))
        Dim ShipmentInstructions As New OdbcParameter("ShipmentInstructions", DatabaseUtilities.CleanUpTextValue(shipment.Item("ShipmentInstructions")))
        Return MyBase.UpdateShipmentInInbox(shipment, carrierReference, _
                                     UPSBillingOption, UPSPackageType, _
                                     ShipToPhone, ShipToFax, ShipFromPhone, ShipFromFax, _
                                     ShipmentInstructions)
    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Turns a UPS date string into a `DateTime`, falling back to the current time whenever the
    ''' value cannot be read.
    ''' </summary>
    Private Function ConvertUPSDate(ByVal value As Object) As DateTime

        ' Blank and non-string values become the current time. A string that matches neither digit
        ' pattern skips both branches and also returns the current time.
        If value Is Nothing OrElse Not TypeOf value Is String OrElse CType(value, String) = String.Empty OrElse CType(value, String).Trim = String.Empty Then
            Return DateTime.Now
        End If

        Dim result As DateTime = DateTime.Now
        If upsDatePattern.Match(value.ToString).Success Then
            Try
                ' Invariant culture keeps parsing independent of the machine's locale; eight
                ' digits give midnight of that day.
                result = DateTime.ParseExact(value.ToString, "yyyyMMdd", CultureInfo.InvariantCulture.DateTimeFormat)
            Catch ex As FormatException
                ' Digits that match the pattern but form no real date, such as month 13, raise
                ' `FormatException` and fall back to now.
                result = DateTime.Now
            End Try
        ElseIf upsDateTimePattern.Match(value.ToString).Success Then
            Try
                ' Fourteen digits also carry hours, minutes and seconds in 24-hour form.
                result = DateTime.ParseExact(value.ToString, "yyyyMMddHHmmss", CultureInfo.InvariantCulture.DateTimeFormat)
            Catch ex As FormatException
                result = DateTime.Now
            End Try
        End If

        Return result
    End Function

#End Region

End Class
