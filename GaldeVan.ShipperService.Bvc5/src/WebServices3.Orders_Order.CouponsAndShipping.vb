' Client-side SOAP proxy calls for operations on an order: checking, validating and removing
' coupon codes, reading shipping groups, a status description or one line item, finding shipping
' rates and applying a rate. Each operation appears in up to three shapes: a blocking call through
' Invoke, a Begin/End pair over IAsyncResult, and an event-based Async method whose completion
' handler raises a matching Completed event. Every request array starts with the authentication
' token and then the order. Every response array holds the return value at index 0 and the token
' sent back by the server at index 1, which the blocking and End methods write into the caller's
' token variable. The Async methods share per-operation delegate fields that are filled the first
' time they are needed.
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
    Public Function BeginOrders_Order_ValidateCouponCode(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The array order must match the message parts the service expects. BeginInvoke returns at
        ' once, and the result is collected by passing the returned IAsyncResult to
        ' EndOrders_Order_ValidateCouponCode.
        Return Me.BeginInvoke("Orders_Order_ValidateCouponCode", New Object() {token, instance, code}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_ValidateCouponCode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As BVOperationResult
        ' EndInvoke waits if the call is still running and rethrows any fault or transport error
        ' raised during it, so exceptions surface here rather than at Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token is ByVal on Begin but ByRef here, so the server's returned token reaches the
        ' caller only through this parameter. It sits at index 1 because it is the first
        ' by-reference part after the return value.
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the operation's return value. If it is Nothing, CType passes Nothing through,
        ' so callers should check the BVOperationResult before using it.
        Return CType(results(0),BVOperationResult)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_ValidateCouponCodeAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal code As String)
        ' Passing Nothing as userState lets several such calls run at once, but none of them can
        ' be singled out for cancellation.
        Me.Orders_Order_ValidateCouponCodeAsync(token, instance, code, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_ValidateCouponCodeAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal code As String, ByVal userState As Object)
        ' The completion delegate is created on first use and kept in the field, so later calls
        ' reuse one delegate instead of allocating a new one each time.
        If (Me.Orders_Order_ValidateCouponCodeOperationCompleted Is Nothing) Then
            Me.Orders_Order_ValidateCouponCodeOperationCompleted = AddressOf Me.OnOrders_Order_ValidateCouponCodeOperationCompleted
        End If
        ' InvokeAsync returns immediately. Errors and cancellation are not thrown here but are
        ' delivered to the completion callback. A non-Nothing userState identifies the call for
        ' CancelAsync and must not be shared by two calls that are outstanding at the same time.
        Me.InvokeAsync("Orders_Order_ValidateCouponCode", New Object() {token, instance, code}, Me.Orders_Order_ValidateCouponCodeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the asynchronous call finishes, posted to the synchronization context captured
    ''' when InvokeAsync started, so handlers run where the caller started the call, for example on
    ''' a UI thread.
    ''' </summary>
    Private Sub OnOrders_Order_ValidateCouponCodeOperationCompleted(ByVal arg As Object)
        ' The hidden event backing field is Nothing when no handler is attached. In that case the
        ' result, including any error, is dropped without notice.
        If (Not (Me.Orders_Order_ValidateCouponCodeCompletedEvent) Is Nothing) Then
            ' The framework passes the callback an InvokeCompletedEventArgs typed as Object, so
            ' this cast holds for calls started through InvokeAsync.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is the same array the blocking call reads: the return value is at 0 and the
            ' returned token at 1. Handlers should check Error and Cancelled before relying on it.
            RaiseEvent Orders_Order_ValidateCouponCodeCompleted(Me, New Orders_Order_ValidateCouponCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_CouponCodeExists", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_CouponCodeExists(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal code As String) As Boolean
        ' A blocking round trip. Invoke wraps token, order and code in one document-literal
        ' request and throws on a SOAP fault. For example, a reply carrying True and a renewed
        ' token gives results = {True, token}.
        Dim results() As Object = Me.Invoke("Orders_Order_CouponCodeExists", New Object() {token, instance, code})
        ' Writing back replaces the caller's token with the server's, so later calls that reuse
        ' the same variable send the renewed token.
        token = CType(results(1),AuthenticationToken)
        ' CType turns a Nothing result into False rather than throwing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_CouponCodeExists(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same argument order as the blocking call; finish with EndOrders_Order_CouponCodeExists.
        Return Me.BeginInvoke("Orders_Order_CouponCodeExists", New Object() {token, instance, code}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_CouponCodeExists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Takes the IAsyncResult returned by BeginOrders_Order_CouponCodeExists and waits if the
        ' call has not finished.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The returned token is the only way the async caller sees the token update, because Begin
        ' took it ByVal.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_CouponCodeExistsAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal code As String)
        ' Delegates to the four-argument overload with no userState.
        Me.Orders_Order_CouponCodeExistsAsync(token, instance, code, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_CouponCodeExistsAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal code As String, ByVal userState As Object)
        ' Lazily binds the completion handler once per proxy instance.
        If (Me.Orders_Order_CouponCodeExistsOperationCompleted Is Nothing) Then
            Me.Orders_Order_CouponCodeExistsOperationCompleted = AddressOf Me.OnOrders_Order_CouponCodeExistsOperationCompleted
        End If
        ' Completion is reported through OnOrders_Order_CouponCodeExistsOperationCompleted, not
        ' through a return value.
        Me.InvokeAsync("Orders_Order_CouponCodeExists", New Object() {token, instance, code}, Me.Orders_Order_CouponCodeExistsOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_CouponCodeExistsOperationCompleted(ByVal arg As Object)
        ' Skips raising the event when nothing is subscribed, so unobserved results and errors
        ' vanish.
        If (Not (Me.Orders_Order_CouponCodeExistsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args carry the raw results array together with error, cancellation and
            ' userState, for the handler to unpack.
            RaiseEvent Orders_Order_CouponCodeExistsCompleted(Me, New Orders_Order_CouponCodeExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_GetShippingGroups" & _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_GetShippingGroups(ByRef token As AuthenticationToken, ByVal instance As Order) As ShippingGroup()
        ' Sends only token and order. The reply's first part is deserialized into a ShippingGroup
        ' array.
        Dim results() As Object = Me.Invoke("Orders_Order_GetShippingGroups", New Object() {token, instance})
        ' Index 1 is the returned token, as for every operation in this class.
        token = CType(results(1),AuthenticationToken)
        ' The cast gives the array or Nothing. Callers should allow for Nothing or an empty array
        ' before indexing.
        Return CType(results(0),ShippingGroup())
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_GetShippingGroups(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Two-part request, matching the blocking call; pair with
        ' EndOrders_Order_GetShippingGroups.
        Return Me.BeginInvoke("Orders_Order_GetShippingGroups", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_GetShippingGroups(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingGroup()
        ' Rethrows any error from the background call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same array cast as the blocking path, so Nothing is possible here as well.
        Return CType(results(0),ShippingGroup())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_GetShippingGroupsAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        ' Forwards with a Nothing userState.
        Me.Orders_Order_GetShippingGroupsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_GetShippingGroupsAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        ' Creates the completion delegate the first time it is needed.
        If (Me.Orders_Order_GetShippingGroupsOperationCompleted Is Nothing) Then
            Me.Orders_Order_GetShippingGroupsOperationCompleted = AddressOf Me.OnOrders_Order_GetShippingGroupsOperationCompleted
        End If
        ' The request array has two parts here because no code argument is sent.
        Me.InvokeAsync("Orders_Order_GetShippingGroups", New Object() {token, instance}, Me.Orders_Order_GetShippingGroupsOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_GetShippingGroupsOperationCompleted(ByVal arg As Object)
        ' Raises only when a handler is attached.
        If (Not (Me.Orders_Order_GetShippingGroupsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the completion data in the operation-specific args type for handlers.
            RaiseEvent Orders_Order_GetShippingGroupsCompleted(Me, New Orders_Order_GetShippingGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_RemoveCoupo" & _ 
        "nCode", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_RemoveCouponCode(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal code As String) As Boolean
        ' Sends token, order and the code to remove. The Boolean in the reply comes from the
        ' service.
        Dim results() As Object = Me.Invoke("Orders_Order_RemoveCouponCode", New Object() {token, instance, code})
        ' The token is refreshed even though the call only reports a Boolean.
        token = CType(results(1),AuthenticationToken)
        ' A Nothing result becomes False through CType.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_RemoveCouponCode(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Completes through EndOrders_Order_RemoveCouponCode.
        Return Me.BeginInvoke("Orders_Order_RemoveCouponCode", New Object() {token, instance, code}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_RemoveCouponCode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows faults raised during the background call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same Boolean conversion as the blocking call.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_RemoveCouponCodeAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal code As String)
        ' No userState, so the call cannot be cancelled individually.
        Me.Orders_Order_RemoveCouponCodeAsync(token, instance, code, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_RemoveCouponCodeAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal code As String, ByVal userState As Object)
        ' Reuses a single handler delegate across calls.
        If (Me.Orders_Order_RemoveCouponCodeOperationCompleted Is Nothing) Then
            Me.Orders_Order_RemoveCouponCodeOperationCompleted = AddressOf Me.OnOrders_Order_RemoveCouponCodeOperationCompleted
        End If
        ' The code is sent third, in the same position as in the blocking request.
        Me.InvokeAsync("Orders_Order_RemoveCouponCode", New Object() {token, instance, code}, Me.Orders_Order_RemoveCouponCodeOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_RemoveCouponCodeOperationCompleted(ByVal arg As Object)
        ' Without subscribers the completion data is discarded.
        If (Not (Me.Orders_Order_RemoveCouponCodeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers receive the returned token at index 1 of Results.
            RaiseEvent Orders_Order_RemoveCouponCodeCompleted(Me, New Orders_Order_RemoveCouponCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_RemoveAllCo" & _ 
        "uponCodes", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_RemoveAllCouponCodes(ByRef token As AuthenticationToken, ByVal instance As Order) As Boolean
        ' Takes no code argument; the request is token and order only.
        Dim results() As Object = Me.Invoke("Orders_Order_RemoveAllCouponCodes", New Object() {token, instance})
        ' Stores the server's token back into the caller's variable.
        token = CType(results(1),AuthenticationToken)
        ' CType converts the result part to Boolean; Nothing becomes False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_RemoveAllCouponCodes(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin half of the pair; the token returns only through
        ' EndOrders_Order_RemoveAllCouponCodes.
        Return Me.BeginInvoke("Orders_Order_RemoveAllCouponCodes", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_RemoveAllCouponCodes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for completion if needed and rethrows any error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_RemoveAllCouponCodesAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        ' Forwards with a Nothing userState.
        Me.Orders_Order_RemoveAllCouponCodesAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_RemoveAllCouponCodesAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        ' The handler delegate is bound once and then cached.
        If (Me.Orders_Order_RemoveAllCouponCodesOperationCompleted Is Nothing) Then
            Me.Orders_Order_RemoveAllCouponCodesOperationCompleted = AddressOf Me.OnOrders_Order_RemoveAllCouponCodesOperationCompleted
        End If
        ' Two-part request, as in the blocking call.
        Me.InvokeAsync("Orders_Order_RemoveAllCouponCodes", New Object() {token, instance}, Me.Orders_Order_RemoveAllCouponCodesOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_RemoveAllCouponCodesOperationCompleted(ByVal arg As Object)
        ' Raises only when something listens.
        If (Not (Me.Orders_Order_RemoveAllCouponCodesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The args expose Error and Cancelled, which should be checked first.
            RaiseEvent Orders_Order_RemoveAllCouponCodesCompleted(Me, New Orders_Order_RemoveAllCouponCodesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_FullOrderSta" & _ 
        "tusDescription", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_FullOrderStatusDescription(ByRef token As AuthenticationToken, ByVal instance As Order) As String
        ' Returns the description as a String built by the service from the order it receives.
        Dim results() As Object = Me.Invoke("Orders_Order_FullOrderStatusDescription", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' CType leaves a Nothing result as Nothing, so callers should not assume a non-empty
        ' string.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_FullOrderStatusDescription(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Completes through EndOrders_Order_FullOrderStatusDescription.
        Return Me.BeginInvoke("Orders_Order_FullOrderStatusDescription", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_FullOrderStatusDescription(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Rethrows errors from the background request.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The string may be Nothing, as in the blocking path.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_FullOrderStatusDescriptionAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        ' Forwards with no userState.
        Me.Orders_Order_FullOrderStatusDescriptionAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_FullOrderStatusDescriptionAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        ' First use creates and caches the completion delegate.
        If (Me.Orders_Order_FullOrderStatusDescriptionOperationCompleted Is Nothing) Then
            Me.Orders_Order_FullOrderStatusDescriptionOperationCompleted = AddressOf Me.OnOrders_Order_FullOrderStatusDescriptionOperationCompleted
        End If
        ' The request carries token and order only.
        Me.InvokeAsync("Orders_Order_FullOrderStatusDescription", New Object() {token, instance}, Me.Orders_Order_FullOrderStatusDescriptionOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_FullOrderStatusDescriptionOperationCompleted(ByVal arg As Object)
        ' Skips the event when no handler is attached.
        If (Not (Me.Orders_Order_FullOrderStatusDescriptionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results index 0 holds the description string.
            RaiseEvent Orders_Order_FullOrderStatusDescriptionCompleted(Me, New Orders_Order_FullOrderStatusDescriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_GetLineItem", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_GetLineItem(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal bvin As String) As LineItem
        ' The third part, bvin, selects the line item that the service looks up.
        Dim results() As Object = Me.Invoke("Orders_Order_GetLineItem", New Object() {token, instance, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The LineItem can be Nothing, and CType passes that through.
        Return CType(results(0),LineItem)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_GetLineItem(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' bvin travels in the same third position as in the blocking call.
        Return Me.BeginInvoke("Orders_Order_GetLineItem", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_GetLineItem(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As LineItem
        ' Rethrows any fault from the lookup.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Casts index 0 to LineItem, which may be Nothing.
        Return CType(results(0),LineItem)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_GetLineItemAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal bvin As String)
        ' Forwards with a Nothing userState.
        Me.Orders_Order_GetLineItemAsync(token, instance, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_GetLineItemAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal bvin As String, ByVal userState As Object)
        ' Binds the completion handler on first use.
        If (Me.Orders_Order_GetLineItemOperationCompleted Is Nothing) Then
            Me.Orders_Order_GetLineItemOperationCompleted = AddressOf Me.OnOrders_Order_GetLineItemOperationCompleted
        End If
        ' The three-part request matches the blocking call's order.
        Me.InvokeAsync("Orders_Order_GetLineItem", New Object() {token, instance, bvin}, Me.Orders_Order_GetLineItemOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_GetLineItemOperationCompleted(ByVal arg As Object)
        ' Nothing happens when no handler is attached.
        If (Not (Me.Orders_Order_GetLineItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers unpack the LineItem from Results index 0.
            RaiseEvent Orders_Order_GetLineItemCompleted(Me, New Orders_Order_GetLineItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_FindAvailable" & _ 
        "ShippingRates", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_FindAvailableShippingRates(ByRef token As AuthenticationToken, ByVal instance As Order) As ShippingRate()
        ' Asks the service for the rates that apply to the given order, returned as a ShippingRate
        ' array.
        Dim results() As Object = Me.Invoke("Orders_Order_FindAvailableShippingRates", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' The array may be Nothing or empty, and callers should check it before choosing a rate.
        Return CType(results(0),ShippingRate())
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_FindAvailableShippingRates(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Completes through EndOrders_Order_FindAvailableShippingRates.
        Return Me.BeginInvoke("Orders_Order_FindAvailableShippingRates", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_FindAvailableShippingRates(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingRate()
        ' Rethrows any error raised by the rate request.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same array cast as the blocking path.
        Return CType(results(0),ShippingRate())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_FindAvailableShippingRatesAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        ' Forwards without a userState.
        Me.Orders_Order_FindAvailableShippingRatesAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_FindAvailableShippingRatesAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        ' Lazily creates the shared completion delegate.
        If (Me.Orders_Order_FindAvailableShippingRatesOperationCompleted Is Nothing) Then
            Me.Orders_Order_FindAvailableShippingRatesOperationCompleted = AddressOf Me.OnOrders_Order_FindAvailableShippingRatesOperationCompleted
        End If
        ' The request carries token and order only.
        Me.InvokeAsync("Orders_Order_FindAvailableShippingRates", New Object() {token, instance}, Me.Orders_Order_FindAvailableShippingRatesOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_FindAvailableShippingRatesOperationCompleted(ByVal arg As Object)
        ' Skips the event when nobody subscribes.
        If (Not (Me.Orders_Order_FindAvailableShippingRatesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The rates array is at index 0 of Results.
            RaiseEvent Orders_Order_FindAvailableShippingRatesCompleted(Me, New Orders_Order_FindAvailableShippingRatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_ApplyShipping" & _ 
        "Rate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_ApplyShippingRate(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal r As ShippingRate) As Boolean
        ' Sends the chosen ShippingRate as the third part. A rate taken from
        ' Orders_Order_FindAvailableShippingRates fits this parameter's type.
        Dim results() As Object = Me.Invoke("Orders_Order_ApplyShippingRate", New Object() {token, instance, r})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean result comes from the service; Nothing becomes False through CType.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_ApplyShippingRate(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal r As ShippingRate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Completes through EndOrders_Order_ApplyShippingRate.
        Return Me.BeginInvoke("Orders_Order_ApplyShippingRate", New Object() {token, instance, r}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_ApplyShippingRate(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any fault raised while the rate was applied.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same Boolean conversion as the blocking call.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_ApplyShippingRateAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal r As ShippingRate)
        ' Passes Nothing as userState to the four-argument overload, so this call cannot be
        ' cancelled on its own.
        Me.Orders_Order_ApplyShippingRateAsync(token, instance, r, Nothing)
    End Sub
    
End Class
