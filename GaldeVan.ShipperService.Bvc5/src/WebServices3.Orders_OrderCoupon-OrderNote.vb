' Client-side proxy methods that call remote SOAP operations for order coupons and order notes:
' coupon deletion by id, by coupon code or by order, coupon use counts per user or per store, and
' note lookup by id, lookup by order, and insert. Each operation has three calling styles that
' share one wire call. A blocking method uses Invoke, a Begin/End pair uses BeginInvoke and
' EndInvoke, and event-based Async overloads use InvokeAsync, whose completion runs through a
' lazily created callback field to a private handler that raises a completed event. Every request
' sends the authentication token first, and the reply array carries the return value at index 0
' and the refreshed token at index 1. The blocking and End methods copy that token back into the
' caller's variable, while the event style leaves it inside the results handed to the event args.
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
    ''' InvokeAsync posts the Update completion here with an InvokeCompletedEventArgs, and this
    ''' handler repackages its results, error, cancel flag and user state into the
    ''' operation-specific event args.
    ''' </summary>
    Private Sub OnOrders_OrderCoupon_UpdateOperationCompleted(ByVal arg As Object)
        ' Orders_OrderCoupon_UpdateCompletedEvent is the hidden delegate field VB creates for the
        ' event; it is Nothing while nobody is subscribed, so the cast and allocation are skipped
        ' and the finished call's outcome is dropped.
        If (Not (Me.Orders_OrderCoupon_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results goes through as the raw object array, in the same layout the synchronous
            ' methods read: index 0 is the return value and index 1 the refreshed token.
            RaiseEvent Orders_OrderCoupon_UpdateCompleted(Me, New Orders_OrderCoupon_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderCoupon_De"& _ 
        "lete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderCoupon_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Invoke serializes token and bvin into a wrapped, literal SOAP request for the operation
        ' named in the attribute, blocks for the reply, and returns one slot per output: the
        ' return value first, then each ByRef parameter in order. A SOAP fault surfaces as an
        ' exception here, before the next line, so the caller's token is left untouched when the
        ' call fails.
        Dim results() As Object = Me.Invoke("Orders_OrderCoupon_Delete", New Object() {token, bvin})
        ' Because token is ByRef, the server's copy replaces the caller's variable; a reply of
        ' {True, t2} leaves the caller holding t2 for its next call.
        token = CType(results(1),AuthenticationToken)
        ' CType from Object converts at run time; an empty (Nothing) slot would become False
        ' rather than throwing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderCoupon_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The request is sent without blocking. token is ByVal here because the refreshed token
        ' can only be read through the matching End method, which must receive this IAsyncResult.
        Return Me.BeginInvoke("Orders_OrderCoupon_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderCoupon_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the call has not finished yet and rethrows any error it hit, so the
        ' token is only overwritten after a successful reply.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' This is the same reply layout as the blocking call: index 1 is the new token, copied out
        ' through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderCoupon_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' This overload passes Nothing as the user state, so the completed event will report
        ' Nothing in UserState.
        Me.Orders_OrderCoupon_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderCoupon_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The SendOrPostCallback is created on first use and kept in the field, so every later
        ' DeleteAsync on this proxy reuses the same delegate.
        If (Me.Orders_OrderCoupon_DeleteOperationCompleted Is Nothing) Then
            Me.Orders_OrderCoupon_DeleteOperationCompleted = AddressOf Me.OnOrders_OrderCoupon_DeleteOperationCompleted
        End If
        ' InvokeAsync starts the request and later posts its completion to the stored callback.
        ' The base class tracks pending calls by userState, so two outstanding calls must not
        ' share the same non-Nothing state object.
        Me.InvokeAsync("Orders_OrderCoupon_Delete", New Object() {token, bvin}, Me.Orders_OrderCoupon_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This handler is reached only through the callback field set in
    ''' Orders_OrderCoupon_DeleteAsync; it turns the generic completion into the Delete-specific
    ''' event.
    ''' </summary>
    Private Sub OnOrders_OrderCoupon_DeleteOperationCompleted(ByVal arg As Object)
        ' Without any handler attached to Orders_OrderCoupon_DeleteCompleted, the result,
        ' including any error, is discarded here.
        If (Not (Me.Orders_OrderCoupon_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderCoupon_DeleteCompleted(Me, New Orders_OrderCoupon_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderCoupon_De"& _ 
        "leteByCouponCode", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderCoupon_DeleteByCouponCode(ByRef token As AuthenticationToken, ByVal couponCode As String, ByVal orderBvin As String) As Boolean
        ' Three request parts are sent in the order token, couponCode, orderBvin. Both strings
        ' have the same type, so swapping them at a call site compiles but targets the wrong
        ' coupon and order.
        Dim results() As Object = Me.Invoke("Orders_OrderCoupon_DeleteByCouponCode", New Object() {token, couponCode, orderBvin})
        ' The refreshed token comes back in index 1 even though there are two input strings,
        ' because only ByRef parameters produce output slots.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean in index 0 is the service's answer; a missing value converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderCoupon_DeleteByCouponCode(ByVal token As AuthenticationToken, ByVal couponCode As String, ByVal orderBvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' This sends the same three-part request without blocking; call
        ' EndOrders_OrderCoupon_DeleteByCouponCode with the returned IAsyncResult to get the
        ' Boolean and the new token.
        Return Me.BeginInvoke("Orders_OrderCoupon_DeleteByCouponCode", New Object() {token, couponCode, orderBvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderCoupon_DeleteByCouponCode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Any fault from the asynchronous call is rethrown here instead of at Begin time.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderCoupon_DeleteByCouponCodeAsync(ByVal token As AuthenticationToken, ByVal couponCode As String, ByVal orderBvin As String)
        ' This overload forwards with Nothing as user state, keeping the argument order token,
        ' couponCode, orderBvin.
        Me.Orders_OrderCoupon_DeleteByCouponCodeAsync(token, couponCode, orderBvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderCoupon_DeleteByCouponCodeAsync(ByVal token As AuthenticationToken, ByVal couponCode As String, ByVal orderBvin As String, ByVal userState As Object)
        ' The completion delegate is created only once and then reused for every
        ' DeleteByCouponCodeAsync call on this instance.
        If (Me.Orders_OrderCoupon_DeleteByCouponCodeOperationCompleted Is Nothing) Then
            Me.Orders_OrderCoupon_DeleteByCouponCodeOperationCompleted = AddressOf Me.OnOrders_OrderCoupon_DeleteByCouponCodeOperationCompleted
        End If
        ' The completion goes to the stored callback, and userState travels unchanged to the event
        ' args so the caller can match replies to requests.
        Me.InvokeAsync("Orders_OrderCoupon_DeleteByCouponCode", New Object() {token, couponCode, orderBvin}, Me.Orders_OrderCoupon_DeleteByCouponCodeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This handler wraps the completion in DeleteByCouponCode event args, but only when there is
    ''' at least one subscriber.
    ''' </summary>
    Private Sub OnOrders_OrderCoupon_DeleteByCouponCodeOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderCoupon_DeleteByCouponCodeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Error and Cancelled values are forwarded as given, so subscribers must check
            ' them before using the results.
            RaiseEvent Orders_OrderCoupon_DeleteByCouponCodeCompleted(Me, New Orders_OrderCoupon_DeleteByCouponCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderCoupon_De"& _ 
        "leteByOrderBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderCoupon_DeleteByOrderBvin(ByRef token As AuthenticationToken, ByVal orderBvin As String) As Boolean
        ' Only the token and the order id are sent, so this call targets an order rather than one
        ' coupon record.
        Dim results() As Object = Me.Invoke("Orders_OrderCoupon_DeleteByOrderBvin", New Object() {token, orderBvin})
        token = CType(results(1),AuthenticationToken)
        ' A Boolean reply is expected in index 0; a reply of {False, t2} still replaces the
        ' caller's token with t2.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderCoupon_DeleteByOrderBvin(ByVal token As AuthenticationToken, ByVal orderBvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' This has the same request shape as the blocking call; the updated token is available
        ' only from the End method.
        Return Me.BeginInvoke("Orders_OrderCoupon_DeleteByOrderBvin", New Object() {token, orderBvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderCoupon_DeleteByOrderBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke must get the IAsyncResult returned by
        ' BeginOrders_OrderCoupon_DeleteByOrderBvin; it blocks until that call completes.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderCoupon_DeleteByOrderBvinAsync(ByVal token As AuthenticationToken, ByVal orderBvin As String)
        ' This overload is a shortcut that passes no user state.
        Me.Orders_OrderCoupon_DeleteByOrderBvinAsync(token, orderBvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderCoupon_DeleteByOrderBvinAsync(ByVal token As AuthenticationToken, ByVal orderBvin As String, ByVal userState As Object)
        ' The callback is created lazily, so the first Async call on a new proxy allocates it and
        ' later calls reuse it.
        If (Me.Orders_OrderCoupon_DeleteByOrderBvinOperationCompleted Is Nothing) Then
            Me.Orders_OrderCoupon_DeleteByOrderBvinOperationCompleted = AddressOf Me.OnOrders_OrderCoupon_DeleteByOrderBvinOperationCompleted
        End If
        ' The call is queued through InvokeAsync, and its outcome arrives later in
        ' OnOrders_OrderCoupon_DeleteByOrderBvinOperationCompleted.
        Me.InvokeAsync("Orders_OrderCoupon_DeleteByOrderBvin", New Object() {token, orderBvin}, Me.Orders_OrderCoupon_DeleteByOrderBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This handler converts the generic completion into DeleteByOrderBvin event args for
    ''' subscribers.
    ''' </summary>
    Private Sub OnOrders_OrderCoupon_DeleteByOrderBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderCoupon_DeleteByOrderBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderCoupon_DeleteByOrderBvinCompleted(Me, New Orders_OrderCoupon_DeleteByOrderBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderCoupon_Ge"& _ 
        "tUseTimesByUserId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderCoupon_GetUseTimesByUserId(ByRef token As AuthenticationToken, ByVal couponCode As String, ByVal UserId As String) As Integer
        ' The reply's index 0 holds an Integer count; a reply of {2, t2} makes this method return
        ' 2 and sets token to t2.
        Dim results() As Object = Me.Invoke("Orders_OrderCoupon_GetUseTimesByUserId", New Object() {token, couponCode, UserId})
        ' The token is overwritten only after Invoke returns normally.
        token = CType(results(1),AuthenticationToken)
        ' CType from Object to Integer converts at run time, so a Nothing slot would give 0, which
        ' looks the same as a real count of zero.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderCoupon_GetUseTimesByUserId(ByVal token As AuthenticationToken, ByVal couponCode As String, ByVal UserId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' couponCode and UserId go out as the second and third request parts, after the token, in
        ' that order.
        Return Me.BeginInvoke("Orders_OrderCoupon_GetUseTimesByUserId", New Object() {token, couponCode, UserId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderCoupon_GetUseTimesByUserId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' EndInvoke returns the same two-slot array as the blocking call, or rethrows the call's
        ' error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The count is read from index 0, after the token has already been copied out.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderCoupon_GetUseTimesByUserIdAsync(ByVal token As AuthenticationToken, ByVal couponCode As String, ByVal UserId As String)
        ' This overload passes Nothing as user state.
        Me.Orders_OrderCoupon_GetUseTimesByUserIdAsync(token, couponCode, UserId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderCoupon_GetUseTimesByUserIdAsync(ByVal token As AuthenticationToken, ByVal couponCode As String, ByVal UserId As String, ByVal userState As Object)
        ' This is a per-instance delegate cache that avoids allocating a new callback on every
        ' call.
        If (Me.Orders_OrderCoupon_GetUseTimesByUserIdOperationCompleted Is Nothing) Then
            Me.Orders_OrderCoupon_GetUseTimesByUserIdOperationCompleted = AddressOf Me.OnOrders_OrderCoupon_GetUseTimesByUserIdOperationCompleted
        End If
        ' Several counts can be requested at once, but each pending call needs a distinct
        ' userState object (or Nothing).
        Me.InvokeAsync("Orders_OrderCoupon_GetUseTimesByUserId", New Object() {token, couponCode, UserId}, Me.Orders_OrderCoupon_GetUseTimesByUserIdOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The count reaches subscribers only inside the event args' results; it is not returned to the
    ''' caller of the Async method.
    ''' </summary>
    Private Sub OnOrders_OrderCoupon_GetUseTimesByUserIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderCoupon_GetUseTimesByUserIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw results array, error, cancel flag and user state are handed to the
            ' GetUseTimesByUserId event args unchanged.
            RaiseEvent Orders_OrderCoupon_GetUseTimesByUserIdCompleted(Me, New Orders_OrderCoupon_GetUseTimesByUserIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderCoupon_Ge"& _ 
        "tUseTimesForStore", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderCoupon_GetUseTimesForStore(ByRef token As AuthenticationToken, ByVal couponCode As String) As Integer
        ' Only the token and the coupon code are sent; unlike the per-user count, no user id goes
        ' into the request.
        Dim results() As Object = Me.Invoke("Orders_OrderCoupon_GetUseTimesForStore", New Object() {token, couponCode})
        token = CType(results(1),AuthenticationToken)
        ' The Integer count is read from index 0, so a reply of {15, t2} returns 15.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderCoupon_GetUseTimesForStore(ByVal token As AuthenticationToken, ByVal couponCode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The non-blocking start is for the same two-part request.
        Return Me.BeginInvoke("Orders_OrderCoupon_GetUseTimesForStore", New Object() {token, couponCode}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderCoupon_GetUseTimesForStore(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' EndInvoke blocks until the reply arrives and rethrows any failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderCoupon_GetUseTimesForStoreAsync(ByVal token As AuthenticationToken, ByVal couponCode As String)
        ' This shortcut overload forwards with Nothing as user state.
        Me.Orders_OrderCoupon_GetUseTimesForStoreAsync(token, couponCode, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderCoupon_GetUseTimesForStoreAsync(ByVal token As AuthenticationToken, ByVal couponCode As String, ByVal userState As Object)
        ' The callback field is set on first use and shared by later GetUseTimesForStoreAsync
        ' calls.
        If (Me.Orders_OrderCoupon_GetUseTimesForStoreOperationCompleted Is Nothing) Then
            Me.Orders_OrderCoupon_GetUseTimesForStoreOperationCompleted = AddressOf Me.OnOrders_OrderCoupon_GetUseTimesForStoreOperationCompleted
        End If
        ' InvokeAsync returns at once, and the reply is delivered later through the stored
        ' callback.
        Me.InvokeAsync("Orders_OrderCoupon_GetUseTimesForStore", New Object() {token, couponCode}, Me.Orders_OrderCoupon_GetUseTimesForStoreOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This handler forwards the completion as GetUseTimesForStore event args when someone is
    ''' listening.
    ''' </summary>
    Private Sub OnOrders_OrderCoupon_GetUseTimesForStoreOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderCoupon_GetUseTimesForStoreCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderCoupon_GetUseTimesForStoreCompleted(Me, New Orders_OrderCoupon_GetUseTimesForStoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderNote_FindBy"& _ 
        "Bvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderNote_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As OrderNote
        ' The request sends the token and bvin, and the reply's index 0 holds a single OrderNote
        ' deserialized from the response.
        Dim results() As Object = Me.Invoke("Orders_OrderNote_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' CType to OrderNote is a reference cast, so a Nothing result passes through as Nothing
        ' and an object of another type would throw InvalidCastException.
        Return CType(results(0),OrderNote)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderNote_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The OrderNote lookup is started without blocking; the End method gives back both the
        ' note and the new token.
        Return Me.BeginInvoke("Orders_OrderNote_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderNote_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As OrderNote
        ' Errors from the lookup are rethrown here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' A Nothing note passes through just as in the blocking version.
        Return CType(results(0),OrderNote)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNote_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' This overload passes no user state.
        Me.Orders_OrderNote_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNote_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The callback is created once per proxy instance.
        If (Me.Orders_OrderNote_FindByBvinOperationCompleted Is Nothing) Then
            Me.Orders_OrderNote_FindByBvinOperationCompleted = AddressOf Me.OnOrders_OrderNote_FindByBvinOperationCompleted
        End If
        ' The note arrives later inside the event args' results, and is not returned from this
        ' method.
        Me.InvokeAsync("Orders_OrderNote_FindByBvin", New Object() {token, bvin}, Me.Orders_OrderNote_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This handler wraps the lookup's completion in FindByBvin event args for subscribers.
    ''' </summary>
    Private Sub OnOrders_OrderNote_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderNote_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderNote_FindByBvinCompleted(Me, New Orders_OrderNote_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderNote_FindByO"& _ 
        "rderID", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderNote_FindByOrderID(ByRef token As AuthenticationToken, ByVal bvin As String) As OrderNote()
        ' The parameter named bvin is sent as the second request part of FindByOrderID, and the
        ' reply's index 0 holds an array of notes.
        Dim results() As Object = Me.Invoke("Orders_OrderNote_FindByOrderID", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The cast is to an OrderNote array; as a reference cast it passes Nothing through
        ' unchanged, so callers should check for Nothing before looping.
        Return CType(results(0),OrderNote())
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderNote_FindByOrderID(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' This starts the same array-returning lookup without blocking.
        Return Me.BeginInvoke("Orders_OrderNote_FindByOrderID", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderNote_FindByOrderID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As OrderNote()
        ' EndInvoke yields the same layout: the notes array at index 0 and the token at index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' This is the same array cast as the blocking call.
        Return CType(results(0),OrderNote())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNote_FindByOrderIDAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' This shortcut overload passes Nothing as user state.
        Me.Orders_OrderNote_FindByOrderIDAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNote_FindByOrderIDAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate for FindByOrderID is created lazily and then reused.
        If (Me.Orders_OrderNote_FindByOrderIDOperationCompleted Is Nothing) Then
            Me.Orders_OrderNote_FindByOrderIDOperationCompleted = AddressOf Me.OnOrders_OrderNote_FindByOrderIDOperationCompleted
        End If
        ' The notes array reaches subscribers through the completed event's results.
        Me.InvokeAsync("Orders_OrderNote_FindByOrderID", New Object() {token, bvin}, Me.Orders_OrderNote_FindByOrderIDOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This handler turns the completion into FindByOrderID event args, unless no handler is
    ''' attached.
    ''' </summary>
    Private Sub OnOrders_OrderNote_FindByOrderIDOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderNote_FindByOrderIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderNote_FindByOrderIDCompleted(Me, New Orders_OrderNote_FindByOrderIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderNote_Insert"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderNote_Insert(ByRef token As AuthenticationToken, ByVal n As OrderNote) As Boolean
        ' The OrderNote n is serialized into the request by XmlSerializer, so only its public
        ' read/write members and public fields are sent.
        Dim results() As Object = Me.Invoke("Orders_OrderNote_Insert", New Object() {token, n})
        ' The refreshed token is taken from index 1 after the insert reply arrives.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean outcome of the insert comes from index 0; a missing value reads as False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderNote_Insert(ByVal token As AuthenticationToken, ByVal n As OrderNote, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' This starts the insert without blocking, and n is serialized in the same way as in the
        ' blocking call.
        Return Me.BeginInvoke("Orders_OrderNote_Insert", New Object() {token, n}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderNote_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke rethrows any fault from the insert before the token is touched.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNote_InsertAsync(ByVal token As AuthenticationToken, ByVal n As OrderNote)
        ' This overload forwards to the user-state overload with Nothing.
        Me.Orders_OrderNote_InsertAsync(token, n, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNote_InsertAsync(ByVal token As AuthenticationToken, ByVal n As OrderNote, ByVal userState As Object)
        ' The callback field is assigned on the first InsertAsync call and then reused.
        If (Me.Orders_OrderNote_InsertOperationCompleted Is Nothing) Then
            Me.Orders_OrderNote_InsertOperationCompleted = AddressOf Me.OnOrders_OrderNote_InsertOperationCompleted
        End If
        ' The insert is queued, and its completion is delivered to the delegate stored in
        ' Orders_OrderNote_InsertOperationCompleted along with userState.
        Me.InvokeAsync("Orders_OrderNote_Insert", New Object() {token, n}, Me.Orders_OrderNote_InsertOperationCompleted, userState)
    End Sub
    
End Class
