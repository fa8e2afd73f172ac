' Declares the client side of a SOAP web service. A partial proxy class sends shipping and tax
' requests, and a set of XML-serializable classes carries the catalog, order, account and content
' data those requests exchange. Each tax operation has three forms: a blocking method that calls
' Invoke, and a Begin/End pair that wraps BeginInvoke and EndInvoke for asynchronous use. Every
' shown operation takes an AuthenticationToken as its first argument. The blocking and End forms
' then overwrite the caller's token with the copy the server returns. SoapHttpClientProtocol turns
' each argument array into a document-literal message with XmlSerializer, using each data class's
' XmlType namespace and its public fields as child elements.
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace BVC2004Services2
    
    Partial Public Class WebServices2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts the tracking-link call without blocking. BeginInvoke finds the SOAP settings by
        ''' looking up a method of this exact name on the class, so the string must match a method
        ''' that carries a SoapDocumentMethod attribute. The argument array must follow that
        ''' method's parameter order.
        ''' </summary>
        Public Function BeginShippingServices_GenerateTrackingLink(ByVal token As AuthenticationToken, ByVal trackingNumber As String, ByVal shipBy As ShippingMethodType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The token goes in by value because an asynchronous start cannot write back to the
            ' caller. The server's refreshed token is only available through the matching End
            ' method.
            Return Me.BeginInvoke("ShippingServices_GenerateTrackingLink", New Object() {token, trackingNumber, shipBy}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must receive the IAsyncResult returned by the matching Begin call. EndInvoke blocks
        ''' until the response arrives and rethrows any SOAP fault or transport error raised during
        ''' the call.
        ''' </summary>
        Public Function EndShippingServices_GenerateTrackingLink(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            ' The result array puts the return value first, followed by each ByRef parameter in
            ' declaration order, so index 0 is the string and index 1 is the token.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The action string is split across two lines with &amp; _ and must match the server's
        ''' SOAPAction exactly. Wrapped literal style places the token as a child element of a
        ''' request element named after the operation, in the given namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/TaxServices_T"& _
            "axClasses_ListTaxClasses", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TaxServices_TaxClasses_ListTaxClasses(ByRef token As AuthenticationToken) As System.Data.DataSet
            ' Invoke blocks until the server answers. A SOAP fault surfaces as SoapException and a
            ' network failure as WebException; in both cases the lines below never run.
            Dim results() As Object = Me.Invoke("TaxServices_TaxClasses_ListTaxClasses", New Object() {token})
            ' The caller's token is replaced only after a successful response, so a thrown
            ' exception leaves the token passed in unchanged.
            token = CType(results(1),AuthenticationToken)
            ' The DataSet is rebuilt from the schema and rows the server sends, so its table and
            ' column names are whatever the server defines.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of ListTaxClasses. Pass the returned IAsyncResult to
        ''' EndTaxServices_TaxClasses_ListTaxClasses to get the DataSet and the refreshed token.
        ''' </summary>
        Public Function BeginTaxServices_TaxClasses_ListTaxClasses(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TaxServices_TaxClasses_ListTaxClasses", New Object() {token}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The layout is the same as the blocking form: results(0) holds the DataSet and results(1)
        ''' holds the token the server returned.
        ''' </summary>
        Public Function EndTaxServices_TaxClasses_ListTaxClasses(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Creates a tax class from a name. The reply is deserialized into TaxClass, which carries
        ''' only DisplayName, so no other details of the created class reach the caller through this
        ''' type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/TaxServices_T"& _
            "axClasses_CreateNewTaxClass", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TaxServices_TaxClasses_CreateNewTaxClass(ByRef token As AuthenticationToken, ByVal taxName As String) As TaxClass
            ' The argument order must match the parameter list, with the token first and taxName
            ' second, because Invoke pairs values with parameters by position.
            Dim results() As Object = Me.Invoke("TaxServices_TaxClasses_CreateNewTaxClass", New Object() {token, taxName})
            token = CType(results(1),AuthenticationToken)
            ' If the response has no return element, CType of Nothing yields Nothing, so callers
            ' should check the result before reading DisplayName.
            Return CType(results(0),TaxClass)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of CreateNewTaxClass. The name and token are captured into the
        ''' argument array here, so later changes to the caller's variables do not affect the
        ''' request.
        ''' </summary>
        Public Function BeginTaxServices_TaxClasses_CreateNewTaxClass(ByVal token As AuthenticationToken, ByVal taxName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TaxServices_TaxClasses_CreateNewTaxClass", New Object() {token, taxName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndInvoke rethrows any server fault, so the ByRef token is only overwritten when the
        ''' call succeeded.
        ''' </summary>
        Public Function EndTaxServices_TaxClasses_CreateNewTaxClass(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As TaxClass
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),TaxClass)
        End Function
        
        ''' <summary>
        ''' Deletes a tax class by its integer id. The Boolean reply is the server's own success
        ''' flag, separate from any fault, which still arrives as an exception.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/TaxServices_T"& _
            "axClasses_DeleteTaxClass", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TaxServices_TaxClasses_DeleteTaxClass(ByRef token As AuthenticationToken, ByVal id As Integer) As Boolean
            ' The id is boxed into the argument array and serialized as an int element.
            Dim results() As Object = Me.Invoke("TaxServices_TaxClasses_DeleteTaxClass", New Object() {token, id})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of DeleteTaxClass. The result flag and the new token come only from
        ''' EndTaxServices_TaxClasses_DeleteTaxClass.
        ''' </summary>
        Public Function BeginTaxServices_TaxClasses_DeleteTaxClass(ByVal token As AuthenticationToken, ByVal id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TaxServices_TaxClasses_DeleteTaxClass", New Object() {token, id}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unboxes results(0) back to Boolean and refreshes the caller's token from results(1).
        ''' </summary>
        Public Function EndTaxServices_TaxClasses_DeleteTaxClass(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' ListTaxes is a separate operation from TaxServices_TaxClasses_ListTaxClasses, with its
        ''' own action string, even though both return a DataSet with the token as the only
        ''' argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/TaxServices_L"& _
            "istTaxes", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TaxServices_ListTaxes(ByRef token As AuthenticationToken) As System.Data.DataSet
            ' The same token-only argument shape as ListTaxClasses. Only the operation name string
            ' selects which server method runs.
            Dim results() As Object = Me.Invoke("TaxServices_ListTaxes", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of ListTaxes; pair it with EndTaxServices_ListTaxes.
        ''' </summary>
        Public Function BeginTaxServices_ListTaxes(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TaxServices_ListTaxes", New Object() {token}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Index 0 is the DataSet and index 1 is the refreshed token, following the
        ''' return-then-ByRef ordering of the result array.
        ''' </summary>
        Public Function EndTaxServices_ListTaxes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Deletes a single tax entry by integer id, as opposed to DeleteTaxClass, which targets a
        ''' tax class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/TaxServices_D"& _
            "eleteTax", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TaxServices_DeleteTax(ByRef token As AuthenticationToken, ByVal id As Integer) As Boolean
            ' Invoke resolves "TaxServices_DeleteTax" to this method's attribute, so renaming the
            ' method without changing the string breaks the call.
            Dim results() As Object = Me.Invoke("TaxServices_DeleteTax", New Object() {token, id})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of DeleteTax. The token is sent as it stands now, and its refreshed
        ''' copy is returned only by the End call.
        ''' </summary>
        Public Function BeginTaxServices_DeleteTax(ByVal token As AuthenticationToken, ByVal id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TaxServices_DeleteTax", New Object() {token, id}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes DeleteTax, rethrowing faults and writing the returned token back into the
        ''' caller's variable.
        ''' </summary>
        Public Function EndTaxServices_DeleteTax(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
    End Class
    
    ''' <summary>
    ''' Every shown operation carries this token in and out. XmlSerializer writes its public fields
    ''' as elements in declaration order, so reordering them changes the message layout.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/AuthenticationToken")>  _
    Public Class AuthenticationToken
        
        ''' <summary>
        ''' The String identifier the server issued. A Nothing value is left out of the XML rather
        ''' than sent as an empty element.
        ''' </summary>
        Public TokenID As String
        
        ''' <summary>
        ''' Date is a value type, so this field is sent even when unset, as Date.MinValue.
        ''' </summary>
        Public ExpirationDate As Date
        
        Public UserID As Integer
        
        ''' <summary>
        ''' Read this flag on the copy written back after each call; the copy passed in is replaced
        ''' by the one the server returns.
        ''' </summary>
        Public TokenRejected As Boolean
    End Class
    
    ''' <summary>
    ''' The reply type of CreateNewTaxClass. It has a single field, so the wire form is one
    ''' DisplayName element.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Taxes/TaxClass")>  _
    Public Class TaxClass
        
        Public DisplayName As String
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Shipping/AvailableShippingMetho"& _
        "d")>  _
    Public Class AvailableShippingMethod
        
        ''' <summary>
        ''' Typed as ShippingMethodType21, which is a different type from the ShippingMethodType2
        ''' used by Package and the ShippingMethodType taken by the tracking-link call. Values move
        ''' between them only through conversion.
        ''' </summary>
        Public ShippingType As ShippingMethodType21
        
        Public DisplayName As String
        
        Public ServiceCode As String
        
        ''' <summary>
        ''' Money amounts in these classes use Decimal, while physical sizes and weights use Double.
        ''' </summary>
        Public Cost As Decimal
    End Class
    
    ''' <summary>
    ''' Amount and AmountUsed are separate Decimal fields; nothing here computes a remaining balance
    ''' from them.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Payment/GiftCertificate")>  _
    Public Class GiftCertificate
        
        Public CertificateID As String
        
        Public Amount As Decimal
        
        Public AmountUsed As Decimal
        
        Public OrderNumber As Integer
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Membership/UserAccount")>  _
    Public Class UserAccount
        
        Public ID As Integer
        
        Public UserName As String
        
        Public Password As String
        
        Public FirstName As String
        
        Public LastName As String
        
        Public Salt As String
        
        ''' <summary>
        ''' A nested array of Address. When the element is absent from a message, the array stays
        ''' Nothing rather than becoming empty, so check it before looping.
        ''' </summary>
        Public Addresses() As Address
        
        Public TaxExempt As Boolean
        
        Public Email As String
        
        ''' <summary>
        ''' CreationDate and LastLoginDate are value types and are sent as Date.MinValue when never
        ''' set.
        ''' </summary>
        Public CreationDate As Date
        
        Public LastLoginDate As Date
        
        Public PasswordHint As String
        
        Public Comment As String
        
        ''' <summary>
        ''' Declared as Integer. It is not an instance of the PricingLevel class declared below.
        ''' </summary>
        Public PricingLevel As Integer
    End Class
    
    ''' <summary>
    ''' Address derives from BusinessEntityBase and shares its XML namespace. Every field is a
    ''' String except the Integer ID, so unset text fields are left out of the message.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Contacts/Address")>  _
    Public Class Address
        Inherits BusinessEntityBase
        
        Public ID As Integer
        
        Public FirstName As String
        
        Public MiddleInitial As String
        
        Public LastName As String
        
        Public CompanyName As String
        
        Public StreetLine1 As String
        
        Public StreetLine2 As String
        
        Public City As String
        
        Public StateName As String
        
        Public StateCode As String
        
        Public PostalCode As String
        
        Public CountryName As String
        
        Public CountryCode As String
        
        Public PhoneNumber As String
        
        Public FaxNumber As String
        
        Public WebSiteURL As String
    End Class
    
    ''' <summary>
    ''' Has no members of its own. XmlInclude tells the serializer that Address may appear where
    ''' this base type is declared, in which case the element is marked with xsi:type.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(Address)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Contacts/Address")>  _
    Public MustInherit Class BusinessEntityBase
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Shipping/Package")>  _
    Public Class Package
        
        Public ID As Integer
        
        ''' <summary>
        ''' SourceAddress and DestinationAddress are serialized as full nested Address elements.
        ''' XmlSerializer does not preserve object identity, so one Address assigned to both is
        ''' written twice and read back as two separate objects.
        ''' </summary>
        Public SourceAddress As Address
        
        Public DestinationAddress As Address
        
        Public DeclaredValue As Decimal
        
        ''' <summary>
        ''' Length, Width, Height and Weight are Double and carry no unit in the type. Unset values
        ''' are sent as 0.
        ''' </summary>
        Public Length As Double
        
        Public Width As Double
        
        Public Height As Double
        
        Public Weight As Double
        
        ''' <summary>
        ''' Typed as ShippingMethodType2, not the ShippingMethodType21 of AvailableShippingMethod.
        ''' </summary>
        Public ShippingType As ShippingMethodType2
        
        Public ShippingServiceCode As String
        
        Public ShippingMethodName As String
        
        Public ShippingCost As Decimal
        
        Public TrackingNumber As String
        
        Public ShipDate As Date
        
        Public EstimatedDeliveryDate As Date
        
        Public ForSingleItem As Boolean
    End Class
    
    ''' <summary>
    ''' One line of an order. It holds pricing, tax, shipping and package fields, and it is reached
    ''' through Order.Items.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/OrderItem")>  _
    Public Class OrderItem
        
        Public ID As Integer
        
        Public OrderID As Integer
        
        ''' <summary>
        ''' A String, matching the String ID of Product, while OrderID, PackageID and ParentID are
        ''' Integers.
        ''' </summary>
        Public ProductID As String
        
        Public Qty As Integer
        
        Public DisplayName As String
        
        Public OriginalBasePrice As Decimal
        
        Public SitePrice As Decimal
        
        Public AdjustedSitePrice As Decimal
        
        Public SiteCost As Decimal
        
        ''' <summary>
        ''' An Integer field, not the TaxClass class declared above.
        ''' </summary>
        Public TaxClass As Integer
        
        Public TaxExempt As Boolean
        
        Public NonShipping As Boolean
        
        Public ShipSeparately As Boolean
        
        ''' <summary>
        ''' Typed as DropShipMode, while Product uses ProductDropShipMode, so copying between the
        ''' two needs a conversion.
        ''' </summary>
        Public DropShipMode As DropShipMode
        
        Public DropShipAddressID As Integer
        
        Public LineTotal As Decimal
        
        Public LineTaxTotal As Decimal
        
        Public PackageID As Integer
        
        ''' <summary>
        ''' StatusCode and StatusName are sent independently; nothing here keeps the name in step
        ''' with the code.
        ''' </summary>
        Public StatusCode As OrderItemStatusCode
        
        Public StatusName As String
        
        Public Weight As Double
        
        Public Length As Double
        
        Public Width As Double
        
        Public Height As Double
        
        ''' <summary>
        ''' A full nested Address, serialized separately from any Package that refers to the same
        ''' location.
        ''' </summary>
        Public SourceAddress As Address
        
        Public MinimumQty As Integer
        
        Public DisplayDescription As String
        
        Public ImageURL As String
        
        Public ExtraInformation As OrderItemExtraInformation
        
        Public GiftWrap As Boolean
        
        Public GiftWrapMessage As String
        
        Public GiftWrapAllowed As Boolean
        
        Public InventoryKey As String
        
        Public ShippingCost As Decimal
        
        ''' <summary>
        ''' Qty, QtyShipped and QtyReturned are separate Integers with no computed relation between
        ''' them in this class.
        ''' </summary>
        Public QtyShipped As Integer
        
        Public QtyReturned As Integer
        
        Public ParentID As Integer
    End Class
    
    ''' <summary>
    ''' One payment record on an order. Cheque, gift certificate, card and purchase-order fields all
    ''' live side by side, and fields left as Nothing are omitted from the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/OrderPayment")>  _
    Public Class OrderPayment
        
        Public ID As Integer
        
        Public AuditDate As Date
        
        ''' <summary>
        ''' PaymentType and PaymentMethod are separate enum fields, and the second has the same name
        ''' as its type.
        ''' </summary>
        Public PaymentType As PaymentRecordType
        
        Public PaymentMethod As PaymentMethod
        
        Public Amount As Decimal
        
        Public CheckNumber As String
        
        Public GiftCertificateNumber As String
        
        Public CreditCardType As CreditCardType
        
        Public CreditCardNumber As String
        
        ''' <summary>
        ''' The expiry month and year are plain Integers and default to 0 when unset.
        ''' </summary>
        Public CreditCardExpMonth As Integer
        
        Public CreditCardExpYear As Integer
        
        Public CreditCardHolder As String
        
        Public TransactionReferenceNumber As String
        
        Public TransactionResponseCode As String
        
        Public Note As String
        
        Public OrderID As Integer
        
        Public PurchaseOrderNumber As String
        
        Public AuthorizationOnly As Boolean
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/OrderNote")>  _
    Public Class OrderNote
        
        Public ID As Integer
        
        Public OrderID As Integer
        
        Public AuditDate As Date
        
        Public Note As String
    End Class
    
    ''' <summary>
    ''' The aggregate sent for a whole order. It nests arrays of notes, coupon strings, payments,
    ''' items and packages, along with a billing Address and the order totals.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/Order")>  _
    Public Class Order
        
        ''' <summary>
        ''' Each array field here stays Nothing when its element is missing from a message, so
        ''' callers should test it before reading Length.
        ''' </summary>
        Public Notes() As OrderNote
        
        Public Coupons() As String
        
        Public Payments() As OrderPayment
        
        Public Items() As OrderItem
        
        Public BillingAddress As Address
        
        Public ID As Integer
        
        Public CompletedOrderID As String
        
        Public UserID As Integer
        
        Public UserName As String
        
        ''' <summary>
        ''' The total fields are independent Decimals; this class performs no arithmetic linking
        ''' SubTotal, TaxTotal, ShippingTotal, the discounts and GrandTotal.
        ''' </summary>
        Public SubTotal As Decimal
        
        Public TaxTotal As Decimal
        
        Public HandlingFee As Decimal
        
        Public ShippingTotal As Decimal
        
        Public OrderDiscountsTotal As Decimal
        
        Public ShippingDiscountsTotal As Decimal
        
        Public GrandTotal As Decimal
        
        ''' <summary>
        ''' TimeOfOrder and LastUpdated are sent as Date.MinValue when unset.
        ''' </summary>
        Public TimeOfOrder As Date
        
        Public StatusCode As OrderStatusCode
        
        Public StatusName As String
        
        Public PaymentStatus As OrderPaymentStatus
        
        Public AffiliateID As Integer
        
        Public DownloadKey As String
        
        Public ItemCount As Integer
        
        ''' <summary>
        ''' Packages is an array of Package, each carrying its own source and destination Address.
        ''' </summary>
        Public Packages() As Package
        
        Public HasMultipleShippingAddresses As Boolean
        
        Public LastUpdated As Date
        
        Public ShippingItemsCount As Integer
        
        Public GiftWrapCharge As Decimal
        
        Public Instructions As String
        
        Public Salt As String
        
        Public ShippingStatus As OrderShippingStatus
    End Class
    
    ''' <summary>
    ''' ApplyTo and AmountType are enum fields, and Amount is the Decimal value they qualify.
    ''' StartDate and EndDate are both always serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Discounting/Discount")>  _
    Public Class Discount
        
        Public ID As Integer
        
        Public StartDate As Date
        
        Public EndDate As Date
        
        Public ApplyTo As DiscountType
        
        Public AmountType As DiscountAmountType
        
        Public Amount As Decimal
        
        Public QualifyQty As Integer
        
        Public QualifyTotal As Decimal
        
        Public RequiresCoupon As Boolean
        
        Public CouponCode As String
        
        Public MaxUsesPerCustomer As Integer
        
        Public ExclusiveOffer As Boolean
        
        Public ShipMethodID As Integer
    End Class
    
    ''' <summary>
    ''' A sale combines a SaleType, a SaleDiscountType, an amount and a date range. SaleDiscountType
    ''' is also used by PricingLevel.PricingType.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Discounting/Sale")>  _
    Public Class Sale
        
        Public SaleType As SaleType
        
        Public DiscountType As SaleDiscountType
        
        Public AllowSaleBelowCost As Boolean
        
        Public Amount As Decimal
        
        Public StartDate As Date
        
        Public EndDate As Date
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Discounting/PricingLevel")>  _
    Public Class PricingLevel
        
        ''' <summary>
        ''' The field is named PricingLevel1 in code, but the attribute keeps its XML element name
        ''' as PricingLevel, so renaming the field does not change the message.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PricingLevel")>  _
        Public PricingLevel1 As Integer
        
        Public PricingType As SaleDiscountType
        
        Public Amount As Decimal
    End Class
    
    ''' <summary>
    ''' Three Boolean switches and the payload string. Unset Booleans default to False.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/DataTransfer/XMLImportRequest")>  _
    Public Class XMLImportRequest
        
        Public ClearOldCategories As Boolean
        
        Public ClearProductTypes As Boolean
        
        Public ClearSharedChoices As Boolean
        
        ''' <summary>
        ''' The lowercase field name is also the XML element name, and XML element names are
        ''' case-sensitive, so changing its case changes the contract.
        ''' </summary>
        Public xml As String
    End Class
    
    ''' <summary>
    ''' Each Boolean selects one data set to export. A new instance sends all of them as False.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/DataTransfer/XMLExportRequest")>  _
    Public Class XMLExportRequest
        
        Public ExportCategories As Boolean
        
        Public ExportProducts As Boolean
        
        Public ExportSharedChoices As Boolean
        
        Public ExportSales As Boolean
        
        Public ExportDiscounts As Boolean
        
        Public ExportProductTypes As Boolean
        
        Public ExportUsers As Boolean
        
        Public ExportManufacturers As Boolean
        
        Public ExportVendors As Boolean
        
        Public ExportAffiliates As Boolean
        
        Public ExportMailingLists As Boolean
        
        Public ExportSiteContent As Boolean
        
        Public ExportSiteSettings As Boolean
        
        Public ExportOrders As Boolean
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Content/HomepageBlockItem")>  _
    Public Class HomepageBlockItem
        
        Public ID As Integer
        
        Public SortOrder As Integer
        
        Public ItemContent As String
        
        Public BlockID As Integer
    End Class
    
    ''' <summary>
    ''' A block holds its items in the Items array. Each HomepageBlockItem carries an Integer
    ''' BlockID of the same type as this ID.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Content/HomepageBlock")>  _
    Public Class HomepageBlock
        
        Public ID As Integer
        
        Public ColumnNumber As Integer
        
        Public SortOrder As Integer
        
        Public BlockType As HomepageBlockType
        
        Public BlockContent As String
        
        ''' <summary>
        ''' The array stays Nothing when the message has no Items element.
        ''' </summary>
        Public Items() As HomepageBlockItem
    End Class
    
    ''' <summary>
    ''' ID here is a String, unlike the Integer IDs of most other classes.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Content/Region")>  _
    Public Class Region
        
        Public ID As String
        
        Public Name As String
        
        Public Abbreviation As String
        
        Public CountryCode As String
    End Class
    
    ''' <summary>
    ''' Keyed by the String Code field rather than an Integer ID.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Content/Country")>  _
    Public Class Country
        
        Public Code As String
        
        Public DisplayName As String
        
        Public Active As Boolean
        
        Public ISO2 As String
    End Class
    
    ''' <summary>
    ''' Vendor and Manufacturer have the same field layout but are distinct types with different XML
    ''' namespaces, so one cannot stand in for the other.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Contacts/Vendor")>  _
    Public Class Vendor
        
        Public ID As Integer
        
        Public DisplayName As String
        
        Public EmailAddress As String
        
        Public Address As Address
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Contacts/Manufacturer")>  _
    Public Class Manufacturer
        
        Public ID As Integer
        
        Public DisplayName As String
        
        Public EmailAddress As String
        
        Public Address As Address
    End Class
    
    ''' <summary>
    ''' CommissionAmount is interpreted through CommissionType, and ReferralDays is an Integer
    ''' count.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Contacts/Affiliate")>  _
    Public Class Affiliate
        
        Public ID As Integer
        
        Public DisplayName As String
        
        Public Address As Address
        
        Public CommissionAmount As Decimal
        
        Public CommissionType As AffiliateCommissionType
        
        Public ReferralDays As Integer
        
        Public TaxID As String
        
        Public DriversLicenseNumber As String
        
        Public WebSiteURL As String
        
        Public StyleSheet As String
    End Class
    
    ''' <summary>
    ''' Categories form a tree through the Integer ParentID. The many display fields are value types
    ''' or Strings, and unset Strings are omitted.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/Category")>  _
    Public Class Category
        
        Public ID As Integer
        
        Public ParentID As Integer
        
        Public Name As String
        
        Public Description As String
        
        Public DisplayType As CategoryDisplayType
        
        Public SourceType As CategorySourceType
        
        Public GridColumns As Integer
        
        Public GridRows As Integer
        
        Public ListSize As Integer
        
        Public DetailListSize As Integer
        
        Public MetaKeywords As String
        
        Public MetaDescription As String
        
        Public MetaTitle As String
        
        Public ImageURL As String
        
        Public BannerImageURL As String
        
        ''' <summary>
        ''' PriceRangeLow and PriceRangeHigh are independent Decimals; no ordering between them is
        ''' enforced here.
        ''' </summary>
        Public PriceRangeLow As Decimal
        
        Public PriceRangeHigh As Decimal
        
        Public ManufacturerID As Integer
        
        Public VendorID As Integer
        
        Public TypeID As Integer
        
        Public ShowDescription As Boolean
        
        Public ShowTitle As Boolean
        
        Public LatestProductCount As Integer
        
        Public CustomPageOn As Boolean
        
        Public CustomPageURL As String
        
        Public CustomPageOpenInNewWindow As Boolean
        
        Public MenuOffImageURL As String
        
        Public MenuOnImageURL As String
        
        Public FeaturedProductID As String
        
        Public ShowInTopMenu As Boolean
        
        Public Hidden As Boolean
    End Class
    
    ''' <summary>
    ''' ProductID is a String, matching Product.ID, while UserID is an Integer.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductReview")>  _
    Public Class ProductReview
        
        Public ID As Integer
        
        Public UserID As Integer
        
        Public ProductID As String
        
        Public ReviewDate As Date
        
        Public Rating As Integer
        
        Public Karma As Integer
        
        Public Description As String
        
        Public Approved As Boolean
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductImage")>  _
    Public Class ProductImage
        
        Public ID As Integer
        
        Public ProductID As String
        
        Public FileName As String
        
        Public Caption As String
    End Class
    
    ''' <summary>
    ''' Links a product to an inventory key with its quantity and SKU, all keyed by String values.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductInventoryKey")>  _
    Public Class ProductInventoryKey
        
        Public ProductID As String
        
        Public InventoryKey As String
        
        Public Qty As Integer
        
        Public SKU As String
    End Class
    
    ''' <summary>
    ''' One selectable option within a ProductChoice, which holds these in its Items array. ChoiceID
    ''' is an Integer of the same type as ProductChoice.ID.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductChoiceItem")>  _
    Public Class ProductChoiceItem
        
        Public ID As Integer
        
        Public ChoiceID As Integer
        
        Public DisplayText As String
        
        Public DisplayValue As String
        
        Public SortOrder As Integer
        
        Public Selected As Boolean
        
        Public ImageURL As String
        
        Public PriceAdjustment As Decimal
        
        Public CostAdjustment As Decimal
        
        Public ShippingCostAdjustment As Decimal
        
        ''' <summary>
        ''' WeightAdjustment is a Decimal, while Package, OrderItem and Product store weights as
        ''' Double, so combining them needs an explicit conversion.
        ''' </summary>
        Public WeightAdjustment As Decimal
        
        Public NullItem As Boolean
    End Class
    
    ''' <summary>
    ''' Items holds the options for this choice. The array stays Nothing when the message has none.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductChoice")>  _
    Public Class ProductChoice
        
        Public ID As Integer
        
        Public PropertyName As String
        
        Public DisplayName As String
        
        Public TypeCode As ProductChoiceType
        
        Public IsShared As Boolean
        
        Public TextRows As Integer
        
        Public TextColumns As Integer
        
        Public TextWrap As Boolean
        
        Public Html As String
        
        Public Items() As ProductChoiceItem
    End Class
    
    ''' <summary>
    ''' The full product record. It nests arrays of properties, choices and inventory keys alongside
    ''' its pricing, shipping, inventory and display fields.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/Product")>  _
    Public Class Product
        
        ''' <summary>
        ''' ID is a String, and the ProductID fields in OrderItem, ProductReview, ProductImage and
        ''' ProductInventoryKey are Strings to match it.
        ''' </summary>
        Public ID As String
        
        Public ProductName As String
        
        Public ProductTypeID As Integer
        
        Public ListPrice As Decimal
        
        Public SitePrice As Decimal
        
        Public SiteCost As Decimal
        
        Public MetaKeywords As String
        
        Public MetaDescription As String
        
        Public MetaTitle As String
        
        Public TaxExempt As Boolean
        
        Public TaxClass As Integer
        
        Public NonShipping As Boolean
        
        Public ShipSeparately As Boolean
        
        Public DropShipMode As ProductDropShipMode
        
        Public ShippingWeight As Double
        
        Public ShippingLength As Double
        
        Public ShippingWidth As Double
        
        Public ShippingHeight As Double
        
        Public Status As ProductStatus
        
        Public ImageFileSmall As String
        
        Public ImageFileMedium As String
        
        Public CreationDate As Date
        
        Public MinimumQty As Integer
        
        ''' <summary>
        ''' ParentID is an Integer even though ID is a String, so the two cannot be compared without
        ''' conversion.
        ''' </summary>
        Public ParentID As Integer
        
        Public VariantDisplay As VariantDisplayMode
        
        Public InventoryAvailableQty As Integer
        
        Public InventoryLowStockNotice As Integer
        
        Public InventoryStatus As ProductInventoryStatus
        
        Public InventoryNotAvailableStatus As ProductInventoryStatus
        
        Public InventoryNotAvailableMessage As String
        
        Public UseVolumePricing As Boolean
        
        ''' <summary>
        ''' Properties, Choices and InventoryKeys are arrays that stay Nothing when absent from a
        ''' message.
        ''' </summary>
        Public Properties() As ProductProperty
        
        Public Choices() As ProductChoice
        
        Public InventoryKeys() As ProductInventoryKey
        
        Public ShortDescription As String
        
        Public LongDescription As String
        
        Public ManufacturerID As Integer
        
        Public VendorID As Integer
        
        Public GiftWrapAllowed As Boolean
        
        Public ExtraShipFee As Decimal
    End Class
    
    ''' <summary>
    ''' Describes a named property with its type code, default value and culture code. DisplayOnSite
    ''' and DisplayToDropShipper default to False.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductProperty")>  _
    Public Class ProductProperty
        
        Public ID As Integer
        
        Public PropertyName As String
        
        Public DisplayName As String
        
        Public DisplayOnSite As Boolean
        
        Public DisplayToDropShipper As Boolean
        
        Public TypeCode As ProductPropertyType
        
        Public DefaultValue As String
        
        Public CultureCode As String
    End Class
    
    ''' <summary>
    ''' Pairs an Integer ID with a name. Product.ProductTypeID is an Integer of the same type.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductType")>  _
    Public Class ProductType
        
        Public ID As Integer
        
        Public ProductTypeName As String
    End Class
End Namespace
