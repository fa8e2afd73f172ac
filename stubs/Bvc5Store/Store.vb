' Stand-in for the BV Commerce 5 store behind webservices3.asmx: its users, orders, packages,
' contacts, shipping setup and settings, kept in memory and seeded from Store.xml (embedded).
' Not the store's code: only what the Shipper Service for BVC5 asks of the store.
Imports System.IO
Imports System.Xml
Imports P = GaldeVan.ShipperService.Bvc5.BVC5Services3

''' <summary>
''' The store's settings, as the store's own code reads them in process.
''' </summary>
Public NotInheritable Class WebAppSettings
    Private Sub New()
    End Sub

    Public Shared Function GetStringSetting(ByVal name As String) As String
        Return Store.Instance.GetSetting(name)
    End Function
End Class

''' <summary>
''' The in-memory store. One instance per application, seeded on first use; every access holds
''' its lock.
''' </summary>
Public NotInheritable Class Store
    Private Shared _instance As Store
    Private Shared ReadOnly _create As New Object

    Public ReadOnly SyncRoot As New Object
    Public ReadOnly Settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public ReadOnly Users As New List(Of P.UserAccount)
    Public ReadOnly Permissions As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
    Public ReadOnly Tokens As New Dictionary(Of String, P.AuthenticationToken)
    Public ReadOnly Products As New List(Of P.Product)
    Public ReadOnly Orders As New List(Of P.Order)
    Public ReadOnly Packages As New List(Of P.Package)
    Public ReadOnly Payments As New List(Of P.OrderPayment)
    Public ReadOnly Vendors As New List(Of P.Vendor)
    Public ReadOnly Manufacturers As New List(Of P.Manufacturer)
    Public ReadOnly Countries As New List(Of P.Country)
    Public ReadOnly ShippingMethods As New List(Of P.ShippingMethod)
    Public ReadOnly Providers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public ReadOnly ServiceCodes As New Dictionary(Of String, List(Of P.ListItem))(StringComparer.OrdinalIgnoreCase)
    Public ReadOnly EventLog As New List(Of P.EventLogEntry)
    Public ReadOnly Mails As New List(Of String)
    Private _nextId As Integer = 1

    Public Shared ReadOnly Property Instance() As Store
        Get
            SyncLock _create
                If _instance Is Nothing Then
                    Dim seeded As New Store()
                    Using stream As Stream = GetType(Store).Assembly.GetManifestResourceStream("Store.xml")
                        Dim doc As New XmlDocument()
                        doc.Load(stream)
                        seeded.Load(doc.DocumentElement)
                    End Using
                    _instance = seeded
                End If
                Return _instance
            End SyncLock
        End Get
    End Property

    Public Function NewId(ByVal prefix As String) As String
        SyncLock SyncRoot
            _nextId += 1
            Return String.Format("{0}-{1}-{2}", prefix, _nextId, Guid.NewGuid().ToString("N").Substring(0, 8))
        End SyncLock
    End Function

    Public Function GetSetting(ByVal name As String) As String
        SyncLock SyncRoot
            If Settings.ContainsKey(name) Then Return Settings(name)
            Return String.Empty
        End SyncLock
    End Function

#Region "Seed"
    Private Shared Function Attr(ByVal e As XmlElement, ByVal name As String) As String
        Return e.GetAttribute(name)
    End Function

    Private Shared Function Num(ByVal e As XmlElement, ByVal name As String) As Decimal
        If e.GetAttribute(name) = String.Empty Then Return 0
        Return XmlConvert.ToDecimal(e.GetAttribute(name))
    End Function

    Private Shared Function ReadAddress(ByVal e As XmlElement) As P.Address
        Dim a As New P.Address
        If e Is Nothing Then Return a
        a.Bvin = Attr(e, "bvin")
        a.FirstName = Attr(e, "first")
        a.MiddleInitial = Attr(e, "mi")
        a.LastName = Attr(e, "last")
        a.Company = Attr(e, "company")
        a.Line1 = Attr(e, "line1")
        a.Line2 = Attr(e, "line2")
        a.City = Attr(e, "city")
        a.RegionBvin = Attr(e, "region")
        a.PostalCode = Attr(e, "zip")
        a.CountryBvin = Attr(e, "country")
        a.Phone = Attr(e, "phone")
        a.Fax = Attr(e, "fax")
        a.WebSiteUrl = Attr(e, "web")
        a.Residential = (Attr(e, "residential") = "true")
        Return a
    End Function

    Private Sub Load(ByVal root As XmlElement)
        For Each e As XmlElement In root.SelectNodes("setting")
            Settings(Attr(e, "name")) = e.InnerText
        Next
        For Each e As XmlElement In root.SelectNodes("user")
            Dim u As New P.UserAccount
            u.Bvin = Attr(e, "bvin")
            u.UserName = Attr(e, "name")
            u.Password = Attr(e, "password")
            u.Email = Attr(e, "email")
            u.FirstName = Attr(e, "first")
            u.LastName = Attr(e, "last")
            Users.Add(u)
            Permissions(u.Bvin) = New List(Of String)(Attr(e, "permissions").Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries))
        Next
        For Each e As XmlElement In root.SelectNodes("country")
            Dim c As New P.Country
            c.Bvin = Attr(e, "bvin")
            c.IsoCode = Attr(e, "iso")
            c.DisplayName = Attr(e, "name")
            c.Active = True
            Dim regions As New List(Of P.Region)
            For Each r As XmlElement In e.SelectNodes("region")
                Dim region As New P.Region
                region.Bvin = Attr(r, "bvin")
                region.Abbreviation = Attr(r, "abbreviation")
                region.Name = Attr(r, "name")
                region.CountryId = c.Bvin
                regions.Add(region)
            Next
            c.Regions = regions.ToArray()
            Countries.Add(c)
        Next
        For Each e As XmlElement In root.SelectNodes("provider")
            Providers(Attr(e, "bvin")) = Attr(e, "name")
            Dim codes As New List(Of P.ListItem)
            For Each s As XmlElement In e.SelectNodes("service")
                Dim item As New P.ListItem
                item.Value = Attr(s, "code")
                item.Text = Attr(s, "name")
                item.Enabled = True
                codes.Add(item)
            Next
            ServiceCodes(Attr(e, "bvin")) = codes
        Next
        For Each e As XmlElement In root.SelectNodes("method")
            Dim m As New P.ShippingMethod
            m.Bvin = Attr(e, "bvin")
            m.Name = Attr(e, "name")
            m.ShippingProviderId = Attr(e, "provider")
            ShippingMethods.Add(m)
        Next
        For Each e As XmlElement In root.SelectNodes("vendor|manufacturer")
            If e.Name = "vendor" Then
                Dim v As New P.Vendor
                v.Bvin = Attr(e, "bvin")
                v.DisplayName = Attr(e, "name")
                v.EmailAddress = Attr(e, "email")
                v.Address = ReadAddress(CType(e.SelectSingleNode("address"), XmlElement))
                Vendors.Add(v)
            Else
                Dim m As New P.Manufacturer
                m.Bvin = Attr(e, "bvin")
                m.DisplayName = Attr(e, "name")
                m.EmailAddress = Attr(e, "email")
                m.Address = ReadAddress(CType(e.SelectSingleNode("address"), XmlElement))
                Manufacturers.Add(m)
            End If
        Next
        For Each e As XmlElement In root.SelectNodes("product")
            Dim pr As New P.Product
            pr.Bvin = Attr(e, "bvin")
            pr.Sku = Attr(e, "sku")
            pr.ProductName = Attr(e, "name")
            pr.SitePrice = Num(e, "price")
            pr.SiteCost = Num(e, "cost")
            pr.ShippingWeight = Num(e, "weight")
            pr.ShippingLength = Num(e, "length")
            pr.ShippingWidth = Num(e, "width")
            pr.ShippingHeight = Num(e, "height")
            pr.VendorId = Attr(e, "vendor")
            pr.ManufacturerId = Attr(e, "manufacturer")
            pr.ShippingMode = P.ShippingMode.ShipFromSite
            If pr.VendorId <> String.Empty Then pr.ShippingMode = P.ShippingMode.ShipFromVendor
            If pr.ManufacturerId <> String.Empty Then pr.ShippingMode = P.ShippingMode.ShipFromManufacturer
            Products.Add(pr)
        Next
        For Each e As XmlElement In root.SelectNodes("order")
            Dim o As New P.Order
            o.Bvin = Attr(e, "bvin")
            o.OrderNumber = Attr(e, "number")
            o.IsPlaced = True
            o.TimeOfOrder = XmlConvert.ToDateTime(Attr(e, "time"), XmlDateTimeSerializationMode.Local)
            o.UserID = Attr(e, "user")
            o.UserEmail = Attr(e, "email")
            o.StatusCode = Attr(e, "status")
            o.StatusName = Attr(e, "status")
            o.Instructions = Attr(e, "instructions")
            o.ShippingMethodId = Attr(e, "method")
            o.ShippingProviderId = Attr(e, "provider")
            o.ShippingProviderServiceCode = Attr(e, "service")
            o.ShippingTotal = Num(e, "shipping")
            o.HandlingTotal = Num(e, "handling")
            o.TaxTotal = Num(e, "tax")
            o.OrderDiscounts = Num(e, "discounts")
            o.PaymentStatus = P.OrderPaymentStatus.Unpaid
            o.ShippingStatus = P.OrderShippingStatus.Unshipped
            o.ShippingAddress = ReadAddress(CType(e.SelectSingleNode("shipto"), XmlElement))
            o.BillingAddress = ReadAddress(CType(e.SelectSingleNode("billto"), XmlElement))
            For Each m As P.ShippingMethod In ShippingMethods
                If m.Bvin = o.ShippingMethodId Then o.ShippingMethodDisplayName = m.Name
            Next
            Dim items As New List(Of P.LineItem)
            For Each i As XmlElement In e.SelectNodes("item")
                Dim li As New P.LineItem
                li.Bvin = Attr(i, "bvin")
                li.OrderBvin = o.Bvin
                li.ProductId = Attr(i, "product")
                li.Quantity = Num(i, "quantity")
                li.QuantityShipped = Num(i, "shipped")
                li.BasePrice = Num(i, "price")
                li.AdjustedPrice = Num(i, "price")
                li.LineTotal = li.AdjustedPrice * li.Quantity
                Dim product As P.Product = FindProduct(li.ProductId)
                If product IsNot Nothing Then
                    li.ProductSku = product.Sku
                    li.ProductName = product.ProductName
                End If
                Dim modifiers As New List(Of P.LineItemModifier)
                For Each m As XmlElement In i.SelectNodes("option")
                    Dim modifier As New P.LineItemModifier
                    modifier.LineItemBvin = li.Bvin
                    modifier.ModifierName = Attr(m, "name")
                    modifier.ModifierValue = Attr(m, "value")
                    modifier.DisplayToCustomer = True
                    modifiers.Add(modifier)
                Next
                li.Modifiers = modifiers.ToArray()
                o.SubTotal += li.LineTotal
                items.Add(li)
            Next
            o.Items = items.ToArray()
            o.Notes = New P.OrderNote() {}
            o.GrandTotal = o.SubTotal - o.OrderDiscounts + o.ShippingTotal + o.HandlingTotal + o.TaxTotal
            If Attr(e, "paid") = "true" Then
                Dim payment As New P.OrderPayment
                payment.Bvin = NewId("payment")
                payment.OrderID = o.Bvin
                payment.AmountCharged = o.GrandTotal
                payment.AuditDate = o.TimeOfOrder
                Payments.Add(payment)
                o.PaymentStatus = P.OrderPaymentStatus.Paid
            End If
            Orders.Add(o)
        Next
    End Sub
#End Region

#Region "Lookups (callers hold SyncRoot)"
    Public Function FindProduct(ByVal bvin As String) As P.Product
        For Each pr As P.Product In Products
            If String.Compare(pr.Bvin, bvin, True) = 0 Then Return pr
        Next
        Return Nothing
    End Function

    Public Function FindOrder(ByVal bvin As String) As P.Order
        For Each o As P.Order In Orders
            If String.Compare(o.Bvin, bvin, True) = 0 Then Return o
        Next
        Return Nothing
    End Function

    Public Function FindPackage(ByVal bvin As String) As P.Package
        For Each pk As P.Package In Packages
            If String.Compare(pk.Bvin, bvin, True) = 0 Then Return pk
        Next
        Return Nothing
    End Function

    Public Function FindLineItem(ByVal order As P.Order, ByVal bvin As String) As P.LineItem
        If order Is Nothing OrElse order.Items Is Nothing Then Return Nothing
        For Each li As P.LineItem In order.Items
            If String.Compare(li.Bvin, bvin, True) = 0 Then Return li
        Next
        Return Nothing
    End Function

    Public Function FindUser(ByVal bvin As String, ByVal userName As String) As P.UserAccount
        For Each u As P.UserAccount In Users
            If (bvin IsNot Nothing AndAlso String.Compare(u.Bvin, bvin, True) = 0) OrElse _
               (userName IsNot Nothing AndAlso String.Compare(u.UserName, userName, True) = 0) Then Return u
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The quantity of a line item that the order's packages hold.
    ''' </summary>
    Public Function PackagedQuantity(ByVal lineItem As P.LineItem) As Decimal
        Dim total As Decimal = 0
        For Each pk As P.Package In Packages
            If pk.Items Is Nothing Then Continue For
            For Each pi As P.PackageItem In pk.Items
                If String.Compare(pi.LineItemBvin, lineItem.Bvin, True) = 0 Then total += pi.Quantity
            Next
        Next
        Return total
    End Function

    ''' <summary>
    ''' Adds (or, with -1, takes back) a package's quantities to its line items' shipped quantity.
    ''' </summary>
    Public Sub CountShipped(ByVal package As P.Package, ByVal sign As Integer)
        Dim order As P.Order = FindOrder(package.OrderId)
        If package.Items Is Nothing Then Exit Sub
        For Each pi As P.PackageItem In package.Items
            Dim li As P.LineItem = FindLineItem(order, pi.LineItemBvin)
            If li IsNot Nothing Then li.QuantityShipped = Math.Max(0, li.QuantityShipped + sign * pi.Quantity)
        Next
    End Sub

    Public Function EvaluateShippingStatus(ByVal order As P.Order) As P.OrderShippingStatus
        Dim shipped As Decimal = 0
        Dim ordered As Decimal = 0
        For Each li As P.LineItem In order.Items
            ordered += li.Quantity
            shipped += Math.Min(li.QuantityShipped, li.Quantity)
        Next
        If ordered = 0 Then Return P.OrderShippingStatus.NonShipping
        If shipped = 0 Then Return P.OrderShippingStatus.Unshipped
        If shipped < ordered Then Return P.OrderShippingStatus.PartiallyShipped
        Return P.OrderShippingStatus.FullyShipped
    End Function

    Public Function AmountCharged(ByVal order As P.Order) As Decimal
        Dim total As Decimal = 0
        For Each payment As P.OrderPayment In Payments
            If String.Compare(payment.OrderID, order.Bvin, True) = 0 Then total += payment.AmountCharged - payment.AmountRefunded
        Next
        Return total
    End Function

    Public Function EvaluatePaymentStatus(ByVal order As P.Order) As P.OrderPaymentStatus
        Dim charged As Decimal = AmountCharged(order)
        If charged <= 0 Then Return P.OrderPaymentStatus.Unpaid
        If charged < order.GrandTotal Then Return P.OrderPaymentStatus.PartiallyPaid
        If charged = order.GrandTotal Then Return P.OrderPaymentStatus.Paid
        Return P.OrderPaymentStatus.Overpaid
    End Function
#End Region
End Class
