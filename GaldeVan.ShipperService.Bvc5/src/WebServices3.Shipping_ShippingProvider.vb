' Calls the remote service's shipping-provider operations from the client side. Each operation has
' a synchronous form, a Begin/End pair and an event-based form, and all of them go through the
' SoapHttpClientProtocol base class. Every form packs its arguments into an object array in the
' order the service message declares. The reply comes back as an object array with the return
' value at index 0 and the updated authentication token at index 1. The synchronous and End
' methods copy that token back through a ByRef parameter. The event-based forms share one lazily
' created completion delegate per operation, and a private handler turns each reply into a typed
' Completed event.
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
    ''' Starts OptimizeGroups without blocking. The IAsyncResult it returns must later be passed to
    ''' EndShipping_ShippingProvider_OptimizeGroups to get the groups and the refreshed token.
    ''' callback runs when the reply arrives, and asyncState can be read back from the IAsyncResult.
    ''' </summary>
    Public Function BeginShipping_ShippingProvider_OptimizeGroups(ByVal token As AuthenticationToken, ByVal provider As ShippingProvider, ByVal packages() As ShippingGroup, ByVal maxWeight As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' token goes out by value here, so the server's updated token is only available from the
        ' matching End call.
        Return Me.BeginInvoke("Shipping_ShippingProvider_OptimizeGroups", New Object() {token, provider, packages, maxWeight}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Finishes a call started by BeginShipping_ShippingProvider_OptimizeGroups and blocks if the
    ''' reply has not yet arrived. Server and transport failures surface here as exceptions, not in
    ''' the Begin call.
    ''' </summary>
    Public Function EndShipping_ShippingProvider_OptimizeGroups(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingGroup()
        ' The response parts follow the service method's signature: index 0 is the return value,
        ' and index 1 is the token because token is its only ByRef parameter.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Overwrites the caller's token variable with the one the server returned, so the next
        ' call sends the refreshed token.
        token = CType(results(1),AuthenticationToken)
        ' If the service answers with two groups, results(0) is a two-element ShippingGroup array;
        ' CType only changes its static type, it does not copy it.
        Return CType(results(0),ShippingGroup())
    End Function
    
    ''' <summary>
    ''' Overload without userState; it passes Nothing, so handlers of the Completed event cannot
    ''' tell this call apart from other pending calls by their state.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_OptimizeGroupsAsync(ByVal token As AuthenticationToken, ByVal provider As ShippingProvider, ByVal packages() As ShippingGroup, ByVal maxWeight As Decimal)
        Me.Shipping_ShippingProvider_OptimizeGroupsAsync(token, provider, packages, maxWeight, Nothing)
    End Sub
    
    ''' <summary>
    ''' Returns at once. The outcome arrives through the
    ''' Shipping_ShippingProvider_OptimizeGroupsCompleted event instead of a return value, and
    ''' errors are reported there rather than thrown.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_OptimizeGroupsAsync(ByVal token As AuthenticationToken, ByVal provider As ShippingProvider, ByVal packages() As ShippingGroup, ByVal maxWeight As Decimal, ByVal userState As Object)
        ' The completion delegate is created on first use and kept in the field, so later calls
        ' reuse the same instance.
        If (Me.Shipping_ShippingProvider_OptimizeGroupsOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingProvider_OptimizeGroupsOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_OptimizeGroupsOperationCompleted
        End If
        ' InvokeAsync captures the caller's synchronization context, so in a UI application the
        ' handler and the event run on the calling thread. A non-Nothing userState should be
        ' unique among this proxy's pending calls, because it is also the key CancelAsync uses to
        ' cancel one of them.
        Me.InvokeAsync("Shipping_ShippingProvider_OptimizeGroups", New Object() {token, provider, packages, maxWeight}, Me.Shipping_ShippingProvider_OptimizeGroupsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' arg is typed as Object by the callback signature, so it is cast back to the
    ''' InvokeCompletedEventArgs that InvokeAsync supplies.
    ''' </summary>
    Private Sub OnShipping_ShippingProvider_OptimizeGroupsOperationCompleted(ByVal arg As Object)
        ' The hidden event field is Nothing while no handler is attached, and checking it skips
        ' building arguments that nobody would read.
        If (Not (Me.Shipping_ShippingProvider_OptimizeGroupsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are carried over unchanged. A handler should
            ' test Error and Cancelled before reading the result, because a failed or cancelled
            ' call has no usable reply.
            RaiseEvent Shipping_ShippingProvider_OptimizeGroupsCompleted(Me, New Shipping_ShippingProvider_OptimizeGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Document/literal wrapped binding. The first argument is the SOAPAction header value, and
    ''' both namespaces must match the service's schema, or the server will reject the request or
    ''' the proxy will fail to read the reply.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingProvider_OptimizeSingleGroup", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingProvider_OptimizeSingleGroup(ByRef token As AuthenticationToken, ByVal provider As ShippingProvider, ByVal p As ShippingGroup, ByVal maxWeight As Decimal, ByVal result() As ShippingGroup) As Boolean
        ' result() is passed by value, so the array is serialized into the request but nothing the
        ' server does to it comes back. Only the Boolean and the token are returned.
        Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_OptimizeSingleGroup", New Object() {token, provider, p, maxWeight, result})
        ' token is the only ByRef parameter, so it sits at index 1; the ByVal result array adds no
        ' slot to the response.
        token = CType(results(1),AuthenticationToken)
        ' results(0) holds the boxed Boolean read from the response, and CType unboxes it.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The five-slot argument array must keep the same order as the synchronous Invoke above, since
    ''' the base class maps values onto message parameters by position.
    ''' </summary>
    Public Function BeginShipping_ShippingProvider_OptimizeSingleGroup(ByVal token As AuthenticationToken, ByVal provider As ShippingProvider, ByVal p As ShippingGroup, ByVal maxWeight As Decimal, ByVal result() As ShippingGroup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Shipping_ShippingProvider_OptimizeSingleGroup", New Object() {token, provider, p, maxWeight, result}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Use this only with an IAsyncResult from BeginShipping_ShippingProvider_OptimizeSingleGroup.
    ''' Its results have the same layout as the synchronous call, with the Boolean at 0 and the
    ''' token at 1.
    ''' </summary>
    Public Function EndShipping_ShippingProvider_OptimizeSingleGroup(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards to the full overload with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_OptimizeSingleGroupAsync(ByVal token As AuthenticationToken, ByVal provider As ShippingProvider, ByVal p As ShippingGroup, ByVal maxWeight As Decimal, ByVal result() As ShippingGroup)
        Me.Shipping_ShippingProvider_OptimizeSingleGroupAsync(token, provider, p, maxWeight, result, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based OptimizeSingleGroup. As in the synchronous form, the result array is sent but
    ''' not returned.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_OptimizeSingleGroupAsync(ByVal token As AuthenticationToken, ByVal provider As ShippingProvider, ByVal p As ShippingGroup, ByVal maxWeight As Decimal, ByVal result() As ShippingGroup, ByVal userState As Object)
        ' The delegate is created once per proxy instance, on the first asynchronous call of this
        ' operation.
        If (Me.Shipping_ShippingProvider_OptimizeSingleGroupOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingProvider_OptimizeSingleGroupOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_OptimizeSingleGroupOperationCompleted
        End If
        ' The Completed event's results hold only the Boolean and the token; the result array is
        ' not written back.
        Me.InvokeAsync("Shipping_ShippingProvider_OptimizeSingleGroup", New Object() {token, provider, p, maxWeight, result}, Me.Shipping_ShippingProvider_OptimizeSingleGroupOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingProvider_OptimizeSingleGroupOperationCompleted(ByVal arg As Object)
        ' The body runs only if a handler is attached; otherwise the completed reply is dropped.
        If (Not (Me.Shipping_ShippingProvider_OptimizeSingleGroupCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Shipping_ShippingProvider_OptimizeSingleGroupCompleted(Me, New Shipping_ShippingProvider_OptimizeSingleGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The &amp; splits the SOAPAction only across source lines. The joined constant must equal the
    ''' service's FindByBvin action exactly.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingProvider_FindBy" & _ 
        "Bvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingProvider_FindByBvin(ByRef token As AuthenticationToken, ByVal providerId As String) As ShippingProvider
        ' In wrapped style each value is written as an element named after its VB parameter, so
        ' renaming providerId changes the element name on the wire.
        Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_FindByBvin", New Object() {token, providerId})
        token = CType(results(1),AuthenticationToken)
        ' If results(0) is Nothing, CType passes Nothing through, so callers should check for it
        ' before using the provider.
        Return CType(results(0),ShippingProvider)
    End Function
    
    ''' <summary>
    ''' Non-blocking FindByBvin. The token sent is the caller's current one, and the refreshed token
    ''' comes from EndShipping_ShippingProvider_FindByBvin.
    ''' </summary>
    Public Function BeginShipping_ShippingProvider_FindByBvin(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Shipping_ShippingProvider_FindByBvin", New Object() {token, providerId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Blocks until the reply is in, then returns the provider and writes the new token into the
    ''' caller's variable.
    ''' </summary>
    Public Function EndShipping_ShippingProvider_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingProvider
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ShippingProvider)
    End Function
    
    ''' <summary>
    ''' Forwards to the overload below with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal providerId As String)
        Me.Shipping_ShippingProvider_FindByBvinAsync(token, providerId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based FindByBvin; the outcome arrives through
    ''' Shipping_ShippingProvider_FindByBvinCompleted.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal userState As Object)
        If (Me.Shipping_ShippingProvider_FindByBvinOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingProvider_FindByBvinOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_FindByBvinOperationCompleted
        End If
        ' The two-slot array must match the order used by the synchronous and Begin forms.
        Me.InvokeAsync("Shipping_ShippingProvider_FindByBvin", New Object() {token, providerId}, Me.Shipping_ShippingProvider_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingProvider_FindByBvinOperationCompleted(ByVal arg As Object)
        ' The event is raised only when a handler is attached.
        If (Not (Me.Shipping_ShippingProvider_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Shipping_ShippingProvider_FindByBvinCompleted(Me, New Shipping_ShippingProvider_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same binding as the other operations, with the SOAPAction for FindName.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingProvider_FindNa" & _ 
        "me", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingProvider_FindName(ByRef token As AuthenticationToken, ByVal bvin As String) As String
        ' Uses the same two-slot layout as FindByBvin, but the string goes out as an element named
        ' bvin, the name this operation's message declares.
        Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_FindName", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The string is returned as received, and a Nothing in results(0) stays Nothing.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Begins FindName. Pair it with EndShipping_ShippingProvider_FindName to get the string and
    ''' the updated token.
    ''' </summary>
    Public Function BeginShipping_ShippingProvider_FindName(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Shipping_ShippingProvider_FindName", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the reply of a FindName call, with the string at index 0 and the token at index 1.
    ''' </summary>
    Public Function EndShipping_ShippingProvider_FindName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards to the full overload with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_FindNameAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Shipping_ShippingProvider_FindNameAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based FindName, reported through Shipping_ShippingProvider_FindNameCompleted.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_FindNameAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Shipping_ShippingProvider_FindNameOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingProvider_FindNameOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_FindNameOperationCompleted
        End If
        Me.InvokeAsync("Shipping_ShippingProvider_FindName", New Object() {token, bvin}, Me.Shipping_ShippingProvider_FindNameOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingProvider_FindNameOperationCompleted(ByVal arg As Object)
        ' The arguments are built only when a handler is attached.
        If (Not (Me.Shipping_ShippingProvider_FindNameCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Shipping_ShippingProvider_FindNameCompleted(Me, New Shipping_ShippingProvider_FindNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' SOAPAction and namespaces for FindSupportsTracking; the action constant is split across two
    ''' lines.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingProvider_FindSu" & _ 
        "pportsTracking", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingProvider_FindSupportsTracking(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String) As Boolean
        ' Three slots in order: token, bvin, shippingMethodId. Swapping the two strings would
        ' still serialize without error but would send each value in the other's element.
        Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_FindSupportsTracking", New Object() {token, bvin, shippingMethodId})
        token = CType(results(1),AuthenticationToken)
        ' For example, if the server replies true, results(0) holds a boxed True and the method
        ' returns True.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begins FindSupportsTracking with the same three-slot order as the synchronous form.
    ''' </summary>
    Public Function BeginShipping_ShippingProvider_FindSupportsTracking(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Shipping_ShippingProvider_FindSupportsTracking", New Object() {token, bvin, shippingMethodId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Rethrows any failure of the call and returns the Boolean and refreshed token.
    ''' </summary>
    Public Function EndShipping_ShippingProvider_FindSupportsTracking(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards to the full overload with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_FindSupportsTrackingAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String)
        Me.Shipping_ShippingProvider_FindSupportsTrackingAsync(token, bvin, shippingMethodId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based FindSupportsTracking. Its delegate field is separate from the other operations',
    ''' so each operation's completions reach only its own event.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_FindSupportsTrackingAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String, ByVal userState As Object)
        If (Me.Shipping_ShippingProvider_FindSupportsTrackingOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingProvider_FindSupportsTrackingOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_FindSupportsTrackingOperationCompleted
        End If
        Me.InvokeAsync("Shipping_ShippingProvider_FindSupportsTracking", New Object() {token, bvin, shippingMethodId}, Me.Shipping_ShippingProvider_FindSupportsTrackingOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingProvider_FindSupportsTrackingOperationCompleted(ByVal arg As Object)
        ' The event fires only when handlers are attached.
        If (Not (Me.Shipping_ShippingProvider_FindSupportsTrackingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Shipping_ShippingProvider_FindSupportsTrackingCompleted(Me, New Shipping_ShippingProvider_FindSupportsTrackingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' SOAPAction for FindRequiredPostalCodeTracking. Like the other operations, it must match the
    ''' server's action exactly.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingProvider_FindRe" & _ 
        "quiredPostalCodeTracking", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingProvider_FindRequiredPostalCodeTracking(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String) As Boolean
        ' Same token, bvin, shippingMethodId order as FindSupportsTracking; only the action name
        ' differs.
        Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_FindRequiredPostalCodeTracking", New Object() {token, bvin, shippingMethodId})
        token = CType(results(1),AuthenticationToken)
        ' The reply's Boolean arrives at index 0 and the token at index 1.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begins the postal-code query; pair it with
    ''' EndShipping_ShippingProvider_FindRequiredPostalCodeTracking.
    ''' </summary>
    Public Function BeginShipping_ShippingProvider_FindRequiredPostalCodeTracking(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Shipping_ShippingProvider_FindRequiredPostalCodeTracking", New Object() {token, bvin, shippingMethodId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Blocks if needed, then copies back the token and returns the Boolean.
    ''' </summary>
    Public Function EndShipping_ShippingProvider_FindRequiredPostalCodeTracking(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards to the full overload with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_FindRequiredPostalCodeTrackingAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String)
        Me.Shipping_ShippingProvider_FindRequiredPostalCodeTrackingAsync(token, bvin, shippingMethodId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form, reported through
    ''' Shipping_ShippingProvider_FindRequiredPostalCodeTrackingCompleted.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_FindRequiredPostalCodeTrackingAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String, ByVal userState As Object)
        If (Me.Shipping_ShippingProvider_FindRequiredPostalCodeTrackingOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingProvider_FindRequiredPostalCodeTrackingOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_FindRequiredPostalCodeTrackingOperationCompleted
        End If
        Me.InvokeAsync("Shipping_ShippingProvider_FindRequiredPostalCodeTracking", New Object() {token, bvin, shippingMethodId}, Me.Shipping_ShippingProvider_FindRequiredPostalCodeTrackingOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingProvider_FindRequiredPostalCodeTrackingOperationCompleted(ByVal arg As Object)
        ' Raised only when a handler is attached. The typed args carry Error and Cancelled so a
        ' handler can skip reading a failed result.
        If (Not (Me.Shipping_ShippingProvider_FindRequiredPostalCodeTrackingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Shipping_ShippingProvider_FindRequiredPostalCodeTrackingCompleted(Me, New Shipping_ShippingProvider_FindRequiredPostalCodeTrackingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' SOAPAction for FindRequiresCity, again split across two source lines.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingProvider_FindRe" & _ 
        "quiresCity", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingProvider_FindRequiresCity(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String) As Boolean
        ' Same three-slot argument order as the other Find queries.
        Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_FindRequiresCity", New Object() {token, bvin, shippingMethodId})
        token = CType(results(1),AuthenticationToken)
        ' results(0) is unboxed to the Boolean the service returned.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begins FindRequiresCity; the token sent is the caller's current value.
    ''' </summary>
    Public Function BeginShipping_ShippingProvider_FindRequiresCity(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Shipping_ShippingProvider_FindRequiresCity", New Object() {token, bvin, shippingMethodId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Ends FindRequiresCity and hands back the refreshed token through the ByRef parameter.
    ''' </summary>
    Public Function EndShipping_ShippingProvider_FindRequiresCity(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards to the full overload with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_FindRequiresCityAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String)
        Me.Shipping_ShippingProvider_FindRequiresCityAsync(token, bvin, shippingMethodId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based FindRequiresCity; its delegate is created on first use and then reused.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_FindRequiresCityAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String, ByVal userState As Object)
        If (Me.Shipping_ShippingProvider_FindRequiresCityOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingProvider_FindRequiresCityOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_FindRequiresCityOperationCompleted
        End If
        Me.InvokeAsync("Shipping_ShippingProvider_FindRequiresCity", New Object() {token, bvin, shippingMethodId}, Me.Shipping_ShippingProvider_FindRequiresCityOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingProvider_FindRequiresCityOperationCompleted(ByVal arg As Object)
        ' The event is raised only when a handler is attached.
        If (Not (Me.Shipping_ShippingProvider_FindRequiresCityCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Shipping_ShippingProvider_FindRequiresCityCompleted(Me, New Shipping_ShippingProvider_FindRequiresCityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' SOAPAction and namespaces for FindRequiresState.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingProvider_FindRe" & _ 
        "quiresState", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingProvider_FindRequiresState(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String) As Boolean
        ' Arguments go in the order token, bvin, shippingMethodId, as in the other Find queries.
        Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_FindRequiresState", New Object() {token, bvin, shippingMethodId})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean comes from results(0) after the token has been copied from results(1).
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begins FindRequiresState; pair it with EndShipping_ShippingProvider_FindRequiresState.
    ''' </summary>
    Public Function BeginShipping_ShippingProvider_FindRequiresState(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Shipping_ShippingProvider_FindRequiresState", New Object() {token, bvin, shippingMethodId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Ends FindRequiresState, rethrowing any failure, and returns the Boolean with the updated
    ''' token.
    ''' </summary>
    Public Function EndShipping_ShippingProvider_FindRequiresState(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards to the four-argument overload with Nothing as userState, so this call cannot be
    ''' singled out by state.
    ''' </summary>
    Public Overloads Sub Shipping_ShippingProvider_FindRequiresStateAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String)
        Me.Shipping_ShippingProvider_FindRequiresStateAsync(token, bvin, shippingMethodId, Nothing)
    End Sub
    
End Class
