' Client-side SOAP proxy methods for order operations: reserving and releasing inventory, finding
' orders by bvin or by search criteria (with optional paging), and inserting, updating and
' deleting them. Most operations come in three forms: a blocking call through Invoke, a Begin/End
' pair on the IAsyncResult pattern, and an event-based ...Async call. The ...Async call finishes
' in a private handler that raises a Completed event. In every synchronous and End method, the
' authentication token sent with the request comes back as element 1 of the results array and
' overwrites the caller's ByRef token, so the caller's variable afterwards holds the token from
' the response. The lazily created completion delegates and the events' handler lists are state
' shared by all calls on one proxy instance. Option Strict Off allows implicit narrowing in this
' file, though every result conversion here is an explicit CType.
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
    Public Function BeginOrders_Order_ReserveInventoryForAllItems(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal errors() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the reserve call without blocking and returns the IAsyncResult that
        ' EndOrders_Order_ReserveInventoryForAllItems needs to collect the outcome. The token is
        ' ByVal here because the response token only comes back through the End call. The array
        ' token, instance, errors is positional and must match the web method's parameter order.
        Return Me.BeginInvoke("Orders_Order_ReserveInventoryForAllItems", New Object() {token, instance, errors}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_ReserveInventoryForAllItems(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the request has not finished and rethrows any exception it raised, so
        ' a SOAP fault from a Begin call surfaces here, not in Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The results array holds the return value at index 0 followed by the ByRef parameters in
        ' declaration order, so index 1 is the token.
        token = CType(results(1),AuthenticationToken)
        ' If the response carries no value, CType of Nothing to Boolean yields False rather than
        ' throwing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_ReserveInventoryForAllItemsAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal errors() As String)
        ' Passes Nothing as userState, so the Completed event gives no way to tell apart several
        ' calls started through this overload at the same time.
        Me.Orders_Order_ReserveInventoryForAllItemsAsync(token, instance, errors, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_ReserveInventoryForAllItemsAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal errors() As String, ByVal userState As Object)
        ' The completion delegate is created on first use and cached in the field, so later calls
        ' on this proxy reuse it instead of building a new one each time.
        If (Me.Orders_Order_ReserveInventoryForAllItemsOperationCompleted Is Nothing) Then
            Me.Orders_Order_ReserveInventoryForAllItemsOperationCompleted = AddressOf Me.OnOrders_Order_ReserveInventoryForAllItemsOperationCompleted
        End If
        ' InvokeAsync returns at once. When the request ends, the framework calls the cached
        ' delegate with an InvokeCompletedEventArgs, posted to the synchronization context that
        ' was current when this call was made, such as a forms UI thread.
        Me.InvokeAsync("Orders_Order_ReserveInventoryForAllItems", New Object() {token, instance, errors}, Me.Orders_Order_ReserveInventoryForAllItemsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when an async reserve call ends and turns the framework's completion arguments into the
    ''' typed arguments of Orders_Order_ReserveInventoryForAllItemsCompleted.
    ''' </summary>
    Private Sub OnOrders_Order_ReserveInventoryForAllItemsOperationCompleted(ByVal arg As Object)
        ' The CompletedEvent field is the event's hidden delegate list, so a Nothing test means no
        ' handler is attached and building the arguments is skipped.
        If (Not (Me.Orders_Order_ReserveInventoryForAllItemsCompletedEvent) Is Nothing) Then
            ' The cast holds because InvokeAsync hands its callback an InvokeCompletedEventArgs.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied across unchanged. A failure is
            ' not rethrown here, so it reaches handlers only through Error.
            RaiseEvent Orders_Order_ReserveInventoryForAllItemsCompleted(Me, New Orders_Order_ReserveInventoryForAllItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_Unreser"& _ 
        "veInventoryForAllItems", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_UnreserveInventoryForAllItems(ByRef token As AuthenticationToken, ByVal instance As Order) As Boolean
        ' Blocks until the service answers. A SOAP fault or transport failure is thrown from
        ' Invoke before the next line runs, so the caller's token then keeps the value it passed
        ' in.
        Dim results() As Object = Me.Invoke("Orders_Order_UnreserveInventoryForAllItems", New Object() {token, instance})
        ' The token is written back before the return value is converted, so the caller gets the
        ' response token even if that conversion fails.
        token = CType(results(1),AuthenticationToken)
        ' With the Wrapped parameter style, the response wrapper's child elements become the
        ' entries of results, the method's own return value being the first.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_UnreserveInventoryForAllItems(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only token and instance are sent; this request has no errors array, unlike the reserve
        ' request.
        Return Me.BeginInvoke("Orders_Order_UnreserveInventoryForAllItems", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_UnreserveInventoryForAllItems(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The IAsyncResult must be the one returned by
        ' BeginOrders_Order_UnreserveInventoryForAllItems on this same proxy.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' As in the synchronous form, index 1 is the token from the response.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_UnreserveInventoryForAllItemsAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        ' With Nothing as userState, CancelAsync cannot single out this call later, because
        ' cancellation is keyed by the userState object.
        Me.Orders_Order_UnreserveInventoryForAllItemsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_UnreserveInventoryForAllItemsAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        If (Me.Orders_Order_UnreserveInventoryForAllItemsOperationCompleted Is Nothing) Then
            Me.Orders_Order_UnreserveInventoryForAllItemsOperationCompleted = AddressOf Me.OnOrders_Order_UnreserveInventoryForAllItemsOperationCompleted
        End If
        ' The name string must match the synchronous Orders_Order_UnreserveInventoryForAllItems,
        ' whose SoapDocumentMethod attribute supplies the action and namespaces the request uses.
        Me.InvokeAsync("Orders_Order_UnreserveInventoryForAllItems", New Object() {token, instance}, Me.Orders_Order_UnreserveInventoryForAllItemsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the async unreserve call; it follows the same copy-and-raise steps as
    ''' the reserve handler.
    ''' </summary>
    Private Sub OnOrders_Order_UnreserveInventoryForAllItemsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_UnreserveInventoryForAllItemsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers run on the context captured when the call started, which need not be the
            ' thread that finished the network request.
            RaiseEvent Orders_Order_UnreserveInventoryForAllItemsCompleted(Me, New Orders_Order_UnreserveInventoryForAllItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_FindByBv"& _ 
        "in", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Order
        ' Looks up one order by its bvin string. The client does no check on bvin, so an empty or
        ' Nothing value is sent as is and the result depends on the service.
        Dim results() As Object = Me.Invoke("Orders_Order_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If the response holds no order, CType of Nothing gives Nothing, so a missing order
        ' arrives as a Nothing result, not as an exception.
        Return CType(results(0),Order)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The bvin is the only argument besides the token; the lookup result is read only in the
        ' End call.
        Return Me.BeginInvoke("Orders_Order_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Order
        ' Rethrows any failure of the lookup started by BeginOrders_Order_FindByBvin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' As in the synchronous lookup, a response without an order yields Nothing.
        Return CType(results(0),Order)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState, so the event arguments report Nothing as UserState.
        Me.Orders_Order_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Same lazy caching of the completion delegate as the other Async methods; the field keeps
        ' it for the proxy's lifetime.
        If (Me.Orders_Order_FindByBvinOperationCompleted Is Nothing) Then
            Me.Orders_Order_FindByBvinOperationCompleted = AddressOf Me.OnOrders_Order_FindByBvinOperationCompleted
        End If
        ' The Order found is delivered through the Completed event's Results array, not returned
        ' from this Sub.
        Me.InvokeAsync("Orders_Order_FindByBvin", New Object() {token, bvin}, Me.Orders_Order_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the async lookup by bvin.
    ''' </summary>
    Private Sub OnOrders_Order_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Skips the work when no handler is attached to Orders_Order_FindByBvinCompleted.
        If (Not (Me.Orders_Order_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' invokeArgs.Results holds the order at index 0 and the token at index 1, in the same
            ' order the End method reads them.
            RaiseEvent Orders_Order_FindByBvinCompleted(Me, New Orders_Order_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_Insert",  _
        RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_Insert(ByRef token As AuthenticationToken, ByVal o As Order) As Boolean
        ' Sends the whole order, serialized by XmlSerializer, and returns the Boolean the service
        ' reports. Changes the service makes to the order are not copied back, since only the
        ' token is read from the response.
        Dim results() As Object = Me.Invoke("Orders_Order_Insert", New Object() {token, o})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_Insert(ByVal token As AuthenticationToken, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The order object is passed by reference into the argument array, so it should not be
        ' changed before the request has been serialized.
        Return Me.BeginInvoke("Orders_Order_Insert", New Object() {token, o}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Any fault from the insert request is raised here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' A missing return value becomes False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_InsertAsync(ByVal token As AuthenticationToken, ByVal o As Order)
        ' Forwards with Nothing as userState.
        Me.Orders_Order_InsertAsync(token, o, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_InsertAsync(ByVal token As AuthenticationToken, ByVal o As Order, ByVal userState As Object)
        ' Caches the completion delegate on first use.
        If (Me.Orders_Order_InsertOperationCompleted Is Nothing) Then
            Me.Orders_Order_InsertOperationCompleted = AddressOf Me.OnOrders_Order_InsertOperationCompleted
        End If
        ' Completion is reported through Orders_Order_InsertCompleted via the cached delegate.
        Me.InvokeAsync("Orders_Order_Insert", New Object() {token, o}, Me.Orders_Order_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the async insert.
    ''' </summary>
    Private Sub OnOrders_Order_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean outcome stays inside Results; only the typed event arguments class
            ' unpacks it.
            RaiseEvent Orders_Order_InsertCompleted(Me, New Orders_Order_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_Update",  _
        RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_Update(ByRef token As AuthenticationToken, ByVal o As Order) As Boolean
        ' Sends the full order to be updated. The returned Boolean is the only sign of success the
        ' proxy reads; a fault is thrown from Invoke instead.
        Dim results() As Object = Me.Invoke("Orders_Order_Update", New Object() {token, o})
        token = CType(results(1),AuthenticationToken)
        ' If the response omits the value, the CType conversion gives False, which looks the same
        ' as a reported failure.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_Update(ByVal token As AuthenticationToken, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The request shape matches the insert call (token and order); only the method name
        ' differs.
        Return Me.BeginInvoke("Orders_Order_Update", New Object() {token, o}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the update started by BeginOrders_Order_Update finishes.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_UpdateAsync(ByVal token As AuthenticationToken, ByVal o As Order)
        ' Forwards with Nothing as userState.
        Me.Orders_Order_UpdateAsync(token, o, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_UpdateAsync(ByVal token As AuthenticationToken, ByVal o As Order, ByVal userState As Object)
        ' Caches the completion delegate on first use.
        If (Me.Orders_Order_UpdateOperationCompleted Is Nothing) Then
            Me.Orders_Order_UpdateOperationCompleted = AddressOf Me.OnOrders_Order_UpdateOperationCompleted
        End If
        ' The result is delivered later through Orders_Order_UpdateCompleted.
        Me.InvokeAsync("Orders_Order_Update", New Object() {token, o}, Me.Orders_Order_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the async update.
    ''' </summary>
    Private Sub OnOrders_Order_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Errors and cancellation are passed through unchanged in the event arguments.
            RaiseEvent Orders_Order_UpdateCompleted(Me, New Orders_Order_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_Delete",  _
        RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Identifies the order by bvin alone rather than sending the order object.
        Dim results() As Object = Me.Invoke("Orders_Order_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' False comes either from the service or from a response with no value, since CType of
        ' Nothing to Boolean is False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends only token and bvin.
        Return Me.BeginInvoke("Orders_Order_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any failure of the delete request.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Orders_Order_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Caches the completion delegate on first use.
        If (Me.Orders_Order_DeleteOperationCompleted Is Nothing) Then
            Me.Orders_Order_DeleteOperationCompleted = AddressOf Me.OnOrders_Order_DeleteOperationCompleted
        End If
        ' The Boolean outcome arrives through Orders_Order_DeleteCompleted.
        Me.InvokeAsync("Orders_Order_Delete", New Object() {token, bvin}, Me.Orders_Order_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the async delete.
    ''' </summary>
    Private Sub OnOrders_Order_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Copies Results, Error, Cancelled and UserState into the typed delete event
            ' arguments.
            RaiseEvent Orders_Order_DeleteCompleted(Me, New Orders_Order_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_DeleteWit"& _ 
        "hInventoryReturn", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_DeleteWithInventoryReturn(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Sends the same token and bvin as Orders_Order_Delete, but under a different method name,
        ' so the service can tell the two apart.
        Dim results() As Object = Me.Invoke("Orders_Order_DeleteWithInventoryReturn", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean is read the same way as for the plain delete.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_DeleteWithInventoryReturn(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The request shape matches the plain delete, with token and bvin.
        Return Me.BeginInvoke("Orders_Order_DeleteWithInventoryReturn", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_DeleteWithInventoryReturn(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Any fault from this delete is raised here, not in the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_DeleteWithInventoryReturnAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Orders_Order_DeleteWithInventoryReturnAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_DeleteWithInventoryReturnAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Caches the completion delegate on first use.
        If (Me.Orders_Order_DeleteWithInventoryReturnOperationCompleted Is Nothing) Then
            Me.Orders_Order_DeleteWithInventoryReturnOperationCompleted = AddressOf Me.OnOrders_Order_DeleteWithInventoryReturnOperationCompleted
        End If
        ' The result is reported through Orders_Order_DeleteWithInventoryReturnCompleted.
        Me.InvokeAsync("Orders_Order_DeleteWithInventoryReturn", New Object() {token, bvin}, Me.Orders_Order_DeleteWithInventoryReturnOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the async delete with inventory return.
    ''' </summary>
    Private Sub OnOrders_Order_DeleteWithInventoryReturnOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_DeleteWithInventoryReturnCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the framework arguments in the typed event arguments for this operation.
            RaiseEvent Orders_Order_DeleteWithInventoryReturnCompleted(Me, New Orders_Order_DeleteWithInventoryReturnCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_FindByCr"& _ 
        "iteria", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_FindByCriteria(ByRef token As AuthenticationToken, ByVal criteria As OrderSearchCriteria) As Order()
        ' Sends an OrderSearchCriteria and returns the matching orders as an array.
        Dim results() As Object = Me.Invoke("Orders_Order_FindByCriteria", New Object() {token, criteria})
        token = CType(results(1),AuthenticationToken)
        ' A response with no array converts to Nothing, while an empty array element converts to a
        ' zero-length array. A caller that checks for both Nothing and zero length handles either.
        Return CType(results(0),Order())
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_FindByCriteria(ByVal token As AuthenticationToken, ByVal criteria As OrderSearchCriteria, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The criteria object is serialized with the request; its contents are sent unchanged.
        Return Me.BeginInvoke("Orders_Order_FindByCriteria", New Object() {token, criteria}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_FindByCriteria(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Order()
        ' Rethrows any failure of the search started by BeginOrders_Order_FindByCriteria.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The same Nothing-or-empty rule as the synchronous search applies to this array.
        Return CType(results(0),Order())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_FindByCriteriaAsync(ByVal token As AuthenticationToken, ByVal criteria As OrderSearchCriteria)
        ' Forwards with Nothing as userState.
        Me.Orders_Order_FindByCriteriaAsync(token, criteria, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_FindByCriteriaAsync(ByVal token As AuthenticationToken, ByVal criteria As OrderSearchCriteria, ByVal userState As Object)
        ' Caches the completion delegate on first use.
        If (Me.Orders_Order_FindByCriteriaOperationCompleted Is Nothing) Then
            Me.Orders_Order_FindByCriteriaOperationCompleted = AddressOf Me.OnOrders_Order_FindByCriteriaOperationCompleted
        End If
        ' The order array arrives through the Completed event's Results, at index 0.
        Me.InvokeAsync("Orders_Order_FindByCriteria", New Object() {token, criteria}, Me.Orders_Order_FindByCriteriaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the async criteria search.
    ''' </summary>
    Private Sub OnOrders_Order_FindByCriteriaOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_FindByCriteriaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the results through unchanged; the typed event arguments class unpacks them.
            RaiseEvent Orders_Order_FindByCriteriaCompleted(Me, New Orders_Order_FindByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_FindByCr"& _ 
        "iteria_WithPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_FindByCriteria_WithPaging(ByRef token As AuthenticationToken, ByVal criteria As OrderSearchCriteria, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As Order()
        ' rowCount is ByRef, so its current value is sent in the request and replaced by the one
        ' in the response. startRowIndex and maximumRows are sent unchanged with no client-side
        ' range check, so zero or negative values reach the service as they are.
        Dim results() As Object = Me.Invoke("Orders_Order_FindByCriteria_WithPaging", New Object() {token, criteria, startRowIndex, maximumRows, rowCount})
        ' For example, a response whose results are {orders, newToken, 57} leaves token as
        ' newToken and rowCount as 57, and returns orders.
        token = CType(results(1),AuthenticationToken)
        ' rowCount is read from index 2 because token is the first ByRef parameter and rowCount
        ' the second. Reordering the parameters would swap these reads.
        rowCount = CType(results(2),Integer)
        ' As with the unpaged search, a missing array becomes Nothing.
        Return CType(results(0),Order())
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_FindByCriteria_WithPaging(ByVal token As AuthenticationToken, ByVal criteria As OrderSearchCriteria, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' rowCount is ByVal here; its new value only comes back through
        ' EndOrders_Order_FindByCriteria_WithPaging.
        Return Me.BeginInvoke("Orders_Order_FindByCriteria_WithPaging", New Object() {token, criteria, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_FindByCriteria_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As Order()
        ' Rethrows any failure of the paged search.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token comes back from index 1, as in the synchronous paged call.
        token = CType(results(1),AuthenticationToken)
        ' rowCount is taken from the second ByRef slot, index 2; a missing value converts to 0.
        rowCount = CType(results(2),Integer)
        ' The returned array holds the orders from the response.
        Return CType(results(0),Order())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_FindByCriteria_WithPagingAsync(ByVal token As AuthenticationToken, ByVal criteria As OrderSearchCriteria, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        ' Forwards with Nothing as userState, so the Completed event arguments carry Nothing as
        ' UserState.
        Me.Orders_Order_FindByCriteria_WithPagingAsync(token, criteria, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
End Class
