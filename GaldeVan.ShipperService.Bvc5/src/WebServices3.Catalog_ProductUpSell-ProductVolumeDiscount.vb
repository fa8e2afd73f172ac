' Client-side SOAP calls to a remote store service for product up-sell links and volume discounts,
' plus the completion step of the enabled-payment-methods lookup. Most operations come in three
' forms: a blocking call through Invoke, a Begin/End pair built on BeginInvoke and EndInvoke, and
' an event-based Async method that later raises a matching Completed event. In every form the
' authentication token goes out with the request and comes back as the second entry of the results
' array, so the caller's token is replaced after each call and the returned one should be sent
' next. Each Async path keeps one lazily created callback delegate per operation in a field shared
' by all calls on this instance. The operation name string and the order of the argument array
' must match the parameters of the attributed method, because the base protocol maps them by
' position.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Function EndPayment_AvailablePayments_EnabledMethods(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As PaymentMethod()
        ' EndInvoke blocks until the matching BeginInvoke call finishes and rethrows any failure
        ' from the call, such as a SOAP fault, so a failed request surfaces here rather than at
        ' the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The results array holds the return value first and then the in/out parameters in
        ' declaration order, so index 1 is the token the service sent back; the caller's variable
        ' is overwritten even if it is unchanged.
        token = CType(results(1),AuthenticationToken)
        ' CType on an array reference only casts; if the service returned no array, the caller
        ' receives Nothing rather than an empty array, so callers should check for both.
        Return CType(results(0),PaymentMethod())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Payment_AvailablePayments_EnabledMethodsAsync(ByVal token As AuthenticationToken)
        ' Passing Nothing as the user state means the Completed event cannot tell this call apart
        ' from other pending calls of the same operation.
        Me.Payment_AvailablePayments_EnabledMethodsAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Payment_AvailablePayments_EnabledMethodsAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The delegate is built once and cached in the field, so repeated Async calls reuse one
        ' SendOrPostCallback instead of allocating a new one each time.
        If (Me.Payment_AvailablePayments_EnabledMethodsOperationCompleted Is Nothing) Then
            Me.Payment_AvailablePayments_EnabledMethodsOperationCompleted = AddressOf Me.OnPayment_AvailablePayments_EnabledMethodsOperationCompleted
        End If
        ' InvokeAsync captures the current synchronization context, so the completion handler
        ' below runs on the caller's context (for example a UI thread) when one exists, and the
        ' user state travels unchanged into the event arguments.
        Me.InvokeAsync("Payment_AvailablePayments_EnabledMethods", New Object() {token}, Me.Payment_AvailablePayments_EnabledMethodsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback handed to InvokeAsync; it receives the base protocol's
    ''' InvokeCompletedEventArgs boxed as Object and re-raises it as the operation's own typed
    ''' event.
    ''' </summary>
    Private Sub OnPayment_AvailablePayments_EnabledMethodsOperationCompleted(ByVal arg As Object)
        ' The hidden event backing field is Nothing when no handler is attached, so with no
        ' subscribers the results are dropped and no event argument object is built.
        If (Not (Me.Payment_AvailablePayments_EnabledMethodsCompletedEvent) Is Nothing) Then
            ' The cast is valid because InvokeAsync always passes InvokeCompletedEventArgs to this
            ' callback; results, error, cancellation flag and user state are all read from it.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are forwarded as given, so a handler must check them before
            ' reading results; a failed call still raises the event instead of throwing here.
            RaiseEvent Payment_AvailablePayments_EnabledMethodsCompleted(Me, New Payment_AvailablePayments_EnabledMethodsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductUpSe"& _ 
        "ll_Insert_Multiple", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductUpSell_Insert_Multiple(ByRef token As AuthenticationToken, ByVal productId As String, ByVal items() As Product, ByVal descriptionOverrides() As String) As Boolean
        ' The array order token, productId, items, descriptionOverrides must follow the parameter
        ' order of this method, since Invoke serializes the arguments by position against its
        ' signature.
        Dim results() As Object = Me.Invoke("Catalog_ProductUpSell_Insert_Multiple", New Object() {token, productId, items, descriptionOverrides})
        ' Because token is ByRef, this assignment replaces the caller's variable with the token
        ' returned by the service, keeping the session current for the next request.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductUpSell_Insert_Multiple(ByVal token As AuthenticationToken, ByVal productId As String, ByVal items() As Product, ByVal descriptionOverrides() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Unlike the blocking form, the token is passed ByVal here; the refreshed token only
        ' becomes available through the matching End method's ByRef parameter.
        Return Me.BeginInvoke("Catalog_ProductUpSell_Insert_Multiple", New Object() {token, productId, items, descriptionOverrides}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductUpSell_Insert_Multiple(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Must receive the IAsyncResult returned by the matching Begin call; the result layout is
        ' the same as the blocking form, with the Boolean at index 0 and the token at index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductUpSell_Insert_MultipleAsync(ByVal token As AuthenticationToken, ByVal productId As String, ByVal items() As Product, ByVal descriptionOverrides() As String)
        ' Convenience overload that delegates with a user state of Nothing, so completion handlers
        ' cannot distinguish overlapping calls started this way.
        Me.Catalog_ProductUpSell_Insert_MultipleAsync(token, productId, items, descriptionOverrides, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductUpSell_Insert_MultipleAsync(ByVal token As AuthenticationToken, ByVal productId As String, ByVal items() As Product, ByVal descriptionOverrides() As String, ByVal userState As Object)
        ' Lazy setup of the per-operation completion delegate; the field is shared by every Async
        ' call to this operation on the instance.
        If (Me.Catalog_ProductUpSell_Insert_MultipleOperationCompleted Is Nothing) Then
            Me.Catalog_ProductUpSell_Insert_MultipleOperationCompleted = AddressOf Me.OnCatalog_ProductUpSell_Insert_MultipleOperationCompleted
        End If
        ' The same four-argument array as the blocking form is sent; the result is delivered only
        ' through the Completed event, never as a return value.
        Me.InvokeAsync("Catalog_ProductUpSell_Insert_Multiple", New Object() {token, productId, items, descriptionOverrides}, Me.Catalog_ProductUpSell_Insert_MultipleOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductUpSell_Insert_MultipleOperationCompleted(ByVal arg As Object)
        ' The event is raised only when at least one handler is attached; otherwise the outcome of
        ' the insert, including any error, is silently discarded.
        If (Not (Me.Catalog_ProductUpSell_Insert_MultipleCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductUpSell_Insert_MultipleCompleted(Me, New Catalog_ProductUpSell_Insert_MultipleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductUpSe"& _ 
        "ll_DeleteByProductId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductUpSell_DeleteByProductId(ByRef token As AuthenticationToken, ByVal productId As String) As Boolean
        ' Two-part request, token then productId; the Boolean result reports whatever success flag
        ' the service returns for the delete.
        Dim results() As Object = Me.Invoke("Catalog_ProductUpSell_DeleteByProductId", New Object() {token, productId})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductUpSell_DeleteByProductId(ByVal token As AuthenticationToken, ByVal productId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the delete; the returned IAsyncResult must later be passed to the matching
        ' End method to collect both the flag and the refreshed token.
        Return Me.BeginInvoke("Catalog_ProductUpSell_DeleteByProductId", New Object() {token, productId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductUpSell_DeleteByProductId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Any exception raised during the asynchronous delete is thrown from EndInvoke at this
        ' point, before the token or result is read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductUpSell_DeleteByProductIdAsync(ByVal token As AuthenticationToken, ByVal productId As String)
        ' Delegates to the full overload with no user state.
        Me.Catalog_ProductUpSell_DeleteByProductIdAsync(token, productId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductUpSell_DeleteByProductIdAsync(ByVal token As AuthenticationToken, ByVal productId As String, ByVal userState As Object)
        If (Me.Catalog_ProductUpSell_DeleteByProductIdOperationCompleted Is Nothing) Then
            Me.Catalog_ProductUpSell_DeleteByProductIdOperationCompleted = AddressOf Me.OnCatalog_ProductUpSell_DeleteByProductIdOperationCompleted
        End If
        ' The array contains exactly token and productId, matching the parameters of the blocking
        ' delete method by position.
        Me.InvokeAsync("Catalog_ProductUpSell_DeleteByProductId", New Object() {token, productId}, Me.Catalog_ProductUpSell_DeleteByProductIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductUpSell_DeleteByProductIdOperationCompleted(ByVal arg As Object)
        ' Without an attached handler the delete still runs on the server, but its success flag
        ' and any error are never reported to the caller.
        If (Not (Me.Catalog_ProductUpSell_DeleteByProductIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductUpSell_DeleteByProductIdCompleted(Me, New Catalog_ProductUpSell_DeleteByProductIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductVolum"& _ 
        "eDiscount_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductVolumeDiscount_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductVolumeDiscount
        ' Looks up a single discount by its bvin; the request array carries the token and the bvin
        ' in that order.
        Dim results() As Object = Me.Invoke("Catalog_ProductVolumeDiscount_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If the service returns no matching record, CType of Nothing yields Nothing, so callers
        ' must test for it before using the discount.
        Return CType(results(0),ProductVolumeDiscount)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductVolumeDiscount_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the single-discount lookup; the result and refreshed token are both
        ' collected by the matching End method.
        Return Me.BeginInvoke("Catalog_ProductVolumeDiscount_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductVolumeDiscount_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductVolumeDiscount
        ' EndInvoke waits for completion if the call has not yet finished, so calling this early
        ' blocks the calling thread.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductVolumeDiscount)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductVolumeDiscount_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Delegates with a Nothing user state.
        Me.Catalog_ProductVolumeDiscount_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductVolumeDiscount_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The cached delegate field is specific to this lookup, so each operation keeps its own
        ' completion routing.
        If (Me.Catalog_ProductVolumeDiscount_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductVolumeDiscount_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductVolumeDiscount_FindByBvinOperationCompleted
        End If
        Me.InvokeAsync("Catalog_ProductVolumeDiscount_FindByBvin", New Object() {token, bvin}, Me.Catalog_ProductVolumeDiscount_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductVolumeDiscount_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Handlers receive the lookup result through the typed event arguments built below; no
        ' event is raised when none are attached.
        If (Not (Me.Catalog_ProductVolumeDiscount_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductVolumeDiscount_FindByBvinCompleted(Me, New Catalog_ProductVolumeDiscount_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductVolum"& _ 
        "eDiscount_FindByProductId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductVolumeDiscount_FindByProductId(ByRef token As AuthenticationToken, ByVal productId As String) As ProductVolumeDiscount()
        ' Returns all volume discounts stored for one product; the request carries token then
        ' productId.
        Dim results() As Object = Me.Invoke("Catalog_ProductVolumeDiscount_FindByProductId", New Object() {token, productId})
        token = CType(results(1),AuthenticationToken)
        ' For a product with, say, three discount tiers, the array has three entries; with none
        ' the service may return an empty array or Nothing, and the cast passes either through
        ' unchanged.
        Return CType(results(0),ProductVolumeDiscount())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductVolumeDiscount_FindByProductId(ByVal token As AuthenticationToken, ByVal productId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The product id is sent positionally after the token, the same layout the blocking lookup
        ' uses.
        Return Me.BeginInvoke("Catalog_ProductVolumeDiscount_FindByProductId", New Object() {token, productId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductVolumeDiscount_FindByProductId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductVolumeDiscount()
        ' Result index 0 holds the discount array and index 1 the token, the same layout as the
        ' synchronous call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductVolumeDiscount())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductVolumeDiscount_FindByProductIdAsync(ByVal token As AuthenticationToken, ByVal productId As String)
        ' Delegates with a Nothing user state.
        Me.Catalog_ProductVolumeDiscount_FindByProductIdAsync(token, productId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductVolumeDiscount_FindByProductIdAsync(ByVal token As AuthenticationToken, ByVal productId As String, ByVal userState As Object)
        ' Builds the completion delegate on first use and keeps it for later calls to this lookup.
        If (Me.Catalog_ProductVolumeDiscount_FindByProductIdOperationCompleted Is Nothing) Then
            Me.Catalog_ProductVolumeDiscount_FindByProductIdOperationCompleted = AddressOf Me.OnCatalog_ProductVolumeDiscount_FindByProductIdOperationCompleted
        End If
        Me.InvokeAsync("Catalog_ProductVolumeDiscount_FindByProductId", New Object() {token, productId}, Me.Catalog_ProductVolumeDiscount_FindByProductIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductVolumeDiscount_FindByProductIdOperationCompleted(ByVal arg As Object)
        ' Results are wrapped in the operation's own event argument type only when a handler is
        ' subscribed.
        If (Not (Me.Catalog_ProductVolumeDiscount_FindByProductIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductVolumeDiscount_FindByProductIdCompleted(Me, New Catalog_ProductVolumeDiscount_FindByProductIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductVolum"& _ 
        "eDiscount_FindByQtyAndProductId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductVolumeDiscount_FindByQtyAndProductId(ByRef token As AuthenticationToken, ByVal productId As String, ByVal qty As Integer) As ProductVolumeDiscount
        ' The integer qty is boxed into the Object array; for example, calling with productId "p1"
        ' and qty 10 sends the three parts token, "p1", 10 in that order, which must match the
        ' method's parameters.
        Dim results() As Object = Me.Invoke("Catalog_ProductVolumeDiscount_FindByQtyAndProductId", New Object() {token, productId, qty})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductVolumeDiscount)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductVolumeDiscount_FindByQtyAndProductId(ByVal token As AuthenticationToken, ByVal productId As String, ByVal qty As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The quantity must be included here too; omitting it or changing its position would no
        ' longer match the blocking method's signature that BeginInvoke resolves by name.
        Return Me.BeginInvoke("Catalog_ProductVolumeDiscount_FindByQtyAndProductId", New Object() {token, productId, qty}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductVolumeDiscount_FindByQtyAndProductId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductVolumeDiscount
        ' Returns the single discount the service selects for the quantity, or Nothing if it sends
        ' none; the token at index 1 replaces the caller's.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductVolumeDiscount)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductVolumeDiscount_FindByQtyAndProductIdAsync(ByVal token As AuthenticationToken, ByVal productId As String, ByVal qty As Integer)
        ' Delegates with a Nothing user state, keeping productId and qty in the same order.
        Me.Catalog_ProductVolumeDiscount_FindByQtyAndProductIdAsync(token, productId, qty, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductVolumeDiscount_FindByQtyAndProductIdAsync(ByVal token As AuthenticationToken, ByVal productId As String, ByVal qty As Integer, ByVal userState As Object)
        ' The completion delegate for this lookup is created once and stored for reuse.
        If (Me.Catalog_ProductVolumeDiscount_FindByQtyAndProductIdOperationCompleted Is Nothing) Then
            Me.Catalog_ProductVolumeDiscount_FindByQtyAndProductIdOperationCompleted = AddressOf Me.OnCatalog_ProductVolumeDiscount_FindByQtyAndProductIdOperationCompleted
        End If
        Me.InvokeAsync("Catalog_ProductVolumeDiscount_FindByQtyAndProductId", New Object() {token, productId, qty}, Me.Catalog_ProductVolumeDiscount_FindByQtyAndProductIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductVolumeDiscount_FindByQtyAndProductIdOperationCompleted(ByVal arg As Object)
        ' The event fires only when handlers exist; a handler should inspect the Error and
        ' Cancelled values before reading the discount.
        If (Not (Me.Catalog_ProductVolumeDiscount_FindByQtyAndProductIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductVolumeDiscount_FindByQtyAndProductIdCompleted(Me, New Catalog_ProductVolumeDiscount_FindByQtyAndProductIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductVolum"& _ 
        "eDiscount_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductVolumeDiscount_Insert(ByRef token As AuthenticationToken, ByVal v As ProductVolumeDiscount) As Boolean
        ' Sends the whole discount object, which is serialized into the request after the token;
        ' the Boolean reports the service's success flag.
        Dim results() As Object = Me.Invoke("Catalog_ProductVolumeDiscount_Insert", New Object() {token, v})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductVolumeDiscount_Insert(ByVal token As AuthenticationToken, ByVal v As ProductVolumeDiscount, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the insert; the object is serialized when the request is sent, so changes
        ' made to it after sending are not transmitted.
        Return Me.BeginInvoke("Catalog_ProductVolumeDiscount_Insert", New Object() {token, v}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductVolumeDiscount_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Any failure during the insert surfaces as an exception thrown from EndInvoke rather than
        ' as a False result.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductVolumeDiscount_InsertAsync(ByVal token As AuthenticationToken, ByVal v As ProductVolumeDiscount)
        ' Delegates with a Nothing user state.
        Me.Catalog_ProductVolumeDiscount_InsertAsync(token, v, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductVolumeDiscount_InsertAsync(ByVal token As AuthenticationToken, ByVal v As ProductVolumeDiscount, ByVal userState As Object)
        ' The insert operation keeps its own cached completion delegate, separate from the
        ' update's.
        If (Me.Catalog_ProductVolumeDiscount_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_ProductVolumeDiscount_InsertOperationCompleted = AddressOf Me.OnCatalog_ProductVolumeDiscount_InsertOperationCompleted
        End If
        Me.InvokeAsync("Catalog_ProductVolumeDiscount_Insert", New Object() {token, v}, Me.Catalog_ProductVolumeDiscount_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductVolumeDiscount_InsertOperationCompleted(ByVal arg As Object)
        ' The insert's success flag reaches the caller only through the event, and only if a
        ' handler is attached.
        If (Not (Me.Catalog_ProductVolumeDiscount_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductVolumeDiscount_InsertCompleted(Me, New Catalog_ProductVolumeDiscount_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductVolum"& _ 
        "eDiscount_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductVolumeDiscount_Update(ByRef token As AuthenticationToken, ByVal v As ProductVolumeDiscount) As Boolean
        ' Same request shape as the insert, token then the discount object, but routed to the
        ' update operation by its name string.
        Dim results() As Object = Me.Invoke("Catalog_ProductVolumeDiscount_Update", New Object() {token, v})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductVolumeDiscount_Update(ByVal token As AuthenticationToken, ByVal v As ProductVolumeDiscount, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The name passed to BeginInvoke must match the blocking method's name exactly, since the
        ' base protocol finds the SOAP metadata through it.
        Return Me.BeginInvoke("Catalog_ProductVolumeDiscount_Update", New Object() {token, v}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductVolumeDiscount_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The updated token is written back only when this End method is called; skipping it
        ' leaves the caller holding the previous token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductVolumeDiscount_UpdateAsync(ByVal token As AuthenticationToken, ByVal v As ProductVolumeDiscount)
        ' Delegates with a Nothing user state.
        Me.Catalog_ProductVolumeDiscount_UpdateAsync(token, v, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductVolumeDiscount_UpdateAsync(ByVal token As AuthenticationToken, ByVal v As ProductVolumeDiscount, ByVal userState As Object)
        ' Creates the update's completion delegate on first use; later calls reuse the stored
        ' instance.
        If (Me.Catalog_ProductVolumeDiscount_UpdateOperationCompleted Is Nothing) Then
            Me.Catalog_ProductVolumeDiscount_UpdateOperationCompleted = AddressOf Me.OnCatalog_ProductVolumeDiscount_UpdateOperationCompleted
        End If
        Me.InvokeAsync("Catalog_ProductVolumeDiscount_Update", New Object() {token, v}, Me.Catalog_ProductVolumeDiscount_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductVolumeDiscount_UpdateOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the update's outcome and any error are dropped without notice.
        If (Not (Me.Catalog_ProductVolumeDiscount_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed arguments receive the raw results array, error, cancellation flag and user
            ' state exactly as the base protocol reported them.
            RaiseEvent Catalog_ProductVolumeDiscount_UpdateCompleted(Me, New Catalog_ProductVolumeDiscount_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
