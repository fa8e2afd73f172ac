' Client-side SOAP calls for product-modifier catalog operations and one product-property lookup,
' all sent through the base SoapHttpClientProtocol. Each operation comes in up to three forms: a
' blocking call through Invoke, a Begin/End pair for IAsyncResult callers, and an event-based
' Async form whose private completion handler raises a matching Completed event. Every form sends
' the authentication token with the request. Where a form reads the reply, it copies the token the
' service sends back into the caller's ByRef variable, so callers should reuse that returned token
' on their next call. Delegate fields for the event-based completions are created on first use and
' then shared by later calls of the same operation.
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
    Public Overloads Sub Catalog_ProductModifier_GetProductModifierTypesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The completion delegate is built once and kept in the field, so repeated async calls for
        ' this operation reuse one SendOrPostCallback instead of allocating a new one each time.
        If (Me.Catalog_ProductModifier_GetProductModifierTypesOperationCompleted Is Nothing) Then
            Me.Catalog_ProductModifier_GetProductModifierTypesOperationCompleted = AddressOf Me.OnCatalog_ProductModifier_GetProductModifierTypesOperationCompleted
        End If
        ' InvokeAsync returns at once. When the reply arrives, the base class calls the completion
        ' delegate through the synchronization context captured here, so a call started on a UI
        ' thread raises its Completed event on that thread. A userState that isn't Nothing must
        ' differ from that of any call still running, because the base class keys outstanding
        ' calls on it for CancelAsync.
        Me.InvokeAsync("Catalog_ProductModifier_GetProductModifierTypes", New Object() {token}, Me.Catalog_ProductModifier_GetProductModifierTypesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives, typed as Object to fit the SendOrPostCallback signature, the
    ''' InvokeCompletedEventArgs built by the base class, and turns it into this operation's typed
    ''' event arguments.
    ''' </summary>
    Private Sub OnCatalog_ProductModifier_GetProductModifierTypesOperationCompleted(ByVal arg As Object)
        ' Tests the hidden delegate field VB keeps behind the event, so with no handler attached
        ' the result is dropped without building event arguments. Is binds tighter than Not, so
        ' this reads as Not (field Is Nothing).
        If (Not (Me.Catalog_ProductModifier_GetProductModifierTypesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error and Cancelled are forwarded unchanged, so a handler must check Error
            ' and Cancelled before trusting anything taken from Results.
            RaiseEvent Catalog_ProductModifier_GetProductModifierTypesCompleted(Me, New Catalog_ProductModifier_GetProductModifierTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductMo"& _ 
        "difier_GetSharedProductModifiers", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductModifier_GetSharedProductModifiers(ByRef token As AuthenticationToken) As ProductModifier()
        ' Invoke blocks until the response arrives and returns the reply's out values in order:
        ' the return value first, then each ByRef parameter, so here results holds {modifiers,
        ' token}. A SOAP fault or transport failure throws from Invoke, which skips the token
        ' assignment below and leaves the caller holding the old token.
        Dim results() As Object = Me.Invoke("Catalog_ProductModifier_GetSharedProductModifiers", New Object() {token})
        ' Overwrites the caller's token with the one the service returned, which is why the
        ' parameter is ByRef.
        token = CType(results(1),AuthenticationToken)
        ' A reference cast of the deserialized array. If the reply carried no array element the
        ' result is Nothing, so callers should handle Nothing as well as an empty array.
        Return CType(results(0),ProductModifier())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductModifier_GetSharedProductModifiers(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token is taken ByVal here because this step only sends it; the refreshed token can
        ' be read only through the End method's ByRef parameter.
        Return Me.BeginInvoke("Catalog_ProductModifier_GetSharedProductModifiers", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductModifier_GetSharedProductModifiers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductModifier()
        ' EndInvoke waits if the call hasn't finished and rethrows any failure, so it should be
        ' called once with the IAsyncResult returned by the matching Begin method.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same layout as the blocking form: results(1) holds the token and results(0) the returned
        ' array.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductModifier())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_GetSharedProductModifiersAsync(ByVal token As AuthenticationToken)
        ' Passes Nothing as userState, which lets calls overlap without a unique key but means
        ' they can't be told apart or cancelled one by one.
        Me.Catalog_ProductModifier_GetSharedProductModifiersAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_GetSharedProductModifiersAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Each operation keeps its own delegate field, so completions of different operations go
        ' to different handlers even when they run at the same time.
        If (Me.Catalog_ProductModifier_GetSharedProductModifiersOperationCompleted Is Nothing) Then
            Me.Catalog_ProductModifier_GetSharedProductModifiersOperationCompleted = AddressOf Me.OnCatalog_ProductModifier_GetSharedProductModifiersOperationCompleted
        End If
        ' This form writes no token back to the caller; the refreshed token travels back only
        ' inside the Results handed to the Completed event.
        Me.InvokeAsync("Catalog_ProductModifier_GetSharedProductModifiers", New Object() {token}, Me.Catalog_ProductModifier_GetSharedProductModifiersOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductModifier_GetSharedProductModifiersOperationCompleted(ByVal arg As Object)
        ' As in the other completion handlers, nothing is raised when no handler is subscribed, so
        ' a failure of an unobserved call goes unnoticed.
        If (Not (Me.Catalog_ProductModifier_GetSharedProductModifiersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductModifier_GetSharedProductModifiersCompleted(Me, New Catalog_ProductModifier_GetSharedProductModifiersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductModi"& _ 
        "fier_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductModifier_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductModifier
        ' Sends the token and the bvin string as two wrapped request elements; the reply's return
        ' value lands at results(0) and the returned token at results(1).
        Dim results() As Object = Me.Invoke("Catalog_ProductModifier_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Yields a single ProductModifier rather than an array. If the reply's return element is
        ' empty, the cast gives Nothing, so callers should test for it before use.
        Return CType(results(0),ProductModifier)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductModifier_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The order of the object array must match the order of the service's parameters: token
        ' first, then bvin.
        Return Me.BeginInvoke("Catalog_ProductModifier_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductModifier_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductModifier
        ' Throws here if the remote call failed, so the token below is updated only when the call
        ' succeeded.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductModifier)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Shorter overload that forwards with userState set to Nothing.
        Me.Catalog_ProductModifier_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazy setup as in the other operations; the delegate is created on the first FindByBvin
        ' async call only.
        If (Me.Catalog_ProductModifier_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductModifier_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductModifier_FindByBvinOperationCompleted
        End If
        ' bvin is a string passed ByVal, so changing the caller's variable after this line does
        ' not alter the request.
        Me.InvokeAsync("Catalog_ProductModifier_FindByBvin", New Object() {token, bvin}, Me.Catalog_ProductModifier_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductModifier_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Skipped entirely when no handler is attached to FindByBvinCompleted.
        If (Not (Me.Catalog_ProductModifier_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductModifier_FindByBvinCompleted(Me, New Catalog_ProductModifier_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductModi"& _ 
        "fier_FindSharedByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductModifier_FindSharedByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductModifier()
        ' Returns an array even though it looks up by a single bvin; results(0) is that array and
        ' results(1) the refreshed token.
        Dim results() As Object = Me.Invoke("Catalog_ProductModifier_FindSharedByBvin", New Object() {token, bvin})
        ' The token is assigned before the return, so the caller's token is refreshed even when
        ' the array comes back empty.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductModifier())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductModifier_FindSharedByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the request without blocking. The callback runs when the request completes, and
        ' asyncState comes back through the IAsyncResult's AsyncState.
        Return Me.BeginInvoke("Catalog_ProductModifier_FindSharedByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductModifier_FindSharedByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductModifier()
        ' The results are read with this operation's layout, {array, token}, so only the
        ' IAsyncResult from BeginCatalog_ProductModifier_FindSharedByBvin fits here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductModifier())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_FindSharedByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards to the userState overload with Nothing.
        Me.Catalog_ProductModifier_FindSharedByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_FindSharedByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delegate is created on first use and reused by every later FindSharedByBvin async
        ' call on this proxy instance.
        If (Me.Catalog_ProductModifier_FindSharedByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductModifier_FindSharedByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductModifier_FindSharedByBvinOperationCompleted
        End If
        ' Same request array, {token, bvin}, as the blocking and Begin forms, so all three send
        ' identical messages.
        Me.InvokeAsync("Catalog_ProductModifier_FindSharedByBvin", New Object() {token, bvin}, Me.Catalog_ProductModifier_FindSharedByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductModifier_FindSharedByBvinOperationCompleted(ByVal arg As Object)
        ' Builds event arguments only when FindSharedByBvinCompleted has a subscriber.
        If (Not (Me.Catalog_ProductModifier_FindSharedByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductModifier_FindSharedByBvinCompleted(Me, New Catalog_ProductModifier_FindSharedByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductModi"& _ 
        "fier_RemoveFromProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub Catalog_ProductModifier_RemoveFromProduct(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal instance As ProductModifier)
        ' This operation returns no value, so the reply's out values hold only the ByRef token:
        ' results = {token}.
        Dim results() As Object = Me.Invoke("Catalog_ProductModifier_RemoveFromProduct", New Object() {token, bvin, instance})
        ' The token is at index 0 here, not 1, because there is no return value ahead of it;
        ' reading index 1 as the value-returning methods do would raise an index-out-of-range
        ' error.
        token = CType(results(0),AuthenticationToken)
    End Sub
    
    '''<remarks/>
    Public Function BeginCatalog_ProductModifier_RemoveFromProduct(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal instance As ProductModifier, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Three request values in order: token, bvin, then the ProductModifier instance, which is
        ' serialized in full into the message.
        Return Me.BeginInvoke("Catalog_ProductModifier_RemoveFromProduct", New Object() {token, bvin, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Sub EndCatalog_ProductModifier_RemoveFromProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken)
        ' EndInvoke rethrows a fault from the remote call before the token line is reached.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 0 for the same reason as the blocking form: the reply has no return value.
        token = CType(results(0),AuthenticationToken)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_RemoveFromProductAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal instance As ProductModifier)
        ' Forwards with Nothing as userState.
        Me.Catalog_ProductModifier_RemoveFromProductAsync(token, bvin, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_RemoveFromProductAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal instance As ProductModifier, ByVal userState As Object)
        ' Own delegate field for RemoveFromProduct, set up on the first async call.
        If (Me.Catalog_ProductModifier_RemoveFromProductOperationCompleted Is Nothing) Then
            Me.Catalog_ProductModifier_RemoveFromProductOperationCompleted = AddressOf Me.OnCatalog_ProductModifier_RemoveFromProductOperationCompleted
        End If
        ' Completion is reported only through RemoveFromProductCompleted, and its Results carry
        ' nothing beyond the token.
        Me.InvokeAsync("Catalog_ProductModifier_RemoveFromProduct", New Object() {token, bvin, instance}, Me.Catalog_ProductModifier_RemoveFromProductOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductModifier_RemoveFromProductOperationCompleted(ByVal arg As Object)
        ' Raises only when a handler is attached; otherwise the outcome, including any Error, is
        ' dropped.
        If (Not (Me.Catalog_ProductModifier_RemoveFromProductCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductModifier_RemoveFromProductCompleted(Me, New Catalog_ProductModifier_RemoveFromProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductModi"& _ 
        "fier_MarkAsDeleted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub Catalog_ProductModifier_MarkAsDeleted(ByRef token As AuthenticationToken, ByVal instance As ProductModifier)
        ' Like RemoveFromProduct, this returns nothing, so the reply carries only the token.
        Dim results() As Object = Me.Invoke("Catalog_ProductModifier_MarkAsDeleted", New Object() {token, instance})
        ' Index 0 holds the token because there is no return value before it.
        token = CType(results(0),AuthenticationToken)
    End Sub
    
    '''<remarks/>
    Public Function BeginCatalog_ProductModifier_MarkAsDeleted(ByVal token As AuthenticationToken, ByVal instance As ProductModifier, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The request sends {token, instance}, with the instance serialized whole.
        Return Me.BeginInvoke("Catalog_ProductModifier_MarkAsDeleted", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Sub EndCatalog_ProductModifier_MarkAsDeleted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken)
        ' Rethrows any fault from the remote call, so the token is not refreshed on failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same index-0 layout as the blocking MarkAsDeleted.
        token = CType(results(0),AuthenticationToken)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductModifier)
        ' Overload without userState; forwards Nothing.
        Me.Catalog_ProductModifier_MarkAsDeletedAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductModifier, ByVal userState As Object)
        ' Lazy delegate setup specific to MarkAsDeleted.
        If (Me.Catalog_ProductModifier_MarkAsDeletedOperationCompleted Is Nothing) Then
            Me.Catalog_ProductModifier_MarkAsDeletedOperationCompleted = AddressOf Me.OnCatalog_ProductModifier_MarkAsDeletedOperationCompleted
        End If
        ' Results for the Completed event will contain only the token.
        Me.InvokeAsync("Catalog_ProductModifier_MarkAsDeleted", New Object() {token, instance}, Me.Catalog_ProductModifier_MarkAsDeletedOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductModifier_MarkAsDeletedOperationCompleted(ByVal arg As Object)
        ' Skips event construction when MarkAsDeletedCompleted has no subscribers.
        If (Not (Me.Catalog_ProductModifier_MarkAsDeletedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductModifier_MarkAsDeletedCompleted(Me, New Catalog_ProductModifier_MarkAsDeletedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductModi"& _ 
        "fier_Clone", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductModifier_Clone(ByRef token As AuthenticationToken, ByVal instance As ProductModifier) As ProductChoiceInputBase
        ' The input is a ProductModifier, but the return value at results(0) is typed as
        ' ProductChoiceInputBase, with the token at results(1).
        Dim results() As Object = Me.Invoke("Catalog_ProductModifier_Clone", New Object() {token, instance})
        ' The token is refreshed before the cast below, so a failing cast still leaves the caller
        ' with the new token.
        token = CType(results(1),AuthenticationToken)
        ' CType is a reference conversion here, so the object keeps whatever derived type the
        ' serializer created; callers must cast further to reach members beyond
        ' ProductChoiceInputBase.
        Return CType(results(0),ProductChoiceInputBase)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductModifier_Clone(ByVal token As AuthenticationToken, ByVal instance As ProductModifier, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin sends the same {token, instance} pair as the blocking Clone.
        Return Me.BeginInvoke("Catalog_ProductModifier_Clone", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductModifier_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoiceInputBase
        ' Waits for the call and rethrows its failure if it had one.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same {value, token} layout as the blocking form, so the token is read from index 1.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceInputBase)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ProductModifier)
        ' Forwards with Nothing as userState.
        Me.Catalog_ProductModifier_CloneAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ProductModifier, ByVal userState As Object)
        ' The Clone delegate is created once per proxy instance and reused.
        If (Me.Catalog_ProductModifier_CloneOperationCompleted Is Nothing) Then
            Me.Catalog_ProductModifier_CloneOperationCompleted = AddressOf Me.OnCatalog_ProductModifier_CloneOperationCompleted
        End If
        ' The cloned value reaches the handler only through Results in the Completed event.
        Me.InvokeAsync("Catalog_ProductModifier_Clone", New Object() {token, instance}, Me.Catalog_ProductModifier_CloneOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductModifier_CloneOperationCompleted(ByVal arg As Object)
        ' Raises only when CloneCompleted has a handler.
        If (Not (Me.Catalog_ProductModifier_CloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductModifier_CloneCompleted(Me, New Catalog_ProductModifier_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductModi"& _ 
        "fier_Commit", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductModifier_Commit(ByRef token As AuthenticationToken, ByVal instance As ProductModifier) As Boolean
        ' results holds {Boolean, token} for this call; for example, a True reply gives {True,
        ' token}.
        Dim results() As Object = Me.Invoke("Catalog_ProductModifier_Commit", New Object() {token, instance})
        ' The token is copied back whatever Boolean the service returned.
        token = CType(results(1),AuthenticationToken)
        ' Under VB conversion rules a Nothing value converts to False, so a False result cannot
        ' tell a False reply from a missing one.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductModifier_Commit(ByVal token As AuthenticationToken, ByVal instance As ProductModifier, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the commit without blocking; the result can be read only through
        ' EndCatalog_ProductModifier_Commit.
        Return Me.BeginInvoke("Catalog_ProductModifier_Commit", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductModifier_Commit(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' A fault in the commit surfaces here as an exception, not as a False result.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 holds the token, as in the blocking Commit.
        token = CType(results(1),AuthenticationToken)
        ' Same Boolean conversion as the blocking form, including False when the value is Nothing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As ProductModifier)
        ' Convenience overload that passes Nothing for userState.
        Me.Catalog_ProductModifier_CommitAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As ProductModifier, ByVal userState As Object)
        ' Sets up the Commit completion delegate on first use only.
        If (Me.Catalog_ProductModifier_CommitOperationCompleted Is Nothing) Then
            Me.Catalog_ProductModifier_CommitOperationCompleted = AddressOf Me.OnCatalog_ProductModifier_CommitOperationCompleted
        End If
        ' The Boolean outcome reaches the caller only through Results in CommitCompleted.
        Me.InvokeAsync("Catalog_ProductModifier_Commit", New Object() {token, instance}, Me.Catalog_ProductModifier_CommitOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductModifier_CommitOperationCompleted(ByVal arg As Object)
        ' No CommitCompleted handler means the outcome is never seen by any caller.
        If (Not (Me.Catalog_ProductModifier_CommitCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductModifier_CommitCompleted(Me, New Catalog_ProductModifier_CommitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductPropert"& _ 
        "y_FindByProductType", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperty_FindByProductType(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductProperty()
        ' Product-property lookup: bvin is sent as the second wrapped element, and the reply
        ' yields {ProductProperty array, token}.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperty_FindByProductType", New Object() {token, bvin})
        ' Refreshes the caller's token before returning the array.
        token = CType(results(1),AuthenticationToken)
        ' Nothing is possible here as well as an empty array, so callers should test for both.
        Return CType(results(0),ProductProperty())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductProperty_FindByProductType(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The request array mirrors the blocking form, token then bvin.
        Return Me.BeginInvoke("Catalog_ProductProperty_FindByProductType", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductProperty_FindByProductType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductProperty()
        ' Rethrows a remote failure before any result is read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductProperty())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductProperty_FindByProductTypeAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards to the userState overload with Nothing.
        Me.Catalog_ProductProperty_FindByProductTypeAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductProperty_FindByProductTypeAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Its own delegate field, created on the first FindByProductType async call.
        If (Me.Catalog_ProductProperty_FindByProductTypeOperationCompleted Is Nothing) Then
            Me.Catalog_ProductProperty_FindByProductTypeOperationCompleted = AddressOf Me.OnCatalog_ProductProperty_FindByProductTypeOperationCompleted
        End If
        ' The properties and the refreshed token come back inside the Completed event's Results
        ' rather than through a return value.
        Me.InvokeAsync("Catalog_ProductProperty_FindByProductType", New Object() {token, bvin}, Me.Catalog_ProductProperty_FindByProductTypeOperationCompleted, userState)
    End Sub
    
End Class
