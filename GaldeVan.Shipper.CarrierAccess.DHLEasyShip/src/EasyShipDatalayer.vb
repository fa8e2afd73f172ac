' Reads and writes DHL shipment data in an Inbox table through an ODBC data source. A row's
' ss_DHLStatus decides its list: a null or empty status means it is still in the inbox, and any
' other status means it is in the outbox. A single shared instance is created on first use, and
' created again if the previous constructor failed to prepare its adapters. The getters call the
' base class and then drop every column that the standard Shipments table lacks. The outbox getter
' also validates each row, converts the DHL date and status values, and stamps each row with a
' processor Guid before trimming. The bulk removal methods lock the shared connection and leave it
' in the open or closed state they found it in.
Imports System.Data.Odbc
Imports System.Data.Common
Imports GaldeVan.Shipper.DataAccess.ShipperService

#Region "EasyShipDatalayer"
''' -----------------------------------------------------------------------------
''' Project	 : Shipper.CarrierAccess.DHLEasyShip
''' Class	 : EasyShipDatalayer
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' Datalayer for the DHL EasyShip application
''' </summary>
''' -----------------------------------------------------------------------------
Public Class EasyShipDatalayer
    Inherits DataAccess.DatalayerBase

#Region "Constructors"

#Region "Initialize Components"
    Private Sub InitializeComponent()
        Connection.ConnectionString = "DSN=Shipper for DHL"
        InboxSelectCommand.CommandText = "SELECT ss_ShipmentID AS ShipmentID, ss_OrderNumber AS OrderNumber, ss_CarrierReference AS CarrierReference, " & _
            "ss_StoreName AS StoreName, ss_ShipperKey AS ShipperKey, ss_ShipToCompany AS ShipToCompany, " & _
            "ss_ShipToAttention AS ShipToAttention, ss_ShipToAddress1 AS ShipToAddress1, " & _
            "ss_ShipToAddress2 AS ShipToAddress2, ss_ShipToCity AS ShipToCity, ss_ShipToState AS ShipToState, " & _
            "ss_ShipToZip AS ShipToZip, ss_ShipToCountry AS ShipToCountry, ss_ShipToPhone AS ShipToPhone, " & _
            "ss_ShipToFax AS ShipToFax, ss_ShipToEmail AS ShipToEmail, ss_ShipToIsResidential AS ShipToIsResidential, " & _
            "ss_ShipmentService AS ShipmentService, ss_ShipmentInstructions AS ShipmentInstructions, " & _
            "ss_ShipmentWeight AS ShipmentWeight, ss_ShipmentValue AS ShipmentValue, " & _
            "ss_ShipNotificationIsRequested AS ShipNotificationIsRequested, ss_UserData AS UserData, " & _
            "ss_DHLPaymentType AS DHLPaymentType, ss_DHLServiceCodes AS DHLServiceCodes, " & _
            "ss_DHLShipperID AS DHLShipperID " & _
            "FROM Inbox " & _
            "WHERE (ss_StoreName = ?)"
        InboxSelectCommand.Parameters.Add(New OdbcParameter("ss_StoreName", OdbcType.NVarChar, 255, "StoreName"))

        InboxShipmentSelectCommand.CommandText = "SELECT ss_ShipmentID AS ShipmentID, ss_OrderNumber AS OrderNumber, ss_CarrierReference AS CarrierReference, " & _
            "ss_StoreName AS StoreName, ss_ShipperKey AS ShipperKey, ss_ShipToCompany AS ShipToCompany, " & _
            "ss_ShipToAttention AS ShipToAttention, ss_ShipToAddress1 AS ShipToAddress1, " & _
            "ss_ShipToAddress2 AS ShipToAddress2, ss_ShipToCity AS ShipToCity, ss_ShipToState AS ShipToState, " & _
            "ss_ShipToZip AS ShipToZip, ss_ShipToCountry AS ShipToCountry, ss_ShipToPhone AS ShipToPhone, " & _
            "ss_ShipToFax AS ShipToFax, ss_ShipToEmail AS ShipToEmail, ss_ShipToIsResidential AS ShipToIsResidential, " & _
            "ss_ShipmentService AS ShipmentService, ss_ShipmentInstructions AS ShipmentInstructions, " & _
            "ss_ShipmentWeight AS ShipmentWeight, ss_ShipmentValue AS ShipmentValue, " & _
            "ss_ShipNotificationIsRequested AS ShipNotificationIsRequested, ss_UserData AS UserData, " & _
            "ss_DHLPaymentType AS DHLPaymentType, ss_DHLServiceCodes AS DHLServiceCodes, " & _
            "ss_DHLShipperID AS DHLShipperID " & _
            "FROM Inbox " & _
            "WHERE ((ss_StoreName = ?) AND (ss_ShipperKey = ?))"
        InboxShipmentSelectCommand.Parameters.Add(New OdbcParameter("ss_StoreName", OdbcType.NVarChar, 255, "StoreName"))
        InboxShipmentSelectCommand.Parameters.Add(New OdbcParameter("ss_ShipperKey", OdbcType.NVarChar, 255, "ShipperKey"))

        OutboxSelectCommand.CommandText = "SELECT ss_ShipmentID AS ShipmentID, ss_OrderNumber AS OrderNumber, " & _
            "ss_CarrierReference AS CarrierReference, ss_StoreName AS StoreName, ss_ShipperKey AS ShipperKey, " & _
            "ss_ShipToCompany AS ShipToCompany, ss_ShipToAttention AS ShipToAttention, " & _
            "ss_ShipToAddress1 AS ShipToAddress1, ss_ShipToAddress2 AS ShipToAddress2, ss_ShipToCity AS ShipToCity, " & _
            "ss_ShipToState AS ShipToState, ss_ShipToZip AS ShipToZip, ss_ShipToCountry AS ShipToCountry, " & _
            "ss_ShipToPhone AS ShipToPhone, ss_ShipToFax AS ShipToFax, ss_ShipToEmail AS ShipToEmail, " & _
            "ss_ShipToIsResidential AS ShipToIsResidential, ss_ShipmentService AS ShipmentService, " & _
            "ss_ShipmentInstructions AS ShipmentInstructions, ss_ShipmentWeight AS ShipmentWeight, " & _
            "ss_ShipmentValue AS ShipmentValue, ss_ShipmentShippingCharge AS ShipmentShippingCharge, " & _
            "ss_ShipmentTrackingNumber AS ShipmentTrackingNumber, ss_DHLShipDate AS DHLShipDate, " & _
            "ss_DHLStatus AS DHLStatus " & _
            "FROM Inbox " & _
            "WHERE (ss_StoreName = ?) AND ((ss_DHLStatus IS NOT NULL) AND (ss_DHLSTATUS <> ''))"
        OutboxSelectCommand.Parameters.Add(New OdbcParameter("ss_StoreName", OdbcType.NVarChar, 255, "StoreName"))

    End Sub
#End Region

    Public Sub New()
        MyBase.New("DSN.EasyShip")

        InitializeComponent()

        ' Any failure while opening the connection or building commands marks the adapters
        ' invalid. The Finally block always closes the connection, and Instance builds a new
        ' object on its next access.
        Try
            ' This replaces the connection string set in InitializeComponent, so the hard-coded
            ' DSN only lasts until this line; Dsn comes from the base class.
            Connection.ConnectionString = String.Format("DSN={0}", Dsn)
            Connection.Open()

            ' The command builder reads the table schema through the adapter's select command to
            ' produce insert and update SQL, so the connection must already be open here.
            InboxBuilder = New OdbcCommandBuilder(InboxShipmentAdapter)
            InboxShipmentAdapter.InsertCommand = InboxBuilder.GetInsertCommand
            InboxShipmentAdapter.UpdateCommand = InboxBuilder.GetUpdateCommand
            ' ODBC parameters are positional, so the store name must be added before the shipper
            ' key to match the two question marks.
            InboxShipmentAdapter.DeleteCommand = New OdbcCommand("DELETE FROM Inbox WHERE ((ss_StoreName = ?) AND (ss_ShipperKey = ?))", Connection)
            InboxShipmentAdapter.DeleteCommand.Parameters.Add(New OdbcParameter("@ss_StoreName", OdbcType.NVarChar, 255, "StoreName"))
            InboxShipmentAdapter.DeleteCommand.Parameters.Add(New OdbcParameter("@ss_ShipperKey", OdbcType.NVarChar, 255, "ShipperKey"))


            ' Outbox deletion does not remove the row. It blanks the status, which takes the row
            ' out of the outbox select and makes it match the inbox criteria instead.
            OutboxShipmentAdapter.DeleteCommand = New OdbcCommand("UPDATE Inbox SET ss_DHLStatus = '' WHERE ((ss_StoreName = ?) AND (ss_ShipperKey = ?))", Connection)
            OutboxShipmentAdapter.DeleteCommand.Parameters.Add(New OdbcParameter("@ss_StoreName", OdbcType.NVarChar, 255, "StoreName"))
            OutboxShipmentAdapter.DeleteCommand.Parameters.Add(New OdbcParameter("@ss_ShipperKey", OdbcType.NVarChar, 255, "ShipperKey"))

            SetAdaptersAreValid(True)
        Catch ex As Exception
            SetAdaptersAreValid(False)
        Finally
            Connection.Close()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The field is typed as the base class so AdaptersAreValid can be read without a cast.
    ''' </summary>
    Private Shared _datalayer As Shipper.DataAccess.DatalayerBase
    Public Shared ReadOnly Property Instance() As EasyShipDatalayer
        Get
            ' A new instance is built when none exists yet or when the previous constructor set
            ' the adapters invalid.
            If _datalayer Is Nothing OrElse Not _datalayer.AdaptersAreValid Then
                _datalayer = New EasyShipDatalayer
            End If
            Return DirectCast(_datalayer, EasyShipDatalayer)
        End Get
    End Property

    ''' <summary>
    ''' This is true before the first Instance access and after Dispose clears the shared field.
    ''' </summary>
    Public Shared ReadOnly Property IsDisposed() As Boolean
        Get
            Return _datalayer Is Nothing
        End Get
    End Property

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)

        ' Clearing the shared field makes the next Instance call construct a fresh datalayer.
        _datalayer = Nothing
    End Sub

#Region "Inbox Getters"

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieves a shipment from the inbox, keeping only the columns
    ''' that belong to the Shipments table.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function GetInboxShipment(ByVal storename As String, ByVal storeShipmentID As String, ByVal shipmentIsBackorder As Boolean) As ShipperDataset.ShipmentsDataTable
        ' The base result can carry DHL-specific aliased columns such as DHLPaymentType; those not
        ' found in a fresh Shipments table are stripped below.
        Dim returnValue As ShipperDataset.ShipmentsDataTable = MyBase.GetInboxShipment(storename, storeShipmentID, shipmentIsBackorder)
        If returnValue IsNot Nothing Then
            Using dummy As New ShipperDataset
                ' The columns are copied to an array first, because removing from Columns while
                ' enumerating it would break the enumerator.
                Dim columns(returnValue.Columns.Count - 1) As DataColumn
                returnValue.Columns.CopyTo(columns, 0)
                For Each c As DataColumn In columns
                    If Not dummy.Shipments.Columns.Contains(c.ColumnName) Then
                        returnValue.Columns.Remove(c)
                    End If
                Next
            End Using
        End If
        Return returnValue
    End Function

    ''' <summary>
    ''' This applies the same column trimming as GetInboxShipment, but to every inbox row for the
    ''' store.
    ''' </summary>
    Public Overrides Function GetInboxShipments(ByVal storename As String) As Shipper.DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable
        Dim returnValue As Shipper.DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable = MyBase.GetInboxShipments(storename)
        If returnValue IsNot Nothing Then
            Using dummy As New ShipperDataset
                Dim columns(returnValue.Columns.Count - 1) As DataColumn
                returnValue.Columns.CopyTo(columns, 0)
                For Each c As DataColumn In columns
                    If Not dummy.Shipments.Columns.Contains(c.ColumnName) Then
                        returnValue.Columns.Remove(c)
                    End If
                Next
            End Using
        End If
        Return returnValue
    End Function

    Public Overrides Function GetOutboxShipments(ByVal storename As String) As Shipper.DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable
        Dim returnValue As Shipper.DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable = MyBase.GetOutboxShipments(storename)
        If returnValue.Count > 0 Then
            For Each row As Shipper.DataAccess.ShipperService.ShipperDataset.ShipmentsRow In returnValue
                ' A row that fails validation has its status blanked in the database and is marked
                ' deleted. Delete only flags the row, so enumeration can continue.
                If Not DataAccess.ShipperDatasetLibrary.ValidateShipmentsRow(row, storename) Then
                    'remove the shipment from the outbox
                    RemoveShipmentFromOutbox(row)
                    row.Delete()
                End If
            Next
            ' AcceptChanges drops the rows flagged as deleted, so the next loop only sees rows
            ' that passed validation.
            returnValue.AcceptChanges()

            For Each row As Shipper.DataAccess.ShipperService.ShipperDataset.ShipmentsRow In returnValue
                Try
                    If Not row.IsNull("DHLShipDate") Then
                        ' Date.Parse uses the current culture. An unparsable value throws, and the
                        ' Catch block removes that row from the outbox.
                        row.ShipmentShipDate = Date.Parse(row.Item("DHLShipDate").ToString)
                    End If

                    If Not row.IsNull("DHLStatus") Then
                        ' The comparison is exact and case-sensitive: "Voided" gives True, while
                        ' "voided" or "Void" gives False.
                        row.ShipmentIsVoid = (row.Item("DHLStatus").ToString = "Voided")
                    End If
                Catch
                    'remove the shipment from the outbox
                    RemoveShipmentFromOutbox(row)
                    row.Delete()
                End Try
            Next
            returnValue.AcceptChanges()

            If returnValue.Count > 0 Then
                ' One Carrier is created per call, and its Guid is written to every remaining row.
                Dim shipmentCarrier As New Carrier

                ' *************************************************************************************************
                ' if two processors are running at the same time then issues will occur
                ' *************************************************************************************************

                For Each shipment As Shipper.DataAccess.ShipperService.ShipperDataset.ShipmentsRow In returnValue
                    shipment.ShipmentProcessor = shipmentCarrier.Guid
                Next
            End If
        End If

        ' Trimming happens only at this point because the loops above still need the DHLShipDate
        ' and DHLStatus columns.
        Using dummy As New ShipperDataset
            Dim columns(returnValue.Columns.Count - 1) As DataColumn
            returnValue.Columns.CopyTo(columns, 0)
            For Each c As DataColumn In columns
                If Not dummy.Shipments.Columns.Contains(c.ColumnName) Then
                    returnValue.Columns.Remove(c)
                End If
            Next
        End Using
        Return returnValue
    End Function

#End Region

#Region "Inbox Shipment Modification functions"

    ''' <summary>
    ''' This deletes only rows whose status is set, meaning the outbox rows for the store.
    ''' </summary>
    Public Overrides Function RemoveShipmentsFromOutbox(ByVal storename As String) As Integer
        'storename may not be nothing
        If storename = String.Empty Then
            Throw New System.ArgumentNullException("storename")
        End If

        ' A whitespace-only name such as "  " passes the first check but trims to empty.
        If storename.Trim = String.Empty Then
            Throw New System.ArgumentNullException("storename")
        End If

        ' Locking on the shared connection serializes these commands with the other methods that
        ' use it.
        SyncLock Connection
            ' The starting state is remembered so the connection is closed only if this method
            ' opened it.
            Dim cstate As ConnectionState = Connection.State
            Dim comm As OdbcCommand = Nothing
            Try
                If cstate = ConnectionState.Closed Then Connection.Open()
                comm = New OdbcCommand("DELETE FROM Inbox WHERE (ss_StoreName = ?) AND ((ss_DHLStatus IS NOT NULL) AND (ss_DHLSTATUS <> ''))", Connection)
                comm.Parameters.Add(New OdbcParameter("@ss_StoreName", OdbcType.NVarChar, 255)).Value = storename
                Return comm.ExecuteNonQuery()
            Catch ex As Exception
                ' If HandleException returns normally, the function ends without a Return and
                ' yields 0.
                HandleException(ex)
            Finally
                If Not comm Is Nothing Then
                    Try
                        ' Errors from Cancel are swallowed so that Dispose and the connection
                        ' close still run.
                        comm.Cancel()
                    Catch
                    End Try
                    comm.Dispose()
                End If
                If cstate = ConnectionState.Closed Then
                    Connection.Close()
                End If
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' This is the inverse of RemoveShipmentsFromOutbox: it deletes the store's rows whose status
    ''' is null or empty.
    ''' </summary>
    Public Overrides Function RemoveShipmentsFromInbox(ByVal storename As String) As Integer
        'storename may not be nothing
        If storename = String.Empty Then
            Throw New System.ArgumentNullException("storename")
        End If

        If storename.Trim = String.Empty Then
            Throw New System.ArgumentNullException("storename")
        End If

        'remove the data from the inbox
        SyncLock Connection
            Dim cstate As ConnectionState = Connection.State
            Dim comm As OdbcCommand = Nothing
            Try
                If cstate = ConnectionState.Closed Then Connection.Open()
                comm = New OdbcCommand("DELETE FROM Inbox WHERE (ss_StoreName = ?) AND ((ss_DHLStatus IS NULL) OR (ss_DHLSTATUS = ''))", Connection)
                comm.Parameters.Add(New OdbcParameter("@ss_StoreName", OdbcType.NVarChar, 255)).Value = storename
                Return comm.ExecuteNonQuery()
            Catch ex As Exception
                HandleException(ex)
            Finally
                If Not comm Is Nothing Then
                    Try
                        comm.Cancel()
                    Catch
                    End Try
                    comm.Dispose()
                End If
                If cstate = ConnectionState.Closed Then
                    Connection.Close()
                End If
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' The three DHL values are passed to the base update as named ODBC parameters whose names
    ''' match the column aliases used in the select commands.
    ''' </summary>
    Public Function UpdateShipmentInInbox(ByVal shipment As Shipper.DataAccess.ShipperService.ShipperDataset.ShipmentsRow, ByVal carrierReference As String, ByVal paymentType As String, ByVal shipperID As String, ByVal serviceCodes As String) As Integer
        Dim paymentTypeParameter As New OdbcParameter("DHLPaymentType", paymentType)
        Dim shipperIDParameter As New OdbcParameter("DHLShipperID", shipperID)
        Dim serviceCodesParameter As New OdbcParameter("DHLServiceCodes", serviceCodes)
        Return MyBase.UpdateShipmentInInbox(shipment, carrierReference, New OdbcParameter() {paymentTypeParameter, shipperIDParameter, serviceCodesParameter})
    End Function

#End Region

End Class
#End Region
