' Sends a set of order operations to a remote service as SOAP document-literal calls over HTTP,
' through the base SoapHttpClientProtocol. The operations cover shipping rates, payment and
' shipping status, status moves, cart cleanup, replacement tags and item copying. Most operations
' come in three call styles that pass the same ordered argument array under the operation's name:
' a blocking call through Invoke, a Begin/End pair through BeginInvoke and EndInvoke, and
' event-based Async overloads through InvokeAsync. Blocking and End methods read the reply array
' as return value at index 0 and the echoed authentication token at index 1, and write that token
' back into the caller's ByRef variable. Each Async path keeps one completion delegate per
' operation, created on first use and then reused, and that delegate raises the operation's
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
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_ApplyShippingRateAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal r As ShippingRate, ByVal userState As Object)
        ' The completion delegate is created only while the field is still Nothing, so later calls
        ' reuse one delegate instance instead of allocating a new one per request.
        If (Me.Orders_Order_ApplyShippingRateOperationCompleted Is Nothing) Then
            Me.Orders_Order_ApplyShippingRateOperationCompleted = AddressOf Me.OnOrders_Order_ApplyShippingRateOperationCompleted
        End If
        ' Arguments go in the order the service expects: token, order, rate. userState is carried
        ' with the call and handed back unchanged in the completion event args, so one handler can
        ' tell overlapping calls apart. No token is written back here, because reply values reach
        ' the caller only through the event.
        Me.InvokeAsync("Orders_Order_ApplyShippingRate", New Object() {token, instance, r}, Me.Orders_Order_ApplyShippingRateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The base class calls this when the asynchronous request ends. arg is the
    ''' InvokeCompletedEventArgs it built, which is why the cast below is expected to hold.
    ''' </summary>
    Private Sub OnOrders_Order_ApplyShippingRateOperationCompleted(ByVal arg As Object)
        ' Building the event args is skipped when nobody has subscribed. RaiseEvent would do
        ' nothing in that case anyway, so the check only saves the allocation.
        If (Not (Me.Orders_Order_ApplyShippingRateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied through as received. A failed
            ' call does not throw here; its exception travels to handlers in Error.
            RaiseEvent Orders_Order_ApplyShippingRateCompleted(Me, New Orders_Order_ApplyShippingRateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_Payme"& _ 
        "ntSummary", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_PaymentSummary(ByRef token As AuthenticationToken, ByVal instance As Order) As OrderPaymentSummary
        ' Invoke blocks until the reply arrives. A SOAP fault or transport failure is thrown as an
        ' exception, so the two lines below run only on success.
        Dim results() As Object = Me.Invoke("Orders_Order_PaymentSummary", New Object() {token, instance})
        ' The reply array puts the return value first and the ByRef token second. Whatever token
        ' comes back replaces the caller's variable, and if the reply slot is Nothing the caller's
        ' token becomes Nothing too.
        token = CType(results(1),AuthenticationToken)
        ' CType converts the boxed result. Nothing passes through as Nothing, while a value of
        ' another type would throw InvalidCastException.
        Return CType(results(0),OrderPaymentSummary)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_PaymentSummary(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking and returns at once. The token goes in by value
        ' here, so a token sent back by the service is only available by passing the returned
        ' IAsyncResult to the End method.
        Return Me.BeginInvoke("Orders_Order_PaymentSummary", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_PaymentSummary(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As OrderPaymentSummary
        ' EndInvoke waits if the request has not finished and rethrows any error it hit, so
        ' failures surface here and not in the AsyncCallback.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Uses the same reply layout as the blocking call: result at index 0, token at index 1.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),OrderPaymentSummary)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_PaymentSummaryAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        ' Forwards with Nothing as userState, so the Completed event carries Nothing and cannot
        ' tell several of these concurrent calls apart.
        Me.Orders_Order_PaymentSummaryAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_PaymentSummaryAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        ' Same lazy, once-only creation of the completion delegate as the other Async overloads,
        ' with this operation's own field.
        If (Me.Orders_Order_PaymentSummaryOperationCompleted Is Nothing) Then
            Me.Orders_Order_PaymentSummaryOperationCompleted = AddressOf Me.OnOrders_Order_PaymentSummaryOperationCompleted
        End If
        ' The argument array must match the blocking call's order, token then order, because the
        ' same operation name and parameter layout are used.
        Me.InvokeAsync("Orders_Order_PaymentSummary", New Object() {token, instance}, Me.Orders_Order_PaymentSummaryOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the base class's completion args for the payment summary request and turns them
    ''' into the typed event.
    ''' </summary>
    Private Sub OnOrders_Order_PaymentSummaryOperationCompleted(ByVal arg As Object)
        ' Skips the event entirely when no handler is attached, so the completion goes unobserved.
        If (Not (Me.Orders_Order_PaymentSummaryCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The reply values, any error and the cancel flag are handed over as received, and
            ' nothing is thrown here.
            RaiseEvent Orders_Order_PaymentSummaryCompleted(Me, New Orders_Order_PaymentSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_Evalua"& _ 
        "tePaymentStatus", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_EvaluatePaymentStatus(ByRef token As AuthenticationToken, ByVal instance As Order) As OrderPaymentStatus
        ' Blocking call that sends the order and waits for the status reply. Faults surface as
        ' exceptions before the results are read.
        Dim results() As Object = Me.Invoke("Orders_Order_EvaluatePaymentStatus", New Object() {token, instance})
        ' Writes the returned token back to the caller, including Nothing if the service sent
        ' none.
        token = CType(results(1),AuthenticationToken)
        ' Result sits at index 0, and Nothing is returned as is.
        Return CType(results(0),OrderPaymentStatus)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_EvaluatePaymentStatus(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Asynchronous start of the same request. Pair it with
        ' EndOrders_Order_EvaluatePaymentStatus to get both the status and the returned token.
        Return Me.BeginInvoke("Orders_Order_EvaluatePaymentStatus", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_EvaluatePaymentStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As OrderPaymentStatus
        ' Blocks until completion if needed and rethrows the request's error, if any.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),OrderPaymentStatus)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_EvaluatePaymentStatusAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        ' Uses Nothing as userState, so the Completed event carries no caller state.
        Me.Orders_Order_EvaluatePaymentStatusAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_EvaluatePaymentStatusAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        ' The delegate field is filled once and reused for every later asynchronous request of
        ' this operation.
        If (Me.Orders_Order_EvaluatePaymentStatusOperationCompleted Is Nothing) Then
            Me.Orders_Order_EvaluatePaymentStatusOperationCompleted = AddressOf Me.OnOrders_Order_EvaluatePaymentStatusOperationCompleted
        End If
        ' userState is echoed back in the event args, letting handlers match replies to requests.
        Me.InvokeAsync("Orders_Order_EvaluatePaymentStatus", New Object() {token, instance}, Me.Orders_Order_EvaluatePaymentStatusOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion hook that converts the base class's args into this operation's typed event args.
    ''' </summary>
    Private Sub OnOrders_Order_EvaluatePaymentStatusOperationCompleted(ByVal arg As Object)
        ' Without subscribers, the result of the asynchronous request is discarded.
        If (Not (Me.Orders_Order_EvaluatePaymentStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are passed along unchanged, so handlers must check them before
            ' using Results.
            RaiseEvent Orders_Order_EvaluatePaymentStatusCompleted(Me, New Orders_Order_EvaluatePaymentStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_Evalua"& _ 
        "teShippingStatus", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_EvaluateShippingStatus(ByRef token As AuthenticationToken, ByVal instance As Order) As OrderShippingStatus
        ' Blocking call for the shipping status. The order is sent as a parameter and the reply is
        ' read below.
        Dim results() As Object = Me.Invoke("Orders_Order_EvaluateShippingStatus", New Object() {token, instance})
        ' Index 1 of the reply holds the token, which overwrites the caller's ByRef variable.
        token = CType(results(1),AuthenticationToken)
        ' Index 0 holds the shipping status result, converted with CType.
        Return CType(results(0),OrderShippingStatus)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_EvaluateShippingStatus(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start, where the caller supplies the callback and state. The token is only
        ' returned through the End method.
        Return Me.BeginInvoke("Orders_Order_EvaluateShippingStatus", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_EvaluateShippingStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As OrderShippingStatus
        ' EndInvoke rethrows any failure of the request, so callers handle errors at this point.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),OrderShippingStatus)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_EvaluateShippingStatusAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        ' Shorthand overload that passes Nothing for userState.
        Me.Orders_Order_EvaluateShippingStatusAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_EvaluateShippingStatusAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        ' The delegate is created lazily, so the first asynchronous call pays the small setup
        ' cost.
        If (Me.Orders_Order_EvaluateShippingStatusOperationCompleted Is Nothing) Then
            Me.Orders_Order_EvaluateShippingStatusOperationCompleted = AddressOf Me.OnOrders_Order_EvaluateShippingStatusOperationCompleted
        End If
        ' Same operation name and argument order as the blocking call. Completion is signalled
        ' through the shared delegate field.
        Me.InvokeAsync("Orders_Order_EvaluateShippingStatus", New Object() {token, instance}, Me.Orders_Order_EvaluateShippingStatusOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Bridges the untyped completion arg into the shipping status Completed event.
    ''' </summary>
    Private Sub OnOrders_Order_EvaluateShippingStatusOperationCompleted(ByVal arg As Object)
        ' Returns without raising anything when no handler is attached.
        If (Not (Me.Orders_Order_EvaluateShippingStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Copies all four completion fields across unchanged.
            RaiseEvent Orders_Order_EvaluateShippingStatusCompleted(Me, New Orders_Order_EvaluateShippingStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_Cleanup"& _ 
        "Carts", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_CleanupCarts(ByRef token As AuthenticationToken, ByVal State As Object) As Boolean
        ' State is typed Object and passed through as given, so the serializer decides at call
        ' time how to write it. A type it cannot handle fails then, not at compile time.
        Dim results() As Object = Me.Invoke("Orders_Order_CleanupCarts", New Object() {token, State})
        ' Token write-back follows the same rule as every other blocking call here.
        token = CType(results(1),AuthenticationToken)
        ' CType to Boolean turns Nothing into False, so a missing result reads as False and does
        ' not throw.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_CleanupCarts(ByVal token As AuthenticationToken, ByVal State As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the cleanup without blocking, and State is sent exactly as in the blocking call.
        ' asyncState is a separate value that belongs to the caller and is not sent to the
        ' service.
        Return Me.BeginInvoke("Orders_Order_CleanupCarts", New Object() {token, State}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_CleanupCarts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for completion and rethrows any error from the cleanup request.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' A Nothing result becomes False here, just as in the blocking version.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_CleanupCartsAsync(ByVal token As AuthenticationToken, ByVal State As Object)
        ' Forwards with Nothing as userState.
        Me.Orders_Order_CleanupCartsAsync(token, State, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_CleanupCartsAsync(ByVal token As AuthenticationToken, ByVal State As Object, ByVal userState As Object)
        ' The completion delegate for cleanup is created once and then reused.
        If (Me.Orders_Order_CleanupCartsOperationCompleted Is Nothing) Then
            Me.Orders_Order_CleanupCartsOperationCompleted = AddressOf Me.OnOrders_Order_CleanupCartsOperationCompleted
        End If
        ' Note the two state values. State is sent to the service as an argument, while userState
        ' only comes back in the event args.
        Me.InvokeAsync("Orders_Order_CleanupCarts", New Object() {token, State}, Me.Orders_Order_CleanupCartsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion hook for the cleanup request.
    ''' </summary>
    Private Sub OnOrders_Order_CleanupCartsOperationCompleted(ByVal arg As Object)
        ' The event is raised only when a handler exists.
        If (Not (Me.Orders_Order_CleanupCartsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw results array is passed on, so the Boolean result and the token stay at
            ' their reply positions inside it.
            RaiseEvent Orders_Order_CleanupCartsCompleted(Me, New Orders_Order_CleanupCartsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_Replace"& _ 
        "mentTags", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_ReplacementTags(ByRef token As AuthenticationToken, ByVal instance As Order) As EmailTemplateTag()
        ' Blocking request for the tag list of the given order.
        Dim results() As Object = Me.Invoke("Orders_Order_ReplacementTags", New Object() {token, instance})
        ' Replaces the caller's token with the one from the reply.
        token = CType(results(1),AuthenticationToken)
        ' The array cast keeps Nothing as Nothing, so callers need to handle a Nothing array as
        ' well as an empty one.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_ReplacementTags(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Asynchronous start. The tag array and the token come back through
        ' EndOrders_Order_ReplacementTags.
        Return Me.BeginInvoke("Orders_Order_ReplacementTags", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_ReplacementTags(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EmailTemplateTag()
        ' Blocks if still running and rethrows the request's failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same index-0 array result as the blocking call, with Nothing passed through.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        ' Overload that passes Nothing for userState.
        Me.Orders_Order_ReplacementTagsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        ' Creates this operation's completion delegate only on first use.
        If (Me.Orders_Order_ReplacementTagsOperationCompleted Is Nothing) Then
            Me.Orders_Order_ReplacementTagsOperationCompleted = AddressOf Me.OnOrders_Order_ReplacementTagsOperationCompleted
        End If
        ' Sends token and order in the same order as the blocking call.
        Me.InvokeAsync("Orders_Order_ReplacementTags", New Object() {token, instance}, Me.Orders_Order_ReplacementTagsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the untyped completion into the ReplacementTags Completed event.
    ''' </summary>
    Private Sub OnOrders_Order_ReplacementTagsOperationCompleted(ByVal arg As Object)
        ' If no handler is attached, the reply is dropped.
        If (Not (Me.Orders_Order_ReplacementTagsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The error and cancel state go to handlers as received.
            RaiseEvent Orders_Order_ReplacementTagsCompleted(Me, New Orders_Order_ReplacementTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_MoveToN"& _ 
        "extStatus", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_MoveToNextStatus(ByRef token As AuthenticationToken, ByVal instance As Order) As Boolean
        ' Blocking request that moves the order's status forward. The Boolean result at index 0 is
        ' what reports the outcome.
        Dim results() As Object = Me.Invoke("Orders_Order_MoveToNextStatus", New Object() {token, instance})
        ' Token write-back happens before the result is returned, so the caller's token is updated
        ' even when the result is False.
        token = CType(results(1),AuthenticationToken)
        ' Nothing in the result slot is returned as False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_MoveToNextStatus(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start of the forward status move.
        Return Me.BeginInvoke("Orders_Order_MoveToNextStatus", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_MoveToNextStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke rethrows failures, so a False return from the End method is a reply from the
        ' service and not a transport error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same Boolean conversion as the blocking call.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_MoveToNextStatusAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        ' Shorthand overload with Nothing as userState.
        Me.Orders_Order_MoveToNextStatusAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_MoveToNextStatusAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        ' Lazy, once-only setup of the completion delegate for forward moves.
        If (Me.Orders_Order_MoveToNextStatusOperationCompleted Is Nothing) Then
            Me.Orders_Order_MoveToNextStatusOperationCompleted = AddressOf Me.OnOrders_Order_MoveToNextStatusOperationCompleted
        End If
        ' Sends token and order, and the outcome arrives later through MoveToNextStatusCompleted.
        Me.InvokeAsync("Orders_Order_MoveToNextStatus", New Object() {token, instance}, Me.Orders_Order_MoveToNextStatusOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion hook for the forward status move.
    ''' </summary>
    Private Sub OnOrders_Order_MoveToNextStatusOperationCompleted(ByVal arg As Object)
        ' Skips raising the event when there are no handlers.
        If (Not (Me.Orders_Order_MoveToNextStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the raw completion data to the typed event args.
            RaiseEvent Orders_Order_MoveToNextStatusCompleted(Me, New Orders_Order_MoveToNextStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_MoveToP"& _ 
        "reviousStatus", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_MoveToPreviousStatus(ByRef token As AuthenticationToken, ByVal instance As Order) As Boolean
        ' Blocking request that moves the order's status back. Its reply layout matches the
        ' forward move.
        Dim results() As Object = Me.Invoke("Orders_Order_MoveToPreviousStatus", New Object() {token, instance})
        ' Writes the returned token into the caller's variable.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean outcome at index 0, with Nothing read as False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_MoveToPreviousStatus(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start of the backward status move.
        Return Me.BeginInvoke("Orders_Order_MoveToPreviousStatus", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_MoveToPreviousStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for completion and rethrows any error from the request.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Converts the result exactly as the blocking version does.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_MoveToPreviousStatusAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        ' Forwards with Nothing for userState.
        Me.Orders_Order_MoveToPreviousStatusAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_MoveToPreviousStatusAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        ' Creates this operation's completion delegate only once.
        If (Me.Orders_Order_MoveToPreviousStatusOperationCompleted Is Nothing) Then
            Me.Orders_Order_MoveToPreviousStatusOperationCompleted = AddressOf Me.OnOrders_Order_MoveToPreviousStatusOperationCompleted
        End If
        ' Token and order are sent in the same order as the blocking call.
        Me.InvokeAsync("Orders_Order_MoveToPreviousStatus", New Object() {token, instance}, Me.Orders_Order_MoveToPreviousStatusOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion hook for the backward status move.
    ''' </summary>
    Private Sub OnOrders_Order_MoveToPreviousStatusOperationCompleted(ByVal arg As Object)
        ' Returns early when no handler is listening.
        If (Not (Me.Orders_Order_MoveToPreviousStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, error, cancel flag and state are handed on unchanged.
            RaiseEvent Orders_Order_MoveToPreviousStatusCompleted(Me, New Orders_Order_MoveToPreviousStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_CopyIte"& _ 
        "msTo", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_CopyItemsTo(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal destinationOrder As Order) As Boolean
        ' Arguments are token, source order and destination order, in that order. Swapping the two
        ' orders changes which one is the source of the items.
        Dim results() As Object = Me.Invoke("Orders_Order_CopyItemsTo", New Object() {token, instance, destinationOrder})
        ' The reply still puts the token at index 1, even though this call sends three arguments.
        token = CType(results(1),AuthenticationToken)
        ' A Boolean outcome, where a missing value reads as False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_CopyItemsTo(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal destinationOrder As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start, with the source order before the destination order as in the
        ' blocking call.
        Return Me.BeginInvoke("Orders_Order_CopyItemsTo", New Object() {token, instance, destinationOrder}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_CopyItemsTo(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks if needed and rethrows any failure of the copy request.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same Boolean conversion as the blocking version.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_CopyItemsToAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal destinationOrder As Order)
        ' Forwards all three arguments with Nothing as userState.
        Me.Orders_Order_CopyItemsToAsync(token, instance, destinationOrder, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_CopyItemsToAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal destinationOrder As Order, ByVal userState As Object)
        ' Lazy, once-only creation of the completion delegate for the copy operation.
        If (Me.Orders_Order_CopyItemsToOperationCompleted Is Nothing) Then
            Me.Orders_Order_CopyItemsToOperationCompleted = AddressOf Me.OnOrders_Order_CopyItemsToOperationCompleted
        End If
        ' Sends the three arguments in the order the service expects, and userState comes back
        ' with the completion.
        Me.InvokeAsync("Orders_Order_CopyItemsTo", New Object() {token, instance, destinationOrder}, Me.Orders_Order_CopyItemsToOperationCompleted, userState)
    End Sub
    
End Class
