' Exposes print-template and region operations of a remote SOAP service as methods on a client
' proxy, in three calling styles for each operation: blocking (Invoke), Begin/End pairs around an
' IAsyncResult, and event-based *Async methods that report back through a *Completed event. Every
' call sends the AuthenticationToken first, and the service hands back a token as the second
' element of the response array, which the blocking and End methods copy into the caller's ByRef
' token. The event-based path shares one lazily created callback field per operation, and the
' Begin path requires the matching End call with the same IAsyncResult to get the result.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization
Imports System


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Overloads Function EndContent_PrintTemplate_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As PrintTemplate
        ' EndInvoke waits for the call started by the matching Begin method if it has not finished
        ' yet, and rethrows any SOAP or transport failure from that call here rather than in
        ' Begin. The array holds the return value first and then the ByRef parameters in declared
        ' order.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Element 1 is the token the service sent back, so the caller's variable is replaced with
        ' it; code that keeps reusing the old token object would miss whatever the service
        ' changed.
        token = CType(results(1),AuthenticationToken)
        ' Element 0 is the deserialized return value; when the response carries no template the
        ' cast of a null element yields Nothing, so callers must test for that.
        Return CType(results(0),PrintTemplate)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_PrintTemplate_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passing Nothing as userState means the call cannot be singled out later by CancelAsync,
        ' and the completed event will report a null UserState.
        Me.Content_PrintTemplate_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_PrintTemplate_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The SendOrPostCallback delegate is created once per proxy and cached in the field, so
        ' repeated async calls reuse it instead of allocating a new delegate each time.
        If (Me.Content_PrintTemplate_FindByBvinOperationCompleted Is Nothing) Then
            Me.Content_PrintTemplate_FindByBvinOperationCompleted = AddressOf Me.OnContent_PrintTemplate_FindByBvinOperationCompleted
        End If
        ' InvokeAsync returns at once; the response is delivered to the cached callback on the
        ' synchronization context captured when the call started, so in a UI app the completed
        ' event fires on the UI thread. A non-null userState should be unique among pending calls
        ' on this proxy.
        Me.InvokeAsync("Content_PrintTemplate_FindByBvin", New Object() {token, bvin}, Me.Content_PrintTemplate_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_PrintTemplate_FindByBvinOperationCompleted(ByVal arg As Object)
        ' The hidden backing field of the event is tested first so that no event-args object is
        ' built when nobody has subscribed; the outcome of the call is simply dropped in that
        ' case.
        If (Not (Me.Content_PrintTemplate_FindByBvinCompletedEvent) Is Nothing) Then
            ' The base class always passes an InvokeCompletedEventArgs to this callback, so the
            ' direct cast holds for calls started through InvokeAsync.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged; a failed or
            ' cancelled call still raises the event, and handlers must check Error and Cancelled
            ' before reading the result.
            RaiseEvent Content_PrintTemplate_FindByBvinCompleted(Me, New Content_PrintTemplate_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PrintTe"& _ 
        "mplate_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_PrintTemplate_Insert(ByRef token As AuthenticationToken, ByVal p As PrintTemplate) As Boolean
        ' The object array must list arguments in the same order as the SOAP parameters declared
        ' on this method: index 0 is the token, index 1 the template. Invoke blocks the calling
        ' thread until the response arrives or a failure is thrown.
        Dim results() As Object = Me.Invoke("Content_PrintTemplate_Insert", New Object() {token, p})
        ' For example, a successful insert returns {True, newToken}: newToken lands in the
        ' caller's token and True is returned.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_PrintTemplate_Insert(ByVal token As AuthenticationToken, ByVal p As PrintTemplate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only starts the request; the token is passed by value here, and the refreshed token
        ' becomes available only through the ByRef parameter of the End method.
        Return Me.BeginInvoke("Content_PrintTemplate_Insert", New Object() {token, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_PrintTemplate_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Must be given the IAsyncResult returned by BeginContent_PrintTemplate_Insert; results
        ' are laid out as in the blocking version, return value at 0 and token at 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_PrintTemplate_InsertAsync(ByVal token As AuthenticationToken, ByVal p As PrintTemplate)
        ' Forwards to the overload below with no user state, so both entry points share one
        ' callback path.
        Me.Content_PrintTemplate_InsertAsync(token, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_PrintTemplate_InsertAsync(ByVal token As AuthenticationToken, ByVal p As PrintTemplate, ByVal userState As Object)
        ' Same lazy one-time setup of the completion delegate as for the other operations; each
        ' operation keeps its own field so their events stay separate.
        If (Me.Content_PrintTemplate_InsertOperationCompleted Is Nothing) Then
            Me.Content_PrintTemplate_InsertOperationCompleted = AddressOf Me.OnContent_PrintTemplate_InsertOperationCompleted
        End If
        ' The argument order {token, p} must match the blocking and Begin variants, since the same
        ' SOAP operation name is used for all three.
        Me.InvokeAsync("Content_PrintTemplate_Insert", New Object() {token, p}, Me.Content_PrintTemplate_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_PrintTemplate_InsertOperationCompleted(ByVal arg As Object)
        ' Skips building the event-args object when there are no subscribers to the
        ' insert-completed event.
        If (Not (Me.Content_PrintTemplate_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw InvokeCompletedEventArgs in the operation-specific args type so
            ' handlers of this event get their own typed view of the same results array.
            RaiseEvent Content_PrintTemplate_InsertCompleted(Me, New Content_PrintTemplate_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PrintTe"& _ 
        "mplate_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_PrintTemplate_Update(ByRef token As AuthenticationToken, ByVal p As PrintTemplate) As Boolean
        ' Sends the full template object; the service returns a Boolean in element 0 and the
        ' refreshed token in element 1.
        Dim results() As Object = Me.Invoke("Content_PrintTemplate_Update", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' The cast assumes the response element is a Boolean; a different type in element 0 would
        ' raise an InvalidCastException here rather than return False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_PrintTemplate_Update(ByVal token As AuthenticationToken, ByVal p As PrintTemplate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin and End for update must be paired on the same proxy instance, since End uses that
        ' instance's EndInvoke on the returned IAsyncResult.
        Return Me.BeginInvoke("Content_PrintTemplate_Update", New Object() {token, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_PrintTemplate_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks if the update is still in flight and rethrows its failure; calling it a second
        ' time with the same IAsyncResult is not part of the pattern.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_PrintTemplate_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As PrintTemplate)
        ' Convenience overload; without a user state the caller cannot tell concurrent update
        ' calls apart in the completed handler.
        Me.Content_PrintTemplate_UpdateAsync(token, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_PrintTemplate_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As PrintTemplate, ByVal userState As Object)
        ' The delegate is built on first use and reused afterwards, so it points at this proxy's
        ' handler for every later update call.
        If (Me.Content_PrintTemplate_UpdateOperationCompleted Is Nothing) Then
            Me.Content_PrintTemplate_UpdateOperationCompleted = AddressOf Me.OnContent_PrintTemplate_UpdateOperationCompleted
        End If
        ' The userState given here comes back unchanged in the completed event's UserState and is
        ' the key CancelAsync accepts for this call.
        Me.InvokeAsync("Content_PrintTemplate_Update", New Object() {token, p}, Me.Content_PrintTemplate_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_PrintTemplate_UpdateOperationCompleted(ByVal arg As Object)
        ' No args object is created unless a handler is attached to the update-completed event.
        If (Not (Me.Content_PrintTemplate_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised even when the call failed or was cancelled; the error travels inside the
            ' event args rather than being thrown.
            RaiseEvent Content_PrintTemplate_UpdateCompleted(Me, New Content_PrintTemplate_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PrintTe"& _ 
        "mplate_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_PrintTemplate_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' The template is identified only by its bvin string here, unlike insert and update which
        ' send the whole object.
        Dim results() As Object = Me.Invoke("Content_PrintTemplate_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean in element 0 is the service's answer for the delete; the token in element 1
        ' has already been copied back above.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_PrintTemplate_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the delete with {token, bvin}; the result and the refreshed token are read later
        ' through EndContent_PrintTemplate_Delete.
        Return Me.BeginInvoke("Content_PrintTemplate_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_PrintTemplate_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Returns the same pair as the blocking delete: element 1 into token, element 0 as the
        ' Boolean result.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_PrintTemplate_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Delegates to the three-argument overload with a null user state.
        Me.Content_PrintTemplate_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_PrintTemplate_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Ensures the cached completion delegate exists before the first asynchronous delete is
        ' queued.
        If (Me.Content_PrintTemplate_DeleteOperationCompleted Is Nothing) Then
            Me.Content_PrintTemplate_DeleteOperationCompleted = AddressOf Me.OnContent_PrintTemplate_DeleteOperationCompleted
        End If
        ' The callback passed here is the cached field, not a new AddressOf expression, so every
        ' delete call routes through the same handler.
        Me.InvokeAsync("Content_PrintTemplate_Delete", New Object() {token, bvin}, Me.Content_PrintTemplate_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_PrintTemplate_DeleteOperationCompleted(ByVal arg As Object)
        ' The delete-completed event is raised only when it has subscribers; otherwise the
        ' finished call is ignored.
        If (Not (Me.Content_PrintTemplate_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers receive the results array, any error, the cancelled flag and the original
            ' user state exactly as the base class reported them.
            RaiseEvent Content_PrintTemplate_DeleteCompleted(Me, New Content_PrintTemplate_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PrintTe"& _ 
        "mplate_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_PrintTemplate_FindAll(ByRef token As AuthenticationToken) As PrintTemplate()
        ' Takes only the token; the service decides which templates to return.
        Dim results() As Object = Me.Invoke("Content_PrintTemplate_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' Element 0 is cast to an array of templates; if the response holds no array the cast
        ' gives Nothing, so callers should handle both a null and an empty array.
        Return CType(results(0),PrintTemplate())
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_PrintTemplate_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The argument array has a single element, the token, matching the one SOAP parameter of
        ' this operation.
        Return Me.BeginInvoke("Content_PrintTemplate_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_PrintTemplate_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As PrintTemplate()
        ' Ends the find-all call started above; the token is still at index 1 even though only one
        ' argument was sent, because the ByRef token is echoed back after the return value.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),PrintTemplate())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_PrintTemplate_FindAllAsync(ByVal token As AuthenticationToken)
        ' Forwards with a null user state to the full overload.
        Me.Content_PrintTemplate_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_PrintTemplate_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The find-all operation keeps its own completion delegate field, separate from the other
        ' operations.
        If (Me.Content_PrintTemplate_FindAllOperationCompleted Is Nothing) Then
            Me.Content_PrintTemplate_FindAllOperationCompleted = AddressOf Me.OnContent_PrintTemplate_FindAllOperationCompleted
        End If
        ' Queues the request; the result array reaches subscribers through the find-all completed
        ' event.
        Me.InvokeAsync("Content_PrintTemplate_FindAll", New Object() {token}, Me.Content_PrintTemplate_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_PrintTemplate_FindAllOperationCompleted(ByVal arg As Object)
        ' Avoids allocating event args when no handler is attached.
        If (Not (Me.Content_PrintTemplate_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args wrap the same results array, so the template array and the token are
            ' still at indexes 0 and 1 inside it.
            RaiseEvent Content_PrintTemplate_FindAllCompleted(Me, New Content_PrintTemplate_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Region_Ad"& _ 
        "dCounties", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_Region_AddCounties(ByRef token As AuthenticationToken, ByVal instance As Region, ByVal list() As County) As Boolean
        ' Sends the region and the county array as separate parameters in the order {token,
        ' instance, list}; the array is serialized as part of the request, so changes made to it
        ' after this call are not sent.
        Dim results() As Object = Me.Invoke("Content_Region_AddCounties", New Object() {token, instance, list})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean is the service's reply for adding the counties; the region object passed in
        ' is not updated by this call.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_Region_AddCounties(ByVal token As AuthenticationToken, ByVal instance As Region, ByVal list() As County, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same three-parameter request as the blocking version; the region and list are
        ' serialized when the request is sent.
        Return Me.BeginInvoke("Content_Region_AddCounties", New Object() {token, instance, list}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_Region_AddCounties(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The response has the same shape as other Boolean operations: result at 0, refreshed
        ' token at 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Region_AddCountiesAsync(ByVal token As AuthenticationToken, ByVal instance As Region, ByVal list() As County)
        ' Passes Nothing as the user state so the call cannot be targeted by CancelAsync.
        Me.Content_Region_AddCountiesAsync(token, instance, list, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Region_AddCountiesAsync(ByVal token As AuthenticationToken, ByVal instance As Region, ByVal list() As County, ByVal userState As Object)
        ' Lazily creates the add-counties completion delegate, reused for every later call on this
        ' proxy.
        If (Me.Content_Region_AddCountiesOperationCompleted Is Nothing) Then
            Me.Content_Region_AddCountiesOperationCompleted = AddressOf Me.OnContent_Region_AddCountiesOperationCompleted
        End If
        ' All three request arguments plus the user state are captured now; the completed event
        ' reports the outcome later on the captured synchronization context.
        Me.InvokeAsync("Content_Region_AddCounties", New Object() {token, instance, list}, Me.Content_Region_AddCountiesOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_Region_AddCountiesOperationCompleted(ByVal arg As Object)
        ' The event-args object is built only when the add-counties event has subscribers.
        If (Not (Me.Content_Region_AddCountiesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Errors and cancellation are reported through these args, not thrown, so handlers
            ' must check them before using the result.
            RaiseEvent Content_Region_AddCountiesCompleted(Me, New Content_Region_AddCountiesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Region_Fi"& _ 
        "ndByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_Region_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Region
        ' Looks up one region by its bvin; the blocking call returns only after the service
        ' responds or a failure is thrown.
        Dim results() As Object = Me.Invoke("Content_Region_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' A lookup with no matching region comes back as a null element and is returned as
        ' Nothing.
        Return CType(results(0),Region)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_Region_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begins the lookup; the region and the refreshed token are obtained by passing the
        ' returned IAsyncResult to EndContent_Region_FindByBvin.
        Return Me.BeginInvoke("Content_Region_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_Region_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Region
        ' Waits for and unpacks the lookup, rethrowing any failure from the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same null handling as the blocking lookup: a missing region comes back as Nothing.
        Return CType(results(0),Region)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Region_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards to the full overload with no user state.
        Me.Content_Region_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Region_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The region-lookup completion delegate is created once and cached in its own field.
        If (Me.Content_Region_FindByBvinOperationCompleted Is Nothing) Then
            Me.Content_Region_FindByBvinOperationCompleted = AddressOf Me.OnContent_Region_FindByBvinOperationCompleted
        End If
        ' Arguments are sent as {token, bvin}, the same order as the blocking and Begin lookups.
        Me.InvokeAsync("Content_Region_FindByBvin", New Object() {token, bvin}, Me.Content_Region_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_Region_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Nothing is constructed or raised when the region-lookup event has no handlers.
        If (Not (Me.Content_Region_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args carry the results array, so the found region and the token remain at
            ' indexes 0 and 1.
            RaiseEvent Content_Region_FindByBvinCompleted(Me, New Content_Region_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Region_In"& _ 
        "sert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_Region_Insert(ByRef token As AuthenticationToken, ByVal r As Region) As Boolean
        ' Sends the whole region object to be inserted; the Boolean reply and the refreshed token
        ' come back in the response array.
        Dim results() As Object = Me.Invoke("Content_Region_Insert", New Object() {token, r})
        token = CType(results(1),AuthenticationToken)
        ' Element 0 must be a Boolean; element 1, the token, has already been written back to the
        ' caller.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_Region_Insert(ByVal token As AuthenticationToken, ByVal r As Region, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the insert; the region is serialized into the request when it is sent, not when
        ' End is called.
        Return Me.BeginInvoke("Content_Region_Insert", New Object() {token, r}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_Region_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Unpacks the insert result from the IAsyncResult returned by BeginContent_Region_Insert,
        ' rethrowing any failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Region_InsertAsync(ByVal token As AuthenticationToken, ByVal r As Region)
        ' Convenience overload with a null user state.
        Me.Content_Region_InsertAsync(token, r, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Region_InsertAsync(ByVal token As AuthenticationToken, ByVal r As Region, ByVal userState As Object)
        ' Creates the region-insert completion delegate on first use only.
        If (Me.Content_Region_InsertOperationCompleted Is Nothing) Then
            Me.Content_Region_InsertOperationCompleted = AddressOf Me.OnContent_Region_InsertOperationCompleted
        End If
        ' The region is serialized on the way out, so changes to it after this point do not affect
        ' the pending request.
        Me.InvokeAsync("Content_Region_Insert", New Object() {token, r}, Me.Content_Region_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_Region_InsertOperationCompleted(ByVal arg As Object)
        ' Skips event args creation when there are no subscribers.
        If (Not (Me.Content_Region_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Failed or cancelled inserts still reach handlers, with the failure carried in the
            ' args.
            RaiseEvent Content_Region_InsertCompleted(Me, New Content_Region_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Region_Up"& _ 
        "date", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_Region_Update(ByRef token As AuthenticationToken, ByVal r As Region) As Boolean
        ' Sends the full region object to be updated, with the token first as in every other
        ' operation.
        Dim results() As Object = Me.Invoke("Content_Region_Update", New Object() {token, r})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean reply is returned after the token at index 1 has been copied back.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_Region_Update(ByVal token As AuthenticationToken, ByVal r As Region, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begins the update; pair it with EndContent_Region_Update on this same proxy to get the
        ' result.
        Return Me.BeginInvoke("Content_Region_Update", New Object() {token, r}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_Region_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the update completes if needed and rethrows its failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Region_UpdateAsync(ByVal token As AuthenticationToken, ByVal r As Region)
        ' Forwards with no user state to the full overload.
        Me.Content_Region_UpdateAsync(token, r, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Region_UpdateAsync(ByVal token As AuthenticationToken, ByVal r As Region, ByVal userState As Object)
        ' The region-update callback field is filled once and reused for later calls.
        If (Me.Content_Region_UpdateOperationCompleted Is Nothing) Then
            Me.Content_Region_UpdateOperationCompleted = AddressOf Me.OnContent_Region_UpdateOperationCompleted
        End If
        ' Queues the update with {token, r}; the outcome is delivered through the region-update
        ' completed event.
        Me.InvokeAsync("Content_Region_Update", New Object() {token, r}, Me.Content_Region_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_Region_UpdateOperationCompleted(ByVal arg As Object)
        ' No args object is built if the region-update event has no handlers.
        If (Not (Me.Content_Region_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers get the raw results array, any error, the cancelled flag and the caller's
            ' user state.
            RaiseEvent Content_Region_UpdateCompleted(Me, New Content_Region_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Region_De"& _ 
        "lete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_Region_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Deletes by bvin alone, sending {token, bvin} in that order.
        Dim results() As Object = Me.Invoke("Content_Region_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Returns the service's Boolean reply; the refreshed token was already written to the
        ' caller's variable above.
        Return CType(results(0),Boolean)
    End Function
    
End Class
