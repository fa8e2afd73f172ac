' Sends SOAP requests about marketing offers and sales to a remote web service and turns each
' reply back into typed values, as part of a client proxy built on SoapHttpClientProtocol. Each
' operation is offered in up to three forms: a blocking call through Invoke, a Begin/End pair over
' BeginInvoke and EndInvoke, and an event-based form through InvokeAsync whose private completion
' handler raises a matching Completed event. Every form sends the authentication token with the
' request and reads a fresh token from the second slot of the reply, so callers must keep using
' the token that comes back. The event-based form keeps one lazily created callback delegate per
' operation and reuses it for every call on this instance.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Function EndMarketing_Offer_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke blocks until the matching BeginInvoke request finishes and rethrows any SOAP
        ' fault or transport error here. The asyncResult must come from a BeginInvoke started on
        ' this same instance.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The reply array holds the return value first and then each ByRef parameter in order, so
        ' slot 1 is the token the service sent back. It overwrites the caller's variable, and
        ' later calls should pass this new value.
        token = CType(results(1),AuthenticationToken)
        ' For example, a reply of {True, t2} returns True and leaves token set to t2. A Nothing in
        ' slot 0 converts to False instead of throwing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passing Nothing as userState means this call cannot be told apart from others in the
        ' Completed handler or singled out with CancelAsync.
        Me.Marketing_Offer_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate is built on first use and then reused for every later call of
        ' this operation on this instance. Overlapping calls therefore share one handler and
        ' differ only by their userState.
        If (Me.Marketing_Offer_DeleteOperationCompleted Is Nothing) Then
            Me.Marketing_Offer_DeleteOperationCompleted = AddressOf Me.OnMarketing_Offer_DeleteOperationCompleted
        End If
        ' InvokeAsync returns at once and later runs the delegate through the synchronization
        ' context captured here, so in a UI or ASP.NET page the Completed event arrives on that
        ' context. The token goes by value, so the refreshed token can only be read from the event
        ' arguments' results.
        Me.InvokeAsync("Marketing_Offer_Delete", New Object() {token, bvin}, Me.Marketing_Offer_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Offer_DeleteOperationCompleted(ByVal arg As Object)
        ' Marketing_Offer_DeleteCompletedEvent is the backing delegate that VB creates for the
        ' event. It is Nothing while no handler is attached, and then the outcome, including any
        ' error, is dropped without notice.
        If (Not (Me.Marketing_Offer_DeleteCompletedEvent) Is Nothing) Then
            ' The cast holds because InvokeAsync always passes an InvokeCompletedEventArgs to its
            ' callback.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed on unchanged. When Error is set
            ' or Cancelled is true there is no usable reply, so handlers should check both before
            ' reading a result.
            RaiseEvent Marketing_Offer_DeleteCompleted(Me, New Marketing_Offer_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Offer_Commi"& _ 
        "t", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Offer_Commit(ByRef token As AuthenticationToken, ByVal instance As Offer) As Boolean
        ' Invoke finds this method by the name given and reads its SoapDocumentMethodAttribute to
        ' build a literal, wrapped request under the stated namespaces. It then blocks until the
        ' reply arrives, and a SOAP fault surfaces as a SoapException. The name string must match
        ' this method's own name, and the array order must match the parameter order.
        Dim results() As Object = Me.Invoke("Marketing_Offer_Commit", New Object() {token, instance})
        ' Slot 1 is the token returned by the service. It replaces the caller's token even when
        ' the commit reports False.
        token = CType(results(1),AuthenticationToken)
        ' A reply of {False, t2} yields False with token set to t2. Only this flag tells success
        ' from failure, because instance is not sent back.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Offer_Commit(ByVal token As AuthenticationToken, ByVal instance As Offer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' BeginInvoke does not block, but it still reads the SOAP attribute from
        ' Marketing_Offer_Commit by that name, so renaming the blocking method breaks this call
        ' too. The token goes by value, and the refreshed one is only returned by
        ' EndMarketing_Offer_Commit.
        Return Me.BeginInvoke("Marketing_Offer_Commit", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Offer_Commit(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks if the request is still running. Each IAsyncResult must be ended exactly once,
        ' and a failed request throws here rather than in the callback.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The same slot rule applies: index 1 is the token returned by the service, written back
        ' to the caller's variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As Offer)
        ' Calls the three-argument overload with Nothing as userState, so one shared handler
        ' cannot tell overlapping commits apart.
        Me.Marketing_Offer_CommitAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As Offer, ByVal userState As Object)
        ' Lazily creates the shared completion delegate once per instance. Later calls skip this
        ' and reuse it.
        If (Me.Marketing_Offer_CommitOperationCompleted Is Nothing) Then
            Me.Marketing_Offer_CommitOperationCompleted = AddressOf Me.OnMarketing_Offer_CommitOperationCompleted
        End If
        ' The request carries the token and the Offer object in declared parameter order. The
        ' reply, including the refreshed token, reaches callers only through
        ' Marketing_Offer_CommitCompleted.
        Me.InvokeAsync("Marketing_Offer_Commit", New Object() {token, instance}, Me.Marketing_Offer_CommitOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Offer_CommitOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the result of the commit is dropped silently.
        If (Not (Me.Marketing_Offer_CommitCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' InvokeCompletedEventArgs.Results holds the same two-slot array as the blocking call,
            ' and the event-args object is built from it.
            RaiseEvent Marketing_Offer_CommitCompleted(Me, New Marketing_Offer_CommitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Offer_MarkAs"& _ 
        "Deleted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Offer_MarkAsDeleted(ByRef token As AuthenticationToken, ByVal instance As Offer) As Boolean
        ' The whole Offer is serialized into the request, not only an identifier. Only instance's
        ' publicly serializable members reach the service.
        Dim results() As Object = Me.Invoke("Marketing_Offer_MarkAsDeleted", New Object() {token, instance})
        ' The returned token replaces the caller's copy, so later calls must pass the updated
        ' variable.
        token = CType(results(1),AuthenticationToken)
        ' Returns the service's Boolean from slot 0. A Nothing there reads as False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Offer_MarkAsDeleted(ByVal token As AuthenticationToken, ByVal instance As Offer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request as Marketing_Offer_MarkAsDeleted without blocking. The callback
        ' runs on a thread-pool thread, not on the caller's context.
        Return Me.BeginInvoke("Marketing_Offer_MarkAsDeleted", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Offer_MarkAsDeleted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for and unpacks the reply from the Begin call, rethrowing any fault stored with
        ' it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The ByRef token is refreshed only here, after the asynchronous call completes.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As Offer)
        ' Uses Nothing as userState, which leaves CancelAsync unable to target this particular
        ' call.
        Me.Marketing_Offer_MarkAsDeletedAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As Offer, ByVal userState As Object)
        ' One delegate per operation serves every asynchronous mark-as-deleted call made on this
        ' instance.
        If (Me.Marketing_Offer_MarkAsDeletedOperationCompleted Is Nothing) Then
            Me.Marketing_Offer_MarkAsDeletedOperationCompleted = AddressOf Me.OnMarketing_Offer_MarkAsDeletedOperationCompleted
        End If
        ' The operation name passed here must match the attributed blocking method, because that
        ' is where the SOAP action and namespaces are read from.
        Me.InvokeAsync("Marketing_Offer_MarkAsDeleted", New Object() {token, instance}, Me.Marketing_Offer_MarkAsDeletedOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Offer_MarkAsDeletedOperationCompleted(ByVal arg As Object)
        ' The completion is ignored unless a handler is subscribed.
        If (Not (Me.Marketing_Offer_MarkAsDeletedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled travel alongside Results, so handlers must check them first.
            RaiseEvent Marketing_Offer_MarkAsDeletedCompleted(Me, New Marketing_Offer_MarkAsDeletedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_GetAllV"& _ 
        "alidSales", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_GetAllValidSales(ByRef token As AuthenticationToken) As Sale()
        ' The token is the only argument, so the wrapped request body holds just that element.
        Dim results() As Object = Me.Invoke("Marketing_Sale_GetAllValidSales", New Object() {token})
        ' Slot 1 is still the refreshed token, even though this operation returns data instead of
        ' a flag.
        token = CType(results(1),AuthenticationToken)
        ' The array of Sale objects is deserialized from the reply. CType passes a Nothing result
        ' through unchanged, so callers should test for Nothing before iterating.
        Return CType(results(0),Sale())
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_GetAllValidSales(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the token-only request without blocking. The result comes back from
        ' EndMarketing_Sale_GetAllValidSales.
        Return Me.BeginInvoke("Marketing_Sale_GetAllValidSales", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_GetAllValidSales(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Sale()
        ' Rethrows any failure of the asynchronous request at this point.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Casts slot 0 to Sale(), which may be Nothing, the same as the blocking form.
        Return CType(results(0),Sale())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_GetAllValidSalesAsync(ByVal token As AuthenticationToken)
        ' Forwards with Nothing as userState.
        Me.Marketing_Sale_GetAllValidSalesAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_GetAllValidSalesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Lazily creates the delegate shared by every GetAllValidSales async call on this
        ' instance.
        If (Me.Marketing_Sale_GetAllValidSalesOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_GetAllValidSalesOperationCompleted = AddressOf Me.OnMarketing_Sale_GetAllValidSalesOperationCompleted
        End If
        ' The reply, not this method, carries the sales array and the new token to
        ' Marketing_Sale_GetAllValidSalesCompleted.
        Me.InvokeAsync("Marketing_Sale_GetAllValidSales", New Object() {token}, Me.Marketing_Sale_GetAllValidSalesOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_GetAllValidSalesOperationCompleted(ByVal arg As Object)
        ' No subscriber means the retrieved sales are discarded.
        If (Not (Me.Marketing_Sale_GetAllValidSalesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers read the sales array from the event arguments built from
            ' invokeArgs.Results.
            RaiseEvent Marketing_Sale_GetAllValidSalesCompleted(Me, New Marketing_Sale_GetAllValidSalesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_GetAllSa"& _ 
        "les", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_GetAllSales(ByRef token As AuthenticationToken) As Sale()
        ' Same shape as GetAllValidSales: only the token is sent and a Sale array comes back, with
        ' the operation name taken from this method.
        Dim results() As Object = Me.Invoke("Marketing_Sale_GetAllSales", New Object() {token})
        ' Replaces the caller's token with the one in the reply.
        token = CType(results(1),AuthenticationToken)
        ' A reply without an array yields Nothing here, not an empty array.
        Return CType(results(0),Sale())
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_GetAllSales(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the request without blocking. The caller must pair it with
        ' EndMarketing_Sale_GetAllSales to obtain the data and token.
        Return Me.BeginInvoke("Marketing_Sale_GetAllSales", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_GetAllSales(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Sale()
        ' Blocks until completion and surfaces any stored fault.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Sale())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_GetAllSalesAsync(ByVal token As AuthenticationToken)
        ' Forwards with Nothing as userState.
        Me.Marketing_Sale_GetAllSalesAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_GetAllSalesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Creates the shared completion delegate on the first asynchronous GetAllSales call.
        If (Me.Marketing_Sale_GetAllSalesOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_GetAllSalesOperationCompleted = AddressOf Me.OnMarketing_Sale_GetAllSalesOperationCompleted
        End If
        ' InvokeAsync returns at once, and the outcome arrives through
        ' Marketing_Sale_GetAllSalesCompleted.
        Me.InvokeAsync("Marketing_Sale_GetAllSales", New Object() {token}, Me.Marketing_Sale_GetAllSalesOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_GetAllSalesOperationCompleted(ByVal arg As Object)
        ' Without a handler the reply is discarded.
        If (Not (Me.Marketing_Sale_GetAllSalesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Marketing_Sale_GetAllSalesCompleted(Me, New Marketing_Sale_GetAllSalesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_Insert"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_Insert(ByRef token As AuthenticationToken, ByVal item As Sale) As Boolean
        ' The Sale is serialized into the request as is. Because item is ByVal and only slots 0
        ' and 1 are read, any values the service assigns on insert are not copied back into item.
        Dim results() As Object = Me.Invoke("Marketing_Sale_Insert", New Object() {token, item})
        ' The refreshed token overwrites the caller's variable whether or not the insert
        ' succeeded.
        token = CType(results(1),AuthenticationToken)
        ' For example, {True, t2} means the service reported success. The flag is the only result
        ' returned.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_Insert(ByVal token As AuthenticationToken, ByVal item As Sale, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking counterpart. The Sale object is read when the request is serialized, so
        ' changing it right after this call is a race.
        Return Me.BeginInvoke("Marketing_Sale_Insert", New Object() {token, item}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks on the pending insert and rethrows its error, if any.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_InsertAsync(ByVal token As AuthenticationToken, ByVal item As Sale)
        ' Forwards with Nothing as userState.
        Me.Marketing_Sale_InsertAsync(token, item, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_InsertAsync(ByVal token As AuthenticationToken, ByVal item As Sale, ByVal userState As Object)
        ' Lazily creates the insert completion delegate, which is reused afterwards.
        If (Me.Marketing_Sale_InsertOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_InsertOperationCompleted = AddressOf Me.OnMarketing_Sale_InsertOperationCompleted
        End If
        ' The item reference is captured in the parameter array, so later changes to it before
        ' serialization may be sent.
        Me.InvokeAsync("Marketing_Sale_Insert", New Object() {token, item}, Me.Marketing_Sale_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_InsertOperationCompleted(ByVal arg As Object)
        ' Ignored when nobody subscribes to Marketing_Sale_InsertCompleted.
        If (Not (Me.Marketing_Sale_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Marketing_Sale_InsertCompleted(Me, New Marketing_Sale_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_Delete"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Deletes by identifier: only the token and the bvin string go to the service, not a Sale
        ' object.
        Dim results() As Object = Me.Invoke("Marketing_Sale_Delete", New Object() {token, bvin})
        ' Token from slot 1 replaces the caller's token.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean reply is the only sign of whether anything was deleted.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the delete without blocking. End with EndMarketing_Sale_Delete on the same
        ' instance.
        Return Me.BeginInvoke("Marketing_Sale_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows a failure of the pending delete here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Marketing_Sale_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily creates the delete completion delegate once per instance.
        If (Me.Marketing_Sale_DeleteOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_DeleteOperationCompleted = AddressOf Me.OnMarketing_Sale_DeleteOperationCompleted
        End If
        ' The bvin follows the token, matching the order the attributed blocking method declares.
        Me.InvokeAsync("Marketing_Sale_Delete", New Object() {token, bvin}, Me.Marketing_Sale_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_DeleteOperationCompleted(ByVal arg As Object)
        ' With no handler, the outcome of the delete is lost.
        If (Not (Me.Marketing_Sale_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Marketing_Sale_DeleteCompleted(Me, New Marketing_Sale_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_Update"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_Update(ByRef token As AuthenticationToken, ByVal item As Sale) As Boolean
        ' Sends the full Sale for update. The service receives whatever values item holds at
        ' serialization time.
        Dim results() As Object = Me.Invoke("Marketing_Sale_Update", New Object() {token, item})
        ' Updates the caller's token from slot 1.
        token = CType(results(1),AuthenticationToken)
        ' Returns the service's success flag, with Nothing reading as False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_Update(ByVal token As AuthenticationToken, ByVal item As Sale, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of the update. The refreshed token is only available from
        ' EndMarketing_Sale_Update.
        Return Me.BeginInvoke("Marketing_Sale_Update", New Object() {token, item}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the update and rethrows any error it raised.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As Sale)
        ' Forwards with Nothing as userState.
        Me.Marketing_Sale_UpdateAsync(token, item, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As Sale, ByVal userState As Object)
        ' Lazily creates the update completion delegate, which is then shared by later calls.
        If (Me.Marketing_Sale_UpdateOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_UpdateOperationCompleted = AddressOf Me.OnMarketing_Sale_UpdateOperationCompleted
        End If
        ' Starts the update, whose result arrives via Marketing_Sale_UpdateCompleted.
        Me.InvokeAsync("Marketing_Sale_Update", New Object() {token, item}, Me.Marketing_Sale_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_UpdateOperationCompleted(ByVal arg As Object)
        ' The update's result is dropped if no handler is attached.
        If (Not (Me.Marketing_Sale_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Marketing_Sale_UpdateCompleted(Me, New Marketing_Sale_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_FindBy"& _ 
        "Bvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Sale
        ' Looks up a single Sale by bvin. The request carries the token and that string.
        Dim results() As Object = Me.Invoke("Marketing_Sale_FindByBvin", New Object() {token, bvin})
        ' The token is still refreshed from slot 1.
        token = CType(results(1),AuthenticationToken)
        ' A reply without a Sale passes through as Nothing, so callers must test for it before
        ' use.
        Return CType(results(0),Sale)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the lookup without blocking.
        Return Me.BeginInvoke("Marketing_Sale_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Sale
        ' Blocks until the lookup finishes and rethrows any fault.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the same Sale-or-Nothing value as the blocking form.
        Return CType(results(0),Sale)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Marketing_Sale_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily creates the lookup completion delegate once per instance.
        If (Me.Marketing_Sale_FindByBvinOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_FindByBvinOperationCompleted = AddressOf Me.OnMarketing_Sale_FindByBvinOperationCompleted
        End If
        ' The found Sale and the new token reach callers only through
        ' Marketing_Sale_FindByBvinCompleted.
        Me.InvokeAsync("Marketing_Sale_FindByBvin", New Object() {token, bvin}, Me.Marketing_Sale_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the lookup result is discarded.
        If (Not (Me.Marketing_Sale_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers get the Sale from invokeArgs.Results through the event arguments, after
            ' checking Error and Cancelled.
            RaiseEvent Marketing_Sale_FindByBvinCompleted(Me, New Marketing_Sale_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
