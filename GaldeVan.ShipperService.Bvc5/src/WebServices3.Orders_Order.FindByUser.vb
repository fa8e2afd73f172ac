' Client-side proxy calls for a SOAP web service's order operations, each offered as a blocking
' call, a Begin/End pair built on IAsyncResult, and an event-based Async call. Blocking and End
' forms read the reply array with the return value at index 0 and a refreshed AuthenticationToken
' at index 1, then write that token back through the ByRef parameter. Async forms create a
' per-operation completion delegate on first use, keep it in a field, and pass it to InvokeAsync.
' Each private completion handler then raises the matching Completed event. A Begin call must be
' paired with its End on the same IAsyncResult to get the result and the new token.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Arguments go into the request array in the service's declared order: token, criteria,
    ''' startRowIndex, maximumRows, rowCount. Reordering them would misbind the SOAP parameters. The
    ''' token is passed ByVal, so the caller's variable is not updated here. Any token the reply
    ''' carries stays inside the results given to the Completed event.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindByCriteria_WithPagingAsync(ByVal token As AuthenticationToken, ByVal criteria As OrderSearchCriteria, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        ' The delegate field is filled only on the first call and reused after that, so every call
        ' on this instance shares one completion callback.
        If (Me.Orders_Order_FindByCriteria_WithPagingOperationCompleted Is Nothing) Then
            Me.Orders_Order_FindByCriteria_WithPagingOperationCompleted = AddressOf Me.OnOrders_Order_FindByCriteria_WithPagingOperationCompleted
        End If
        ' InvokeAsync returns at once. The base class later calls the stored delegate with an
        ' InvokeCompletedEventArgs holding the results, any error, the cancelled flag and this
        ' userState.
        Me.InvokeAsync("Orders_Order_FindByCriteria_WithPaging", New Object() {token, criteria, startRowIndex, maximumRows, rowCount}, Me.Orders_Order_FindByCriteria_WithPagingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the base class's generic completion argument into the typed event args for this
    ''' operation and raises the event.
    ''' </summary>
    Private Sub OnOrders_Order_FindByCriteria_WithPagingOperationCompleted(ByVal arg As Object)
        ' Checking the hidden event field first avoids the cast and the event-args allocation when
        ' no handler is attached. RaiseEvent by itself would already skip a missing handler.
        If (Not (Me.Orders_Order_FindByCriteria_WithPagingCompletedEvent) Is Nothing) Then
            ' InvokeAsync always hands back an InvokeCompletedEventArgs boxed as Object. Any other
            ' type here would raise an InvalidCastException.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw Results array is forwarded unchanged, so the typed event args decide which
            ' index holds the return value and which holds the token.
            RaiseEvent Orders_Order_FindByCriteria_WithPagingCompleted(Me, New Orders_Order_FindByCriteria_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Document/literal, wrapped style: the parameters are serialized as child elements of one
    ''' wrapper element named after the method. The action string is joined across two source lines
    ''' with &amp; _ and must match the service's action exactly.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_GetRowC"& _ 
        "ount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_GetRowCount(ByRef token As AuthenticationToken, ByVal criteria As OrderSearchCriteria, ByVal rowCount As Integer) As <System.Xml.Serialization.XmlElementAttribute("return")> Integer
        ' Invoke blocks until the reply arrives. A SOAP fault comes back as an exception before
        ' any result is read, so the caller's token is left unchanged in that case.
        Dim results() As Object = Me.Invoke("Orders_Order_GetRowCount", New Object() {token, criteria, rowCount})
        ' The service returns the token as an out parameter at index 1. Overwriting the caller's
        ' ByRef token keeps the next call using whatever the service issued.
        token = CType(results(1),AuthenticationToken)
        ' CType of Nothing to Integer gives 0, so an empty return element reads as a count of 0.
        ' For example, a reply of {42, newToken} returns 42 and replaces token.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking. The token here is ByVal, and the refreshed token
    ''' is available only through EndOrders_Order_GetRowCount.
    ''' </summary>
    Public Function BeginOrders_Order_GetRowCount(ByVal token As AuthenticationToken, ByVal criteria As OrderSearchCriteria, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_GetRowCount", New Object() {token, criteria, rowCount}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must receive the IAsyncResult from the matching Begin call. EndInvoke blocks if the request
    ''' is still running and rethrows any fault raised while it ran.
    ''' </summary>
    Public Function EndOrders_Order_GetRowCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' The results array has the same layout as in the blocking call: return value first, token
        ' second.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Passing Nothing as userState means the Completed event args carry no caller state to tell
    ''' this call apart from others.
    ''' </summary>
    Public Overloads Sub Orders_Order_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal criteria As OrderSearchCriteria, ByVal rowCount As Integer)
        Me.Orders_Order_GetRowCountAsync(token, criteria, rowCount, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState is returned untouched in the Completed event args, letting a caller match each
    ''' completion to the request that started it.
    ''' </summary>
    Public Overloads Sub Orders_Order_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal criteria As OrderSearchCriteria, ByVal rowCount As Integer, ByVal userState As Object)
        ' The delegate is created lazily so that instances which never use the event-based form
        ' never allocate it.
        If (Me.Orders_Order_GetRowCountOperationCompleted Is Nothing) Then
            Me.Orders_Order_GetRowCountOperationCompleted = AddressOf Me.OnOrders_Order_GetRowCountOperationCompleted
        End If
        ' rowCount is sent as an ordinary input value. The count itself comes back as the
        ' operation's return value, not through this argument.
        Me.InvokeAsync("Orders_Order_GetRowCount", New Object() {token, criteria, rowCount}, Me.Orders_Order_GetRowCountOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the asynchronous row-count request ends, whether it succeeded, failed or was
    ''' cancelled. The event args carry the Error and Cancelled flags rather than throwing.
    ''' </summary>
    Private Sub OnOrders_Order_GetRowCountOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_GetRowCountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_GetRowCountCompleted(Me, New Orders_Order_GetRowCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The only input for this operation is the token, so the request wrapper holds a single child
    ''' element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_FindMaxOr"& _ 
        "derNumber", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_FindMaxOrderNumber(ByRef token As AuthenticationToken) As <System.Xml.Serialization.XmlElementAttribute("return")> Integer
        ' The array {token} has one element. The reply still carries two entries, because the
        ' token comes back alongside the result.
        Dim results() As Object = Me.Invoke("Orders_Order_FindMaxOrderNumber", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' A missing return value converts to 0 through CType, so callers cannot tell "no orders"
        ' apart from an explicit 0 by this value alone.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' The returned IAsyncResult is the handle that EndOrders_Order_FindMaxOrderNumber needs. It
    ''' can also be waited on, or left to signal the callback.
    ''' </summary>
    Public Function BeginOrders_Order_FindMaxOrderNumber(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_FindMaxOrderNumber", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the integer result and the refreshed token from a completed Begin call. The cast to
    ''' AuthenticationToken throws if index 1 holds another type.
    ''' </summary>
    Public Function EndOrders_Order_FindMaxOrderNumber(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' A shortcut that forwards to the userState overload with Nothing.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindMaxOrderNumberAsync(ByVal token As AuthenticationToken)
        Me.Orders_Order_FindMaxOrderNumberAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Like the other Async forms, this reuses a single stored callback for every call made on this
    ''' proxy instance.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindMaxOrderNumberAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Orders_Order_FindMaxOrderNumberOperationCompleted Is Nothing) Then
            Me.Orders_Order_FindMaxOrderNumberOperationCompleted = AddressOf Me.OnOrders_Order_FindMaxOrderNumberOperationCompleted
        End If
        ' The request array here matches the blocking form exactly, so all three call styles send
        ' identical SOAP bodies.
        Me.InvokeAsync("Orders_Order_FindMaxOrderNumber", New Object() {token}, Me.Orders_Order_FindMaxOrderNumberOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FindMaxOrderNumberCompleted only when a handler is attached. Otherwise the completion
    ''' is dropped with no side effect.
    ''' </summary>
    Private Sub OnOrders_Order_FindMaxOrderNumberOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_FindMaxOrderNumberCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_FindMaxOrderNumberCompleted(Me, New Orders_Order_FindMaxOrderNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a DataTable deserialized from the SOAP reply through XML serialization of
    ''' System.Data types, not an array of Order objects.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_FindUserTo"& _ 
        "tals", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_FindUserTotals(ByRef token As AuthenticationToken) As <System.Xml.Serialization.XmlElementAttribute("return")> System.Data.DataTable
        ' Blocks on the request. Only the token is sent, so which totals come back is decided
        ' entirely by the service.
        Dim results() As Object = Me.Invoke("Orders_Order_FindUserTotals", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing reply stays Nothing after CType, so callers should check for it before reading
        ' rows.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    ''' <summary>
    ''' Non-blocking start of the totals request. The token travels ByVal, so any update to it
    ''' surfaces only through the End method.
    ''' </summary>
    Public Function BeginOrders_Order_FindUserTotals(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_FindUserTotals", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Completes the Begin call, replacing the caller's token and returning the DataTable from
    ''' index 0.
    ''' </summary>
    Public Function EndOrders_Order_FindUserTotals(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataTable
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    ''' <summary>
    ''' Delegates to the two-argument overload with no user state.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindUserTotalsAsync(ByVal token As AuthenticationToken)
        Me.Orders_Order_FindUserTotalsAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' The completion delegate is stored once and reused. Later calls do not replace it, even when
    ''' they overlap.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindUserTotalsAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Orders_Order_FindUserTotalsOperationCompleted Is Nothing) Then
            Me.Orders_Order_FindUserTotalsOperationCompleted = AddressOf Me.OnOrders_Order_FindUserTotalsOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_FindUserTotals", New Object() {token}, Me.Orders_Order_FindUserTotalsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the raw completion data in the typed event args for FindUserTotals before notifying
    ''' subscribers.
    ''' </summary>
    Private Sub OnOrders_Order_FindUserTotalsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_FindUserTotalsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_FindUserTotalsCompleted(Me, New Orders_Order_FindUserTotalsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The bvin argument is serialized as a string element named bvin inside the wrapper. The
    ''' parameter name must stay as it is for the service to bind it.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_FindByUs"& _ 
        "er", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_FindByUser(ByRef token As AuthenticationToken, ByVal bvin As String) As <System.Xml.Serialization.XmlElementAttribute("return")> Order()
        ' token and bvin are sent in this order. The string passes through unchanged, and Nothing
        ' is serialized by the XML serializer's own null handling.
        Dim results() As Object = Me.Invoke("Orders_Order_FindByUser", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Returns an Order array. The service may send back an empty array or Nothing, and callers
        ' should handle both.
        Return CType(results(0),Order())
    End Function
    
    ''' <summary>
    ''' Begin form of the lookup by bvin. Results and the new token come only from the End method.
    ''' </summary>
    Public Function BeginOrders_Order_FindByUser(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_FindByUser", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' EndInvoke rethrows any exception from the asynchronous call. If it throws, the caller's
    ''' token is left unchanged.
    ''' </summary>
    Public Function EndOrders_Order_FindByUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Order()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Order())
    End Function
    
    ''' <summary>
    ''' Convenience overload with no user state.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindByUserAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Orders_Order_FindByUserAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState lets the caller tell overlapping lookups apart when the Completed event fires.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindByUserAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Orders_Order_FindByUserOperationCompleted Is Nothing) Then
            Me.Orders_Order_FindByUserOperationCompleted = AddressOf Me.OnOrders_Order_FindByUserOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_FindByUser", New Object() {token, bvin}, Me.Orders_Order_FindByUserOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Notifies FindByUserCompleted subscribers with the results, the error, the cancellation flag
    ''' and the caller's state.
    ''' </summary>
    Private Sub OnOrders_Order_FindByUserOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_FindByUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_FindByUserCompleted(Me, New Orders_Order_FindByUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The parameter is named CouponCode, capitalized, and that exact name becomes the XML element
    ''' name in the request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_FindByCo"& _ 
        "uponCode", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_FindByCouponCode(ByRef token As AuthenticationToken, ByVal CouponCode As String) As <System.Xml.Serialization.XmlElementAttribute("return")> Order()
        ' The coupon code is sent as a plain string. This client does no trimming or case
        ' handling.
        Dim results() As Object = Me.Invoke("Orders_Order_FindByCouponCode", New Object() {token, CouponCode})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Order())
    End Function
    
    ''' <summary>
    ''' Starts the coupon-code lookup. The IAsyncResult must be passed to
    ''' EndOrders_Order_FindByCouponCode to get the Order array.
    ''' </summary>
    Public Function BeginOrders_Order_FindByCouponCode(ByVal token As AuthenticationToken, ByVal CouponCode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_FindByCouponCode", New Object() {token, CouponCode}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Result layout as elsewhere: results(0) holds the Order array and results(1) the token
    ''' written back to the caller.
    ''' </summary>
    Public Function EndOrders_Order_FindByCouponCode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Order()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Order())
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindByCouponCodeAsync(ByVal token As AuthenticationToken, ByVal CouponCode As String)
        Me.Orders_Order_FindByCouponCodeAsync(token, CouponCode, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily creates the shared completion delegate, then queues the request with the caller's
    ''' state.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindByCouponCodeAsync(ByVal token As AuthenticationToken, ByVal CouponCode As String, ByVal userState As Object)
        If (Me.Orders_Order_FindByCouponCodeOperationCompleted Is Nothing) Then
            Me.Orders_Order_FindByCouponCodeOperationCompleted = AddressOf Me.OnOrders_Order_FindByCouponCodeOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_FindByCouponCode", New Object() {token, CouponCode}, Me.Orders_Order_FindByCouponCodeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FindByCouponCodeCompleted only if a handler is attached.
    ''' </summary>
    Private Sub OnOrders_Order_FindByCouponCodeOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_FindByCouponCodeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_FindByCouponCodeCompleted(Me, New Orders_Order_FindByCouponCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Order numbers are taken as strings, not integers, so their format and comparison are left to
    ''' the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_FindByRa"& _ 
        "nge", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_FindByRange(ByRef token As AuthenticationToken, ByVal startOrderNumber As String, ByVal endOrderNumber As String) As <System.Xml.Serialization.XmlElementAttribute("return")> Order()
        ' Nothing here checks that startOrderNumber comes before endOrderNumber. Both strings go
        ' to the service in this order, and swapping them changes which bound each one becomes.
        Dim results() As Object = Me.Invoke("Orders_Order_FindByRange", New Object() {token, startOrderNumber, endOrderNumber})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Order())
    End Function
    
    ''' <summary>
    ''' Begin form of the range lookup. It sends the same three-element request array as the
    ''' blocking call.
    ''' </summary>
    Public Function BeginOrders_Order_FindByRange(ByVal token As AuthenticationToken, ByVal startOrderNumber As String, ByVal endOrderNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_FindByRange", New Object() {token, startOrderNumber, endOrderNumber}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the Order array and the refreshed token from the finished range request.
    ''' </summary>
    Public Function EndOrders_Order_FindByRange(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Order()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Order())
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState to the full overload.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindByRangeAsync(ByVal token As AuthenticationToken, ByVal startOrderNumber As String, ByVal endOrderNumber As String)
        Me.Orders_Order_FindByRangeAsync(token, startOrderNumber, endOrderNumber, Nothing)
    End Sub
    
    ''' <summary>
    ''' Stores the completion delegate on first use, then starts the range request without blocking.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindByRangeAsync(ByVal token As AuthenticationToken, ByVal startOrderNumber As String, ByVal endOrderNumber As String, ByVal userState As Object)
        If (Me.Orders_Order_FindByRangeOperationCompleted Is Nothing) Then
            Me.Orders_Order_FindByRangeOperationCompleted = AddressOf Me.OnOrders_Order_FindByRangeOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_FindByRange", New Object() {token, startOrderNumber, endOrderNumber}, Me.Orders_Order_FindByRangeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the InvokeCompletedEventArgs into the range-specific event args for subscribers.
    ''' </summary>
    Private Sub OnOrders_Order_FindByRangeOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_FindByRangeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_FindByRangeCompleted(Me, New Orders_Order_FindByRangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes a whole Order instance plus devId and propertyKey. The entire order is serialized into
    ''' the request, even though the call only asks whether a key exists.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_CustomPro"& _ 
        "pertyExists", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_CustomPropertyExists(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal propertyKey As String) As <System.Xml.Serialization.XmlElementAttribute("return")> Boolean
        ' The request order is token, instance, devId, propertyKey. The service binds each value
        ' by its wrapped element name.
        Dim results() As Object = Me.Invoke("Orders_Order_CustomPropertyExists", New Object() {token, instance, devId, propertyKey})
        token = CType(results(1),AuthenticationToken)
        ' CType of Nothing to Boolean gives False, so a missing return value reads the same as
        ' "property absent".
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form. The Order instance is serialized when the request is sent.
    ''' </summary>
    Public Function BeginOrders_Order_CustomPropertyExists(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal propertyKey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_CustomPropertyExists", New Object() {token, instance, devId, propertyKey}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the Boolean answer and writes the refreshed token back to the caller.
    ''' </summary>
    Public Function EndOrders_Order_CustomPropertyExists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload that supplies Nothing as userState.
    ''' </summary>
    Public Overloads Sub Orders_Order_CustomPropertyExistsAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal propertyKey As String)
        Me.Orders_Order_CustomPropertyExistsAsync(token, instance, devId, propertyKey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses the same lazy delegate pattern as the other Async forms, so the completion handler is
    ''' wired once per proxy instance.
    ''' </summary>
    Public Overloads Sub Orders_Order_CustomPropertyExistsAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal propertyKey As String, ByVal userState As Object)
        If (Me.Orders_Order_CustomPropertyExistsOperationCompleted Is Nothing) Then
            Me.Orders_Order_CustomPropertyExistsOperationCompleted = AddressOf Me.OnOrders_Order_CustomPropertyExistsOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_CustomPropertyExists", New Object() {token, instance, devId, propertyKey}, Me.Orders_Order_CustomPropertyExistsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises CustomPropertyExistsCompleted with the raw results, the error, the cancellation flag
    ''' and the caller's state.
    ''' </summary>
    Private Sub OnOrders_Order_CustomPropertyExistsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_CustomPropertyExistsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_CustomPropertyExistsCompleted(Me, New Orders_Order_CustomPropertyExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends the order, devId, key and value. The Boolean return reports the service's own success
    ''' flag for the set operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_CustomPro"& _ 
        "pertySet", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_CustomPropertySet(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal key As String, ByVal value As String) As <System.Xml.Serialization.XmlElementAttribute("return")> Boolean
        ' Five inputs, in order: token, instance, devId, key, value. Changes the service makes to
        ' the order are not copied back into instance here, since only index 0 and index 1 of the
        ' reply are read.
        Dim results() As Object = Me.Invoke("Orders_Order_CustomPropertySet", New Object() {token, instance, devId, key, value})
        token = CType(results(1),AuthenticationToken)
        ' A missing return element converts to False, which the caller cannot tell apart from a
        ' reported failure.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the set call. Pair it with EndOrders_Order_CustomPropertySet to get the
    ''' Boolean result and the new token.
    ''' </summary>
    Public Function BeginOrders_Order_CustomPropertySet(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal key As String, ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_CustomPropertySet", New Object() {token, instance, devId, key, value}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Completes the set request. Any fault from the service is rethrown here, before the token is
    ''' touched.
    ''' </summary>
    Public Function EndOrders_Order_CustomPropertySet(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards to the full overload with no user state.
    ''' </summary>
    Public Overloads Sub Orders_Order_CustomPropertySetAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal key As String, ByVal value As String)
        Me.Orders_Order_CustomPropertySetAsync(token, instance, devId, key, value, Nothing)
    End Sub
    
    ''' <summary>
    ''' Creates the stored completion delegate on first use and reuses it on later calls.
    ''' </summary>
    Public Overloads Sub Orders_Order_CustomPropertySetAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal key As String, ByVal value As String, ByVal userState As Object)
        If (Me.Orders_Order_CustomPropertySetOperationCompleted Is Nothing) Then
            Me.Orders_Order_CustomPropertySetOperationCompleted = AddressOf Me.OnOrders_Order_CustomPropertySetOperationCompleted
        End If
        ' The results reach the completion delegate through InvokeAsync. The token is not written
        ' back to the caller from this call.
        Me.InvokeAsync("Orders_Order_CustomPropertySet", New Object() {token, instance, devId, key, value}, Me.Orders_Order_CustomPropertySetOperationCompleted, userState)
    End Sub
    
End Class
