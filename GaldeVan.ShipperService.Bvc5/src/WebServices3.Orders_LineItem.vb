' Client-side proxy calls for order line item operations on a remote SOAP service. Each of the
' eight operations here comes in three call styles: a blocking call, a Begin/End pair built on
' IAsyncResult, and an Async call that reports back through a Completed event. Every call sends an
' authentication token along with its arguments. The blocking and End forms replace the caller's
' token with the one the service sends back, so later calls should pass on that returned token.
' The event style hands the returned values to subscribers inside the event arguments instead.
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
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItem_Ins"& _ 
        "ert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItem_Insert(ByRef token As AuthenticationToken, ByVal li As LineItem) As Boolean
        ' Invoke finds this method's SOAP attribute by the name given, so the string must match
        ' the method name exactly. The object array must list the arguments in the same order as
        ' the parameters.
        Dim results() As Object = Me.Invoke("Orders_LineItem_Insert", New Object() {token, li})
        ' The wrapped response comes back as an array with the return value first and then each
        ' ByRef parameter in order. Index 1 is therefore the token the service returned, and
        ' assigning it updates the caller's variable.
        token = CType(results(1),AuthenticationToken)
        ' A service fault makes Invoke throw before this line runs, so a False result means the
        ' service answered and reported failure.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_LineItem_Insert(ByVal token As AuthenticationToken, ByVal li As LineItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token goes out by value here, so the refreshed token reaches the caller only through
        ' EndOrders_LineItem_Insert.
        Return Me.BeginInvoke("Orders_LineItem_Insert", New Object() {token, li}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_LineItem_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The IAsyncResult must come from BeginOrders_LineItem_Insert. EndInvoke blocks until the
        ' call finishes and rethrows any fault or transport error from it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The response array has the same layout as in the blocking call, with the result at index
        ' 0 and the returned token at index 1.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_InsertAsync(ByVal token As AuthenticationToken, ByVal li As LineItem)
        ' Passing Nothing as userState means completion handlers cannot tell this call apart from
        ' other calls started the same way.
        Me.Orders_LineItem_InsertAsync(token, li, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_InsertAsync(ByVal token As AuthenticationToken, ByVal li As LineItem, ByVal userState As Object)
        ' The callback delegate is built on the first call and reused by every later call on this
        ' proxy instance.
        If (Me.Orders_LineItem_InsertOperationCompleted Is Nothing) Then
            Me.Orders_LineItem_InsertOperationCompleted = AddressOf Me.OnOrders_LineItem_InsertOperationCompleted
        End If
        ' InvokeAsync returns at once, and the stored delegate is called with an
        ' InvokeCompletedEventArgs when the response, error or cancellation arrives.
        Me.InvokeAsync("Orders_LineItem_Insert", New Object() {token, li}, Me.Orders_LineItem_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the completion of every Orders_LineItem_InsertAsync call and forwards it to the
    ''' public event.
    ''' </summary>
    Private Sub OnOrders_LineItem_InsertOperationCompleted(ByVal arg As Object)
        ' This is the event's backing field. When nothing has subscribed, the result is dropped
        ' and the returned token is not seen by any code.
        If (Not (Me.Orders_LineItem_InsertCompletedEvent) Is Nothing) Then
            ' The framework passes the completion data as Object, so it is cast back to the type
            ' InvokeCompletedEventArgs gives.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole results array goes into the event arguments, so subscribers check Error
            ' and Cancelled before reading the Boolean or the token.
            RaiseEvent Orders_LineItem_InsertCompleted(Me, New Orders_LineItem_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItem_Upd"& _ 
        "ate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItem_Update(ByRef token As AuthenticationToken, ByVal li As LineItem) As Boolean
        ' Same pattern as the insert call. The line item is sent whole, and the service decides
        ' what it updates.
        Dim results() As Object = Me.Invoke("Orders_LineItem_Update", New Object() {token, li})
        ' If results held only the return value, this index would be out of range. The service
        ' contract puts the token at index 1.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_LineItem_Update(ByVal token As AuthenticationToken, ByVal li As LineItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Returns the IAsyncResult that the caller must later hand to EndOrders_LineItem_Update.
        Return Me.BeginInvoke("Orders_LineItem_Update", New Object() {token, li}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_LineItem_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' If the call failed, EndInvoke throws here, and neither the token nor the result is
        ' assigned.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_UpdateAsync(ByVal token As AuthenticationToken, ByVal li As LineItem)
        ' Forwards to the overload that takes a state object, passing Nothing.
        Me.Orders_LineItem_UpdateAsync(token, li, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_UpdateAsync(ByVal token As AuthenticationToken, ByVal li As LineItem, ByVal userState As Object)
        ' Checking for Nothing first keeps a new delegate from being allocated on each update
        ' call.
        If (Me.Orders_LineItem_UpdateOperationCompleted Is Nothing) Then
            Me.Orders_LineItem_UpdateOperationCompleted = AddressOf Me.OnOrders_LineItem_UpdateOperationCompleted
        End If
        ' The userState passed here comes back unchanged in the event's UserState, so callers can
        ' match responses to requests.
        Me.InvokeAsync("Orders_LineItem_Update", New Object() {token, li}, Me.Orders_LineItem_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_LineItem_UpdateOperationCompleted(ByVal arg As Object)
        ' Without subscribers, a completed update gives no sign of success or failure to the
        ' caller.
        If (Not (Me.Orders_LineItem_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_LineItem_UpdateCompleted(Me, New Orders_LineItem_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItem_Del"& _ 
        "ete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItem_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Delete sends only the line item's bvin string, not a full LineItem.
        Dim results() As Object = Me.Invoke("Orders_LineItem_Delete", New Object() {token, bvin})
        ' The reassignment happens only after Invoke returns normally. When an exception is
        ' thrown, the caller keeps its old token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_LineItem_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Argument order is token then bvin, the same as the blocking delete.
        Return Me.BeginInvoke("Orders_LineItem_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_LineItem_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Calling this a second time with the same IAsyncResult is not part of the Begin/End
        ' pattern. Each Begin is matched by exactly one End.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Shorthand for the three-argument overload with no state object.
        Me.Orders_LineItem_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazy delegate setup, shared with later delete calls on this instance.
        If (Me.Orders_LineItem_DeleteOperationCompleted Is Nothing) Then
            Me.Orders_LineItem_DeleteOperationCompleted = AddressOf Me.OnOrders_LineItem_DeleteOperationCompleted
        End If
        ' The event-style call gets no ByRef token. The refreshed token is read from the
        ' completion event's results.
        Me.InvokeAsync("Orders_LineItem_Delete", New Object() {token, bvin}, Me.Orders_LineItem_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_LineItem_DeleteOperationCompleted(ByVal arg As Object)
        ' Only raises the event if at least one handler is attached.
        If (Not (Me.Orders_LineItem_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' For example, after a failed delete Error is set, and reading the result from the
            ' event arguments is not meaningful.
            RaiseEvent Orders_LineItem_DeleteCompleted(Me, New Orders_LineItem_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItem_Fin"& _ 
        "dByOrderId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItem_FindByOrderId(ByRef token As AuthenticationToken, ByVal orderId As String) As LineItem()
        ' The lookup key is an order id string, and the response carries the matching line items.
        Dim results() As Object = Me.Invoke("Orders_LineItem_FindByOrderId", New Object() {token, orderId})
        token = CType(results(1),AuthenticationToken)
        ' The CType casts the first result to a LineItem array. If the service returns no array,
        ' the caller gets Nothing and should check for it before looping.
        Return CType(results(0),LineItem())
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_LineItem_FindByOrderId(ByVal token As AuthenticationToken, ByVal orderId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same argument array as the blocking lookup: token, then orderId.
        Return Me.BeginInvoke("Orders_LineItem_FindByOrderId", New Object() {token, orderId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_LineItem_FindByOrderId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As LineItem()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same cast as the blocking form, so callers of the End method also need to handle a
        ' Nothing array.
        Return CType(results(0),LineItem())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_FindByOrderIdAsync(ByVal token As AuthenticationToken, ByVal orderId As String)
        ' Forwards with Nothing as the state object.
        Me.Orders_LineItem_FindByOrderIdAsync(token, orderId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_FindByOrderIdAsync(ByVal token As AuthenticationToken, ByVal orderId As String, ByVal userState As Object)
        ' The delegate is created once per proxy instance, as in the other Async methods.
        If (Me.Orders_LineItem_FindByOrderIdOperationCompleted Is Nothing) Then
            Me.Orders_LineItem_FindByOrderIdOperationCompleted = AddressOf Me.OnOrders_LineItem_FindByOrderIdOperationCompleted
        End If
        ' Each lookup result arrives on the completion event rather than as a return value.
        Me.InvokeAsync("Orders_LineItem_FindByOrderId", New Object() {token, orderId}, Me.Orders_LineItem_FindByOrderIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_LineItem_FindByOrderIdOperationCompleted(ByVal arg As Object)
        ' An unsubscribed event means the returned line items are discarded.
        If (Not (Me.Orders_LineItem_FindByOrderIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_LineItem_FindByOrderIdCompleted(Me, New Orders_LineItem_FindByOrderIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItem_Cus"& _ 
        "tomPropertyExists", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItem_CustomPropertyExists(ByRef token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal propertyKey As String) As Boolean
        ' Four arguments are sent: the token, the line item, devId and propertyKey. The service
        ' decides whether that property is present on the item.
        Dim results() As Object = Me.Invoke("Orders_LineItem_CustomPropertyExists", New Object() {token, instance, devId, propertyKey})
        ' The token still sits at index 1 even with four request arguments, because only ByRef
        ' parameters appear after the result.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_LineItem_CustomPropertyExists(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal propertyKey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The callback and asyncState go to BeginInvoke and are not part of the SOAP request.
        Return Me.BeginInvoke("Orders_LineItem_CustomPropertyExists", New Object() {token, instance, devId, propertyKey}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_LineItem_CustomPropertyExists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the existence check finishes, or rethrows its failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_CustomPropertyExistsAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal propertyKey As String)
        ' Passes the four request values on unchanged and adds Nothing as userState.
        Me.Orders_LineItem_CustomPropertyExistsAsync(token, instance, devId, propertyKey, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_CustomPropertyExistsAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal propertyKey As String, ByVal userState As Object)
        ' First-use creation of the delegate for this operation.
        If (Me.Orders_LineItem_CustomPropertyExistsOperationCompleted Is Nothing) Then
            Me.Orders_LineItem_CustomPropertyExistsOperationCompleted = AddressOf Me.OnOrders_LineItem_CustomPropertyExistsOperationCompleted
        End If
        ' The arguments must stay in the same order as in the blocking call, or the service reads
        ' them as the wrong fields.
        Me.InvokeAsync("Orders_LineItem_CustomPropertyExists", New Object() {token, instance, devId, propertyKey}, Me.Orders_LineItem_CustomPropertyExistsOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_LineItem_CustomPropertyExistsOperationCompleted(ByVal arg As Object)
        ' Skips raising the event when no handler is attached.
        If (Not (Me.Orders_LineItem_CustomPropertyExistsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_LineItem_CustomPropertyExistsCompleted(Me, New Orders_LineItem_CustomPropertyExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItem_Cus"& _ 
        "tomPropertySet", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItem_CustomPropertySet(ByRef token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal key As String, ByVal value As String) As Boolean
        ' Sends five values, and the key and value strings travel as plain SOAP parameters.
        Dim results() As Object = Me.Invoke("Orders_LineItem_CustomPropertySet", New Object() {token, instance, devId, key, value})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_LineItem_CustomPropertySet(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal key As String, ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Boolean outcome of the set is available only through
        ' EndOrders_LineItem_CustomPropertySet.
        Return Me.BeginInvoke("Orders_LineItem_CustomPropertySet", New Object() {token, instance, devId, key, value}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_LineItem_CustomPropertySet(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Updates the caller's token from index 1 of the response.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_CustomPropertySetAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal key As String, ByVal value As String)
        ' Delegates to the overload that takes userState, passing Nothing.
        Me.Orders_LineItem_CustomPropertySetAsync(token, instance, devId, key, value, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_CustomPropertySetAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal key As String, ByVal value As String, ByVal userState As Object)
        ' Creates the completion delegate on first use and then reuses it.
        If (Me.Orders_LineItem_CustomPropertySetOperationCompleted Is Nothing) Then
            Me.Orders_LineItem_CustomPropertySetOperationCompleted = AddressOf Me.OnOrders_LineItem_CustomPropertySetOperationCompleted
        End If
        ' The result comes back through the Completed event with userState attached.
        Me.InvokeAsync("Orders_LineItem_CustomPropertySet", New Object() {token, instance, devId, key, value}, Me.Orders_LineItem_CustomPropertySetOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_LineItem_CustomPropertySetOperationCompleted(ByVal arg As Object)
        ' Checks for subscribers before building the event arguments.
        If (Not (Me.Orders_LineItem_CustomPropertySetCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_LineItem_CustomPropertySetCompleted(Me, New Orders_LineItem_CustomPropertySetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItem_Cus"& _ 
        "tomPropertyGet", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItem_CustomPropertyGet(ByRef token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal key As String) As String
        ' Unlike the other custom property calls, this one returns the stored value as a String.
        Dim results() As Object = Me.Invoke("Orders_LineItem_CustomPropertyGet", New Object() {token, instance, devId, key})
        token = CType(results(1),AuthenticationToken)
        ' The first result is cast to String, and a missing value returns Nothing to the caller.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_LineItem_CustomPropertyGet(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the same four values as the blocking get.
        Return Me.BeginInvoke("Orders_LineItem_CustomPropertyGet", New Object() {token, instance, devId, key}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_LineItem_CustomPropertyGet(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same String cast as the blocking form, taken from the completed asynchronous response.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_CustomPropertyGetAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal key As String)
        ' Forwards with a Nothing state object.
        Me.Orders_LineItem_CustomPropertyGetAsync(token, instance, devId, key, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_CustomPropertyGetAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal key As String, ByVal userState As Object)
        ' Lazy creation of the completion delegate for the get operation.
        If (Me.Orders_LineItem_CustomPropertyGetOperationCompleted Is Nothing) Then
            Me.Orders_LineItem_CustomPropertyGetOperationCompleted = AddressOf Me.OnOrders_LineItem_CustomPropertyGetOperationCompleted
        End If
        ' Subscribers read the value string from the event arguments once the call completes.
        Me.InvokeAsync("Orders_LineItem_CustomPropertyGet", New Object() {token, instance, devId, key}, Me.Orders_LineItem_CustomPropertyGetOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_LineItem_CustomPropertyGetOperationCompleted(ByVal arg As Object)
        ' With no handlers attached, the fetched value is not delivered anywhere.
        If (Not (Me.Orders_LineItem_CustomPropertyGetCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_LineItem_CustomPropertyGetCompleted(Me, New Orders_LineItem_CustomPropertyGetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItem_Cus"& _ 
        "tomPropertyRemove", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItem_CustomPropertyRemove(ByRef token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal key As String) As Boolean
        ' Removal sends the same four values as the get: token, instance, devId and key.
        Dim results() As Object = Me.Invoke("Orders_LineItem_CustomPropertyRemove", New Object() {token, instance, devId, key})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_LineItem_CustomPropertyRemove(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Returns immediately. The outcome comes through EndOrders_LineItem_CustomPropertyRemove.
        Return Me.BeginInvoke("Orders_LineItem_CustomPropertyRemove", New Object() {token, instance, devId, key}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_LineItem_CustomPropertyRemove(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the removal to finish and rethrows any error it raised.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_CustomPropertyRemoveAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal key As String)
        ' Shorthand overload that passes Nothing as userState.
        Me.Orders_LineItem_CustomPropertyRemoveAsync(token, instance, devId, key, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_LineItem_CustomPropertyRemoveAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal devId As String, ByVal key As String, ByVal userState As Object)
        ' Reuses the delegate after the first removal call.
        If (Me.Orders_LineItem_CustomPropertyRemoveOperationCompleted Is Nothing) Then
            Me.Orders_LineItem_CustomPropertyRemoveOperationCompleted = AddressOf Me.OnOrders_LineItem_CustomPropertyRemoveOperationCompleted
        End If
        ' Starts the removal without blocking the calling thread.
        Me.InvokeAsync("Orders_LineItem_CustomPropertyRemove", New Object() {token, instance, devId, key}, Me.Orders_LineItem_CustomPropertyRemoveOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_LineItem_CustomPropertyRemoveOperationCompleted(ByVal arg As Object)
        ' Raises the event only when at least one handler is attached.
        If (Not (Me.Orders_LineItem_CustomPropertyRemoveCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event arguments wrap the full results array together with Error, Cancelled and
            ' UserState.
            RaiseEvent Orders_LineItem_CustomPropertyRemoveCompleted(Me, New Orders_LineItem_CustomPropertyRemoveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
End Class
