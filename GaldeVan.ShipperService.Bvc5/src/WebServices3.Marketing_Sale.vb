' Client-side proxy methods for eight remote SOAP operations: seven act on a Sale, and one adds
' permissions to a Role. Each operation has three calling styles, and all of them go through the
' base SoapHttpClientProtocol. The blocking form uses Invoke, the Begin/End pair uses BeginInvoke
' and EndInvoke, and the event form uses InvokeAsync, which ends in a private completion handler
' that raises a Completed event. Every request carries the authentication token, and the blocking
' and End forms overwrite the caller's token with the one in the response. The event form keeps
' one completion delegate per operation in a field, created on first use.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization



Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' The attribute sets the SOAPAction header and the namespaces of the request and response
    ''' wrapper elements. With literal use and wrapped parameters, the arguments travel as child
    ''' elements of an element named after the operation, so these strings must match the service
    ''' description or the server will not recognise the call.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_ClearPr"& _ 
        "oductTypes", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_ClearProductTypes(ByRef token As AuthenticationToken, ByVal instance As Sale) As Boolean
        ' Invoke finds this method's serialization metadata by the name string, so the string must
        ' stay equal to the method's own name. The object array carries the arguments in
        ' declaration order; a fault from the service is thrown from here, so the lines below only
        ' run on a successful response.
        Dim results() As Object = Me.Invoke("Marketing_Sale_ClearProductTypes", New Object() {token, instance})
        ' The response array puts the return value at index 0, followed by the ByRef parameters in
        ' order. Token is the only ByRef parameter, so it sits at index 1. For example, a response
        ' {True, newToken} sets token to newToken and the method returns True.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Token is passed ByVal here because the updated token only exists once the call finishes; it
    ''' comes back through the ByRef token of the matching End method. The callback and asyncState
    ''' are handed to the base class and are not sent to the service.
    ''' </summary>
    Public Function BeginMarketing_Sale_ClearProductTypes(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Marketing_Sale_ClearProductTypes", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must receive the IAsyncResult returned by the matching Begin call. EndInvoke waits for the
    ''' response if it has not arrived and throws any failure from the call; after that, the array
    ''' is unpacked exactly as in the blocking form.
    ''' </summary>
    Public Function EndMarketing_Sale_ClearProductTypes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' This short overload passes Nothing as userState, so the pending call cannot later be singled
    ''' out by a userState value, for example with CancelAsync.
    ''' </summary>
    Public Overloads Sub Marketing_Sale_ClearProductTypesAsync(ByVal token As AuthenticationToken, ByVal instance As Sale)
        Me.Marketing_Sale_ClearProductTypesAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Marketing_Sale_ClearProductTypesAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal userState As Object)
        ' The completion delegate is created once and kept in its field, so every later
        ' asynchronous call of this operation reuses the same instance.
        If (Me.Marketing_Sale_ClearProductTypesOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_ClearProductTypesOperationCompleted = AddressOf Me.OnMarketing_Sale_ClearProductTypesOperationCompleted
        End If
        ' InvokeAsync returns at once. When the call ends, the base class invokes the cached
        ' delegate with an InvokeCompletedEventArgs, posted through the synchronization context
        ' that was current when the call started.
        Me.InvokeAsync("Marketing_Sale_ClearProductTypes", New Object() {token, instance}, Me.Marketing_Sale_ClearProductTypesOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_ClearProductTypesOperationCompleted(ByVal arg As Object)
        ' Tests the event's backing delegate so that no event args are built when nobody has
        ' subscribed. In that case the outcome of the call, including any error, is simply
        ' dropped.
        If (Not (Me.Marketing_Sale_ClearProductTypesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw results array is passed on together with the error, the cancellation flag
            ' and the userState, so the subscriber's args type does the unpacking: index 0 holds
            ' the return value and index 1 holds the token.
            RaiseEvent Marketing_Sale_ClearProductTypesCompleted(Me, New Marketing_Sale_ClearProductTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same wire settings as the other operations; only the operation name at the end of the
    ''' SOAPAction differs.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_GetAllPr"& _ 
        "oducts", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_GetAllProducts(ByRef token As AuthenticationToken, ByVal instance As Sale) As String()
        ' Sends two arguments, {token, instance}. The reply has two elements, because token is the
        ' only ByRef parameter.
        Dim results() As Object = Me.Invoke("Marketing_Sale_GetAllProducts", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is cast to a String array. If the reply carries no array, the cast passes
        ' Nothing through unchanged, so callers should check before iterating.
        Return CType(results(0),String())
    End Function
    
    ''' <summary>
    ''' Starts the same request without waiting. Pair it with EndMarketing_Sale_GetAllProducts to
    ''' receive both the array and the refreshed token.
    ''' </summary>
    Public Function BeginMarketing_Sale_GetAllProducts(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Marketing_Sale_GetAllProducts", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks in the same order as the blocking form: the array at index 0, the token at index 1.
    ''' </summary>
    Public Function EndMarketing_Sale_GetAllProducts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    Public Overloads Sub Marketing_Sale_GetAllProductsAsync(ByVal token As AuthenticationToken, ByVal instance As Sale)
        Me.Marketing_Sale_GetAllProductsAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Marketing_Sale_GetAllProductsAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal userState As Object)
        ' Lazily binds the completion handler. Later calls find the field set and skip the
        ' assignment.
        If (Me.Marketing_Sale_GetAllProductsOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_GetAllProductsOperationCompleted = AddressOf Me.OnMarketing_Sale_GetAllProductsOperationCompleted
        End If
        Me.InvokeAsync("Marketing_Sale_GetAllProducts", New Object() {token, instance}, Me.Marketing_Sale_GetAllProductsOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_GetAllProductsOperationCompleted(ByVal arg As Object)
        ' The event is raised only when at least one handler is attached.
        If (Not (Me.Marketing_Sale_GetAllProductsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The subscriber's args receive the array at index 0 of Results; when Error is set,
            ' that array holds no reply from the service.
            RaiseEvent Marketing_Sale_GetAllProductsCompleted(Me, New Marketing_Sale_GetAllProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The SOAPAction string is split across two source lines with the &amp; operator; the two
    ''' halves join into one continuous value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_GetAllCa"& _ 
        "tegories", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_GetAllCategories(ByRef token As AuthenticationToken, ByVal instance As Sale) As String()
        ' The call goes out with the same two-element argument array as the other Sale list
        ' operations.
        Dim results() As Object = Me.Invoke("Marketing_Sale_GetAllCategories", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' Returns the categories as a String array, cast from the boxed index 0.
        Return CType(results(0),String())
    End Function
    
    Public Function BeginMarketing_Sale_GetAllCategories(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Marketing_Sale_GetAllCategories", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The caller's token is replaced before the array is returned, so a later failure in the cast
    ''' still leaves the new token in place.
    ''' </summary>
    Public Function EndMarketing_Sale_GetAllCategories(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    Public Overloads Sub Marketing_Sale_GetAllCategoriesAsync(ByVal token As AuthenticationToken, ByVal instance As Sale)
        Me.Marketing_Sale_GetAllCategoriesAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Marketing_Sale_GetAllCategoriesAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal userState As Object)
        ' Caches the delegate so repeated calls do not allocate a new one each time.
        If (Me.Marketing_Sale_GetAllCategoriesOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_GetAllCategoriesOperationCompleted = AddressOf Me.OnMarketing_Sale_GetAllCategoriesOperationCompleted
        End If
        ' A non-Nothing userState lets the base class match this pending call, for example in
        ' CancelAsync.
        Me.InvokeAsync("Marketing_Sale_GetAllCategories", New Object() {token, instance}, Me.Marketing_Sale_GetAllCategoriesOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_GetAllCategoriesOperationCompleted(ByVal arg As Object)
        ' Guards against raising the event with no subscribers.
        If (Not (Me.Marketing_Sale_GetAllCategoriesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Marketing_Sale_GetAllCategoriesCompleted(Me, New Marketing_Sale_GetAllCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Declares the wire contract for the product-type list operation; it is the same pattern as
    ''' the preceding list operations.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_GetAllPr"& _ 
        "oductTypes", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_GetAllProductTypes(ByRef token As AuthenticationToken, ByVal instance As Sale) As String()
        ' Blocks the calling thread until the service replies or the request fails.
        Dim results() As Object = Me.Invoke("Marketing_Sale_GetAllProductTypes", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' Cast of the reply's first element to a String array.
        Return CType(results(0),String())
    End Function
    
    Public Function BeginMarketing_Sale_GetAllProductTypes(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Marketing_Sale_GetAllProductTypes", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must only be called once per IAsyncResult from BeginMarketing_Sale_GetAllProductTypes.
    ''' </summary>
    Public Function EndMarketing_Sale_GetAllProductTypes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    Public Overloads Sub Marketing_Sale_GetAllProductTypesAsync(ByVal token As AuthenticationToken, ByVal instance As Sale)
        Me.Marketing_Sale_GetAllProductTypesAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Marketing_Sale_GetAllProductTypesAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal userState As Object)
        ' Lazily sets the completion callback for this operation.
        If (Me.Marketing_Sale_GetAllProductTypesOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_GetAllProductTypesOperationCompleted = AddressOf Me.OnMarketing_Sale_GetAllProductTypesOperationCompleted
        End If
        Me.InvokeAsync("Marketing_Sale_GetAllProductTypes", New Object() {token, instance}, Me.Marketing_Sale_GetAllProductTypesOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_GetAllProductTypesOperationCompleted(ByVal arg As Object)
        ' Skips building event args when the event has no handlers.
        If (Not (Me.Marketing_Sale_GetAllProductTypesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Marketing_Sale_GetAllProductTypesCompleted(Me, New Marketing_Sale_GetAllProductTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Three-argument operation: the string bvin is sent after the Sale, as a third child element
    ''' of the wrapper.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_IsAppli"& _ 
        "cableToProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_IsApplicableToProduct(ByRef token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String) As Boolean
        ' The request array grows to three elements, {token, instance, bvin}. The reply still has
        ' two elements, because bvin is ByVal and so is not returned.
        Dim results() As Object = Me.Invoke("Marketing_Sale_IsApplicableToProduct", New Object() {token, instance, bvin})
        ' Index 1 still holds the token because only ByRef parameters follow the return value.
        ' Adding ByVal parameters never shifts it, but a second ByRef parameter would appear after
        ' the token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The service arguments come first and the callback and asyncState last; only the first three
    ''' are put into the request.
    ''' </summary>
    Public Function BeginMarketing_Sale_IsApplicableToProduct(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Marketing_Sale_IsApplicableToProduct", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns True or False as decided by the service; the proxy makes no decision of its own.
    ''' </summary>
    Public Function EndMarketing_Sale_IsApplicableToProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Marketing_Sale_IsApplicableToProductAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Marketing_Sale_IsApplicableToProductAsync(token, instance, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Marketing_Sale_IsApplicableToProductAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal userState As Object)
        ' Creates the cached completion delegate on the first asynchronous call.
        If (Me.Marketing_Sale_IsApplicableToProductOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_IsApplicableToProductOperationCompleted = AddressOf Me.OnMarketing_Sale_IsApplicableToProductOperationCompleted
        End If
        ' The arguments array mirrors the blocking call, so both forms send the same request.
        Me.InvokeAsync("Marketing_Sale_IsApplicableToProduct", New Object() {token, instance, bvin}, Me.Marketing_Sale_IsApplicableToProductOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_IsApplicableToProductOperationCompleted(ByVal arg As Object)
        ' Returns without raising when the event has no subscribers.
        If (Not (Me.Marketing_Sale_IsApplicableToProductCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Marketing_Sale_IsApplicableToProductCompleted(Me, New Marketing_Sale_IsApplicableToProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same shape as the product check, but with its own SOAPAction and operation name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_IsAppli"& _ 
        "cableToCategory", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_IsApplicableToCategory(ByRef token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String) As Boolean
        ' Sends {token, instance, bvin} and waits for the Boolean reply.
        Dim results() As Object = Me.Invoke("Marketing_Sale_IsApplicableToCategory", New Object() {token, instance, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean comes from index 0; the token was already taken from index 1.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginMarketing_Sale_IsApplicableToCategory(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The operation name passed to BeginInvoke must match this method's blocking counterpart
        ' so that the same metadata is used.
        Return Me.BeginInvoke("Marketing_Sale_IsApplicableToCategory", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    Public Function EndMarketing_Sale_IsApplicableToCategory(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Marketing_Sale_IsApplicableToCategoryAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String)
        Me.Marketing_Sale_IsApplicableToCategoryAsync(token, instance, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Marketing_Sale_IsApplicableToCategoryAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal userState As Object)
        ' The delegate is shared by every asynchronous call of this operation.
        If (Me.Marketing_Sale_IsApplicableToCategoryOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_IsApplicableToCategoryOperationCompleted = AddressOf Me.OnMarketing_Sale_IsApplicableToCategoryOperationCompleted
        End If
        Me.InvokeAsync("Marketing_Sale_IsApplicableToCategory", New Object() {token, instance, bvin}, Me.Marketing_Sale_IsApplicableToCategoryOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_IsApplicableToCategoryOperationCompleted(ByVal arg As Object)
        If (Not (Me.Marketing_Sale_IsApplicableToCategoryCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the completed call's data into the operation's own args type before raising.
            RaiseEvent Marketing_Sale_IsApplicableToCategoryCompleted(Me, New Marketing_Sale_IsApplicableToCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Product-type variant of the applicability checks; the wire settings are unchanged.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_IsAppli"& _ 
        "cableToProductType", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_IsApplicableToProductType(ByRef token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String) As Boolean
        ' Three-element request, two-element response, as in the other check operations.
        Dim results() As Object = Me.Invoke("Marketing_Sale_IsApplicableToProductType", New Object() {token, instance, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginMarketing_Sale_IsApplicableToProductType(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Returns the IAsyncResult that the caller must later pass to
        ' EndMarketing_Sale_IsApplicableToProductType.
        Return Me.BeginInvoke("Marketing_Sale_IsApplicableToProductType", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    Public Function EndMarketing_Sale_IsApplicableToProductType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits if necessary, then rethrows any error from the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Marketing_Sale_IsApplicableToProductTypeAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String)
        Me.Marketing_Sale_IsApplicableToProductTypeAsync(token, instance, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Marketing_Sale_IsApplicableToProductTypeAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal userState As Object)
        ' Lazily binds the completion handler.
        If (Me.Marketing_Sale_IsApplicableToProductTypeOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_IsApplicableToProductTypeOperationCompleted = AddressOf Me.OnMarketing_Sale_IsApplicableToProductTypeOperationCompleted
        End If
        Me.InvokeAsync("Marketing_Sale_IsApplicableToProductType", New Object() {token, instance, bvin}, Me.Marketing_Sale_IsApplicableToProductTypeOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_IsApplicableToProductTypeOperationCompleted(ByVal arg As Object)
        ' Raises only when the event has handlers.
        If (Not (Me.Marketing_Sale_IsApplicableToProductTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Marketing_Sale_IsApplicableToProductTypeCompleted(Me, New Marketing_Sale_IsApplicableToProductTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The only Role operation here: the perms array is serialized into the request alongside the
    ''' role and the token.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_AddPer"& _ 
        "missions", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_AddPermissions(ByRef token As AuthenticationToken, ByVal instance As Role, ByVal perms() As RolePermission) As Boolean
        ' The request array holds three elements, {token, instance, perms}, and perms is sent as a
        ' single argument.
        Dim results() As Object = Me.Invoke("Membership_Role_AddPermissions", New Object() {token, instance, perms})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean at index 0 is the service's reply; index 1 replaces the caller's token as in
        ' every other operation.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginMembership_Role_AddPermissions(ByVal token As AuthenticationToken, ByVal instance As Role, ByVal perms() As RolePermission, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begins the same request asynchronously; the arguments are captured in the array at this
        ' call.
        Return Me.BeginInvoke("Membership_Role_AddPermissions", New Object() {token, instance, perms}, callback, asyncState)
    End Function
    
    Public Function EndMembership_Role_AddPermissions(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The results array has the same layout as in the blocking form.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Membership_Role_AddPermissionsAsync(ByVal token As AuthenticationToken, ByVal instance As Role, ByVal perms() As RolePermission)
        Me.Membership_Role_AddPermissionsAsync(token, instance, perms, Nothing)
    End Sub
    
    Public Overloads Sub Membership_Role_AddPermissionsAsync(ByVal token As AuthenticationToken, ByVal instance As Role, ByVal perms() As RolePermission, ByVal userState As Object)
        ' The cached delegate avoids rebinding on each call.
        If (Me.Membership_Role_AddPermissionsOperationCompleted Is Nothing) Then
            Me.Membership_Role_AddPermissionsOperationCompleted = AddressOf Me.OnMembership_Role_AddPermissionsOperationCompleted
        End If
        ' Sends the permissions asynchronously; the outcome arrives through the Completed event.
        Me.InvokeAsync("Membership_Role_AddPermissions", New Object() {token, instance, perms}, Me.Membership_Role_AddPermissionsOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_Role_AddPermissionsOperationCompleted(ByVal arg As Object)
        ' No args object is built or raised when the event has no subscribers.
        If (Not (Me.Membership_Role_AddPermissionsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_Role_AddPermissionsCompleted(Me, New Membership_Role_AddPermissionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
