Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Text
Imports System.Runtime.Serialization
Imports System.Web
Imports System.Web.Services.Protocols
Imports Bvc2004 = GaldeVan.ShipperService.BVC2004
Imports Svc = GaldeVan.ShipperService

''' <summary>
''' What the BVC 2004 and StoreFront 7 adapters do without their stores: StoreFront's
''' stored password layout, BVC 2004's shipping method types, address building and the shipment
''' quantities an order item's status gives, and the BVC 2004 service's calls to its store's web service
''' (a listener of the test's own). SQL Server and OLE DB can't run here. The rules are private to the
''' data layers and are called as their callers do.
''' </summary>
Public Class StoreAdapterTests

    Friend Shared Function CallShared(ByVal type As Type, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Try
            Return type.GetMethod(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Private Shared Function Decimals(ByVal ParamArray parts()() As Byte) As String
        Dim values As New List(Of String)
        For Each part As Byte() In parts
            For Each b As Byte In part
                values.Add(b.ToString())
            Next
        Next
        Return String.Join(" ", values.ToArray())
    End Function

    <Fact>
    Public Sub StoreFrontPasswordIsStoredAsKeyIvAndCipherBytes()
        Dim access As Type = GetType(GaldeVan.ShipperService.StoreFront7.StoreFrontAccess)
        ' A password as the store keeps it: 24 key bytes, 8 IV bytes and the TripleDES cipher text.
        Dim tdes As New TripleDESCryptoServiceProvider
        Dim plain() As Byte = Encoding.UTF8.GetBytes("Sécret 42")
        Dim stored As String = Decimals(tdes.Key, tdes.IV, tdes.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length))
        Assert.Equal("Sécret 42", CallShared(access, "Decrypt", stored))

        ' A new password is written in the same layout, with a key and IV of its own.
        Dim written() As String = CStr(CallShared(access, "Encrypt", "new pass")).Split(" "c)
        Dim bytes() As Byte = Array.ConvertAll(written, New Converter(Of String, Byte)(AddressOf Byte.Parse))
        Dim key(23) As Byte, iv(7) As Byte, cipher(bytes.Length - 33) As Byte
        Array.Copy(bytes, 0, key, 0, 24)
        Array.Copy(bytes, 24, iv, 0, 8)
        Array.Copy(bytes, 32, cipher, 0, cipher.Length)
        Dim back() As Byte = New TripleDESCryptoServiceProvider().CreateDecryptor(key, iv).TransformFinalBlock(cipher, 0, cipher.Length)
        Assert.Equal("new pass", Encoding.UTF8.GetString(back))
    End Sub

    <Fact>
    Public Sub Bvc2004TypeCodesGiveMethodTypesAndCarriers()
        Dim cases(,) As Object = { _
            {0, "None", ""}, {1000, "ByWeight", ""}, {2111, "FedExGround", "FedEx"}, _
            {2209, "UPSGround", "UPS"}, {2301, "USPostalServicePriority", "US Postal Service"}, _
            {3000, "DHL", "DHL"}, {4000, "CanadaPost", "Canada Post"}, {2115, "NoMethodsAvailable", ""}}
        For i As Integer = 0 To cases.GetUpperBound(0)
            Dim type As Bvc2004.BVC2004Services2.ShippingMethodType2 = Bvc2004.BVC2004MissingServices.ShippingServices_TranslateShippingTypeCode(CInt(cases(i, 0)))
            Assert.Equal(cases(i, 1), type.ToString())
            Assert.Equal(cases(i, 2), CallShared(GetType(Bvc2004.StoreDatalayer), "GetBVC2004ShipmentCarrier", type))
        Next
    End Sub

    <Fact>
    Public Sub Bvc2004BuildsAddressFields()
        FreshDomain.Run(GetType(StoreAdapterJobs), "AddressFields")
    End Sub

    <Fact>
    Public Sub Bvc2004OrderItemsAddUpInTheirShipment()
        FreshDomain.Run(GetType(StoreAdapterJobs), "OrderItems")
    End Sub

    <Fact>
    Public Sub Bvc2004StoreCallsGoToTheStoresWebService()
        ' The store's webservices2.asmx: a listener of the test's own. Login gives a token and the
        ' permission check says yes; every other call is answered with a fault.
        Dim store As String = "http://" & SoapEndpoint.FreeAddress() & "/"
        Dim requests As New List(Of String)
        Using listener As New Net.HttpListener()
            listener.Prefixes.Add(store)
            listener.Start()
            Dim answering As New Threading.Thread(Sub() AnswerAsStore(listener, requests))
            answering.IsBackground = True
            answering.Start()
            Dim jobs As Bvc2004Jobs = CType(Bvc5Tests.Site(GetType(Bvc2004Jobs), Bvc5Tests.NewFolder(store)), Bvc2004Jobs)
            Assert.True(jobs.StoreCalls())
        End Using
        ' Authorized, then ChangePassword, GetShippingMethods, GetShipperAddress, UpdateShipperAddress,
        ' SendReceiveShipments and SendShipments: with user authentication on (the default), each of
        ' these first checks the user with a login, then logs in for its job. SendReceiveShipments
        ' then needs SQL Server (the store name), and SendShipments has nothing to send.
        Dim login As String = "MembershipServices_Login"
        Assert.Equal(New String() {login, "SecurityServices_UserHasPermissions",
            login, login, "MembershipServices_GetUser", login, login, "ShippingServices_GetAllShippingMethods",
            login, login, "ContactServices_Vendors_ListVendorsAlphabetical", login, login, "ContactServices_Vendors_GetVendor",
            login, login, login, login}, requests.ToArray())
    End Sub

    Private Shared Sub AnswerAsStore(ByVal listener As Net.HttpListener, ByVal requests As List(Of String))
        Const NS As String = "http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2"
        Try
            Do
                Dim context As Net.HttpListenerContext = listener.GetContext()
                Dim action As String = context.Request.Headers("SOAPAction").Trim(""""c)
                Dim operation As String = action.Substring(action.LastIndexOf("/"c) + 1)
                requests.Add(If(context.Request.Url.AbsolutePath = "/BVServices/webservices2.asmx" AndAlso action.StartsWith(NS & "/"), operation, action))
                Dim body As String = String.Format("<{0}Response xmlns=""{1}""><{0}Result>{2}</{0}Result></{0}Response>", operation, NS, If(operation = "SecurityServices_UserHasPermissions", "true", ""))
                If operation <> "MembershipServices_Login" AndAlso operation <> "SecurityServices_UserHasPermissions" Then
                    context.Response.StatusCode = 500
                    body = "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>Not in this store.</faultstring></soap:Fault>"
                End If
                context.Response.ContentType = "text/xml; charset=utf-8"
                Dim answer() As Byte = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" & body & "</soap:Body></soap:Envelope>")
                context.Response.OutputStream.Write(answer, 0, answer.Length)
                context.Response.Close()
            Loop
        Catch ex As Net.HttpListenerException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

End Class

''' <summary>The jobs that touch System.Web, each run in a fresh AppDomain.</summary>
Public Class StoreAdapterJobs
    Inherits MarshalByRefObject

    Private Shared ReadOnly Layer As Type = GetType(Bvc2004.StoreDatalayer)

    Public Sub AddressFields()
        Assert.Equal("Ann Q. Lee", StoreAdapterTests.CallShared(Layer, "GetFullName", "Ann", "Q", "Lee"))
        Assert.Equal("Ann Lee", StoreAdapterTests.CallShared(Layer, "GetFullName", "Ann", "", "Lee"))
        Assert.Equal("Lee", StoreAdapterTests.CallShared(Layer, "GetFullName", "", "", "Lee"))
        ' Store fields encoded more than once are decoded until they stop changing.
        Assert.Equal("Smith & Sons <Ltd>", StoreAdapterTests.CallShared(Layer, "DecodeBVC2004AddressField", "Smith &amp;amp; Sons &amp;lt;Ltd&amp;gt;"))
    End Sub

    Private Shared Function NewOrderItem(ByVal qty As Integer, ByVal shipped As Integer, ByVal status As Bvc2004.BVC2004Services2.OrderItemStatusCode) As Bvc2004.BVC2004Services2.OrderItem
        Dim item As New Bvc2004.BVC2004Services2.OrderItem
        item.ProductID = "P-" & qty
        item.Qty = qty
        item.QtyShipped = shipped
        item.StatusCode = status
        item.SitePrice = 10D
        item.Weight = 1.5
        item.DropShipMode = Bvc2004.BVC2004Services2.DropShipMode.ShipFromSite
        Return item
    End Function

    Public Sub OrderItems()
        Dim data As New Svc.ShipperDataset
        Svc.Utility.PrepareShipperDataset(New Svc.ShipperDataset, data, "Store")
        Dim shipment As Svc.ShipperDataset.ShipmentsRow = data.Shipments.NewShipmentsRow()
        shipment.StoreShipmentID = "7"
        shipment.ShipmentIsBackorder = False
        shipment.ShipmentQuantity = 0
        shipment.ShipmentValue = 0
        shipment.ShipmentWeight = 0
        data.Shipments.AddShipmentsRow(shipment)
        Dim token As New Bvc2004.BVC2004Services2.AuthenticationToken

        ' Part shipped: what remains is shipped. The catalog can't be reached, so the item keeps
        ' its order price as value.
        StoreAdapterTests.CallShared(Layer, "AddItem", token, data, shipment, NewOrderItem(5, 2, Bvc2004.BVC2004Services2.OrderItemStatusCode.InProcess))
        ' All shipped and in process: nothing left to ship.
        StoreAdapterTests.CallShared(Layer, "AddItem", token, data, shipment, NewOrderItem(2, 2, Bvc2004.BVC2004Services2.OrderItemStatusCode.InProcess))

        Assert.Equal(2, data.Items.Count)
        Assert.Equal(3, data.Items(0).ShipmentQuantity)
        Assert.Equal("P-5", data.Items(0).Name)
        Assert.Equal(0, data.Items(1).ShipmentQuantity)
        Assert.False(data.Items(1).ShipmentIsBackorder)
        Assert.Equal(3, shipment.ShipmentQuantity)
        Assert.Equal(30D, shipment.ShipmentValue)
        Assert.Equal(4.5, shipment.ShipmentWeight)
    End Sub

End Class

''' <summary>
''' The BVC 2004 service behind the test's licence, in a web application whose StandardURL is
''' the test's store: each of the service's store jobs, as far as it gets without SQL Server.
''' </summary>
Public Class Bvc2004Jobs
    Inherits MarshalByRefObject

    Public Function StoreCalls() As Boolean
        Const SERIAL As String = "BVC2004-TEST-0001"
        HttpContext.Current = New HttpContext(New System.Web.Hosting.SimpleWorkerRequest("shipperservice1.asmx", String.Empty, New IO.StringWriter()))
        Dim service As Bvc2004.ShipperService = CType(FormatterServices.GetUninitializedObject(GetType(Bvc2004.ShipperService)), Bvc2004.ShipperService)
        GetType(Svc.ShipperServiceBase).GetField("_license", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(service, New GaldeVan.Licensing.ExtendedLicense(SERIAL))
        ' A token of the same licence (the BVC 2004 adapter takes the user's salt from SQL Server).
        Dim issuer As New StoreService(SERIAL)
        service.Token = New Svc.ShipperServiceBase.RequestToken()
        service.Token.Value = ServiceTests.IssueToken(issuer, SERIAL)
        service.Username = issuer.Username
        Dim address As New Svc.ShippingAddress()
        address.Key = "V.3"
        Dim authorized As Boolean = service.Authorized("admin", "pw")
        For Each job As Action In New Action() {
                Sub() service.ChangePassword("clerk", "pw", "pw2"), Sub() service.GetShippingMethods(), Sub() service.GetShipperAddress("Acme"),
                Sub() service.UpdateShipperAddress(address), Sub() service.SendReceiveShipments(New Svc.ShipperDataset(), Nothing),
                Sub() service.SendShipments(New Svc.ShipperDataset(), Nothing)}
            Try
                job()
            Catch ex As SoapException
            End Try
        Next
        Return authorized
    End Function

End Class

''' <summary>
''' BVC 2004's rules for sending a shipment back to its store: the method type of a store
''' shipping method's type code, and the address comparison that tells whether the package's
''' destination is to be rewritten.
''' </summary>
Partial Public Class StoreAdapterTests

    <Fact>
    Public Sub Bvc2004StoreTypeCodesGiveUpsExpressAndExpeditedCanada()
        Dim layer As Type = GetType(Bvc2004.StoreDatalayer)
        Assert.Equal("UPSExpressCanada", CallShared(layer, "GetBVC2004ShippingTypeByValue", 2202).ToString())
        Assert.Equal("UPSExpeditedCanada", CallShared(layer, "GetBVC2004ShippingTypeByValue", 2204).ToString())
    End Sub

    <Fact>
    Public Sub Bvc2004ShipmentWithoutAttentionIsComparedWithItsPackageAddress()
        Dim shipment As Svc.ShipperDataset.ShipmentsRow = New Svc.ShipperDataset().Shipments.NewShipmentsRow()
        shipment.ShipToCompany = "Public Works"
        shipment.ShipToCity = "Vancouver"
        Dim address As New Bvc2004.BVC2004Services2.Address
        address.FirstName = String.Empty
        address.MiddleInitial = String.Empty
        address.LastName = String.Empty
        address.CompanyName = "Public Works"
        address.City = "Vancouver"
        Assert.True(CBool(CallShared(GetType(Bvc2004.StoreDatalayer), "NewAddressesAreEqual", address, shipment)))
    End Sub

    <Fact>
    Public Sub StoreFront7ShipmentOfAStoreNamedWithAnApostropheGetsThroughTheShipFromLookup()
        Dim data As New Svc.ShipperDataset()
        Dim shipment As Svc.ShipperDataset.ShipmentsRow = data.Shipments.NewShipmentsRow()
        shipment.StoreName = "Bob's Shop"
        shipment.StoreShipmentID = "1001"
        shipment.ShipmentIsBackorder = False
        data.Shipments.AddShipmentsRow(shipment)
        CallShared(GetType(GaldeVan.ShipperService.StoreFront7.StoreDatalayer), "AddShipFromAddresses", data)
        Assert.True(shipment.IsShipFromCompanyNull())
    End Sub

End Class
