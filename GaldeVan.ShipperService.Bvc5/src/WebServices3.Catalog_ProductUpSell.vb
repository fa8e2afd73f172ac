' Client-side SOAP proxy members that call the remote catalog service to count the products of a
' product type, and to read, list and insert up-sell links, together with the serializable data
' classes those calls exchange. Each remote operation comes in three forms: a blocking call, a
' Begin/End pair built on IAsyncResult, and an event-based Async overload pair whose completion
' runs through a private handler that raises a typed Completed event. Every operation sends an
' AuthenticationToken as its first parameter and receives one back in the second slot of the
' result array; the blocking and End forms write that returned token over the caller's variable.
' The entity classes take Bvin and LastUpdated from abstract bases, whose XmlInclude lists let
' XmlSerializer choose the concrete type named on the wire.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' The action URI chooses the server operation. Literal use with the Wrapped style puts token
    ''' and productTypeBvin as child elements of one request element named after the operation, in
    ''' the same order as the array passed to Invoke, so that order has to stay as it is.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType_FindC" & _
        "ountOfProductsByType", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bv"& _
        "software.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_FindCountOfProductsByType(ByRef token As AuthenticationToken, ByVal productTypeBvin As String) As Integer
        ' Invoke blocks until the reply arrives, and a SOAP fault comes back as a thrown exception
        ' rather than a result. Because token is ByRef, the response carries it back as well:
        ' results(0) is the return value and results(1) is the token.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_FindCountOfProductsByType", New Object() {token, productTypeBvin})
        ' This assignment is what makes the ByRef parameter work, because it replaces the caller's
        ' token with the one the service sent back.
        token = CType(results(1),AuthenticationToken)
        ' Unboxes the product count. A blocking call never returns a default in place of a
        ' failure.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' The token is ByVal here because nothing can come back until
    ''' EndCatalog_ProductType_FindCountOfProductsByType is called with the IAsyncResult this
    ''' returns. The callback runs when the reply arrives, and asyncState is handed back through
    ''' IAsyncResult.AsyncState.
    ''' </summary>
    Public Function BeginCatalog_ProductType_FindCountOfProductsByType(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductType_FindCountOfProductsByType", New Object() {token, productTypeBvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Needs the IAsyncResult from the matching Begin call. EndInvoke blocks if the call is still
    ''' running and rethrows any failure, then unpacks the same two slots as the blocking form,
    ''' return value first and token second.
    ''' </summary>
    Public Function EndCatalog_ProductType_FindCountOfProductsByType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so the Completed event for this call reports a UserState of
    ''' Nothing.
    ''' </summary>
    Public Overloads Sub Catalog_ProductType_FindCountOfProductsByTypeAsync(ByVal token As AuthenticationToken, ByVal productTypeBvin As String)
        Me.Catalog_ProductType_FindCountOfProductsByTypeAsync(token, productTypeBvin, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductType_FindCountOfProductsByTypeAsync(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal userState As Object)
        ' The completion delegate is created on first use and reused afterwards, so every pending
        ' call of this operation goes through the same private handler.
        If (Me.Catalog_ProductType_FindCountOfProductsByTypeOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_FindCountOfProductsByTypeOperationCompleted = AddressOf Me.OnCatalog_ProductType_FindCountOfProductsByTypeOperationCompleted
        End If
        ' InvokeAsync returns at once. userState travels with the request into the Completed event
        ' args, and it is also the key that CancelAsync matches to find the call to cancel.
        Me.InvokeAsync("Catalog_ProductType_FindCountOfProductsByType", New Object() {token, productTypeBvin}, Me.Catalog_ProductType_FindCountOfProductsByTypeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Called by the protocol when an InvokeAsync request for this operation finishes, fails or is
    ''' cancelled. arg is always an InvokeCompletedEventArgs.
    ''' </summary>
    Private Sub OnCatalog_ProductType_FindCountOfProductsByTypeOperationCompleted(ByVal arg As Object)
        ' Reads the event's backing delegate, so no typed args are built when no one has
        ' subscribed. The result of an unobserved call is simply dropped.
        If (Not (Me.Catalog_ProductType_FindCountOfProductsByTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array, return value and echoed token, goes into the typed args
            ' along with Error, Cancelled and UserState. Subscribers have to check Error and
            ' Cancelled before they rely on the result.
            RaiseEvent Catalog_ProductType_FindCountOfProductsByTypeCompleted(Me, New Catalog_ProductType_FindCountOfProductsByTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same binding shape as the count operation. The whole ProductUpSell instance is serialized as
    ''' the second request child. The reply is read into a Product, and the XmlInclude list on
    ''' BusinessEntityBase lets a derived type named by xsi:type be recognised.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductUpSell_Get"& _
        "UpSellProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware"& _
        ".com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductUpSell_GetUpSellProduct(ByRef token As AuthenticationToken, ByVal instance As ProductUpSell) As Product
        ' Sends the token and the up-sell link, then unpacks the Product from results(0) and the
        ' returned token from results(1).
        Dim results() As Object = Me.Invoke("Catalog_ProductUpSell_GetUpSellProduct", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function
    
    ''' <summary>
    ''' As with the other Begin methods, the token here is input only. The refreshed token is
    ''' available only through the End call.
    ''' </summary>
    Public Function BeginCatalog_ProductUpSell_GetUpSellProduct(ByVal token As AuthenticationToken, ByVal instance As ProductUpSell, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductUpSell_GetUpSellProduct", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Call only with the IAsyncResult from BeginCatalog_ProductUpSell_GetUpSellProduct. It blocks
    ''' until completion and rethrows a failed call.
    ''' </summary>
    Public Function EndCatalog_ProductUpSell_GetUpSellProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function
    
    Public Overloads Sub Catalog_ProductUpSell_GetUpSellProductAsync(ByVal token As AuthenticationToken, ByVal instance As ProductUpSell)
        Me.Catalog_ProductUpSell_GetUpSellProductAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' The delegate is created once and shared by all later calls. The event args receive the
    ''' Product and the token as the raw Results array.
    ''' </summary>
    Public Overloads Sub Catalog_ProductUpSell_GetUpSellProductAsync(ByVal token As AuthenticationToken, ByVal instance As ProductUpSell, ByVal userState As Object)
        If (Me.Catalog_ProductUpSell_GetUpSellProductOperationCompleted Is Nothing) Then
            Me.Catalog_ProductUpSell_GetUpSellProductOperationCompleted = AddressOf Me.OnCatalog_ProductUpSell_GetUpSellProductOperationCompleted
        End If
        Me.InvokeAsync("Catalog_ProductUpSell_GetUpSellProduct", New Object() {token, instance}, Me.Catalog_ProductUpSell_GetUpSellProductOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductUpSell_GetUpSellProductOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductUpSell_GetUpSellProductCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductUpSell_GetUpSellProductCompleted(Me, New Catalog_ProductUpSell_GetUpSellProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the service's array of ProductUpSell entries for the given bvin. The element type
    ''' maps to ProductUpSell in the service namespace.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductUpSell_Fi"& _
        "ndByProductBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftw"& _
        "are.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductUpSell_FindByProductBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductUpSell()
        Dim results() As Object = Me.Invoke("Catalog_ProductUpSell_FindByProductBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' A direct CType on the deserialized array, so the caller gets the array the serializer
        ' built.
        Return CType(results(0),ProductUpSell())
    End Function
    
    Public Function BeginCatalog_ProductUpSell_FindByProductBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductUpSell_FindByProductBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductUpSell_FindByProductBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductUpSell()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductUpSell())
    End Function
    
    Public Overloads Sub Catalog_ProductUpSell_FindByProductBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_ProductUpSell_FindByProductBvinAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' As with the other Async overloads, concurrent calls are told apart in the Completed event
    ''' only by their userState objects.
    ''' </summary>
    Public Overloads Sub Catalog_ProductUpSell_FindByProductBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Catalog_ProductUpSell_FindByProductBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductUpSell_FindByProductBvinOperationCompleted = AddressOf Me.OnCatalog_ProductUpSell_FindByProductBvinOperationCompleted
        End If
        Me.InvokeAsync("Catalog_ProductUpSell_FindByProductBvin", New Object() {token, bvin}, Me.Catalog_ProductUpSell_FindByProductBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductUpSell_FindByProductBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductUpSell_FindByProductBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductUpSell_FindByProductBvinCompleted(Me, New Catalog_ProductUpSell_FindByProductBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Insert takes a whole ProductUpSell as item and returns the service's Boolean outcome.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductUpSell_In"& _
        "sert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Sc"& _
        "hemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductUpSell_Insert(ByRef token As AuthenticationToken, ByVal item As ProductUpSell) As Boolean
        Dim results() As Object = Me.Invoke("Catalog_ProductUpSell_Insert", New Object() {token, item})
        token = CType(results(1),AuthenticationToken)
        ' The proxy does not inspect this flag. A False reported by the service is returned to the
        ' caller, while transport or SOAP faults throw from Invoke instead.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_ProductUpSell_Insert(ByVal token As AuthenticationToken, ByVal item As ProductUpSell, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductUpSell_Insert", New Object() {token, item}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The End form of Insert must be paired with its own Begin call's IAsyncResult. It also
    ''' replaces the caller's token.
    ''' </summary>
    Public Function EndCatalog_ProductUpSell_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Catalog_ProductUpSell_InsertAsync(ByVal token As AuthenticationToken, ByVal item As ProductUpSell)
        Me.Catalog_ProductUpSell_InsertAsync(token, item, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductUpSell_InsertAsync(ByVal token As AuthenticationToken, ByVal item As ProductUpSell, ByVal userState As Object)
        If (Me.Catalog_ProductUpSell_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_ProductUpSell_InsertOperationCompleted = AddressOf Me.OnCatalog_ProductUpSell_InsertOperationCompleted
        End If
        Me.InvokeAsync("Catalog_ProductUpSell_Insert", New Object() {token, item}, Me.Catalog_ProductUpSell_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductUpSell_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductUpSell_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductUpSell_InsertCompleted(Me, New Catalog_ProductUpSell_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Passes the call to the base protocol, which cancels the pending Async call started with this
    ''' same userState object. That call's Completed event then reports Cancelled. Blocking and
    ''' Begin/End calls are not tracked by userState.
    ''' </summary>
    Public Overloads Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Reports whether url names a localhost endpoint on a port of 1024 or higher.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' A url of Nothing returns False before any Uri is built.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' A relative or malformed url makes the Uri constructor throw UriFormatException instead
        ' of returning False.
        Dim wsUri As System.Uri = New System.Uri(url)
        ' Example: host "LOCALHOST" on port 8080 compares equal when case is ignored, and 8080 >=
        ' 1024, so the result is True. The same host on port 80, or an http url with no port
        ' (which Uri reports as 80), gives False. Because the host is compared as text, a numeric
        ' loopback address also gives False.
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

''' <summary>
''' Abstract root for the service-namespace entities. Each XmlInclude names a derived type, so a
''' member declared as BusinessEntityBase can be written and read as any of them through xsi:type.
''' XmlSerializer rejects a derived instance whose type is not listed here or reachable from a
''' listed type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LineItemInput)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomizableBusinessEntityBase1)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductUpSell)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductPropertyChoice)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductInventory)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductFilter)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContactUsQuestion)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(WorkFlowStep)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Workflow)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PrintTemplate)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Policy)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PolicyBlock)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(VendorManufacturerBase)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EmailTemplate)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomUrl)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContentColumn)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContentBlock)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PriceGroup)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DropShipNotification)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ManagedDataBusinessEntityBaseOfOffer)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductCrossSell)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AffiliateReferral)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AffiliateQuestion)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AffiliateQuestionOption)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RMAItem)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RMA)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderStatusCode)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GiftCertificate)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SearchQuery)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(UserQuestion)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(UserQuestionOption)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Sale)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ComponentSettingListItem)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FraudRule)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderNote)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ShippingMethod)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Order)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LineItem)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderPayment)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Package)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ManagedDataBusinessEntityBaseOfInternalProduct)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Product)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductReview)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ManagedDataBusinessEntityBaseOfProductChoiceInputBase)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoiceInputBase)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoice)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductModifier)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ManagedDataBusinessEntityBaseOfProductChoiceCombination)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoiceCombination)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderCoupon)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LineItemModifier)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContactUsQuestionOption)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AuthenticationToken)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Offer))>  _
Public MustInherit Class BusinessEntityBase
    
    ''' <summary>
    ''' Holds Bvin. It stays Nothing until assigned, and XmlSerializer leaves a Nothing string out
    ''' of the XML.
    ''' </summary>
    Private bvinField As String
    
    ''' <summary>
    ''' Date is a value type, so an unassigned entity carries Date.MinValue here and this element is
    ''' always written.
    ''' </summary>
    Private lastUpdatedField As Date
    
    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor on every concrete type it creates,
    ''' and derived classes chain to this one.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' A plain accessor. It checks no format, emptiness or uniqueness.
    ''' </summary>
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

''' <summary>
''' Same two members as BusinessEntityBase, but bound to the schema type BusinessEntityBase in the
''' ProductType namespace. The numeric suffix only keeps the two type names apart, while
''' XmlSerializer distinguishes them by namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductType"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductType))>  _
Public MustInherit Class BusinessEntityBase26
    
    Private bvinField As String
    
    Private lastUpdatedField As Date
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

''' <summary>
''' ProductType entity in the ProductType namespace. It inherits Bvin and LastUpdated from
''' BusinessEntityBase26, whose XmlInclude lists only this type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductType")>  _
Public Class ProductType
    Inherits BusinessEntityBase26
    
    ''' <summary>
    ''' A Boolean that reads as False when the element is missing from the XML.
    ''' </summary>
    Private isPermanentField As Boolean
    
    Private productTypeNameField As String
    
    Public Property IsPermanent() As Boolean
        Get
            Return Me.isPermanentField
        End Get
        Set
            Me.isPermanentField = value
        End Set
    End Property
    
    Public Property ProductTypeName() As String
        Get
            Return Me.productTypeNameField
        End Get
        Set
            Me.productTypeNameField = value
        End Set
    End Property
End Class

''' <summary>
''' Abstract base for the ProductProperty namespace. Its XmlInclude list covers ProductProperty and
''' ProductPropertyChoice1, the two classes that derive from it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductProperty"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductProperty)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductPropertyChoice1))>  _
Public MustInherit Class BusinessEntityBase25
    
    Private bvinField As String
    
    Private lastUpdatedField As Date
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

''' <summary>
''' ProductProperty entity in the ProductProperty namespace. Its Choices use ProductPropertyChoice1,
''' the class mapped into this same namespace, rather than the ProductPropertyChoice of the service
''' namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductProperty")>  _
Public Class ProductProperty
    Inherits BusinessEntityBase25
    
    Private propertyNameField As String
    
    Private displayNameField As String
    
    Private displayOnSiteField As Boolean
    
    Private displayToDropShipperField As Boolean
    
    Private friendlyTypeNameField As String
    
    ''' <summary>
    ''' Serialized by enum member name. An XML value that matches no ProductPropertyType member
    ''' makes deserialization fail instead of falling back to a default.
    ''' </summary>
    Private typeCodeField As ProductPropertyType
    
    Private defaultValueField As String
    
    Private cultureCodeField As String
    
    ''' <summary>
    ''' Written as a wrapper element with one child per choice. A value of Nothing omits the
    ''' wrapper, and an empty array writes an empty one.
    ''' </summary>
    Private choicesField() As ProductPropertyChoice1
    
    ''' <summary>
    ''' Reads as 0 when absent. Nothing in this class orders or breaks ties between equal values.
    ''' </summary>
    Private sortOrderField As Integer
    
    Private typeCodeDisplayNameField As String
    
    Public Property PropertyName() As String
        Get
            Return Me.propertyNameField
        End Get
        Set
            Me.propertyNameField = value
        End Set
    End Property
    
    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set
            Me.displayNameField = value
        End Set
    End Property
    
    Public Property DisplayOnSite() As Boolean
        Get
            Return Me.displayOnSiteField
        End Get
        Set
            Me.displayOnSiteField = value
        End Set
    End Property
    
    Public Property DisplayToDropShipper() As Boolean
        Get
            Return Me.displayToDropShipperField
        End Get
        Set
            Me.displayToDropShipperField = value
        End Set
    End Property
    
    Public Property FriendlyTypeName() As String
        Get
            Return Me.friendlyTypeNameField
        End Get
        Set
            Me.friendlyTypeNameField = value
        End Set
    End Property
    
    Public Property TypeCode() As ProductPropertyType
        Get
            Return Me.typeCodeField
        End Get
        Set
            Me.typeCodeField = value
        End Set
    End Property
    
    Public Property DefaultValue() As String
        Get
            Return Me.defaultValueField
        End Get
        Set
            Me.defaultValueField = value
        End Set
    End Property
    
    Public Property CultureCode() As String
        Get
            Return Me.cultureCodeField
        End Get
        Set
            Me.cultureCodeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The getter returns the stored array itself, so changes made through it also change this
    ''' ProductProperty.
    ''' </summary>
    Public Property Choices() As ProductPropertyChoice1()
        Get
            Return Me.choicesField
        End Get
        Set
            Me.choicesField = value
        End Set
    End Property
    
    Public Property SortOrder() As Integer
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
    
    Public Property TypeCodeDisplayName() As String
        Get
            Return Me.typeCodeDisplayNameField
        End Get
        Set
            Me.typeCodeDisplayNameField = value
        End Set
    End Property
End Class

''' <summary>
''' Mapped to the schema type ProductPropertyChoice in the ProductProperty namespace. The suffix 1
''' prevents a clash with the service-namespace ProductPropertyChoice that BusinessEntityBase
''' includes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProductPropertyChoice", [Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductProperty")>  _
Public Class ProductPropertyChoice1
    Inherits BusinessEntityBase25
    
    Private choiceNameField As String
    
    Private propertyBvinField As String
    
    Private sortOrderField As Integer
    
    Public Property ChoiceName() As String
        Get
            Return Me.choiceNameField
        End Get
        Set
            Me.choiceNameField = value
        End Set
    End Property
    
    Public Property PropertyBvin() As String
        Get
            Return Me.propertyBvinField
        End Get
        Set
            Me.propertyBvinField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reads as 0 when absent. Order among a property's choices is whatever consumers derive from
    ''' this value.
    ''' </summary>
    Public Property SortOrder() As Integer
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
End Class

''' <summary>
''' A class named MarshalByRefObject declared in this project's namespace. Code in that namespace
''' that uses the name without qualification binds to this class rather than to
''' System.MarshalByRefObject from Imports System. It adds no members, only XmlInclude entries so
''' that the FileStream and Stream types can be serialized through this base.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FileStream)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Stream))>  _
Public MustInherit Class MarshalByRefObject
    
    ''' <summary>
    ''' The parameterless constructor that derived types chain to during XML deserialization.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
End Class
