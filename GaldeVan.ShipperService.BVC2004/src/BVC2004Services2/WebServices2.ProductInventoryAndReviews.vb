' Wraps remote SOAP operations for product inventory records and product reviews so callers can
' use them as ordinary methods on a SoapHttpClientProtocol proxy. Each operation comes in three
' forms: a blocking method that calls Invoke, a Begin method that starts the same call with
' BeginInvoke, and an End method that collects the reply through EndInvoke. Every call sends an
' AuthenticationToken first and reads the token back from the reply, so callers should pass the
' returned token into the next call. Each reply is an object array: slot 0 holds the operation
' result, and later slots hold the by-reference arguments in declaration order.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BVC2004Services2
    
    Partial Public Class WebServices2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The attribute binds this method to a SOAP action, request and response namespaces,
        ''' literal encoding and wrapped parameters. Invoke and BeginInvoke find these settings
        ''' through the method name string they are given, so that string must match this method's
        ''' name exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductIn"& _ 
            "ventory_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductInventory_CreateNew(ByRef token As AuthenticationToken, ByRef pik As ProductInventoryKey) As Boolean
            ' Invoke writes the arguments in array order as child elements of the wrapped request,
            ' sends it to the proxy's Url and blocks until a reply or fault arrives. A SOAP fault
            ' is raised as an exception, so the assignments below do not run and the caller's
            ' token and pik stay as they were.
            Dim results() As Object = Me.Invoke("Catalog_ProductInventory_CreateNew", New Object() {token, pik})
            ' Slot 1 is the first by-reference parameter echoed in the reply, so the caller's
            ' token is replaced with whatever the service sent back, changed or not.
            token = CType(results(1),AuthenticationToken)
            ' Slot 2 is the second by-reference parameter, so pik now refers to a fresh
            ' ProductInventoryKey built from the reply, which can differ from the object the
            ' caller sent.
            pik = CType(results(2),ProductInventoryKey)
            ' Slot 0 is the operation's return value; if it held Nothing, CType would give False,
            ' the Boolean default, rather than raise an error.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the same operation without blocking. token and pik are ByVal here because nothing
        ''' can be written back until the matching End method runs. callback fires when the reply
        ''' arrives, and asyncState travels with the returned IAsyncResult.
        ''' </summary>
        Public Function BeginCatalog_ProductInventory_CreateNew(ByVal token As AuthenticationToken, ByVal pik As ProductInventoryKey, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke looks up the SOAP settings of Catalog_ProductInventory_CreateNew by this
            ' name, so the string must stay identical to the one the blocking method uses.
            Return Me.BeginInvoke("Catalog_ProductInventory_CreateNew", New Object() {token, pik}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must be given the IAsyncResult returned by BeginCatalog_ProductInventory_CreateNew. It
        ''' unpacks the reply with the same slot layout as the blocking form, so both forms must
        ''' change together if a parameter is added or made ByRef.
        ''' </summary>
        Public Function EndCatalog_ProductInventory_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef pik As ProductInventoryKey) As Boolean
            ' EndInvoke waits if the call is still running, then returns the reply array or
            ' rethrows the fault or transport error raised during the call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The slots match the blocking form: 1 is the token, 2 is pik and 0 is the Boolean
            ' result.
            token = CType(results(1),AuthenticationToken)
            pik = CType(results(2),ProductInventoryKey)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This form sends the inventory values as separate fields instead of a ProductInventoryKey
        ''' object. Only token is ByRef, so the reply array has just two slots.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductIn"& _ 
            "ventory_CreateNewByFields", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductInventory_CreateNewByFields(ByRef token As AuthenticationToken, ByVal productID As String, ByVal inventoryKey As String, ByVal qty As Integer, ByVal sku As String) As Boolean
            ' The array order is the order the elements are written, matching the declared
            ' parameter order. Reordering either the array or the parameters without the other
            ' would send values under the wrong element names.
            Dim results() As Object = Me.Invoke("Catalog_ProductInventory_CreateNewByFields", New Object() {token, productID, inventoryKey, qty, sku})
            ' With only token ByRef, slot 1 is the token and there is no slot 2. productID,
            ' inventoryKey, qty and sku are not echoed back.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Carries the same five values as the blocking call. callback and asyncState stay on the
        ''' client side and are not part of the SOAP message.
        ''' </summary>
        Public Function BeginCatalog_ProductInventory_CreateNewByFields(ByVal token As AuthenticationToken, ByVal productID As String, ByVal inventoryKey As String, ByVal qty As Integer, ByVal sku As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductInventory_CreateNewByFields", New Object() {token, productID, inventoryKey, qty, sku}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Only the token is written back, because the field values were sent ByVal and are not in
        ''' the reply.
        ''' </summary>
        Public Function EndCatalog_ProductInventory_CreateNewByFields(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same shape as the ProductInventoryKey form of CreateNew: the key is sent and returned,
        ''' so after the call pik holds the object deserialized from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductIn"& _ 
            "ventory_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductInventory_Update(ByRef token As AuthenticationToken, ByRef pik As ProductInventoryKey) As Boolean
            ' If the service returns a fault, Invoke throws before either assignment runs, so
            ' neither token nor pik is updated.
            Dim results() As Object = Me.Invoke("Catalog_ProductInventory_Update", New Object() {token, pik})
            token = CType(results(1),AuthenticationToken)
            ' Both values come from the same reply array, so they are always updated together or
            ' not at all.
            pik = CType(results(2),ProductInventoryKey)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The arguments are copied into the request when the call starts, so changes the caller
        ''' makes to pik afterwards do not reach this request.
        ''' </summary>
        Public Function BeginCatalog_ProductInventory_Update(ByVal token As AuthenticationToken, ByVal pik As ProductInventoryKey, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductInventory_Update", New Object() {token, pik}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair this method with the IAsyncResult from BeginCatalog_ProductInventory_Update. The
        ''' reply's updated pik is available only through this method's ByRef argument.
        ''' </summary>
        Public Function EndCatalog_ProductInventory_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef pik As ProductInventoryKey) As Boolean
            ' Calling this before the operation finishes blocks the calling thread until the reply
            ' arrives.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            pik = CType(results(2),ProductInventoryKey)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Field-based counterpart of Catalog_ProductInventory_Update. productID, inventoryKey and
        ''' sku are forwarded without any local check, so the service alone decides how empty values
        ''' are treated.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductIn"& _ 
            "ventory_UpdateByFields", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductInventory_UpdateByFields(ByRef token As AuthenticationToken, ByVal productID As String, ByVal inventoryKey As String, ByVal qty As Integer, ByVal sku As String) As Boolean
            ' Same five-value layout as CreateNewByFields; only the SOAP action differs, chosen by
            ' the method name string.
            Dim results() As Object = Me.Invoke("Catalog_ProductInventory_UpdateByFields", New Object() {token, productID, inventoryKey, qty, sku})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the update without blocking; finish it with
        ''' EndCatalog_ProductInventory_UpdateByFields to get the result and the returned token.
        ''' </summary>
        Public Function BeginCatalog_ProductInventory_UpdateByFields(ByVal token As AuthenticationToken, ByVal productID As String, ByVal inventoryKey As String, ByVal qty As Integer, ByVal sku As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductInventory_UpdateByFields", New Object() {token, productID, inventoryKey, qty, sku}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Only slot 1, the token, is copied back; the field values sent at Begin are not returned.
        ''' </summary>
        Public Function EndCatalog_ProductInventory_UpdateByFields(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Takes only a product identifier. The reply carries the Boolean result and the token, and
        ''' says nothing about which records were affected.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductIn"& _ 
            "ventory_DeleteForProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductInventory_DeleteForProduct(ByRef token As AuthenticationToken, ByVal productID As String) As Boolean
            ' Request is {token, productID}; reply is {result, token}.
            Dim results() As Object = Me.Invoke("Catalog_ProductInventory_DeleteForProduct", New Object() {token, productID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' productID is captured when the call starts, so later changes to the caller's string have
        ''' no effect on this request.
        ''' </summary>
        Public Function BeginCatalog_ProductInventory_DeleteForProduct(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductInventory_DeleteForProduct", New Object() {token, productID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' A fault raised by the delete surfaces here as an exception from EndInvoke, not at Begin.
        ''' </summary>
        Public Function EndCatalog_ProductInventory_DeleteForProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' recipientEmail is forwarded as a plain string. The proxy neither validates it nor sends
        ''' mail itself; the Boolean reply is the service's own report of the outcome.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductIn"& _ 
            "ventory_EmailLowStockReport", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductInventory_EmailLowStockReport(ByRef token As AuthenticationToken, ByVal recipientEmail As String) As Boolean
            ' Request is {token, recipientEmail}; reply is {result, token}.
            Dim results() As Object = Me.Invoke("Catalog_ProductInventory_EmailLowStockReport", New Object() {token, recipientEmail})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Useful when the service may take a while. The IAsyncResult lets the caller poll, wait or
        ''' rely on callback before calling EndCatalog_ProductInventory_EmailLowStockReport.
        ''' </summary>
        Public Function BeginCatalog_ProductInventory_EmailLowStockReport(ByVal token As AuthenticationToken, ByVal recipientEmail As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductInventory_EmailLowStockReport", New Object() {token, recipientEmail}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the service's Boolean and refreshes the caller's token from slot 1.
        ''' </summary>
        Public Function EndCatalog_ProductInventory_EmailLowStockReport(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' adjustment is an Integer sent as-is, so a negative value passes through unchanged. How
        ''' it alters the stored quantity, and any bounds on it, are decided by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductIn"& _ 
            "ventory_AdjustProductInventory", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductInventory_AdjustProductInventory(ByRef token As AuthenticationToken, ByVal productID As String, ByVal adjustment As Integer) As Boolean
            ' For productID "P1" and adjustment -3 the request array is {token, "P1", -3}, and the
            ' reply array is {result, token}.
            Dim results() As Object = Me.Invoke("Catalog_ProductInventory_AdjustProductInventory", New Object() {token, productID, adjustment})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The proxy does no arithmetic on adjustment at any stage; it travels in the message
        ''' exactly as given here.
        ''' </summary>
        Public Function BeginCatalog_ProductInventory_AdjustProductInventory(ByVal token As AuthenticationToken, ByVal productID As String, ByVal adjustment As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductInventory_AdjustProductInventory", New Object() {token, productID, adjustment}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the two-slot reply: slot 0 is the Boolean and slot 1 the token.
        ''' </summary>
        Public Function EndCatalog_ProductInventory_AdjustProductInventory(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same as AdjustProductInventory but with an inventoryKey placed between productID and
        ''' adjustment, so the message names one key of the product.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductIn"& _ 
            "ventory_AdjustProductKeyInventory", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductInventory_AdjustProductKeyInventory(ByRef token As AuthenticationToken, ByVal productID As String, ByVal inventoryKey As String, ByVal adjustment As Integer) As Boolean
            ' Request is {token, productID, inventoryKey, adjustment}. Swapping productID and
            ' inventoryKey here would silently send each under the other's element name, since
            ' both are strings.
            Dim results() As Object = Me.Invoke("Catalog_ProductInventory_AdjustProductKeyInventory", New Object() {token, productID, inventoryKey, adjustment})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Mirrors the blocking call's four values. callback and asyncState are not serialized.
        ''' </summary>
        Public Function BeginCatalog_ProductInventory_AdjustProductKeyInventory(ByVal token As AuthenticationToken, ByVal productID As String, ByVal inventoryKey As String, ByVal adjustment As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductInventory_AdjustProductKeyInventory", New Object() {token, productID, inventoryKey, adjustment}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Same two-slot reply as the other ByVal-only inventory operations.
        ''' </summary>
        Public Function EndCatalog_ProductInventory_AdjustProductKeyInventory(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' qty is forwarded unchanged, just as adjustment is in the Adjust methods. The proxy
        ''' computes nothing, so how the two differ in effect rests entirely with the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductIn"& _ 
            "ventory_SetInventoryTo", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductInventory_SetInventoryTo(ByRef token As AuthenticationToken, ByVal productID As String, ByVal qty As Integer) As Boolean
            ' Request is {token, productID, qty}; reply is {result, token}.
            Dim results() As Object = Me.Invoke("Catalog_ProductInventory_SetInventoryTo", New Object() {token, productID, qty})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the call without blocking; the result and the refreshed token come only from
        ''' EndCatalog_ProductInventory_SetInventoryTo.
        ''' </summary>
        Public Function BeginCatalog_ProductInventory_SetInventoryTo(ByVal token As AuthenticationToken, ByVal productID As String, ByVal qty As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductInventory_SetInventoryTo", New Object() {token, productID, qty}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Slot 1 replaces the caller's token even when slot 0 is False, since both come from the
        ''' same successful reply.
        ''' </summary>
        Public Function EndCatalog_ProductInventory_SetInventoryTo(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns a deserialized ProductReview instead of a Boolean. reviewID is ByVal and is not
        ''' echoed back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductRe"& _ 
            "views_GetReview", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductReviews_GetReview(ByRef token As AuthenticationToken, ByVal reviewID As Integer) As ProductReview
            Dim results() As Object = Me.Invoke("Catalog_ProductReviews_GetReview", New Object() {token, reviewID})
            token = CType(results(1),AuthenticationToken)
            ' If the reply has no review element, slot 0 is Nothing and CType passes Nothing
            ' through, so callers need to check for Nothing before using the result.
            Return CType(results(0),ProductReview)
        End Function
        
        ''' <summary>
        ''' reviewID is an Integer copied into the request, so a value of 0 or a negative ID is sent
        ''' unchanged for the service to resolve.
        ''' </summary>
        Public Function BeginCatalog_ProductReviews_GetReview(ByVal token As AuthenticationToken, ByVal reviewID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductReviews_GetReview", New Object() {token, reviewID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Same unpacking as the blocking form: the ProductReview is in slot 0 and the token in
        ''' slot 1.
        ''' </summary>
        Public Function EndCatalog_ProductReviews_GetReview(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductReview
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),ProductReview)
        End Function
        
        ''' <summary>
        ''' review is ByRef, so after the call it refers to the ProductReview rebuilt from the
        ''' reply, not to the object the caller created. Keep using the returned instance.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductRe"& _ 
            "views_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductReviews_CreateNew(ByRef token As AuthenticationToken, ByRef review As ProductReview) As Boolean
            Dim results() As Object = Me.Invoke("Catalog_ProductReviews_CreateNew", New Object() {token, review})
            token = CType(results(1),AuthenticationToken)
            ' This assignment drops the caller's original object; any reference to it held
            ' elsewhere will not see values the service set.
            review = CType(results(2),ProductReview)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Changes the service makes to the review are visible only through the End method's ByRef
        ''' review, not on the object passed here.
        ''' </summary>
        Public Function BeginCatalog_ProductReviews_CreateNew(ByVal token As AuthenticationToken, ByVal review As ProductReview, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductReviews_CreateNew", New Object() {token, review}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Gives back both the Boolean result and the reply's review, in slots 0 and 2.
        ''' </summary>
        Public Function EndCatalog_ProductReviews_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef review As ProductReview) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            review = CType(results(2),ProductReview)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same round-trip pattern as review creation: the review is sent and returned, and the
        ''' caller's variable is replaced with the reply's copy.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductRe"& _ 
            "views_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductReviews_Update(ByRef token As AuthenticationToken, ByRef review As ProductReview) As Boolean
            ' Request is {token, review}; reply is {result, token, review}.
            Dim results() As Object = Me.Invoke("Catalog_ProductReviews_Update", New Object() {token, review})
            token = CType(results(1),AuthenticationToken)
            review = CType(results(2),ProductReview)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The review is serialized when the call starts, so edits made to it afterwards are not
        ''' included in this update.
        ''' </summary>
        Public Function BeginCatalog_ProductReviews_Update(ByVal token As AuthenticationToken, ByVal review As ProductReview, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductReviews_Update", New Object() {token, review}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Reads slot 2 into review, replacing whatever the caller's variable held.
        ''' </summary>
        Public Function EndCatalog_ProductReviews_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef review As ProductReview) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            review = CType(results(2),ProductReview)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' reviewID is ByRef, so the integer makes a round trip and slot 2 of the reply overwrites
        ''' the caller's variable. karmaModifier is only sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductRe"& _ 
            "views_UpdateKarma", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductReviews_UpdateKarma(ByRef token As AuthenticationToken, ByRef reviewID As Integer, ByVal karmaModifier As Integer) As Boolean
            Dim results() As Object = Me.Invoke("Catalog_ProductReviews_UpdateKarma", New Object() {token, reviewID, karmaModifier})
            token = CType(results(1),AuthenticationToken)
            ' Example: reviewID 42 and karmaModifier 1 send {token, 42, 1}. A reply of {True,
            ' token, 42} leaves reviewID at 42, but any other integer in slot 2 would replace it.
            reviewID = CType(results(2),Integer)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' reviewID is ByVal at Begin and ByRef at End, so the written-back value appears only when
        ''' EndCatalog_ProductReviews_UpdateKarma runs.
        ''' </summary>
        Public Function BeginCatalog_ProductReviews_UpdateKarma(ByVal token As AuthenticationToken, ByVal reviewID As Integer, ByVal karmaModifier As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductReviews_UpdateKarma", New Object() {token, reviewID, karmaModifier}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductReviews_UpdateKarma(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef reviewID As Integer) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' A missing slot 2 value would become 0 under CType, because VB converts Nothing to
            ' the Integer default.
            reviewID = CType(results(2),Integer)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends only the review ID; the reply carries the Boolean result and the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductRe"& _ 
            "views_ApproveReview", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductReviews_ApproveReview(ByRef token As AuthenticationToken, ByVal reviewID As Integer) As Boolean
            ' Request is {token, reviewID}; reply is {result, token}.
            Dim results() As Object = Me.Invoke("Catalog_ProductReviews_ApproveReview", New Object() {token, reviewID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Finish with EndCatalog_ProductReviews_ApproveReview using this IAsyncResult to get the
        ''' result and the token.
        ''' </summary>
        Public Function BeginCatalog_ProductReviews_ApproveReview(ByVal token As AuthenticationToken, ByVal reviewID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductReviews_ApproveReview", New Object() {token, reviewID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' A fault from the approval surfaces here as an exception, leaving the caller's token
        ''' unchanged.
        ''' </summary>
        Public Function EndCatalog_ProductReviews_ApproveReview(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same layout as ApproveReview; only the SOAP action differs, chosen by the method name
        ''' string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductRe"& _ 
            "views_Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductReviews_Delete(ByRef token As AuthenticationToken, ByVal reviewID As Integer) As Boolean
            ' A False result and an exception are separate outcomes: False comes back in a normal
            ' reply, while a fault throws from Invoke.
            Dim results() As Object = Me.Invoke("Catalog_ProductReviews_Delete", New Object() {token, reviewID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The review ID is fixed when the call starts; the deletion's outcome is known only after
        ''' the End method returns.
        ''' </summary>
        Public Function BeginCatalog_ProductReviews_Delete(ByVal token As AuthenticationToken, ByVal reviewID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductReviews_Delete", New Object() {token, reviewID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns slot 0 as the Boolean and refreshes the token from slot 1.
        ''' </summary>
        Public Function EndCatalog_ProductReviews_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns a DataSet rather than typed ProductReview objects. showNotApproved is sent as a
        ''' Boolean element, and its effect on which reviews are listed is up to the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductRe"& _ 
            "views_GetForProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductReviews_GetForProduct(ByRef token As AuthenticationToken, ByVal productID As String, ByVal showNotApproved As Boolean) As DataSet
            ' Request is {token, productID, showNotApproved}; reply is {DataSet, token}.
            Dim results() As Object = Me.Invoke("Catalog_ProductReviews_GetForProduct", New Object() {token, productID, showNotApproved})
            token = CType(results(1),AuthenticationToken)
            ' The DataSet is rebuilt on the client from the reply's XML, so changes made to it
            ' stay local unless sent back through another operation.
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' All three values are captured at Begin; changing showNotApproved afterwards does not
        ''' affect this request.
        ''' </summary>
        Public Function BeginCatalog_ProductReviews_GetForProduct(ByVal token As AuthenticationToken, ByVal productID As String, ByVal showNotApproved As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductReviews_GetForProduct", New Object() {token, productID, showNotApproved}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the DataSet from slot 0, or Nothing if the reply had none, and updates the token
        ''' from slot 1.
        ''' </summary>
        Public Function EndCatalog_ProductReviews_GetForProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),DataSet)
        End Function
        
    End Class
    
End Namespace
