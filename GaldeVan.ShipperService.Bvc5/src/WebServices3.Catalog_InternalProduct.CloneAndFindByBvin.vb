' Wraps the product operations of a SOAP web service (clone, clone with options, replacement tags,
' lookups by bvin, insert and update) as client calls on the partial WebServices3 proxy. Each
' operation comes in three forms: a blocking call, a Begin/End pair and an event-based Async form.
' Every form passes through the base SoapHttpClientProtocol's Invoke, BeginInvoke, EndInvoke or
' InvokeAsync, giving the operation's name and a positional argument array. An AuthenticationToken
' goes out with every request and comes back as the second result; the blocking and End forms
' overwrite the caller's ByRef token with it, so callers should continue with the returned token.
' Async forms store a completion delegate in a per-operation field the first time they run, and on
' completion they raise a per-operation Completed event carrying results, error, cancellation flag
' and user state, while Option Strict Off allows late binding and implicit narrowing, so some type
' mismatches surface only at run time.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Private Sub OnCatalog_InternalProduct_ShallowCopyOperationCompleted(ByVal arg As Object)
        ' Receives the completion callback for the shallow-copy operation.
        ' ShallowCopyCompletedEvent is the hidden backing field Visual Basic creates for the
        ' event, so it is Nothing while no handler is attached, and the outcome is then dropped
        ' without being read.
        If (Not (Me.Catalog_InternalProduct_ShallowCopyCompletedEvent) Is Nothing) Then
            ' The base class hands completion data over as Object, so it is cast back here; an
            ' argument of any other type would throw InvalidCastException.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed unchanged into the
            ' operation-specific args, so a server fault or cancellation reaches the handler
            ' through Error or Cancelled rather than as an exception thrown on this path.
            RaiseEvent Catalog_InternalProduct_ShallowCopyCompleted(Me, New Catalog_InternalProduct_ShallowCopyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduc"& _ 
        "t_Clone_WithOptions", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_Clone_WithOptions(ByRef token As AuthenticationToken, ByVal instance As InternalProduct, ByVal cloneProductChoicesAndInputs As Boolean, ByVal cloneProductImages As Boolean) As Product
        ' Invoke finds this method by the name given to read its SOAP attribute and parameter
        ' list, so the string must match the method name exactly and the array order must match
        ' the parameter order. A SOAP fault is thrown from this line, before token is reassigned.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_Clone_WithOptions", New Object() {token, instance, cloneProductChoicesAndInputs, cloneProductImages})
        ' The results array holds the return value first, then the values of ByRef parameters in
        ' declaration order, so index 1 is the token the server sent back; it replaces the
        ' caller's token.
        token = CType(results(1),AuthenticationToken)
        ' The return element sits at index 0 and is converted to the declared Product type.
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_Clone_WithOptions(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal cloneProductChoicesAndInputs As Boolean, ByVal cloneProductImages As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the request without blocking. The token is only sent here; the token the server
        ' returns can be collected only through the matching End method, using the same
        ' IAsyncResult.
        Return Me.BeginInvoke("Catalog_InternalProduct_Clone_WithOptions", New Object() {token, instance, cloneProductChoicesAndInputs, cloneProductImages}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_Clone_WithOptions(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        ' EndInvoke waits for the request started by the matching Begin call to finish and
        ' rethrows any fault or transport error from it, so the assignments below run only on
        ' success.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The layout is the same as in the blocking form: return value at index 0, returned token
        ' at index 1.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_Clone_WithOptionsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal cloneProductChoicesAndInputs As Boolean, ByVal cloneProductImages As Boolean)
        ' Forwards with a Nothing user state, so the completed event reports Nothing in UserState
        ' and calls made through this overload cannot be told apart by their state.
        Me.Catalog_InternalProduct_Clone_WithOptionsAsync(token, instance, cloneProductChoicesAndInputs, cloneProductImages, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_Clone_WithOptionsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal cloneProductChoicesAndInputs As Boolean, ByVal cloneProductImages As Boolean, ByVal userState As Object)
        ' The delegate is created once per proxy instance and reused by every later call, so each
        ' Clone_WithOptions completion is routed to the same private handler.
        If (Me.Catalog_InternalProduct_Clone_WithOptionsOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_Clone_WithOptionsOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_Clone_WithOptionsOperationCompleted
        End If
        ' Both Boolean options are sent exactly as passed. The token given here is never written
        ' back; the token returned by the server arrives only inside the Results array handed to
        ' the completed event.
        Me.InvokeAsync("Catalog_InternalProduct_Clone_WithOptions", New Object() {token, instance, cloneProductChoicesAndInputs, cloneProductImages}, Me.Catalog_InternalProduct_Clone_WithOptionsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Follows the same routing as the shallow-copy handler, for Clone_WithOptions; with no
    ''' subscriber, the result and any error are not surfaced anywhere.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_Clone_WithOptionsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_Clone_WithOptionsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised on whatever context the base class uses for the completion
            ' callback, and subscribers inspect Error and Cancelled before using the result.
            RaiseEvent Catalog_InternalProduct_Clone_WithOptionsCompleted(Me, New Catalog_InternalProduct_Clone_WithOptionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct"& _ 
        "_Clone", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_Clone(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As Product
        ' Sends only the token and the product instance; unlike Clone_WithOptions, no copy options
        ' are part of this request.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_Clone", New Object() {token, instance})
        ' For example, if the server returns a renewed token, results(1) holds it and the caller's
        ' variable references it after this line; if Invoke threw above, the caller still holds
        ' the token it passed in.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_Clone(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The operation name must match the blocking method's name, because that method's SOAP
        ' attribute defines how this request is serialized.
        Return Me.BeginInvoke("Catalog_InternalProduct_Clone", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        ' Must receive the IAsyncResult returned by BeginCatalog_InternalProduct_Clone; a result
        ' from a different Begin call does not belong to this operation.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The returned clone comes from the response message, so it is a separate object from the
        ' instance that was sent.
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        ' Supplies Nothing as user state; a caller that runs several clones at once and needs to
        ' match completions uses the three-argument overload with a distinct state object.
        Me.Catalog_InternalProduct_CloneAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        ' The lazy setup means the first call creates the delegate and each later one reuses it.
        If (Me.Catalog_InternalProduct_CloneOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_CloneOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_CloneOperationCompleted
        End If
        ' The token and instance are serialized when the request is built, so later changes to
        ' instance do not affect a request already in flight.
        Me.InvokeAsync("Catalog_InternalProduct_Clone", New Object() {token, instance}, Me.Catalog_InternalProduct_CloneOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_CloneOperationCompleted(ByVal arg As Object)
        ' Checks the backing field of CloneCompleted; when nothing is subscribed, the completion
        ' data is not read.
        If (Not (Me.Catalog_InternalProduct_CloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw completion data in the Clone-specific args type so handlers can read a
            ' typed result.
            RaiseEvent Catalog_InternalProduct_CloneCompleted(Me, New Catalog_InternalProduct_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct"& _ 
        "_ReplacementTags", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_ReplacementTags(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As EmailTemplateTag()
        ' Requests the replacement tags for a product instance and receives them as an array of
        ' EmailTemplateTag.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_ReplacementTags", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' The conversion of a missing array element yields Nothing rather than an empty array, so
        ' callers need to handle both Nothing and zero length before iterating.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_ReplacementTags(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the same two arguments as the blocking call; the tag array is obtained only by
        ' passing the returned IAsyncResult to the End method.
        Return Me.BeginInvoke("Catalog_InternalProduct_ReplacementTags", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_ReplacementTags(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EmailTemplateTag()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The array type must match the blocking method's return type, because both read the same
        ' response layout.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        ' Delegates to the overload taking a user state, passing Nothing.
        Me.Catalog_InternalProduct_ReplacementTagsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_ReplacementTagsOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_ReplacementTagsOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_ReplacementTagsOperationCompleted
        End If
        ' The completion delegate stored above is handed to InvokeAsync, which calls it once the
        ' response or error is available.
        Me.InvokeAsync("Catalog_InternalProduct_ReplacementTags", New Object() {token, instance}, Me.Catalog_InternalProduct_ReplacementTagsOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_ReplacementTagsOperationCompleted(ByVal arg As Object)
        ' Without a handler on ReplacementTagsCompleted, the returned tags are discarded.
        If (Not (Me.Catalog_InternalProduct_ReplacementTagsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_ReplacementTagsCompleted(Me, New Catalog_InternalProduct_ReplacementTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct"& _ 
        "_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Product
        ' The bvin string is sent exactly as given; the client does no validation of its own, so
        ' an empty or Nothing value reaches the serializer unchanged.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindByBvin", New Object() {token, bvin})
        ' The token returned by the lookup replaces the caller's token here, just as the write
        ' operations do.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin form takes token ByVal, so the token it sends cannot be updated until the End
        ' method is called.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The found product is converted from index 0; the returned token was already stored one
        ' line earlier.
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with a Nothing user state.
        Me.Catalog_InternalProduct_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindByBvinOperationCompleted
        End If
        ' The argument array order is token, then bvin, matching the blocking method's parameter
        ' order.
        Me.InvokeAsync("Catalog_InternalProduct_FindByBvin", New Object() {token, bvin}, Me.Catalog_InternalProduct_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises FindByBvinCompleted with the raw results so the typed args can expose the
            ' found product.
            RaiseEvent Catalog_InternalProduct_FindByBvinCompleted(Me, New Catalog_InternalProduct_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct"& _ 
        "_FindByBvin_WithCache", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_FindByBvin_WithCache(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal ignoreCache As Boolean) As Product
        ' ignoreCache is forwarded as a plain Boolean; the proxy itself keeps no cache, so the
        ' flag only has an effect on the receiving side.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindByBvin_WithCache", New Object() {token, bvin, ignoreCache})
        token = CType(results(1),AuthenticationToken)
        ' Returns the product exactly as deserialized, whichever value ignoreCache had.
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindByBvin_WithCache(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal ignoreCache As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The three-element array must keep the same order as the blocking form's parameters:
        ' token, bvin, ignoreCache.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindByBvin_WithCache", New Object() {token, bvin, ignoreCache}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindByBvin_WithCache(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Reads the product at index 0 after the token at index 1 has been written back to the
        ' caller.
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByBvin_WithCacheAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal ignoreCache As Boolean)
        ' Delegates with Nothing as user state.
        Me.Catalog_InternalProduct_FindByBvin_WithCacheAsync(token, bvin, ignoreCache, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByBvin_WithCacheAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal ignoreCache As Boolean, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_FindByBvin_WithCacheOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindByBvin_WithCacheOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindByBvin_WithCacheOperationCompleted
        End If
        ' Sends the flag as passed and routes completion to the WithCache handler.
        Me.InvokeAsync("Catalog_InternalProduct_FindByBvin_WithCache", New Object() {token, bvin, ignoreCache}, Me.Catalog_InternalProduct_FindByBvin_WithCacheOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_FindByBvin_WithCacheOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_FindByBvin_WithCacheCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands the completion data to the WithCache-specific args for any subscribers.
            RaiseEvent Catalog_InternalProduct_FindByBvin_WithCacheCompleted(Me, New Catalog_InternalProduct_FindByBvin_WithCacheCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct"& _ 
        "_FindByBvin_WithCacheAndClone", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_FindByBvin_WithCacheAndClone(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal ignoreCache As Boolean, ByVal Clone As Boolean) As Product
        ' Adds the Clone flag as the fourth argument; both flags are serialized in order after
        ' bvin, so reordering the array would misassign them.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindByBvin_WithCacheAndClone", New Object() {token, bvin, ignoreCache, Clone})
        token = CType(results(1),AuthenticationToken)
        ' The product from index 0 is returned to the caller.
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindByBvin_WithCacheAndClone(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal ignoreCache As Boolean, ByVal Clone As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Mirrors the blocking call's argument array, so the request body is identical in both
        ' forms.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindByBvin_WithCacheAndClone", New Object() {token, bvin, ignoreCache, Clone}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindByBvin_WithCacheAndClone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Converts the result in the same way as the blocking form, after the returned token has
        ' been written back.
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByBvin_WithCacheAndCloneAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal ignoreCache As Boolean, ByVal Clone As Boolean)
        ' Forwards both flags unchanged with a Nothing user state.
        Me.Catalog_InternalProduct_FindByBvin_WithCacheAndCloneAsync(token, bvin, ignoreCache, Clone, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByBvin_WithCacheAndCloneAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal ignoreCache As Boolean, ByVal Clone As Boolean, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_FindByBvin_WithCacheAndCloneOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindByBvin_WithCacheAndCloneOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindByBvin_WithCacheAndCloneOperationCompleted
        End If
        ' Starts the request through the shared completion delegate for this operation.
        Me.InvokeAsync("Catalog_InternalProduct_FindByBvin_WithCacheAndClone", New Object() {token, bvin, ignoreCache, Clone}, Me.Catalog_InternalProduct_FindByBvin_WithCacheAndCloneOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_FindByBvin_WithCacheAndCloneOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_FindByBvin_WithCacheAndCloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the WithCacheAndClone event only when the check above found a subscriber.
            RaiseEvent Catalog_InternalProduct_FindByBvin_WithCacheAndCloneCompleted(Me, New Catalog_InternalProduct_FindByBvin_WithCacheAndCloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct"& _ 
        "_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_Insert(ByRef token As AuthenticationToken, ByVal p As Product) As Boolean
        ' Insert reports only a Boolean. The product p is sent as serialized data and only results
        ' 0 and 1 are read, so values set by the server during the insert are not copied back into
        ' p.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_Insert", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean at index 0 is the operation's reported outcome; faults arrive as exceptions
        ' from Invoke, not as False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_Insert(ByVal token As AuthenticationToken, ByVal p As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the insert without blocking; the Boolean outcome and the new token come from the
        ' End method.
        Return Me.BeginInvoke("Catalog_InternalProduct_Insert", New Object() {token, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the insert outcome after the caller's token has been replaced with the one the
        ' server returned.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_InsertAsync(ByVal token As AuthenticationToken, ByVal p As Product)
        ' Delegates with a Nothing user state.
        Me.Catalog_InternalProduct_InsertAsync(token, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_InsertAsync(ByVal token As AuthenticationToken, ByVal p As Product, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_InsertOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_InsertOperationCompleted
        End If
        ' Routes the insert completion through its own cached delegate, separate from the other
        ' operations' delegates.
        Me.InvokeAsync("Catalog_InternalProduct_Insert", New Object() {token, p}, Me.Catalog_InternalProduct_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises InsertCompleted with the raw completion data when a handler is attached.
            RaiseEvent Catalog_InternalProduct_InsertCompleted(Me, New Catalog_InternalProduct_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct"& _ 
        "_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_Update(ByRef token As AuthenticationToken, ByVal p As Product) As Boolean
        ' Update follows the same pattern as Insert: the product goes out by value and is not
        ' refreshed from the response.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_Update", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean outcome is returned to the caller, and the caller's token has already been
        ' replaced.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_Update(ByVal token As AuthenticationToken, ByVal p As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of Update; the IAsyncResult it returns must be passed to
        ' EndCatalog_InternalProduct_Update.
        Return Me.BeginInvoke("Catalog_InternalProduct_Update", New Object() {token, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the update outcome from index 0 of the response.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As Product)
        ' Forwards to the overload that takes a user state, passing Nothing.
        Me.Catalog_InternalProduct_UpdateAsync(token, p, Nothing)
    End Sub
    
End Class
