Imports System.Reflection
Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.DataAccess
Imports GaldeVan.Shipper.DataAccess.ShipperService
Imports Svc = GaldeVan.ShipperService

Public Class DataAccessTests

    ' The agent's own (private) steps of GetServiceToken, called as it calls them.
    Private Shared Function Agent(ByVal name As String, ByVal a As String, ByVal b As String) As String
        ' Looks up a non-public Shared method of WebServicesAgentBase that takes two strings.
        ' Invoke wraps any exception the method throws in TargetInvocationException, which is why
        ' the failure checks below use ThrowsAny.
        Dim method As MethodInfo = GetType(WebServicesAgentBase).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Static, Nothing, New Type() {GetType(String), GetType(String)}, Nothing)
        Return CStr(method.Invoke(Nothing, New Object() {a, b}))
    End Function

    ''' <summary>
    ''' Plays the agent's side of a token request. The admin password is the hash of serial with
    ''' "saltPassword", and the request for "clerk" is encrypted with requestSerial. The tests
    ''' expect an answer only when both match the serial the service was built with.
    ''' </summary>
    Private Shared Function AskToken(ByVal service As StoreService, ByVal serial As String, ByVal requestSerial As String) As String
        service.Username = New Svc.ShipperServiceBase.UsernameToken()
        service.Username.Username = "serviceAdmin"
        service.Username.Password = Agent("GetPasswordHash", serial, "saltPassword")
        Return service.GetServiceToken(Agent("GetEncryptedServiceRequest", "clerk", requestSerial))
    End Function

    <Fact>
    Public Sub ServiceTokenIsSharedThroughTheSerialNumber()
        Dim token As String = AskToken(New StoreService("SN-1234-5678"), "SN-1234-5678", "SN-1234-5678")
        Assert.Equal("salt of clerk", Agent("GetSaltFromToken", token, "SN-1234-5678"))
        ' The token yields the clerk's salt only with the serial it was made under; with any other
        ' serial, reading it throws.
        Assert.ThrowsAny(Of Exception)(Function() Agent("GetSaltFromToken", token, "SN-0000-0000"))
        ' A request encrypted with another serial number is refused, as is a wrong admin hash.
        Assert.ThrowsAny(Of Exception)(Function() AskToken(New StoreService("SN-1234-5678"), "SN-1234-5678", "SN-0000-0000"))
        ' Each of these two calls differs from the good one in a single serial, so each refusal is
        ' tied to one of the two checks.
        Assert.ThrowsAny(Of Exception)(Function() AskToken(New StoreService("SN-1234-5678"), "SN-0000-0000", "SN-1234-5678"))
    End Sub

    <Fact>
    Public Sub FailedCallIsReportedAsSendReceiveError()
        Dim agent As New WebServicesAgent()
        Dim reported As WebServicesAgentBase.SendReceiveErrorEventArgs = Nothing
        AddHandler agent.SendReceiveError, Sub(sender As Object, e As WebServicesAgentBase.SendReceiveErrorEventArgs) reported = e
        ' Nothing listens on port 1 of this machine.
        Assert.Null(agent.GetVersionInformation("http://127.0.0.1:1/shipper/", New Net.NetworkCredential("web", "pw"), Nothing))
        ' A failed call returns Nothing and raises SendReceiveError instead of throwing. The event
        ' names the address as StoreName, and its message carries the connection-refused text.
        Assert.Equal("http://127.0.0.1:1/shipper/", reported.StoreName)
        Assert.Contains("can not be reached", reported.Message)
        Assert.Contains("refused", reported.Message.ToLower())
        ' Clearing the captured args makes the NotNull check below prove that TestConnectivity
        ' raised its own event.
        reported = Nothing
        Assert.False(agent.TestConnectivity("http://127.0.0.1:1/shipper/", Nothing, Nothing))
        Assert.NotNull(reported)
    End Sub

    ' The carrier plug-ins this project builds lie beside the CarrierAccess library.
    <Fact>
    Public Sub FindCarriersLoadsEveryCarrierBesideTheLibrary()
        Dim codes As New List(Of String)
        For Each carrier As GaldeVan.Shipper.CarrierAccess.ICarrierInterface In GaldeVan.Shipper.CarrierAccess.Wrapper.FindCarriers()
            codes.Add(carrier.Code)
        Next
        ' Sorting makes the check independent of the order in which the plug-ins are found.
        codes.Sort()
        Assert.Equal(New String() {"DHL", "FEDEX", "UPS", "USPS"}, codes.ToArray())
        Dim services As GaldeVan.Shipper.CarrierAccess.CarrierServiceCollection = GaldeVan.Shipper.CarrierAccess.Wrapper.Carrier("14e04115-637d-40b4-b31f-de6642d82f33").Services()
        ' For the carrier with this GUID, the indexer matches service names regardless of case,
        ' GetCode maps a name to its code, and GetName maps a code to its name. An unknown code
        ' gives String.Empty from GetName, while an unknown name gives Nothing from the indexer.
        Assert.Equal("Ground", services("ground").Name)
        Assert.Equal("92", services.GetCode("Ground"))
        Assert.Equal("Ground Home Delivery", services.GetName("90"))
        Assert.Equal(String.Empty, services.GetName("PRIORITY"))
        Assert.Null(services("Priority Mail"))
    End Sub

    ''' <summary>
    ''' Builds a shipment row with only its key columns set (store, store shipment ID, backorder
    ''' flag) and adds it to the table. The other columns keep their defaults.
    ''' </summary>
    Private Shared Function Shipment(ByVal ds As ShipperDataset, ByVal store As String, ByVal id As String) As ShipperDataset.ShipmentsRow
        Dim s As ShipperDataset.ShipmentsRow = ds.Shipments.NewShipmentsRow()
        s.StoreName = store
        s.StoreShipmentID = id
        s.ShipmentIsBackorder = False
        ds.Shipments.AddShipmentsRow(s)
        Return s
    End Function

    ' What SendReceiveStoreTask keeps of a store's answer.
    <Fact>
    Public Sub StoreAnswerRowsAreValidatedForTheStore()
        Dim ds As New ShipperDataset()
        Dim s As ShipperDataset.ShipmentsRow = Shipment(ds, "Shop", "1")
        ' While StageID is still null, the row is refused. Once shipped, it passes with the store
        ' name compared regardless of case, but fails for another store, and stage 3 is refused as
        ' well.
        Assert.False(ShipperDatasetLibrary.ValidateShipmentsRow(s, "Shop"))
        s.StageID = ShipmentStages.ShipmentShipped
        Assert.True(ShipperDatasetLibrary.ValidateShipmentsRow(s, "SHOP"))
        Assert.False(ShipperDatasetLibrary.ValidateShipmentsRow(s, "Other shop"))
        s.StageID = 3
        Assert.False(ShipperDatasetLibrary.ValidateShipmentsRow(s, "Shop"))

        Dim c As ShipperDataset.ShipmentConflictsRow = ds.ShipmentConflicts.NewShipmentConflictsRow()
        c.StoreName = "Shop" : c.StoreShipmentID = "1" : c.ShipmentIsBackorder = False
        c.ConflictType = ConflictType.NoConflict
        ' A conflict row must name a real conflict: NoConflict and the undefined 99 are refused,
        ' while ShipmentChanged passes.
        Assert.False(ShipperDatasetLibrary.ValidateShipmentConflictsRow(c, "Shop"))
        c.ConflictType = 99
        Assert.False(ShipperDatasetLibrary.ValidateShipmentConflictsRow(c, "Shop"))
        c.ConflictType = ConflictType.ShipmentChanged
        Assert.True(ShipperDatasetLibrary.ValidateShipmentConflictsRow(c, "Shop"))

        Dim item As ShipperDataset.ItemsRow = ds.Items.NewItemsRow()
        item.StoreName = "Shop" : item.ShipmentIsBackorder = False
        ' An item row is refused until its StoreShipmentID is set.
        Assert.False(ShipperDatasetLibrary.ValidateItemsRow(item, "Shop"))
        item.StoreShipmentID = "1"
        Assert.True(ShipperDatasetLibrary.ValidateItemsRow(item, "Shop"))
    End Sub

    <Fact>
    Public Sub BackfillFillsNullsAndLeavesKeys()
        Dim ds As New ShipperDataset()
        Dim s As ShipperDataset.ShipmentsRow = Shipment(ds, "Shop", "1")
        s.OrderNumber = "1001"
        ' Backfill returns how many null columns it filled: StageID becomes Pending, ShipToCompany
        ' becomes empty and ConflictType becomes NoConflict. The set OrderNumber and the null
        ' ShipmentID stay as they were. The filled row then validates, and a second call finds
        ' nothing left to fill and returns 0.
        Dim filled As Integer = ShipperDatasetLibrary.BackfillShipmentsRow(s)
        Assert.True(filled > 0)
        Assert.Equal(CInt(ShipmentStages.ShipmentPending), s.StageID)
        Assert.Equal("1001", s.OrderNumber)
        Assert.Equal(String.Empty, s.ShipToCompany)
        Assert.Equal(ConflictType.NoConflict, CType(s.ConflictType, ConflictType))
        Assert.True(s.IsShipmentIDNull)
        Assert.True(ShipperDatasetLibrary.ValidateShipmentsRow(s, "Shop"))
        Assert.Equal(0, ShipperDatasetLibrary.BackfillShipmentsRow(s))

        Dim c As ShipperDataset.ShipmentConflictsRow = ds.ShipmentConflicts.NewShipmentConflictsRow()
        c.StoreName = "Shop" : c.StoreShipmentID = "1" : c.ShipmentIsBackorder = False
        ' On a conflict row, the backfilled ConflictType is Unknown rather than NoConflict, and
        ' the conflict validation accepts it.
        ShipperDatasetLibrary.BackfillShipmentConflictsRow(c)
        Assert.Equal(ConflictType.Unknown, CType(c.ConflictType, ConflictType))
        Assert.True(ShipperDatasetLibrary.ValidateShipmentConflictsRow(c, "Shop"))
    End Sub

    ' As the WorldShip plug-in lays out the phone numbers of its rows.
    <Fact>
    Public Sub PhoneLayoutKeepsTheExtension()
        Dim s As ShipperDataset.ShipmentsRow = Shipment(New ShipperDataset(), "Shop", "1")
        s.ShipToPhone = "612 345 678 x12"
        ' The spaces inside the number are removed, but the space before the extension is kept:
        ' "612 345 678 x12" becomes "612345678 x12".
        DatabaseUtilities.ExpandPhoneField(s, s.Table.Columns("ShipToPhone"))
        Assert.Equal("612345678 x12", s.ShipToPhone)
    End Sub

    ' The desktop's timezone SOAP extension as a config file registers it, no element listed: a
    ' call still reaches the service, and its answer, here the licence refusal, comes back.
    <Fact>
    Public Sub CallsPassThroughTheRegisteredTimezoneExtension()
        ' The extension is registered only through the domain's configuration file, taken from its
        ' setup, so the file is written before the domain is created. The call then runs inside
        ' that domain.
        Dim setup As New AppDomainSetup()
        setup.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory
        setup.ConfigurationFile = IO.Path.Combine(setup.ApplicationBase, "SoapExtensions.config")
        IO.File.WriteAllText(setup.ConfigurationFile, "<configuration><system.web><webServices><soapExtensionTypes>" & _
            "<add type=""GaldeVan.Shipper.DataAccess.RemoveTimezoneExtension, GaldeVan.Shipper.DataAccess"" priority=""1"" group=""0"" />" & _
            "</soapExtensionTypes></webServices></system.web></configuration>")
        Dim domain As AppDomain = AppDomain.CreateDomain("SoapExtensions", Nothing, setup)
        Try
            ' DoCallBack runs a Shared method in the new domain, so its result comes back as a
            ' string stored with SetData and read here with GetData. Unloading in Finally removes
            ' the domain even when the assertion fails.
            domain.DoCallBack(AddressOf CallThroughSoapExtensions)
            Assert.Contains("You are not licensed to run Shipper Service.", CStr(domain.GetData("reported")))
        Finally
            AppDomain.Unload(domain)
        End Try
    End Sub

    Private Shared Sub CallThroughSoapExtensions()
        Dim agent As New WebServicesAgent()
        AddHandler agent.SendReceiveError, Sub(sender As Object, e As WebServicesAgentBase.SendReceiveErrorEventArgs) AppDomain.CurrentDomain.SetData("reported", e.Message)
        ' The "refused/" address on the local endpoint is expected to answer with the licence
        ' refusal. Receiving that answer shows the request passed through the extension and
        ' reached the service.
        agent.GetVersionInformation(SoapEndpoint.Start(Nothing) & "refused/", Nothing, Nothing)
    End Sub

End Class
