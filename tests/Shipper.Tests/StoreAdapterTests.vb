Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Text
Imports Bvc2004 = GaldeVan.ShipperService.BVC2004
Imports Svc = GaldeVan.ShipperService

''' <summary>
''' What the BVC 2004 (030) and StoreFront 7 (032) adapters do without their stores: StoreFront's
''' stored password layout, BVC 2004's shipping method types, address building and the shipment
''' quantities an order item's status gives. SQL Server, OLE DB and the BVC 2004 store's own service
''' can't run here. The rules are private to the data layers and are called as their callers do.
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
