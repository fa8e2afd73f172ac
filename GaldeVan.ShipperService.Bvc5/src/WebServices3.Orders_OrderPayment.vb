' Client-side calls to a remote SOAP service that find, insert, update and delete order payment
' records, and that test, set and read custom properties on them. Most operations come in three
' forms: a blocking call through Invoke, a Begin/End pair built on IAsyncResult, and an
' event-based Async method that reports completion through a cached delegate field. Every call
' sends the authentication token as its first parameter. The blocking and End forms copy
' results(1) back into the caller's ByRef token, so the caller holds the copy the server returned,
' while results(0) carries the operation's own return value. The operation name strings must match
' the attributed method names, because the base protocol finds the parameter metadata by that
' name.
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
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderPayment_F"& _ 
        "indByOrderID", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderPayment_FindByOrderID(ByRef token As AuthenticationToken, ByVal bvin As String) As OrderPayment()
        ' Invoke looks up the method named by the string and serializes the array in that method's
        ' parameter order, so renaming the method or reordering its parameters without changing
        ' this call breaks the request. A SOAP fault is raised here as an exception, and the token
        ' is then left as the caller passed it.
        Dim results() As Object = Me.Invoke("Orders_OrderPayment_FindByOrderID", New Object() {token, bvin})
        ' Invoke returns the return value at index 0, followed by the ByRef parameters in
        ' declaration order. Assigning index 1 to token replaces the caller's token with the one
        ' the server sent back, which may differ from the token that was sent.
        token = CType(results(1),AuthenticationToken)
        ' Converting a null result to the array type gives Nothing. Callers that loop over the
        ' result should therefore allow for Nothing as well as for an empty array when nothing
        ' matches.
        Return CType(results(0),OrderPayment())
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderPayment_FindByOrderID(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token is ByVal here because no reply exists yet, so the refreshed token is available
        ' only through the matching End method. This returns at once, and the IAsyncResult it
        ' gives back must later be passed to EndOrders_OrderPayment_FindByOrderID.
        Return Me.BeginInvoke("Orders_OrderPayment_FindByOrderID", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderPayment_FindByOrderID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As OrderPayment()
        ' EndInvoke waits if the call has not finished yet, and it rethrows any transport or SOAP
        ' error the call produced. Passing an IAsyncResult from a different Begin method gives a
        ' result layout this code does not expect.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The refreshed token reaches the caller here, through the ByRef parameter, just as in the
        ' blocking form.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),OrderPayment())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_FindByOrderIDAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' No user state is supplied. Overlapping calls of this operation then cannot be told apart
        ' in the completed event, or targeted by CancelAsync, which takes that state as its key.
        Me.Orders_OrderPayment_FindByOrderIDAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_FindByOrderIDAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate is created on the first async call and kept in a field, so later
        ' calls reuse the same instance instead of allocating a new one each time.
        If (Me.Orders_OrderPayment_FindByOrderIDOperationCompleted Is Nothing) Then
            Me.Orders_OrderPayment_FindByOrderIDOperationCompleted = AddressOf Me.OnOrders_OrderPayment_FindByOrderIDOperationCompleted
        End If
        ' InvokeAsync returns immediately. When the reply arrives, the cached delegate runs
        ' through the synchronization context captured at this call, so a handler started from a
        ' UI thread runs back on that thread.
        Me.InvokeAsync("Orders_OrderPayment_FindByOrderID", New Object() {token, bvin}, Me.Orders_OrderPayment_FindByOrderIDOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the callback InvokeAsync fires for this operation. It turns the base protocol's
    ''' completion arguments into the operation's own typed event.
    ''' </summary>
    Private Sub OnOrders_OrderPayment_FindByOrderIDOperationCompleted(ByVal arg As Object)
        ' FindByOrderIDCompletedEvent is the hidden backing field VB creates for the event. If
        ' nobody has subscribed, no event args are built and the reply is dropped.
        If (Not (Me.Orders_OrderPayment_FindByOrderIDCompletedEvent) Is Nothing) Then
            ' The parameter is typed Object to fit SendOrPostCallback. InvokeAsync passes an
            ' InvokeCompletedEventArgs, so this cast holds for calls started by the method above.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged. The token is not
            ' written back on this path, so a refreshed token can be read only from the Results
            ' array, where it sits at index 1 after the return value.
            RaiseEvent Orders_OrderPayment_FindByOrderIDCompleted(Me, New Orders_OrderPayment_FindByOrderIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderPayment_F"& _ 
        "indByThirdPartyTransactionId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderPayment_FindByThirdPartyTransactionId(ByRef token As AuthenticationToken, ByVal ThirdPartyTransactionId As String) As OrderPayment()
        ' Same flow as the order-ID search, except that the search key is ThirdPartyTransactionId.
        ' Its position in the array must match the method's second parameter.
        Dim results() As Object = Me.Invoke("Orders_OrderPayment_FindByThirdPartyTransactionId", New Object() {token, ThirdPartyTransactionId})
        ' The token is updated from the reply before the result is returned. The caller's token
        ' has therefore changed even if the returned array is then discarded.
        token = CType(results(1),AuthenticationToken)
        ' If the reply carries no array, the conversion yields Nothing rather than an empty array.
        Return CType(results(0),OrderPayment())
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderPayment_FindByThirdPartyTransactionId(ByVal token As AuthenticationToken, ByVal ThirdPartyTransactionId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' As with the other Begin methods, the token here is only sent. Call
        ' EndOrders_OrderPayment_FindByThirdPartyTransactionId to get the server's copy back.
        Return Me.BeginInvoke("Orders_OrderPayment_FindByThirdPartyTransactionId", New Object() {token, ThirdPartyTransactionId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderPayment_FindByThirdPartyTransactionId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As OrderPayment()
        ' This waits for completion and rethrows a failed call's exception. The IAsyncResult must
        ' come from BeginOrders_OrderPayment_FindByThirdPartyTransactionId.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),OrderPayment())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_FindByThirdPartyTransactionIdAsync(ByVal token As AuthenticationToken, ByVal ThirdPartyTransactionId As String)
        ' This delegates to the three-argument overload with no user state, so the completed
        ' event's UserState will be Nothing.
        Me.Orders_OrderPayment_FindByThirdPartyTransactionIdAsync(token, ThirdPartyTransactionId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_FindByThirdPartyTransactionIdAsync(ByVal token As AuthenticationToken, ByVal ThirdPartyTransactionId As String, ByVal userState As Object)
        ' The delegate is created lazily, once per proxy instance, and then reused for every later
        ' FindByThirdPartyTransactionId async call.
        If (Me.Orders_OrderPayment_FindByThirdPartyTransactionIdOperationCompleted Is Nothing) Then
            Me.Orders_OrderPayment_FindByThirdPartyTransactionIdOperationCompleted = AddressOf Me.OnOrders_OrderPayment_FindByThirdPartyTransactionIdOperationCompleted
        End If
        ' The array order must match the attributed method's parameter list, because InvokeAsync
        ' serializes by position using that method's metadata.
        Me.InvokeAsync("Orders_OrderPayment_FindByThirdPartyTransactionId", New Object() {token, ThirdPartyTransactionId}, Me.Orders_OrderPayment_FindByThirdPartyTransactionIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_OrderPayment_FindByThirdPartyTransactionIdOperationCompleted(ByVal arg As Object)
        ' Checking the hidden event field avoids allocating event args when no handler is
        ' attached.
        If (Not (Me.Orders_OrderPayment_FindByThirdPartyTransactionIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The result array is handed to the typed event args as is, with the payment array at
            ' index 0 and the token at index 1.
            RaiseEvent Orders_OrderPayment_FindByThirdPartyTransactionIdCompleted(Me, New Orders_OrderPayment_FindByThirdPartyTransactionIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderPayment_I"& _ 
        "nsert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderPayment_Insert(ByRef token As AuthenticationToken, ByVal n As OrderPayment) As Boolean
        ' The whole OrderPayment is serialized into the request. Only the Boolean and the token
        ' are read back, so any values the server assigns while inserting never reach the caller's
        ' object n.
        Dim results() As Object = Me.Invoke("Orders_OrderPayment_Insert", New Object() {token, n})
        token = CType(results(1),AuthenticationToken)
        ' Converting Nothing to Boolean yields False. A reply with no return value therefore reads
        ' the same as a refused insert; for example, results(0) = Nothing returns False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderPayment_Insert(ByVal token As AuthenticationToken, ByVal n As OrderPayment, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The payment object is captured in the argument array now. Changes made to n after this
        ' call but before serialization starts are not guarded against.
        Return Me.BeginInvoke("Orders_OrderPayment_Insert", New Object() {token, n}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderPayment_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' An error from the insert surfaces here as an exception, not as a False return.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_InsertAsync(ByVal token As AuthenticationToken, ByVal n As OrderPayment)
        ' This delegates with a Nothing user state. Concurrent inserts of different payments
        ' cannot then be matched to their completions.
        Me.Orders_OrderPayment_InsertAsync(token, n, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_InsertAsync(ByVal token As AuthenticationToken, ByVal n As OrderPayment, ByVal userState As Object)
        ' The delegate field is filled on the first call. Its Nothing check means the handler is
        ' bound once and never replaced.
        If (Me.Orders_OrderPayment_InsertOperationCompleted Is Nothing) Then
            Me.Orders_OrderPayment_InsertOperationCompleted = AddressOf Me.OnOrders_OrderPayment_InsertOperationCompleted
        End If
        ' The completion callback receives an InvokeCompletedEventArgs whose Results hold the
        ' Boolean at index 0 and the token at index 1.
        Me.InvokeAsync("Orders_OrderPayment_Insert", New Object() {token, n}, Me.Orders_OrderPayment_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_OrderPayment_InsertOperationCompleted(ByVal arg As Object)
        ' If no handler is attached, the insert still runs on the server, but its outcome is not
        ' reported anywhere.
        If (Not (Me.Orders_OrderPayment_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are passed along with Results. A subscriber should check them
            ' before reading the Boolean.
            RaiseEvent Orders_OrderPayment_InsertCompleted(Me, New Orders_OrderPayment_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderPayment_U"& _ 
        "pdate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderPayment_Update(ByRef token As AuthenticationToken, ByVal n As OrderPayment) As Boolean
        ' Like Insert, this sends the full payment and reads back only the Boolean and the token.
        ' Server-side changes to the record are not copied into n.
        Dim results() As Object = Me.Invoke("Orders_OrderPayment_Update", New Object() {token, n})
        token = CType(results(1),AuthenticationToken)
        ' A missing return value converts to False, so a False result does not by itself show
        ' whether the server rejected the update or returned nothing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderPayment_Update(ByVal token As AuthenticationToken, ByVal n As OrderPayment, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The refreshed token is available only from EndOrders_OrderPayment_Update, because this
        ' method takes it by value.
        Return Me.BeginInvoke("Orders_OrderPayment_Update", New Object() {token, n}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderPayment_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' This waits for the update to finish and rethrows its error, if any.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_UpdateAsync(ByVal token As AuthenticationToken, ByVal n As OrderPayment)
        ' This forwards to the overload that takes user state, passing Nothing.
        Me.Orders_OrderPayment_UpdateAsync(token, n, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_UpdateAsync(ByVal token As AuthenticationToken, ByVal n As OrderPayment, ByVal userState As Object)
        ' The handler delegate is cached on first use so that repeated update calls share one
        ' instance.
        If (Me.Orders_OrderPayment_UpdateOperationCompleted Is Nothing) Then
            Me.Orders_OrderPayment_UpdateOperationCompleted = AddressOf Me.OnOrders_OrderPayment_UpdateOperationCompleted
        End If
        ' The argument order {token, n} mirrors the parameters of Orders_OrderPayment_Update,
        ' which InvokeAsync uses to serialize by position.
        Me.InvokeAsync("Orders_OrderPayment_Update", New Object() {token, n}, Me.Orders_OrderPayment_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_OrderPayment_UpdateOperationCompleted(ByVal arg As Object)
        ' Without subscribers, no event args are created for the update's outcome.
        If (Not (Me.Orders_OrderPayment_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args receive the raw Results array, with the Boolean at index 0 and the
            ' token at index 1.
            RaiseEvent Orders_OrderPayment_UpdateCompleted(Me, New Orders_OrderPayment_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderPayment_D"& _ 
        "elete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderPayment_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Delete identifies the record by its bvin string alone, not by a full OrderPayment
        ' object.
        Dim results() As Object = Me.Invoke("Orders_OrderPayment_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' As elsewhere, a missing Boolean in the reply becomes False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderPayment_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' This sends the token by value. Pair it with EndOrders_OrderPayment_Delete to read the
        ' token back.
        Return Me.BeginInvoke("Orders_OrderPayment_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderPayment_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' This waits for the delete and rethrows any error from it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' This calls the full overload with Nothing as user state.
        Me.Orders_OrderPayment_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delegate is assigned once per proxy instance and reused for later deletes.
        If (Me.Orders_OrderPayment_DeleteOperationCompleted Is Nothing) Then
            Me.Orders_OrderPayment_DeleteOperationCompleted = AddressOf Me.OnOrders_OrderPayment_DeleteOperationCompleted
        End If
        ' The same array layout as the blocking call is used, so both paths send identical SOAP
        ' requests.
        Me.InvokeAsync("Orders_OrderPayment_Delete", New Object() {token, bvin}, Me.Orders_OrderPayment_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_OrderPayment_DeleteOperationCompleted(ByVal arg As Object)
        ' If nobody listens, the delete's outcome is discarded once it completes.
        If (Not (Me.Orders_OrderPayment_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are wrapped into the delete-specific event
            ' args.
            RaiseEvent Orders_OrderPayment_DeleteCompleted(Me, New Orders_OrderPayment_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderPayment_C"& _ 
        "ustomPropertyExists", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderPayment_CustomPropertyExists(ByRef token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal propertyKey As String) As Boolean
        ' Four values go on the wire: token, the payment instance, devId and propertyKey.
        ' Reordering the method's parameters without changing this array would send them under the
        ' wrong names.
        Dim results() As Object = Me.Invoke("Orders_OrderPayment_CustomPropertyExists", New Object() {token, instance, devId, propertyKey})
        token = CType(results(1),AuthenticationToken)
        ' The answer comes back as a Boolean, and a missing value converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderPayment_CustomPropertyExists(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal propertyKey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The same four-value array is captured for the deferred call. The token is sent but not
        ' returned here.
        Return Me.BeginInvoke("Orders_OrderPayment_CustomPropertyExists", New Object() {token, instance, devId, propertyKey}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderPayment_CustomPropertyExists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' This waits and rethrows on failure, then unpacks the same way as the blocking form.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_CustomPropertyExistsAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal propertyKey As String)
        ' This passes Nothing as user state to the five-argument overload.
        Me.Orders_OrderPayment_CustomPropertyExistsAsync(token, instance, devId, propertyKey, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_CustomPropertyExistsAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal propertyKey As String, ByVal userState As Object)
        ' The delegate is created the first time this async method runs and kept for reuse.
        If (Me.Orders_OrderPayment_CustomPropertyExistsOperationCompleted Is Nothing) Then
            Me.Orders_OrderPayment_CustomPropertyExistsOperationCompleted = AddressOf Me.OnOrders_OrderPayment_CustomPropertyExistsOperationCompleted
        End If
        ' The array matches the blocking call's layout, so InvokeAsync serializes it with the same
        ' parameter names.
        Me.InvokeAsync("Orders_OrderPayment_CustomPropertyExists", New Object() {token, instance, devId, propertyKey}, Me.Orders_OrderPayment_CustomPropertyExistsOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_OrderPayment_CustomPropertyExistsOperationCompleted(ByVal arg As Object)
        ' The check on the hidden event field skips the wrap-up when nothing is subscribed.
        If (Not (Me.Orders_OrderPayment_CustomPropertyExistsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args receive the Boolean at index 0 and the token at index 1 of Results.
            RaiseEvent Orders_OrderPayment_CustomPropertyExistsCompleted(Me, New Orders_OrderPayment_CustomPropertyExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderPayment_C"& _ 
        "ustomPropertySet", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderPayment_CustomPropertySet(ByRef token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal key As String, ByVal value As String) As Boolean
        ' Five values are sent, with key and value after instance and devId. The instance goes by
        ' value, so a property set on the server does not appear in the caller's OrderPayment
        ' unless it is fetched again.
        Dim results() As Object = Me.Invoke("Orders_OrderPayment_CustomPropertySet", New Object() {token, instance, devId, key, value})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean outcome converts to False when the reply carries none.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderPayment_CustomPropertySet(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal key As String, ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The five-value array is captured now and serialized when the request is sent.
        Return Me.BeginInvoke("Orders_OrderPayment_CustomPropertySet", New Object() {token, instance, devId, key, value}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderPayment_CustomPropertySet(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' This waits for the set call to finish, rethrows its error, and then unpacks the token
        ' and the Boolean.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_CustomPropertySetAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal key As String, ByVal value As String)
        ' This forwards to the overload with user state, passing Nothing.
        Me.Orders_OrderPayment_CustomPropertySetAsync(token, instance, devId, key, value, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_CustomPropertySetAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal key As String, ByVal value As String, ByVal userState As Object)
        ' The delegate is cached on first use, following the same pattern as the other operations.
        If (Me.Orders_OrderPayment_CustomPropertySetOperationCompleted Is Nothing) Then
            Me.Orders_OrderPayment_CustomPropertySetOperationCompleted = AddressOf Me.OnOrders_OrderPayment_CustomPropertySetOperationCompleted
        End If
        ' The argument order must stay {token, instance, devId, key, value} to match the
        ' attributed method.
        Me.InvokeAsync("Orders_OrderPayment_CustomPropertySet", New Object() {token, instance, devId, key, value}, Me.Orders_OrderPayment_CustomPropertySetOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_OrderPayment_CustomPropertySetOperationCompleted(ByVal arg As Object)
        ' Without subscribers, the set's completion is ignored.
        If (Not (Me.Orders_OrderPayment_CustomPropertySetCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled travel with Results, so a subscriber can tell a failed call from
            ' a False answer.
            RaiseEvent Orders_OrderPayment_CustomPropertySetCompleted(Me, New Orders_OrderPayment_CustomPropertySetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderPayment_C"& _ 
        "ustomPropertyGet", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderPayment_CustomPropertyGet(ByRef token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal key As String) As String
        ' Four values are sent: token, instance, devId and key. The reply carries the property's
        ' value as a string.
        Dim results() As Object = Me.Invoke("Orders_OrderPayment_CustomPropertyGet", New Object() {token, instance, devId, key})
        token = CType(results(1),AuthenticationToken)
        ' If the reply has no value, the conversion yields Nothing rather than an empty string.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderPayment_CustomPropertyGet(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' This sends the token by value. EndOrders_OrderPayment_CustomPropertyGet returns the
        ' server's copy.
        Return Me.BeginInvoke("Orders_OrderPayment_CustomPropertyGet", New Object() {token, instance, devId, key}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderPayment_CustomPropertyGet(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' This waits for completion and rethrows any error before unpacking.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_CustomPropertyGetAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal key As String)
        ' This passes Nothing as user state, so overlapping gets cannot be told apart on
        ' completion.
        Me.Orders_OrderPayment_CustomPropertyGetAsync(token, instance, devId, key, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_CustomPropertyGetAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal key As String, ByVal userState As Object)
        ' The completion delegate field is filled on the first call and reused afterwards.
        If (Me.Orders_OrderPayment_CustomPropertyGetOperationCompleted Is Nothing) Then
            Me.Orders_OrderPayment_CustomPropertyGetOperationCompleted = AddressOf Me.OnOrders_OrderPayment_CustomPropertyGetOperationCompleted
        End If
        ' The array layout matches the blocking form, so both paths send the same request.
        Me.InvokeAsync("Orders_OrderPayment_CustomPropertyGet", New Object() {token, instance, devId, key}, Me.Orders_OrderPayment_CustomPropertyGetOperationCompleted, userState)
    End Sub
    
End Class
