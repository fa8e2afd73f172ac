' Acts as a SOAP client for a remote service, covering return requests (RMAs), their line items
' and payment settings, by passing each call to the SoapHttpClientProtocol base class. Each remote
' operation is offered three ways: a blocking call, a Begin/End pair on IAsyncResult, and an Async
' method that raises a Completed event. All three forms pass the same operation name and argument
' array, so the base class reads the request shape from the blocking method's SOAP attribute.
' Every call sends an AuthenticationToken and takes back the one the server returns. The Async
' forms share one cached completion delegate per operation on this instance.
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
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_RMA_FindAll_WithPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_RMA_FindAll_WithPaging(ByRef token As AuthenticationToken, ByVal status As RMAStatus, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As RMA()
        ' Invoke looks up the method of this class with the given name and serializes its
        ' arguments from that method's SOAP attribute, so this string must match the method name
        ' exactly. The returned array holds the return value first and then each ByRef argument in
        ' declaration order: here index 0 is the RMA array, 1 is token and 2 is rowCount.
        Dim results() As Object = Me.Invoke("Orders_RMA_FindAll_WithPaging", New Object() {token, status, startRowIndex, maximumRows, rowCount})
        ' The server sends the token back, and the caller's variable is overwritten through ByRef,
        ' so callers should keep using the returned token for later calls.
        token = CType(results(1),AuthenticationToken)
        ' rowCount travels both ways. For example, a caller passing 0 with startRowIndex 20 and
        ' maximumRows 10 gets back the count the server reports here, while at most one page of
        ' RMAs comes back at index 0.
        rowCount = CType(results(2),Integer)
        ' A Nothing element passes through CType as Nothing, so callers should check the array
        ' before reading its Length.
        Return CType(results(0),RMA())
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_RMA_FindAll_WithPaging(ByVal token As AuthenticationToken, ByVal status As RMAStatus, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Token and rowCount are ByVal here because BeginInvoke cannot write back to the caller.
        ' Their updated values come back only through EndOrders_RMA_FindAll_WithPaging, which uses
        ' the same result positions.
        Return Me.BeginInvoke("Orders_RMA_FindAll_WithPaging", New Object() {token, status, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_RMA_FindAll_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As RMA()
        ' EndInvoke waits if the request has not finished and rethrows any SOAP fault or transport
        ' error raised during the call. asyncResult must come from
        ' BeginOrders_RMA_FindAll_WithPaging on this instance.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The positions match the blocking call: token at 1 and rowCount at 2, since EndInvoke
        ' builds the array from the same method metadata.
        token = CType(results(1),AuthenticationToken)
        rowCount = CType(results(2),Integer)
        Return CType(results(0),RMA())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_FindAll_WithPagingAsync(ByVal token As AuthenticationToken, ByVal status As RMAStatus, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        ' With no userState, the completion arguments carry Nothing as UserState, so a caller
        ' running several of these calls at once cannot tell their results apart.
        Me.Orders_RMA_FindAll_WithPagingAsync(token, status, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_FindAll_WithPagingAsync(ByVal token As AuthenticationToken, ByVal status As RMAStatus, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        ' The delegate is created once and then reused by every later call on this instance. Each
        ' completion goes through the same handler, which raises the event.
        If (Me.Orders_RMA_FindAll_WithPagingOperationCompleted Is Nothing) Then
            Me.Orders_RMA_FindAll_WithPagingOperationCompleted = AddressOf Me.OnOrders_RMA_FindAll_WithPagingOperationCompleted
        End If
        ' In the event-based pattern the completion callback runs through the synchronization
        ' context captured when the call started, so a UI caller gets the Completed event on its
        ' own thread. userState is handed back unchanged in the event arguments, and the base
        ' class's CancelAsync takes the same object to cancel the call.
        Me.InvokeAsync("Orders_RMA_FindAll_WithPaging", New Object() {token, status, startRowIndex, maximumRows, rowCount}, Me.Orders_RMA_FindAll_WithPagingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the base class's InvokeCompletedEventArgs and turns them into the operation's own
    ''' Completed event arguments.
    ''' </summary>
    Private Sub OnOrders_RMA_FindAll_WithPagingOperationCompleted(ByVal arg As Object)
        ' Orders_RMA_FindAll_WithPagingCompletedEvent is the event's backing delegate, so this
        ' check skips building the argument object when no handler is attached.
        If (Not (Me.Orders_RMA_FindAll_WithPagingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw Results array is passed on in the same index order as the blocking call,
            ' together with any Error and the Cancelled flag. Handlers should check Error and
            ' Cancelled before reading results.
            RaiseEvent Orders_RMA_FindAll_WithPagingCompleted(Me, New Orders_RMA_FindAll_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_RMA_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_RMA_FindAll(ByRef token As AuthenticationToken) As RMA()
        ' Only token is ByRef, so the result array has two entries: the RMA array at 0 and the
        ' returned token at 1.
        Dim results() As Object = Me.Invoke("Orders_RMA_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),RMA())
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_RMA_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Shares the operation name with Orders_RMA_FindAll, so renaming that method without
        ' changing this string would break the asynchronous form too.
        Return Me.BeginInvoke("Orders_RMA_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_RMA_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As RMA()
        ' Waits for completion if needed and rethrows any fault from the call; token is refreshed
        ' from index 1 just as in the blocking form.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),RMA())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_FindAllAsync(ByVal token As AuthenticationToken)
        ' Passes Nothing as userState, so the Completed event cannot distinguish overlapping calls
        ' started through this overload.
        Me.Orders_RMA_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The delegate is cached after first use, so repeated calls do not allocate a new one.
        If (Me.Orders_RMA_FindAllOperationCompleted Is Nothing) Then
            Me.Orders_RMA_FindAllOperationCompleted = AddressOf Me.OnOrders_RMA_FindAllOperationCompleted
        End If
        ' The completion callback receives InvokeCompletedEventArgs whose Results array holds the
        ' RMA list and the token.
        Me.InvokeAsync("Orders_RMA_FindAll", New Object() {token}, Me.Orders_RMA_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_RMA_FindAllOperationCompleted(ByVal arg As Object)
        ' Building the event arguments is skipped when nothing is subscribed to
        ' Orders_RMA_FindAllCompleted.
        If (Not (Me.Orders_RMA_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed through without change.
            RaiseEvent Orders_RMA_FindAllCompleted(Me, New Orders_RMA_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_RMA_GetRowCount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_RMA_GetRowCount(ByRef token As AuthenticationToken, ByVal status As RMAStatus, ByVal rowCount As Integer) As Integer
        ' Unlike the paging call, rowCount is ByVal here, so it is sent but not echoed back. The
        ' array therefore holds the count at 0 and the token at 1, not at 2. Moving the token
        ' index to 2 would read past the array's end.
        Dim results() As Object = Me.Invoke("Orders_RMA_GetRowCount", New Object() {token, status, rowCount})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_RMA_GetRowCount(ByVal token As AuthenticationToken, ByVal status As RMAStatus, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The argument order must match the blocking method's parameters, because the request is
        ' serialized from that signature.
        Return Me.BeginInvoke("Orders_RMA_GetRowCount", New Object() {token, status, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_RMA_GetRowCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' The count is unboxed from index 0. A failed call throws from EndInvoke before any cast
        ' is attempted.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal status As RMAStatus, ByVal rowCount As Integer)
        ' Supplies Nothing as userState so callers who run a single request need not pass one.
        Me.Orders_RMA_GetRowCountAsync(token, status, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal status As RMAStatus, ByVal rowCount As Integer, ByVal userState As Object)
        ' A single cached delegate routes every completion for this operation to
        ' OnOrders_RMA_GetRowCountOperationCompleted.
        If (Me.Orders_RMA_GetRowCountOperationCompleted Is Nothing) Then
            Me.Orders_RMA_GetRowCountOperationCompleted = AddressOf Me.OnOrders_RMA_GetRowCountOperationCompleted
        End If
        ' status and rowCount are serialized in the same order as the blocking method's
        ' parameters.
        Me.InvokeAsync("Orders_RMA_GetRowCount", New Object() {token, status, rowCount}, Me.Orders_RMA_GetRowCountOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_RMA_GetRowCountOperationCompleted(ByVal arg As Object)
        ' No event arguments are built unless a handler is attached to
        ' Orders_RMA_GetRowCountCompleted.
        If (Not (Me.Orders_RMA_GetRowCountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The count sits in Results(0) of the arguments passed on, with the token at index 1.
            RaiseEvent Orders_RMA_GetRowCountCompleted(Me, New Orders_RMA_GetRowCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_RMAItem_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_RMAItem_Insert(ByRef token As AuthenticationToken, ByVal r As RMAItem) As Boolean
        ' The item r is serialized into the request, and only the Boolean and the token come back.
        ' Any change the server makes to the item, such as an assigned identifier, is therefore
        ' not written back into r. A Nothing element at index 0 would convert to False.
        Dim results() As Object = Me.Invoke("Orders_RMAItem_Insert", New Object() {token, r})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_RMAItem_Insert(ByVal token As AuthenticationToken, ByVal r As RMAItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The item and token are captured into the argument array now, so changes to r after this
        ' call do not affect the request already started.
        Return Me.BeginInvoke("Orders_RMAItem_Insert", New Object() {token, r}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_RMAItem_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke rethrows any server or transport failure, so a False result means the call
        ' completed and the server returned False.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_RMAItem_InsertAsync(ByVal token As AuthenticationToken, ByVal r As RMAItem)
        ' Passes Nothing as userState to the full overload.
        Me.Orders_RMAItem_InsertAsync(token, r, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_RMAItem_InsertAsync(ByVal token As AuthenticationToken, ByVal r As RMAItem, ByVal userState As Object)
        ' The delegate is cached on first use and shared by later inserts on this instance.
        If (Me.Orders_RMAItem_InsertOperationCompleted Is Nothing) Then
            Me.Orders_RMAItem_InsertOperationCompleted = AddressOf Me.OnOrders_RMAItem_InsertOperationCompleted
        End If
        ' The item travels ByVal, so the completed event's Results hold only the Boolean and the
        ' token.
        Me.InvokeAsync("Orders_RMAItem_Insert", New Object() {token, r}, Me.Orders_RMAItem_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_RMAItem_InsertOperationCompleted(ByVal arg As Object)
        ' Raising is skipped entirely when no handler is attached.
        If (Not (Me.Orders_RMAItem_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A handler should read Error first, because a failed insert still raises this event.
            RaiseEvent Orders_RMAItem_InsertCompleted(Me, New Orders_RMAItem_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_RMAItem_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_RMAItem_Update(ByRef token As AuthenticationToken, ByVal r As RMAItem) As Boolean
        ' Same shape as the insert: r goes out and is not refreshed from the response, while the
        ' Boolean at 0 and the token at 1 come back.
        Dim results() As Object = Me.Invoke("Orders_RMAItem_Update", New Object() {token, r})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_RMAItem_Update(ByVal token As AuthenticationToken, ByVal r As RMAItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The request is serialized from Orders_RMAItem_Update's signature, found by this name.
        Return Me.BeginInvoke("Orders_RMAItem_Update", New Object() {token, r}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_RMAItem_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits on the pending request and rethrows faults before the Boolean at index 0 is read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_RMAItem_UpdateAsync(ByVal token As AuthenticationToken, ByVal r As RMAItem)
        ' Forwards with Nothing as userState.
        Me.Orders_RMAItem_UpdateAsync(token, r, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_RMAItem_UpdateAsync(ByVal token As AuthenticationToken, ByVal r As RMAItem, ByVal userState As Object)
        ' One delegate per instance routes completions to
        ' OnOrders_RMAItem_UpdateOperationCompleted.
        If (Me.Orders_RMAItem_UpdateOperationCompleted Is Nothing) Then
            Me.Orders_RMAItem_UpdateOperationCompleted = AddressOf Me.OnOrders_RMAItem_UpdateOperationCompleted
        End If
        ' userState comes back on the Completed event, so callers can match each result to the
        ' item they sent.
        Me.InvokeAsync("Orders_RMAItem_Update", New Object() {token, r}, Me.Orders_RMAItem_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_RMAItem_UpdateOperationCompleted(ByVal arg As Object)
        ' Avoids allocating event arguments when nothing listens.
        If (Not (Me.Orders_RMAItem_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results carry the Boolean and the token in the blocking call's order.
            RaiseEvent Orders_RMAItem_UpdateCompleted(Me, New Orders_RMAItem_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_RMAItem_FindByRMABvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_RMAItem_FindByRMABvin(ByRef token As AuthenticationToken, ByVal bvin As String) As RMAItem()
        ' bvin is sent as a string and the items come back as an array at index 0. A Nothing
        ' element stays Nothing through CType, so callers should check it before looping.
        Dim results() As Object = Me.Invoke("Orders_RMAItem_FindByRMABvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),RMAItem())
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_RMAItem_FindByRMABvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' bvin is captured into the request arguments when the call starts.
        Return Me.BeginInvoke("Orders_RMAItem_FindByRMABvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_RMAItem_FindByRMABvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As RMAItem()
        ' Rethrows any failure before the array at index 0 is read; the token is refreshed from
        ' index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),RMAItem())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_RMAItem_FindByRMABvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Uses Nothing as userState.
        Me.Orders_RMAItem_FindByRMABvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_RMAItem_FindByRMABvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delegate is cached once and reused for every lookup on this instance.
        If (Me.Orders_RMAItem_FindByRMABvinOperationCompleted Is Nothing) Then
            Me.Orders_RMAItem_FindByRMABvinOperationCompleted = AddressOf Me.OnOrders_RMAItem_FindByRMABvinOperationCompleted
        End If
        ' The completed event's Results hold the item array at 0 and the token at 1.
        Me.InvokeAsync("Orders_RMAItem_FindByRMABvin", New Object() {token, bvin}, Me.Orders_RMAItem_FindByRMABvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_RMAItem_FindByRMABvinOperationCompleted(ByVal arg As Object)
        ' Event arguments are built only when a handler is subscribed.
        If (Not (Me.Orders_RMAItem_FindByRMABvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results are passed on unchanged for the event argument type to read.
            RaiseEvent Orders_RMAItem_FindByRMABvinCompleted(Me, New Orders_RMAItem_FindByRMABvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_RMAItem_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_RMAItem_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As RMAItem
        ' Returns a single item instead of an array. CType passes a Nothing element through, so
        ' callers should test the result before using its members.
        Dim results() As Object = Me.Invoke("Orders_RMAItem_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),RMAItem)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_RMAItem_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The operation name must stay in step with Orders_RMAItem_FindByBvin, whose metadata
        ' shapes the request.
        Return Me.BeginInvoke("Orders_RMAItem_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_RMAItem_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As RMAItem
        ' Same result positions as the blocking form: the item at 0 and the token at 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),RMAItem)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_RMAItem_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Orders_RMAItem_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_RMAItem_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delegate is created on first use and kept for the life of this instance.
        If (Me.Orders_RMAItem_FindByBvinOperationCompleted Is Nothing) Then
            Me.Orders_RMAItem_FindByBvinOperationCompleted = AddressOf Me.OnOrders_RMAItem_FindByBvinOperationCompleted
        End If
        ' bvin and token are serialized in parameter order.
        Me.InvokeAsync("Orders_RMAItem_FindByBvin", New Object() {token, bvin}, Me.Orders_RMAItem_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_RMAItem_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Skips building event arguments when there are no subscribers.
        If (Not (Me.Orders_RMAItem_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState pass through from the base class's arguments.
            RaiseEvent Orders_RMAItem_FindByBvinCompleted(Me, New Orders_RMAItem_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Payment_AvailableGateways_" & _ 
        "CurrentGateway", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Payment_AvailableGateways_CurrentGateway(ByRef token As AuthenticationToken) As CreditCardGateway
        ' The SOAP action in the attribute above is joined from two string pieces with &, which
        ' yield one action value, so the line split does not change the request. Only the token is
        ' sent; the gateway comes back at index 0.
        Dim results() As Object = Me.Invoke("Payment_AvailableGateways_CurrentGateway", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),CreditCardGateway)
    End Function
    
    '''<remarks/>
    Public Function BeginPayment_AvailableGateways_CurrentGateway(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Takes no arguments beyond the token, and the request shape is read from the blocking
        ' method's attribute.
        Return Me.BeginInvoke("Payment_AvailableGateways_CurrentGateway", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndPayment_AvailableGateways_CurrentGateway(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As CreditCardGateway
        ' Rethrows any failure from the call and otherwise returns the gateway object, which may
        ' be Nothing, after refreshing the token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),CreditCardGateway)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Payment_AvailableGateways_CurrentGatewayAsync(ByVal token As AuthenticationToken)
        Me.Payment_AvailableGateways_CurrentGatewayAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Payment_AvailableGateways_CurrentGatewayAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The delegate is cached and reused for later calls on this instance.
        If (Me.Payment_AvailableGateways_CurrentGatewayOperationCompleted Is Nothing) Then
            Me.Payment_AvailableGateways_CurrentGatewayOperationCompleted = AddressOf Me.OnPayment_AvailableGateways_CurrentGatewayOperationCompleted
        End If
        Me.InvokeAsync("Payment_AvailableGateways_CurrentGateway", New Object() {token}, Me.Payment_AvailableGateways_CurrentGatewayOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the base class's completion arguments into the gateway-specific event arguments.
    ''' </summary>
    Private Sub OnPayment_AvailableGateways_CurrentGatewayOperationCompleted(ByVal arg As Object)
        ' No event arguments are created unless a handler is attached.
        If (Not (Me.Payment_AvailableGateways_CurrentGatewayCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The gateway sits in Results(0) and the token in Results(1).
            RaiseEvent Payment_AvailableGateways_CurrentGatewayCompleted(Me, New Payment_AvailableGateways_CurrentGatewayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Payment_AvailablePayment" & _ 
        "s_EnabledMethods", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Payment_AvailablePayments_EnabledMethods(ByRef token As AuthenticationToken) As PaymentMethod()
        ' The attribute's action string is split across two lines with &, forming a single value.
        ' The result is an array of payment methods at index 0, and a Nothing element passes
        ' through CType unchanged.
        Dim results() As Object = Me.Invoke("Payment_AvailablePayments_EnabledMethods", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),PaymentMethod())
    End Function
    
    '''<remarks/>
    Public Function BeginPayment_AvailablePayments_EnabledMethods(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' token is passed ByVal, so the refreshed token is not written to the caller's variable by
        ' this call. The request shape is taken from Payment_AvailablePayments_EnabledMethods
        ' through the shared operation name.
        Return Me.BeginInvoke("Payment_AvailablePayments_EnabledMethods", New Object() {token}, callback, asyncState)
    End Function
    
End Class
