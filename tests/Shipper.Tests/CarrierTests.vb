Imports System.Collections.Specialized
Imports System.Data.Odbc
Imports GaldeVan.Shipper.CarrierAccess
Imports GaldeVan.Shipper.DataAccess.ShipperService

''' <summary>
''' Each carrier plug-in against its carrier software stand-in (stubs/carriers/setup.sh, which .ci/run
''' runs first): Initialize, a shipment exported into the Inbox table, a shipped row put into the
''' Outbox as the carrier software would, imported back, and the processed rows removed.
''' </summary>
Public Class CarrierTests

    <Fact>
    Public Sub FedExShipManagerExportsAndImports()
        FreshDomain.Run(GetType(CarrierJobs), "FedExShipManager")
    End Sub

    <Fact>
    Public Sub DHLEasyShipExportsAndImports()
        FreshDomain.Run(GetType(CarrierJobs), "DHLEasyShip")
    End Sub

    <Fact>
    Public Sub EndiciaGalaxyExportsAndImports()
        FreshDomain.Run(GetType(CarrierJobs), "EndiciaGalaxy")
    End Sub

    <Fact>
    Public Sub UPSWorldShipExportsAndImports()
        FreshDomain.Run(GetType(CarrierJobs), "UPSWorldShip")
    End Sub

End Class

Public Class CarrierJobs
    Inherits MarshalByRefObject

    Private Shared Function NewShipment(ByVal store As String) As ShipperDataset.ShipmentsRow
        Dim ds As New ShipperDataset
        Dim s As ShipperDataset.ShipmentsRow = ds.Shipments.NewShipmentsRow()
        s.StoreName = store
        s.StoreShipmentID = "1001"
        s.ShipmentIsBackorder = False
        s.StageID = 2
        s.OrderNumber = "ORD-77"
        s.ShipToCompany = "Acme Corp"
        s.ShipToAttention = "Jane Roe"
        s.ShipToAddress1 = "1 Main St"
        s.ShipToCity = "Springfield"
        s.ShipToState = "IL"
        s.ShipToZip = "62701"
        s.ShipToCountry = "US"
        s.ShipToPhone = "(217) 555-0100"
        s.ShipToIsResidential = False
        s.ShipmentWeight = 2.5
        s.ShipmentValue = 40D
        s.ShipmentIsInsured = True
        ds.Shipments.AddShipmentsRow(s)
        Return s
    End Function

    Private Shared Function Extra(ByVal ParamArray pairs() As String) As NameValueCollection
        Dim values As New NameValueCollection
        For i As Integer = 0 To pairs.Length - 1 Step 2
            values.Add(pairs(i), pairs(i + 1))
        Next
        Return values
    End Function

    ''' <summary>Runs SQL on the carrier's DSN; with a SELECT it returns the first row's values.</summary>
    Private Shared Function Sql(ByVal dsn As String, ByVal text As String, ByVal ParamArray values() As Object) As Object()
        Using connection As New OdbcConnection("DSN=" & dsn)
            connection.Open()
            Using command As New OdbcCommand(text, connection)
                For Each value As Object In values
                    command.Parameters.AddWithValue("p" & command.Parameters.Count, value)
                Next
                If Not text.StartsWith("SELECT") Then Return New Object() {command.ExecuteNonQuery()}
                Using reader As OdbcDataReader = command.ExecuteReader()
                    If Not reader.Read() Then Return Nothing
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    Return row
                End Using
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The common job: export, check the Inbox columns, ship through the carrier software's SQL,
    ''' import with tracking number, charge and ship date, remove.
    ''' </summary>
    Private Shared Sub RoundTrip(ByVal carrier As ICarrierInterface, ByVal dsn As String, ByVal service As String, _
            ByVal extraFields As NameValueCollection, ByVal inboxColumns As String, ByVal expected() As Object, _
            ByVal ship As String, ByVal shipDate As Date)
        Dim store As String = "Carrier test " & carrier.Code
        carrier.Initialize()
        Assert.True(carrier.IsActive)
        carrier.RemoveShipments(store)

        Dim shipment As ShipperDataset.ShipmentsRow = NewShipment(store)
        shipment.ShipmentService = service
        Assert.True(carrier.UpdateShipmentInInbox(shipment, extraFields) > 0)
        Assert.Equal(service, shipment.ShipmentService)
        Assert.Equal(expected, Sql(dsn, "SELECT " & inboxColumns & " FROM Inbox WHERE ss_StoreName = ?", store))

        Assert.Equal(1, CInt(Sql(dsn, ship, store)(0)))
        Dim outbox As ShipperDataset.ShipmentsDataTable = carrier.GetOutboxShipments(store)
        Assert.Equal(1, outbox.Count)
        Dim shipped As ShipperDataset.ShipmentsRow = outbox(0)
        Assert.Equal("1001", shipped.StoreShipmentID)
        Assert.False(shipped.ShipmentIsBackorder)
        Assert.Equal("1Z999", shipped.ShipmentTrackingNumber)
        Assert.Equal(12.34D, shipped.ShipmentShippingCharge)
        Assert.Equal(shipDate, shipped.ShipmentShipDate)
        Assert.Equal(service, shipped.ShipmentService)
        Assert.Equal(carrier.Guid, shipped.ShipmentProcessor)
        Assert.Equal("Springfield", shipped.ShipToCity)

        carrier.RemoveShipmentFromOutbox(shipped)
        carrier.RemoveShipmentFromInbox(shipped)
        Assert.Equal(0, carrier.GetOutboxShipments(store).Count)
        Assert.Equal(0, carrier.GetInboxShipments(store).Count)
    End Sub

    Public Sub FedExShipManager()
        ' Ground for a business address stays code 92; the FedEx options land in their columns.
        RoundTrip(New GaldeVan.Shipper.CarrierAccess.FedExShipManager.Carrier, "Shipper for FedEx", "Ground", _
            Extra("CarrierReference", "OrderNumber", "PaymentType", "2", "PackageType", "3", "RecipientID", "ShipToCompany"), _
            "ss_ShipperKey1, ss_ShipmentService, ss_CarrierReference, ss_ShipToAttention, ss_ShipmentValue, ss_FedExPaymentType, ss_FedExPackageType, ss_FedExRecipientID", _
            New Object() {"01001", "92", "ORD-77", "Jane Roe", 40D, 2, 3, "Acme Corp"}, _
            "INSERT INTO Outbox (ss_StoreName, ss_ShipperKey1, ss_ShipperKey2, ss_ShipmentTrackingNumber, ss_ShipmentShippingCharge, ss_ShipmentService, ss_FedExShipDate) VALUES (?, '01001', '', '1Z999', 12.34, '92', '2026-12-14 10:30:00')", _
            #12/14/2026 10:30:00 AM#)
    End Sub

    Public Sub DHLEasyShip()
        ' EasyShip ships in the Inbox row itself: a status makes it an outbox row.
        RoundTrip(New GaldeVan.Shipper.CarrierAccess.DHLEasyShip.Carrier, "Shipper for DHL", "Ground", _
            Extra("CarrierReference", "OrderNumber", "PaymentType", "R", "ShipperID", "958000"), _
            "ss_ShipperKey, ss_ShipmentService, ss_CarrierReference, ss_DHLPaymentType, ss_DHLShipperID, ss_DHLServiceCodes", _
            New Object() {"01001", "9", "ORD-77", "R", "958000", "531"}, _
            "UPDATE Inbox SET ss_DHLStatus = 'Shipped', ss_ShipmentTrackingNumber = '1Z999', ss_ShipmentShippingCharge = 12.34, ss_DHLShipDate = '2026-12-14' WHERE ss_StoreName = ?", _
            #12/14/2026#)
    End Sub

    Public Sub EndiciaGalaxy()
        RoundTrip(New GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.Carrier, "Shipper for Endicia", "Priority Mail", _
            Extra("CarrierReference", "OrderNumber"), _
            "ss_ShipperKey, ss_ShipmentService, ss_CarrierReference, ss_ShipToZip, ss_ShipmentWeight", _
            New Object() {"01001", "PRIORITY", "ORD-77", "62701", 2.5}, _
            "INSERT INTO Outbox (ss_StoreName, ss_ShipperKey, ss_ShipmentTrackingNumber, ss_ShipmentShippingCharge, ss_ShipmentService, ss_EndiciaPostmarkDate, ss_ShipToCity, ss_ShipToCountry, ss_EndiciaAddress1, ss_EndiciaAddress2) VALUES (?, '01001', '1Z999', 12.34, 'PRIORITY', '2026-12-14', 'Springfield', 'US', 'Jane Roe', '1 Main St')", _
            #12/14/2026#)
    End Sub

    Public Sub UPSWorldShip()
        ' WorldShip keeps phone numbers as digits only.
        RoundTrip(New GaldeVan.Shipper.CarrierAccess.UPSWorldShip.Carrier, "Shipper for UPS", "Ground", _
            Extra("CarrierReference", "OrderNumber", "BillingOption", "Prepaid", "PackageType", "UPS PAK"), _
            "ss_ShipperKey, ss_ShipmentService, ss_CarrierReference, ss_ShipToPhone, ss_UPSBillingOption, ss_UPSPackageType", _
            New Object() {"01001", "Ground", "ORD-77", "2175550100", "Prepaid", "UPS PAK"}, _
            "INSERT INTO Outbox (ss_StoreName, ss_ShipperKey, ss_ShipmentIsVoid, ss_ShipmentTrackingNumber, ss_ShipmentShippingCharge, ss_ShipmentService, ss_UPSShipDate) VALUES (?, '01001', 0, '1Z999', 12.34, 'Ground', '20261214')", _
            #12/14/2026#)
    End Sub

End Class
