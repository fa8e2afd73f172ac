' Stand-in for the BV Commerce 5 store's SOAP API webservices3.asmx: the operations that the
' Shipper Service for BVC5 calls, answered from the in-memory Store. A call with a token that
' Login did not hand out (or that expired) gets the token back with TokenRejected set and an
' empty answer, as the store's API reports refusals.
Imports System.IO
Imports System.Web.Services
Imports System.Xml
Imports System.Xml.Serialization
Imports P = GaldeVan.ShipperService.Bvc5.BVC5Services3

<WebService(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Description:="Stand-in of the BVC5 store's web services.")> _
<WebServiceBinding(Name:="WebServices3Soap", [Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class WebServices3
    Inherits System.Web.Services.WebService

    Private ReadOnly _store As Store = Store.Instance

    ''' <summary>
    ''' True when the token is one that Login handed out and it has not expired; otherwise the
    ''' token is marked rejected.
    ''' </summary>
    Private Function Valid(ByRef token As P.AuthenticationToken) As Boolean
        If token Is Nothing Then token = New P.AuthenticationToken()
        If token.Bvin IsNot Nothing AndAlso _store.Tokens.ContainsKey(token.Bvin) Then
            Dim issued As P.AuthenticationToken = _store.Tokens(token.Bvin)
            If issued.ExpirationDateUTC > DateTime.UtcNow Then
                token = issued
                Return True
            End If
        End If
        token.TokenRejected = True
        Return False
    End Function

    <WebMethod()> _
    Public Function Login(ByVal username As String, ByVal password As String) As P.AuthenticationToken
        SyncLock _store.SyncRoot
            Dim token As New P.AuthenticationToken()
            Dim user As P.UserAccount = _store.FindUser(Nothing, username)
            If user Is Nothing OrElse user.Password <> password OrElse username = String.Empty Then
                token.TokenRejected = True
                Return token
            End If
            token.Bvin = _store.NewId("token")
            token.UserBvin = user.Bvin
            token.LastUpdated = DateTime.Now
            token.ExpirationDate = DateTime.Now.AddHours(1)
            token.ExpirationDateUTC = DateTime.UtcNow.AddHours(1)
            _store.Tokens(token.Bvin) = token
            Return token
        End SyncLock
    End Function

#Region "Membership"
    <WebMethod()> _
    Public Function Membership_UserAccount_FindAll(ByRef token As P.AuthenticationToken) As P.UserAccount()
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Return _store.Users.ToArray()
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Membership_UserAccount_FindByBvin(ByRef token As P.AuthenticationToken, ByVal bvin As String) As P.UserAccount
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Return _store.FindUser(bvin, Nothing)
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Membership_UserAccount_FindByUserName(ByRef token As P.AuthenticationToken, ByVal userName As String) As P.UserAccount
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Return _store.FindUser(Nothing, userName)
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Membership_UserAccount_Update(ByRef token As P.AuthenticationToken, ByVal u As P.UserAccount) As Boolean
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse u Is Nothing Then Return False
            Dim stored As P.UserAccount = _store.FindUser(u.Bvin, Nothing)
            If stored Is Nothing Then Return False
            _store.Users(_store.Users.IndexOf(stored)) = u
            Return True
        End SyncLock
    End Function

    ''' <summary>
    ''' The stand-in keeps passwords as given, so the "encrypted" form is the password itself.
    ''' </summary>
    <WebMethod()> _
    Public Function Membership_UserAccount_EncryptPassword(ByRef token As P.AuthenticationToken, ByVal instance As P.UserAccount, ByVal password As String) As String
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return String.Empty
            Return password
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Membership_UserAccount_DoesUserHaveAllPermissions(ByRef token As P.AuthenticationToken, ByVal userId As String, ByVal permissionIds() As String) As Boolean
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse userId Is Nothing OrElse Not _store.Permissions.ContainsKey(userId) Then Return False
            If permissionIds Is Nothing Then Return True
            For Each permission As String In permissionIds
                If Not _store.Permissions(userId).Contains(permission) Then Return False
            Next
            Return True
        End SyncLock
    End Function
#End Region

#Region "Orders"
    <WebMethod()> _
    Public Function Orders_Order_FindByCriteria(ByRef token As P.AuthenticationToken, ByVal criteria As P.OrderSearchCriteria) As P.Order()
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse criteria Is Nothing Then Return Nothing
            ' Unknown statuses and empty texts match every order.
            Dim found As New List(Of P.Order)
            For Each o As P.Order In _store.Orders
                If o.IsPlaced <> criteria.IsPlaced Then Continue For
                If criteria.ShippingStatus <> P.OrderShippingStatus.Unknown AndAlso o.ShippingStatus <> criteria.ShippingStatus Then Continue For
                If criteria.PaymentStatus <> P.OrderPaymentStatus.Unknown AndAlso o.PaymentStatus <> criteria.PaymentStatus Then Continue For
                If criteria.StatusCode <> String.Empty AndAlso String.Compare(o.StatusCode, criteria.StatusCode, True) <> 0 Then Continue For
                If criteria.OrderNumber <> String.Empty AndAlso o.OrderNumber <> criteria.OrderNumber Then Continue For
                If o.TimeOfOrder < criteria.StartDate OrElse o.TimeOfOrder > criteria.EndDate Then Continue For
                found.Add(o)
            Next
            Return found.ToArray()
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Orders_Order_FindByBvin(ByRef token As P.AuthenticationToken, ByVal bvin As String) As P.Order
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Return _store.FindOrder(bvin)
        End SyncLock
    End Function

    ''' <summary>
    ''' Writes the order's status, addresses and instructions. Items, notes, packages and payments
    ''' have their own operations.
    ''' </summary>
    <WebMethod()> _
    Public Function Orders_Order_Update(ByRef token As P.AuthenticationToken, ByVal o As P.Order) As Boolean
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse o Is Nothing Then Return False
            Dim stored As P.Order = _store.FindOrder(o.Bvin)
            If stored Is Nothing Then Return False
            stored.StatusCode = o.StatusCode
            stored.StatusName = o.StatusName
            stored.PaymentStatus = o.PaymentStatus
            stored.ShippingStatus = o.ShippingStatus
            stored.Instructions = o.Instructions
            stored.ShippingAddress = o.ShippingAddress
            stored.BillingAddress = o.BillingAddress
            stored.UserEmail = o.UserEmail
            Return True
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Orders_Order_AddNote(ByRef token As P.AuthenticationToken, ByVal instance As P.Order, ByVal n As P.OrderNote) As Boolean
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse instance Is Nothing OrElse n Is Nothing Then Return False
            Dim stored As P.Order = _store.FindOrder(instance.Bvin)
            If stored Is Nothing Then Return False
            n.Bvin = _store.NewId("note")
            n.OrderID = stored.Bvin
            Dim notes As New List(Of P.OrderNote)
            If stored.Notes IsNot Nothing Then notes.AddRange(stored.Notes)
            notes.Add(n)
            stored.Notes = notes.ToArray()
            Return True
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Orders_Order_AddPackage(ByRef token As P.AuthenticationToken, ByVal instance As P.Order, ByVal p As P.Package) As Boolean
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse instance Is Nothing OrElse p Is Nothing Then Return False
            If _store.FindOrder(instance.Bvin) Is Nothing Then Return False
            If p.Bvin = String.Empty OrElse _store.FindPackage(p.Bvin) IsNot Nothing Then p.Bvin = _store.NewId("package")
            p.OrderId = instance.Bvin
            p.HasShipped = False
            _store.Packages.Add(p)
            Return True
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Orders_Order_AddPayment(ByRef token As P.AuthenticationToken, ByVal instance As P.Order, ByVal op As P.OrderPayment) As Boolean
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse instance Is Nothing OrElse op Is Nothing Then Return False
            If _store.FindOrder(instance.Bvin) Is Nothing Then Return False
            op.Bvin = _store.NewId("payment")
            op.OrderID = instance.Bvin
            _store.Payments.Add(op)
            Return True
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Orders_Order_FindPackages(ByRef token As P.AuthenticationToken, ByVal instance As P.Order) As P.Package()
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse instance Is Nothing Then Return Nothing
            Return _store.Packages.FindAll(Function(pk As P.Package) String.Compare(pk.OrderId, instance.Bvin, True) = 0).ToArray()
        End SyncLock
    End Function

    ''' <summary>
    ''' One package holding every quantity of the order that no package holds yet, with the
    ''' order's shipping method and the part of its shipping total that no package carries.
    ''' </summary>
    <WebMethod()> _
    Public Function Orders_Order_FindSuggestedPackages(ByRef token As P.AuthenticationToken, ByVal instance As P.Order) As P.Package()
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse instance Is Nothing Then Return Nothing
            Dim order As P.Order = _store.FindOrder(instance.Bvin)
            If order Is Nothing Then Return New P.Package() {}
            Dim package As New P.Package
            package.Bvin = String.Empty
            package.OrderId = order.Bvin
            package.Description = "Order " & order.OrderNumber
            package.ShippingMethodId = order.ShippingMethodId
            package.ShippingProviderId = order.ShippingProviderId
            package.ShippingProviderServiceCode = order.ShippingProviderServiceCode
            Dim items As New List(Of P.PackageItem)
            For Each li As P.LineItem In order.Items
                Dim remaining As Decimal = li.Quantity - _store.PackagedQuantity(li)
                If remaining <= 0 Then Continue For
                Dim item As New P.PackageItem
                item.LineItemBvin = li.Bvin
                item.ProductBvin = li.ProductId
                item.Quantity = remaining
                items.Add(item)
                Dim product As P.Product = _store.FindProduct(li.ProductId)
                If product IsNot Nothing Then package.Weight += product.ShippingWeight * remaining
            Next
            If items.Count = 0 Then Return New P.Package() {}
            package.Items = items.ToArray()
            Dim carried As Decimal = 0
            For Each pk As P.Package In _store.Packages
                If pk.OrderId = order.Bvin Then carried += pk.EstimatedShippingCost
            Next
            package.EstimatedShippingCost = Math.Max(0, order.ShippingTotal - carried)
            Return New P.Package() {package}
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Orders_Order_PaymentSummary(ByRef token As P.AuthenticationToken, ByVal instance As P.Order) As P.OrderPaymentSummary
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse instance Is Nothing Then Return Nothing
            Dim order As P.Order = _store.FindOrder(instance.Bvin)
            If order Is Nothing Then Return Nothing
            Dim summary As New P.OrderPaymentSummary
            summary.AmountCharged = _store.AmountCharged(order)
            summary.AmountDue = order.GrandTotal - summary.AmountCharged
            summary.Collectable = summary.AmountDue > 0
            Return summary
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Orders_Order_EvaluateShippingStatus(ByRef token As P.AuthenticationToken, ByVal instance As P.Order) As P.OrderShippingStatus
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse instance Is Nothing OrElse _store.FindOrder(instance.Bvin) Is Nothing Then Return P.OrderShippingStatus.Unknown
            Return _store.EvaluateShippingStatus(_store.FindOrder(instance.Bvin))
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Orders_Order_EvaluatePaymentStatus(ByRef token As P.AuthenticationToken, ByVal instance As P.Order) As P.OrderPaymentStatus
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse instance Is Nothing OrElse _store.FindOrder(instance.Bvin) Is Nothing Then Return P.OrderPaymentStatus.Unknown
            Return _store.EvaluatePaymentStatus(_store.FindOrder(instance.Bvin))
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Orders_LineItem_FindByOrderId(ByRef token As P.AuthenticationToken, ByVal orderId As String) As P.LineItem()
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Dim order As P.Order = _store.FindOrder(orderId)
            If order Is Nothing Then Return New P.LineItem() {}
            For Each li As P.LineItem In order.Items
                li.AssociatedProduct = _store.FindProduct(li.ProductId)
            Next
            Return order.Items
        End SyncLock
    End Function
#End Region

#Region "Packages and shipping"
    <WebMethod()> _
    Public Function Shipping_Package_FindByBvin(ByRef token As P.AuthenticationToken, ByVal bvin As String) As P.Package
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Return _store.FindPackage(bvin)
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves the package. Taking back HasShipped takes its quantities back from the line items.
    ''' </summary>
    <WebMethod()> _
    Public Function Shipping_Package_Update(ByRef token As P.AuthenticationToken, ByVal p As P.Package) As Boolean
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse p Is Nothing Then Return False
            Dim stored As P.Package = _store.FindPackage(p.Bvin)
            If stored Is Nothing Then Return False
            If stored.HasShipped AndAlso Not p.HasShipped Then _store.CountShipped(stored, -1)
            If Not stored.HasShipped AndAlso p.HasShipped Then _store.CountShipped(p, 1)
            p.OrderId = stored.OrderId
            _store.Packages(_store.Packages.IndexOf(stored)) = p
            Return True
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves the package as shipped and counts its quantities as shipped on the line items.
    ''' </summary>
    <WebMethod()> _
    Public Function Shipping_Package_Ship(ByRef token As P.AuthenticationToken, ByVal instance As P.Package) As Boolean
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse instance Is Nothing Then Return False
            Dim stored As P.Package = _store.FindPackage(instance.Bvin)
            If stored Is Nothing Then Return False
            If stored.HasShipped Then _store.CountShipped(stored, -1)
            instance.OrderId = stored.OrderId
            instance.HasShipped = True
            _store.CountShipped(instance, 1)
            _store.Packages(_store.Packages.IndexOf(stored)) = instance
            Return True
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Shipping_ShippingMethod_FindAll(ByRef token As P.AuthenticationToken) As P.ShippingMethod()
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Return _store.ShippingMethods.ToArray()
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Shipping_ShippingProvider_ListServiceCodes(ByRef token As P.AuthenticationToken, ByVal providerId As String) As P.ListItem()
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            If providerId Is Nothing OrElse Not _store.ServiceCodes.ContainsKey(providerId) Then Return New P.ListItem() {}
            Return _store.ServiceCodes(providerId).ToArray()
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Shipping_ShippingProvider_FindName(ByRef token As P.AuthenticationToken, ByVal bvin As String) As String
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return String.Empty
            If bvin Is Nothing OrElse Not _store.Providers.ContainsKey(bvin) Then Return String.Empty
            Return _store.Providers(bvin)
        End SyncLock
    End Function
#End Region

#Region "Contacts and content"
    <WebMethod()> _
    Public Function Contacts_Vendor_FindAll(ByRef token As P.AuthenticationToken) As P.Vendor()
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Return _store.Vendors.ToArray()
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Contacts_Vendor_FindByBvin(ByRef token As P.AuthenticationToken, ByVal bvin As String) As P.Vendor
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Return _store.Vendors.Find(Function(v As P.Vendor) String.Compare(v.Bvin, bvin, True) = 0)
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Contacts_Vendor_Update(ByRef token As P.AuthenticationToken, ByVal v As P.Vendor) As Boolean
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse v Is Nothing Then Return False
            Dim index As Integer = _store.Vendors.FindIndex(Function(x As P.Vendor) String.Compare(x.Bvin, v.Bvin, True) = 0)
            If index < 0 Then Return False
            _store.Vendors(index) = v
            Return True
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Contacts_Manufacturer_FindAll(ByRef token As P.AuthenticationToken) As P.Manufacturer()
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Return _store.Manufacturers.ToArray()
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Contacts_Manufacturer_FindByBvin(ByRef token As P.AuthenticationToken, ByVal bvin As String) As P.Manufacturer
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Return _store.Manufacturers.Find(Function(m As P.Manufacturer) String.Compare(m.Bvin, bvin, True) = 0)
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Contacts_Manufacturer_Update(ByRef token As P.AuthenticationToken, ByVal m As P.Manufacturer) As Boolean
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse m Is Nothing Then Return False
            Dim index As Integer = _store.Manufacturers.FindIndex(Function(x As P.Manufacturer) String.Compare(x.Bvin, m.Bvin, True) = 0)
            If index < 0 Then Return False
            _store.Manufacturers(index) = m
            Return True
        End SyncLock
    End Function

    ''' <summary>
    ''' An address as XML: the Address element in the address schema's namespace.
    ''' </summary>
    Private Shared Function AddressSerializer() As XmlSerializer
        Return New XmlSerializer(GetType(P.Address), "http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/Address")
    End Function

    <WebMethod()> _
    Public Function Contacts_Address_ToXmlString(ByRef token As P.AuthenticationToken, ByVal instance As P.Address, ByVal omitDeclaration As Boolean) As String
        If Not Valid(token) OrElse instance Is Nothing Then Return String.Empty
        Dim settings As New XmlWriterSettings()
        settings.OmitXmlDeclaration = omitDeclaration
        Dim text As New StringWriter()
        Using writer As XmlWriter = XmlWriter.Create(text, settings)
            Call AddressSerializer().Serialize(writer, instance)
        End Using
        Return text.ToString()
    End Function

    <WebMethod()> _
    Public Function Contacts_Address_FromXmlString(ByRef token As P.AuthenticationToken, ByVal xml As String) As P.Address
        If Not Valid(token) OrElse xml = String.Empty Then Return Nothing
        Return CType(AddressSerializer().Deserialize(New StringReader(xml)), P.Address)
    End Function

    <WebMethod()> _
    Public Function Content_Country_FindByBvin(ByRef token As P.AuthenticationToken, ByVal bvin As String) As P.Country
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Return _store.Countries.Find(Function(c As P.Country) String.Compare(c.Bvin, bvin, True) = 0)
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Content_Country_FindByISOCode(ByRef token As P.AuthenticationToken, ByVal isoCode As String) As P.Country
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Return _store.Countries.Find(Function(c As P.Country) String.Compare(c.IsoCode, isoCode, True) = 0)
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Content_Region_FindByBvin(ByRef token As P.AuthenticationToken, ByVal bvin As String) As P.Region
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            For Each c As P.Country In _store.Countries
                For Each r As P.Region In c.Regions
                    If String.Compare(r.Bvin, bvin, True) = 0 Then Return r
                Next
            Next
            Return Nothing
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Content_Region_FindByCountry(ByRef token As P.AuthenticationToken, ByVal CountryBvin As String) As P.Region()
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return Nothing
            Dim country As P.Country = _store.Countries.Find(Function(c As P.Country) String.Compare(c.Bvin, CountryBvin, True) = 0)
            If country Is Nothing Then Return New P.Region() {}
            Return country.Regions
        End SyncLock
    End Function
#End Region

#Region "Settings, log and mail"
    <WebMethod()> _
    Public Function WebAppSettings_GetStringSetting(ByRef token As P.AuthenticationToken, ByVal settingName As String) As String
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return String.Empty
            Return _store.GetSetting(settingName)
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function WebAppSettings_UpdateStringSetting(ByRef token As P.AuthenticationToken, ByVal name As String, ByVal content As String) As Boolean
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse name = String.Empty Then Return False
            _store.Settings(name) = content
            Return True
        End SyncLock
    End Function

    <WebMethod()> _
    Public Function Metrics_EventLog_LogEvent(ByRef token As P.AuthenticationToken, ByVal source As String, ByVal message As String, ByVal severity As P.EventLogSeverity) As Boolean
        SyncLock _store.SyncRoot
            If Not Valid(token) Then Return False
            Dim entry As New P.EventLogEntry
            entry.Bvin = _store.NewId("event")
            entry.EventTime = DateTime.Now
            entry.Source = source
            entry.Message = message
            entry.Severity = severity
            _store.EventLog.Add(entry)
            Return True
        End SyncLock
    End Function

    ''' <summary>
    ''' The stand-in sends no mail: it keeps each message, and the count is the setting
    ''' "MailsSent".
    ''' </summary>
    <WebMethod()> _
    Public Function Utilities_MailServices_SendMail(ByRef token As P.AuthenticationToken, ByVal toName As String, ByVal fromName As String, ByVal subject As String, ByVal message As String, ByVal html As Boolean) As Boolean
        SyncLock _store.SyncRoot
            If Not Valid(token) OrElse toName = String.Empty Then Return False
            _store.Mails.Add(String.Format("To: {0}{4}From: {1}{4}Subject: {2}{4}{4}{3}", toName, fromName, subject, message, Environment.NewLine))
            _store.Settings("MailsSent") = _store.Mails.Count.ToString()
            Return True
        End SyncLock
    End Function
#End Region
End Class
