Imports System.Collections.Specialized
Imports System.Data.Odbc
Imports System.IO
Imports System.Xml
Imports GaldeVan.Shipper.CarrierAccess
Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.DataAccess.ShipperService

''' <summary>
''' Each carrier plug-in against its carrier software stand-in (stubs/carriers/setup.sh, which .ci/run
''' runs first): Initialize, a shipment exported into the Inbox table, shipped by the carrier software
''' as the maps that Initialize installed tell it (DHL sets a status on the Inbox row), imported back,
''' and the processed rows removed.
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

    <Fact>
    Public Sub FedExSendsTheCompanyAsRecipientIDWithoutAttention()
        FreshDomain.Run(GetType(CarrierJobs), "FedExRecipientIDWithoutAttention")
    End Sub

    <Fact>
    Public Sub FailedExportKeepsTheService()
        FreshDomain.Run(GetType(CarrierJobs), "FailedExportKeepsTheService")
    End Sub

    <Fact>
    Public Sub LongStoreNamesReachTheirShippedRows()
        FreshDomain.Run(GetType(CarrierJobs), "LongStoreNames")
    End Sub

    <Fact>
    Public Sub UPSShipDateWithSeparatorsShipsToday()
        FreshDomain.Run(GetType(CarrierJobs), "UPSShipDateWithSeparators")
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
        s.StageID = ShipmentStages.ShipmentReady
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
    ''' Plays the carrier software reading a shipment: the Inbox row picked by the map's key columns
    ''' (the shipment's key 01001, or the store for a batch), read through the import map's (field,
    ''' column) pairs. Returns what the software then knows, by its own field names.
    ''' </summary>
    Private Shared Function Read(ByVal dsn As String, ByVal store As String, ByVal key As String, ByVal import As List(Of String())) As Dictionary(Of String, Object)
        Dim columns As New List(Of String)
        For Each pair As String() In import
            columns.Add(pair(1))
        Next
        Dim where As New List(Of String)
        Dim values As New List(Of Object)
        For Each column As String In key.Split(","c)
            where.Add(column & " = ?")
            values.Add(If(column = "ss_StoreName", store, If(column = "ss_ShipperKey2", "", "01001")))
        Next
        Dim row() As Object = Sql(dsn, "SELECT " & String.Join(", ", columns) & " FROM Inbox WHERE " & String.Join(" AND ", where), values.ToArray())
        Assert.NotNull(row)
        Dim fields As New Dictionary(Of String, Object)
        For i As Integer = 0 To import.Count - 1
            fields(import(i)(0)) = row(i)
        Next
        Return fields
    End Function

    ''' <summary>
    ''' Plays the carrier software writing a shipped shipment: one Outbox row of the export map's
    ''' columns, each with the field the software read or produced; a field it does not know stays out.
    ''' </summary>
    Private Shared Sub Write(ByVal dsn As String, ByVal export As List(Of String()), ByVal fields As Dictionary(Of String, Object))
        Dim columns As New List(Of String)
        Dim marks As New List(Of String)
        Dim values As New List(Of Object)
        For Each pair As String() In export
            If fields.ContainsKey(pair(0)) Then
                columns.Add(pair(1))
                marks.Add("?")
                values.Add(fields(pair(0)))
            End If
        Next
        Assert.Equal(1, CInt(Sql(dsn, "INSERT INTO Outbox (" & String.Join(", ", columns) & ") VALUES (" & String.Join(", ", marks) & ")", values.ToArray())(0)))
    End Sub

    ''' <summary>The pairs of an XML map: for each node at path, the texts at the relative paths field and column.</summary>
    Private Shared Function XmlMap(ByVal file As String, ByVal path As String, ByVal field As String, ByVal column As String) As List(Of String())
        Dim document As New XmlDocument
        document.Load(file)
        Dim pairs As New List(Of String())
        For Each node As XmlNode In document.SelectNodes(path)
            pairs.Add(New String() {node.SelectSingleNode(field).InnerText, node.SelectSingleNode(column).InnerText})
        Next
        Return pairs
    End Function

    ''' <summary>The name=value pairs of one section of an INI-style map.</summary>
    Private Shared Function IniMap(ByVal file As String, ByVal section As String) As List(Of String())
        Dim pairs As New List(Of String())
        Dim current As String = String.Empty
        For Each line As String In System.IO.File.ReadAllLines(file)
            If line.StartsWith("[") Then
                current = line
            ElseIf current = "[" & section & "]" AndAlso line.Contains("=") Then
                pairs.Add(line.Split(New Char() {"="c}, 2))
            End If
        Next
        Return pairs
    End Function

    ''' <summary>A Galaxy data map (its namespace aside): the pairs of the elements field and column of each node at path.</summary>
    Private Shared Function GalaxyMap(ByVal file As String, ByVal path As String, ByVal field As String, ByVal column As String) As List(Of String())
        Return XmlMap(file, "//*[local-name()='" & path.Replace("/", "']/*[local-name()='") & "']", _
            "*[local-name()='" & field & "']", "*[local-name()='" & column & "']")
    End Function

    ''' <summary>The installed Galaxy data map of a kind (source or post-back) that is named after the DSN.</summary>
    Private Shared Function GalaxyMapFile(ByVal kind As String, ByVal dsn As String) As String
        Dim folder As String = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Galaxy Ship"), kind)
        For Each map As String In Directory.GetDirectories(folder, "Data Map *")
            Dim file As String = Path.Combine(map, "Data Map.xml")
            If GalaxyMap(file, "MapFields", "Name", "Name")(0)(0) = dsn Then Return file
        Next
        Throw New FileNotFoundException(kind & " has no map named " & dsn)
    End Function

    ''' <summary>
    ''' The common job: export, check the Inbox columns, ship (the carrier software's part, given the
    ''' store), import with tracking number, charge, ship date and weight, remove.
    ''' </summary>
    Private Shared Sub RoundTrip(ByVal carrier As ICarrierInterface, ByVal dsn As String, ByVal service As String, _
            ByVal extraFields As NameValueCollection, ByVal inboxColumns As String, ByVal expected() As Object, _
            ByVal ship As Action(Of String), ByVal shipDate As Date)
        Dim store As String = "Carrier test " & carrier.Code
        carrier.Initialize()
        Assert.True(carrier.IsActive)
        carrier.RemoveShipments(store)

        Dim shipment As ShipperDataset.ShipmentsRow = NewShipment(store)
        shipment.ShipmentService = service
        Assert.True(carrier.UpdateShipmentInInbox(shipment, extraFields) > 0)
        Assert.Equal(service, shipment.ShipmentService)
        Assert.Equal(expected, Sql(dsn, "SELECT " & inboxColumns & " FROM Inbox WHERE ss_StoreName = ?", store))

        ship(store)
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
        Assert.Equal(2.5, shipped.ShipmentWeight)

        carrier.RemoveShipmentFromOutbox(shipped)
        carrier.RemoveShipmentFromInbox(shipped)
        Assert.Equal(0, carrier.GetOutboxShipments(store).Count)
        Assert.Equal(0, carrier.GetInboxShipments(store).Count)
    End Sub

    Public Sub FedExShipManager()
        ' Ground for a business address stays code 92; the FedEx options land in their columns.
        ' Ship Manager ships through each installed profile: by the shipment's key and by the store's batch.
        Dim carrier As New GaldeVan.Shipper.CarrierAccess.FedExShipManager.Carrier
        For Each name As String In New String() {"FromShipper.xml", "FromShipperByBatch.xml"}
            Dim profile As String = Path.Combine(Path.Combine(GaldeVan.Shipper.CarrierAccess.FedExShipManager.FedExLibrary.GetIntegrationPath(carrier.Guid), "Profiles"), name)
            RoundTrip(carrier, "Shipper for FedEx", "Ground", _
                Extra("CarrierReference", "OrderNumber", "PaymentType", "2", "PackageType", "3", "RecipientID", "ShipToCompany"), _
                "ss_ShipperKey1, ss_ShipmentService, ss_CarrierReference, ss_ShipToAttention, ss_ShipmentValue, ss_FedExPaymentType, ss_FedExPackageType, ss_FedExRecipientID", _
                New Object() {"01001", "92", "ORD-77", "Jane Roe", 40D, 2, 3, "Acme Corp"}, _
                Sub(store As String)
                    Dim fields As Dictionary(Of String, Object) = Read("Shipper for FedEx", store, _
                        XmlMap(profile, "/IntegrationProfile/Import", "@table", "@lookup")(0)(1), _
                        XmlMap(profile, "/IntegrationProfile/Import/Field", "@name", "@column"))
                    fields("PackageCount") = 1
                    fields("TotalCharge") = 12.34D
                    fields("TrackingNumber") = "1Z999"
                    fields("ShipDate") = "2026-12-14 10:30:00"
                    Write("Shipper for FedEx", XmlMap(profile, "/IntegrationProfile/Export/Field", "@name", "@column"), fields)
                End Sub, _
                #12/14/2026 10:30:00 AM#)
        Next
    End Sub

    Public Sub DHLEasyShip()
        ' EasyShip ships in the Inbox row itself: a status makes it an outbox row.
        RoundTrip(New GaldeVan.Shipper.CarrierAccess.DHLEasyShip.Carrier, "Shipper for DHL", "Ground", _
            Extra("CarrierReference", "OrderNumber", "PaymentType", "R", "ShipperID", "958000"), _
            "ss_ShipperKey, ss_ShipmentService, ss_CarrierReference, ss_DHLPaymentType, ss_DHLShipperID, ss_DHLServiceCodes", _
            New Object() {"01001", "9", "ORD-77", "R", "958000", "531"}, _
            Sub(store As String) Assert.Equal(1, CInt(Sql("Shipper for DHL", "UPDATE Inbox SET ss_DHLStatus = 'Shipped', ss_ShipmentTrackingNumber = '1Z999', ss_ShipmentShippingCharge = 12.34, ss_DHLShipDate = '2026-12-14' WHERE ss_StoreName = ?", store)(0))), _
            #12/14/2026#)
    End Sub

    Public Sub EndiciaGalaxy()
        ' Galaxy prints the label from the source data map and posts it back through the post-back map.
        RoundTrip(New GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.Carrier, "Shipper for Endicia", "Priority Mail", _
            Extra("CarrierReference", "OrderNumber"), _
            "ss_ShipperKey, ss_ShipmentService, ss_CarrierReference, ss_ShipToZip, ss_ShipmentWeight", _
            New Object() {"01001", "PRIORITY", "ORD-77", "62701", 2.5}, _
            Sub(store As String)
                Dim source As String = GalaxyMapFile("Source Data Maps", "Shipper for Endicia")
                Dim fields As Dictionary(Of String, Object) = Read("Shipper for Endicia", store, _
                    GalaxyMap(source, "MapFields", "Name", "KeyField")(0)(1), GalaxyMap(source, "FieldMap/Field", "GalaxyField", "Column"))
                ' Galaxy weighs in ounces, 16 to the pound: the 2.5 lb shipment weighs 40 oz.
                If fields.ContainsKey("WeightLbs") Then fields("WeightOz") = CDbl(fields("WeightLbs")) * 16
                Assert.Equal(40.0, CDbl(fields("WeightOz")))
                fields("WeightLbs") = CDbl(fields("WeightOz")) / 16
                fields("Postage") = 12.34D
                fields("TrackingNumber") = "1Z999"
                fields("PostmarkDate") = "2026-12-14"
                fields("AddressLine1") = "Jane Roe"
                fields("AddressLine2") = "1 Main St"
                Write("Shipper for Endicia", GalaxyMap(GalaxyMapFile("Post-Back Data Maps", "Shipper for Endicia"), "FieldMap/Field", "GalaxyField", "Column"), fields)
            End Sub, _
            #12/14/2026#)
    End Sub

    Public Sub UPSWorldShip()
        ' WorldShip keeps phone numbers as digits only; it imports through From Shipper.dat and exports through To Shipper.dat.
        Dim carrier As New GaldeVan.Shipper.CarrierAccess.UPSWorldShip.Carrier
        RoundTrip(carrier, "Shipper for UPS", "Ground", _
            Extra("CarrierReference", "OrderNumber", "BillingOption", "Prepaid", "PackageType", "UPS PAK"), _
            "ss_ShipperKey, ss_ShipmentService, ss_CarrierReference, ss_ShipToPhone, ss_UPSBillingOption, ss_UPSPackageType", _
            New Object() {"01001", "Ground", "ORD-77", "2175550100", "Prepaid", "UPS PAK"}, _
            Sub(store As String)
                Dim maps As String = Path.Combine(Path.Combine(GaldeVan.Shipper.CarrierAccess.UPSWorldShip.UPSLibrary.GetUPSNetPath(carrier.Guid), "ImpExp"), "Shipment")
                Dim import As String = Path.Combine(maps, "From Shipper.dat")
                Dim fields As Dictionary(Of String, Object) = Read("Shipper for UPS", store, _
                    IniMap(import, "Map").Find(Function(pair As String()) pair(0) = "Key")(1), IniMap(import, "Fields"))
                fields("ShipmentIsVoid") = False
                fields("ShipmentNumberOfPackages") = 1
                fields("ShipmentShippingCharge") = 12.34D
                fields("ShipmentTrackingNumber") = "1Z999"
                fields("UPSShipDate") = "20261214"
                Write("Shipper for UPS", IniMap(Path.Combine(maps, "To Shipper.dat"), "Fields"), fields)
            End Sub, _
            #12/14/2026#)
    End Sub

    Public Sub FedExRecipientIDWithoutAttention()
        ' Without an attention name the company moves there, and it is still the recipient ID.
        Dim carrier As New GaldeVan.Shipper.CarrierAccess.FedExShipManager.Carrier
        Dim store As String = "Carrier test " & carrier.Code
        carrier.Initialize()
        carrier.RemoveShipments(store)
        Dim shipment As ShipperDataset.ShipmentsRow = NewShipment(store)
        shipment.ShipmentService = "Ground"
        shipment.SetShipToAttentionNull()
        carrier.UpdateShipmentInInbox(shipment, Extra("CarrierReference", "OrderNumber", "PaymentType", "1", "PackageType", "1", "RecipientID", "ShipToCompany"))
        Assert.Equal(New Object() {"Acme Corp", "Acme Corp"}, Sql("Shipper for FedEx", "SELECT ss_ShipToAttention, ss_FedExRecipientID FROM Inbox WHERE ss_StoreName = ?", store))
        carrier.RemoveShipments(store)
    End Sub

    Public Sub FailedExportKeepsTheService()
        ' A shipment with neither attention name nor company fails before its service is converted.
        For Each carrier As ICarrierInterface In New ICarrierInterface() {New GaldeVan.Shipper.CarrierAccess.FedExShipManager.Carrier, New GaldeVan.Shipper.CarrierAccess.DHLEasyShip.Carrier}
            carrier.Initialize()
            Dim shipment As ShipperDataset.ShipmentsRow = NewShipment("Carrier test " & carrier.Code)
            shipment.ShipmentService = "Ground"
            shipment.SetShipToAttentionNull()
            shipment.SetShipToCompanyNull()
            Assert.ThrowsAny(Of Exception)(Sub() carrier.UpdateShipmentInInbox(shipment, Extra("CarrierReference", "OrderNumber")))
            Assert.Equal("Ground", shipment.ShipmentService)
        Next
    End Sub

    Public Sub LongStoreNames()
        ' A store name of more than 35 characters: EasyShip removes its shipped rows, WorldShip finds them.
        Dim store As String = "Carrier test store with a name of more than 35 characters"
        Dim dhl As New GaldeVan.Shipper.CarrierAccess.DHLEasyShip.Carrier
        dhl.Initialize()
        Dim shipment As ShipperDataset.ShipmentsRow = NewShipment(store)
        shipment.ShipmentService = "Ground"
        dhl.UpdateShipmentInInbox(shipment, Extra("CarrierReference", "OrderNumber", "PaymentType", "S", "ShipperID", ""))
        Sql("Shipper for DHL", "UPDATE Inbox SET ss_DHLStatus = 'Shipped' WHERE ss_StoreName = ?", store)
        dhl.RemoveShipments(store)
        Assert.Null(Sql("Shipper for DHL", "SELECT ss_ShipmentID FROM Inbox WHERE ss_StoreName = ?", store))

        Dim ups As New GaldeVan.Shipper.CarrierAccess.UPSWorldShip.Carrier
        ups.Initialize()
        Sql("Shipper for UPS", "DELETE FROM Outbox WHERE ss_StoreName = ?", store)
        Sql("Shipper for UPS", "INSERT INTO Outbox (ss_StoreName, ss_ShipperKey, ss_ShipmentIsVoid, ss_ShipmentTrackingNumber) VALUES (?, '01001', 0, '1Z999')", store)
        Dim outbox As ShipperDataset.ShipmentsDataTable = ups.GetOutboxShipments(store)
        Assert.Equal(1, outbox.Count)
        ups.RemoveShipmentFromOutbox(outbox(0))
    End Sub

    Public Sub UPSShipDateWithSeparators()
        ' A ship date that matches neither of WorldShip's digit patterns falls back to now.
        Dim ups As New GaldeVan.Shipper.CarrierAccess.UPSWorldShip.Carrier
        Dim store As String = "Carrier test " & ups.Code
        ups.Initialize()
        ups.RemoveShipments(store)
        Sql("Shipper for UPS", "INSERT INTO Outbox (ss_StoreName, ss_ShipperKey, ss_ShipmentIsVoid, ss_ShipmentTrackingNumber, ss_UPSShipDate) VALUES (?, '01001', 0, '1Z999', '2026-12-14')", store)
        Dim before As Date = Date.Now
        Dim outbox As ShipperDataset.ShipmentsDataTable = ups.GetOutboxShipments(store)
        Assert.InRange(outbox(0).ShipmentShipDate, before, Date.Now)
        ups.RemoveShipmentFromOutbox(outbox(0))
    End Sub

End Class
