' Provides the ODBC data layer for the FedEx Ship Manager interface by defining the Inbox and
' Outbox queries and delete commands. It also reshapes what the base class reads so that callers
' get rows fitting the ShipperDataset Shipments schema. One shared instance is cached and rebuilt
' whenever its adapters failed to set up. Outbox reads clean the data in a fixed order: invalid
' rows, then duplicates, then rows with unparseable ship dates are removed from the outbox and the
' table. Only then are the carrier stamp, inbox values and schema trimming applied.
Imports System.Data.Odbc
Imports GaldeVan.Shipper.CarrierAccess
Imports GaldeVan.Shipper.DataAccess
Imports SS = GaldeVan.Shipper.DataAccess.ShipperService

Public Class ShipManagerDatalayer
  Inherits DatalayerBase

  ''' <summary>
  ''' Cached instance behind Instance; Dispose clears it, so IsDisposed reports True and the next
  ''' Instance call builds a fresh one.
  ''' </summary>
  Private Shared _datalayer As DatalayerBase

  Private Sub InitializeComponent()

    ' ConnectionString Property (Shipper for Fedex Interface)
    '=============================================================================
    Me.Connection.ConnectionString = "DSN=Shipper for FedEx"

    ' SELECT Command for InboxSelectCommand
    '=============================================================================
    Me.InboxSelectCommand.CommandText = "SELECT ss_ShipmentID AS ShipmentID, ss_OrderNumber AS OrderNumber, ss_CarrierR" & _
        "eference AS CarrierReference, ss_StoreName AS StoreName, ss_ShipperKey1 AS Shipp" & _
        "erKey1, ss_ShipperKey2 AS ShipperKey2, ss_ShipToCompany AS ShipToCompany, ss_Shi" & _
        "pToAttention AS ShipToAttention, ss_ShipToAddress1 AS ShipToAddress1, ss_ShipToA" & _
        "ddress2 AS ShipToAddress2, ss_ShipToCity AS ShipToCity, ss_ShipToState AS ShipTo" & _
        "State, ss_ShipToZip AS ShipToZip, ss_ShipToCountry AS ShipToCountry, ss_ShipToPh" & _
        "one AS ShipToPhone, ss_ShipToFax AS ShipToFax, ss_ShipToEmail AS ShipToEmail, ss" & _
        "_ShipToIsResidential AS ShipToIsResidential, ss_ShipFromEmail AS ShipFromEmail, " & _
        "ss_ShipmentService AS ShipmentService, ss_ShipmentInstructions AS ShipmentInstru" & _
        "ctions, ss_ShipmentWeight AS ShipmentWeight, ss_ShipmentValue AS ShipmentValue, " & _
        "ss_ShipNotificationIsRequested AS ShipNotificationIsRequested, ss_ShipNotificati" & _
        "onMemo AS ShipNotificationMemo, ss_UserData AS UserData, ss_FedExPaymentType AS " & _
        "FedExPaymentType, ss_FedExPackageType AS FedExPackageType, ss_FedExRecipientID A" & _
        "S FedExRecipientID FROM Inbox WHERE (ss_StoreName = ?)"
    Me.InboxSelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_StoreName", System.Data.Odbc.OdbcType.NVarChar, 30, "StoreName"))

    ' SELECT Command for InboxShipmentSelectCommand
    '=============================================================================
    Me.InboxShipmentSelectCommand.CommandText = "SELECT ss_ShipmentID AS ShipmentID, ss_OrderNumber AS OrderNumber, ss_CarrierRefe" & _
        "rence AS CarrierReference, ss_StoreName AS StoreName, ss_ShipperKey1 AS ShipperK" & _
        "ey1, ss_ShipperKey2 AS ShipperKey2, ss_ShipToCompany AS ShipToCompany, ss_ShipTo" & _
        "Attention AS ShipToAttention, ss_ShipToAddress1 AS ShipToAddress1, ss_ShipToAddr" & _
        "ess2 AS ShipToAddress2, ss_ShipToCity AS ShipToCity, ss_ShipToState AS ShipToSta" & _
        "te, ss_ShipToZip AS ShipToZip, ss_ShipToCountry AS ShipToCountry, ss_ShipToPhone" & _
        " AS ShipToPhone, ss_ShipToFax AS ShipToFax, ss_ShipToEmail AS ShipToEmail, ss_Shi" & _
        "pToIsResidential AS ShipToIsResidential, ss_ShipFromEmail AS ShipFromEmail, ss_Sh" & _
        "ipmentService AS ShipmentService, ss_ShipmentInstructions AS ShipmentInstruction" & _
        "s, ss_ShipmentWeight AS ShipmentWeight, ss_ShipmentValue AS ShipmentValue, ss_Sh" & _
        "ipNotificationIsRequested AS ShipNotificationIsRequested, ss_ShipNotificationMem" & _
        "o AS ShipNotificationMemo, ss_UserData AS UserData, ss_FedExPaymentType AS FedEx" & _
        "PaymentType, ss_FedExPackageType AS FedExPackageType, ss_FedExRecipientID AS FedE" & _
        "xRecipientID FROM Inbox WHERE ((ss_StoreName = ?) AND (ss_ShipperKey1 = ?) AND (ss_ShipperKey2 = ?))"
    Me.InboxShipmentSelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_StoreName", System.Data.Odbc.OdbcType.NVarChar, 30, "StoreName"))
    Me.InboxShipmentSelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_ShipperKey1", System.Data.Odbc.OdbcType.NVarChar, 30, "ShipperKey1"))
    Me.InboxShipmentSelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_ShipperKey2", System.Data.Odbc.OdbcType.NVarChar, 12, "ShipperKey2"))

    ' SELECT Command for OutboxSelectCommand
    '=============================================================================
    Me.OutboxSelectCommand.CommandText = "SELECT ss_ShipmentID AS ShipmentID, ss_StoreName AS StoreName, ss_ShipperKey1 AS" & _
        " ShipperKey1, ss_ShipperKey2 AS ShipperKey2, ss_ShipToCompany AS ShipToCompany, " & _
        "ss_ShipToAttention AS ShipToAttention, ss_ShipToAddress1 AS ShipToAddress1, ss_S" & _
        "hipToAddress2 AS ShipToAddress2, ss_ShipToCity AS ShipToCity, ss_ShipToState AS " & _
        "ShipToState, ss_ShipToZip AS ShipToZip, ss_ShipToCountry AS ShipToCountry, ss_Sh" & _
        "ipToPhone AS ShipToPhone, ss_ShipmentNumberOfPackages AS ShipmentNumberOfPackage" & _
        "s, ss_ShipmentShippingCharge AS ShipmentShippingCharge, ss_ShipmentTrackingNumbe" & _
        "r AS ShipmentTrackingNumber, ss_ShipmentService AS ShipmentService, ss_FedExShip" & _
        "Date AS FedExShipDate FROM Outbox WHERE (ss_StoreName = ?)"
    Me.OutboxSelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_StoreName", System.Data.Odbc.OdbcType.NVarChar, 30, "StoreName"))
  End Sub

  Sub New()
    MyBase.New("DSN.ShipManager")
    ' This call is required by the Component Designer.
    InitializeComponent()

    Try
      ' Replaces the connection string set in InitializeComponent with one built from Dsn.
      Me.Connection.ConnectionString = String.Format("DSN={0}", Dsn)
      ' The connection stays open only while the command builder derives its commands, and the
      ' Finally block closes it whether setup succeeds or not.
      Me.Connection.Open()

      InboxBuilder = New OdbcCommandBuilder(Me.InboxShipmentAdapter)

      Me.InboxShipmentAdapter.InsertCommand = InboxBuilder.GetInsertCommand
      Me.InboxShipmentAdapter.UpdateCommand = InboxBuilder.GetUpdateCommand

      ' ODBC binds ? placeholders by position, so the three parameters below must be added in the
      ' same StoreName, ShipperKey1, ShipperKey2 order as the WHERE clause.
      Me.InboxShipmentAdapter.DeleteCommand = _
        New OdbcCommand("DELETE FROM Inbox WHERE ((ss_StoreName = ?) AND (ss_ShipperKey1 = ?) AND (ss_ShipperKey2 = ?))", Me.Connection)
      Me.InboxShipmentAdapter.DeleteCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("@ss_StoreName", System.Data.Odbc.OdbcType.NVarChar, 30, "StoreName"))
      Me.InboxShipmentAdapter.DeleteCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("@ss_ShipperKey1", System.Data.Odbc.OdbcType.NVarChar, 30, "ShipperKey1"))
      Me.InboxShipmentAdapter.DeleteCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("@ss_ShipperKey2", System.Data.Odbc.OdbcType.NVarChar, 12, "ShipperKey2"))

      Me.OutboxShipmentAdapter.DeleteCommand = _
        New OdbcCommand("DELETE FROM Outbox WHERE (ss_ShipmentID = ?)", Me.Connection)
      Me.OutboxShipmentAdapter.DeleteCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("ss_ShipmentID", System.Data.Odbc.OdbcType.Int, 8, "ShipmentID"))

      SetAdaptersAreValid(True)
    Catch ex As Exception
      ' A setup failure is recorded instead of thrown, and Instance sees the invalid adapters on
      ' its next call and builds a new data layer.
      SetAdaptersAreValid(False)
    Finally
      Me.Connection.Close()
    End Try
  End Sub

  Public Shared ReadOnly Property Instance() As ShipManagerDatalayer
    Get
      ' An instance whose adapters failed to set up is discarded and rebuilt, so each call after a
      ' failure tries the setup again.
      If _datalayer Is Nothing OrElse Not _datalayer.AdaptersAreValid Then
        _datalayer = New ShipManagerDatalayer
      End If
      Return CType(_datalayer, ShipManagerDatalayer)
    End Get
  End Property

  Public Shared ReadOnly Property IsDisposed() As Boolean
    Get
      Return _datalayer Is Nothing
    End Get
  End Property

  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    MyBase.Dispose(disposing)
    _datalayer = Nothing
  End Sub

  Public Overrides Function GetInboxShipment( _
   ByVal storename As String, _
   ByVal storeShipmentID As String, _
   ByVal shipmentIsBackorder As Boolean) _
   As SS.ShipperDataset.ShipmentsDataTable

    Dim shipment As SS.ShipperDataset.ShipmentsDataTable = MyBase.GetInboxShipment( _
      storename, storeShipmentID, shipmentIsBackorder)

    ' remove all columns from the table if they are not present in the Shipments table
    If Not shipment Is Nothing Then
      Using ds As New SS.ShipperDataset
        Dim columns() As DataColumn
        ' The columns are copied to an array first because removing items from Columns while
        ' enumerating it directly would invalidate the enumeration.
        ReDim columns(shipment.Columns.Count - 1)
        Dim column As DataColumn
        shipment.Columns.CopyTo(columns, 0)
        For Each column In columns
          ' A new ShipperDataset serves only as the reference schema; columns it lacks are
          ' dropped.
          If Not ds.Shipments.Columns.Contains(column.ColumnName) Then
            shipment.Columns.Remove(column)
          End If
        Next
      End Using
    End If

    Return shipment

  End Function

  Public Overrides Function GetInboxShipments( _
   ByVal storename As String) _
   As SS.ShipperDataset.ShipmentsDataTable

    Dim shipments As SS.ShipperDataset.ShipmentsDataTable = MyBase.GetInboxShipments(storename)

    ' remove all columns from the table if they are not present in the Shipments table
    If Not shipments Is Nothing Then
      Using ds As New SS.ShipperDataset
        Dim columns() As DataColumn
        ReDim columns(shipments.Columns.Count - 1)
        Dim column As DataColumn
        shipments.Columns.CopyTo(columns, 0)
        For Each column In columns
          If Not ds.Shipments.Columns.Contains(column.ColumnName) Then
            shipments.Columns.Remove(column)
          End If
        Next
      End Using
    End If

    Return shipments

  End Function

  Public Overrides Function GetOutboxShipments( _
   ByVal storename As String) _
   As SS.ShipperDataset.ShipmentsDataTable

    Dim shipments As SS.ShipperDataset.ShipmentsDataTable = _
     MyBase.GetOutboxShipments(storename)

    ' An empty outbox skips all cleaning and merging and goes straight to the schema trim below.
    If shipments.Count > 0 Then
      ' remove bogus shipments from the outbox and the workdb
      For Each shipment As SS.ShipperDataset.ShipmentsRow In shipments
        ' A row that fails validation is removed from the outbox through RemoveShipmentFromOutbox
        ' and marked deleted here, and AcceptChanges then drops it from the table.
        If Not ShipperDatasetLibrary.ValidateShipmentsRow(shipment, storename) Then
          RemoveShipmentFromOutbox(shipment)
          shipment.Delete()
        End If
      Next
      shipments.AcceptChanges()

      ' remove duplicate shipments from the shipment batch
      ' - duplicate shipments are rows with the same storename, storeshipmentid and shipmentisbackorder values
      For Each shipment As SS.ShipperDataset.ShipmentsRow In shipments.Select(String.Empty, "ShipmentID DESC")
        If shipment.RowState <> DataRowState.Deleted Then
          ' Apostrophes are doubled so that store names or IDs containing one keep the filter
          ' expression valid.
          Dim filter As String = _
            String.Format( _
             "StoreName = '{0}' and StoreShipmentID = '{1}' and ShipmentIsBackorder = {2}", _
             shipment.StoreName.Replace("'", "''"), _
             shipment.StoreShipmentID.Replace("'", "''"), _
             shipment.ShipmentIsBackorder)
          Dim rows As SS.ShipperDataset.ShipmentsRow() = _
            CType(shipments.Select(filter), SS.ShipperDataset.ShipmentsRow())
          If rows.Length > 1 Then
            For i As Integer = 0 To rows.Length - 1
              If Not rows(i).ShipmentID = shipment.ShipmentID Then
                RemoveShipmentFromOutbox(rows(i))
                rows(i).Delete()
              End If
            Next
          End If
        End If
      Next
      shipments.AcceptChanges()

      ' read the fedex fields from the database
      For Each shipment As SS.ShipperDataset.ShipmentsRow In shipments
        Try
          ' The outbox date column is copied into ShipmentShipDate, and a row whose date cannot be
          ' parsed is removed from the outbox like an invalid one.
          If Not shipment.IsNull("FedExShipDate") Then
            shipment.ShipmentShipDate = Date.Parse(shipment("FedExShipDate").ToString())
          End If
        Catch
          RemoveShipmentFromOutbox(shipment)
          shipment.Delete()
        End Try
      Next
      shipments.AcceptChanges()

      ' update the carrier field in the shipments table
      If shipments.Count > 0 Then
        Dim c As New Carrier
        For Each shipment As SS.ShipperDataset.ShipmentsRow In shipments
          ' Every remaining row is stamped with this carrier's Guid as its processor.
          shipment.ShipmentProcessor = c.Guid
        Next
      End If

      ' add fields from the inbox shipments to the outbox shipments
      If shipments.Count > 0 Then
        Dim shipmentsFromInbox As SS.ShipperDataset.ShipmentsDataTable = _
         GetInboxShipments(storename)
        Try
          If shipmentsFromInbox.Rows.Count > 0 Then
            Dim shipmentFromInbox As SS.ShipperDataset.ShipmentsRow = Nothing
            Dim column As DataColumn = Nothing
            For Each shipment As SS.ShipperDataset.ShipmentsRow In shipments
              ' Inbox rows are matched on the same StoreShipmentID, StoreName and
              ' ShipmentIsBackorder key used for duplicates.
              shipmentFromInbox = shipmentsFromInbox.FindByStoreShipmentIDStoreNameShipmentIsBackorder( _
                shipment.StoreShipmentID, _
                shipment.StoreName, _
                shipment.ShipmentIsBackorder)
              If Not shipmentFromInbox Is Nothing Then
                For Each column In shipment.Table.Columns
                  If shipmentFromInbox.Table.Columns.IndexOf(column.ColumnName) > -1 Then
                    ' Only null or empty-string values are filled from the inbox row, so any value
                    ' the outbox supplied wins. For example, an empty ShipToPhone takes the inbox
                    ' phone, while a non-empty one stays.
                    If shipment.IsNull(column) Then
                      shipment(column) = shipmentFromInbox(column.ColumnName)
                    Else
                      If TypeOf (shipment(column)) Is String AndAlso CStr(shipment(column)) = String.Empty Then
                        shipment(column) = shipmentFromInbox(column.ColumnName)
                      End If
                    End If
                  End If
                Next
              End If
            Next
          End If
        Finally
          shipmentsFromInbox.Dispose()
        End Try
      End If
    End If

    ' This trim runs after the date copy, so an outbox-only column such as FedExShipDate, if the
    ' schema lacks it, is removed only after its value has been used.
    Using ds As New SS.ShipperDataset
      Dim columns() As DataColumn
      ReDim columns(shipments.Columns.Count - 1)
      Dim column As DataColumn
      shipments.Columns.CopyTo(columns, 0)
      For Each column In columns
        If Not ds.Shipments.Columns.Contains(column.ColumnName) Then
          shipments.Columns.Remove(column)
        End If
      Next
    End Using

    Return shipments

  End Function

  Public Function UpdateShipmentInInbox( _
   ByVal shipment As SS.ShipperDataset.ShipmentsRow, _
   ByVal carrierReference As String, _
   ByVal paymentType As Integer, _
   ByVal packageType As Integer, _
   ByVal recipientID As String, _
   ByVal insuranceValue As Decimal _
   ) As Integer

    ' The FedEx values are passed as extra ODBC parameters named after their columns, and the
    ' insurance value is sent as ShipmentValue.
    Return MyBase.UpdateShipmentInInbox( _
      shipment, carrierReference, _
      New Odbc.OdbcParameter("FedExPaymentType", paymentType), _
      New Odbc.OdbcParameter("FedExPackageType", packageType), _
      New Odbc.OdbcParameter("FedExRecipientID", recipientID), _
      New Odbc.OdbcParameter("ShipmentValue", insuranceValue) _
      )

  End Function

End Class
