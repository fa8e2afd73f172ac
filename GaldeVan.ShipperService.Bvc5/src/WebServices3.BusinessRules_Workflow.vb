' Client-side SOAP calls for managing workflows on a remote service: run by name, find by type, id
' or name, find all, insert, update, delete, and moving a workflow step up. Most operations come
' in three forms. A blocking call uses Invoke. A Begin/End pair uses IAsyncResult. An event-based
' *Async form uses InvokeAsync and a completion callback that raises a matching Completed event.
' Every form sends an AuthenticationToken first in the argument array. The blocking and End forms
' copy the token the server sends back, results(1), into the caller's ByRef variable, while
' results(0) holds the operation's return value. Each event-based operation lazily creates and
' then reuses its own completion delegate field.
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
    Public Overloads Sub BusinessRules_Workflow_RunByNameAsync(ByVal token As AuthenticationToken, ByVal c As TaskContext, ByVal workflowName As String)
        ' Passes Nothing as userState, so handlers of the Completed event cannot tell this call
        ' apart from other calls that also passed Nothing.
        Me.BusinessRules_Workflow_RunByNameAsync(token, c, workflowName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_RunByNameAsync(ByVal token As AuthenticationToken, ByVal c As TaskContext, ByVal workflowName As String, ByVal userState As Object)
        ' The completion delegate is created on first use and reused afterwards; if two threads
        ' race here, each assigns an equivalent delegate to the same handler, so either result
        ' works.
        If (Me.BusinessRules_Workflow_RunByNameOperationCompleted Is Nothing) Then
            Me.BusinessRules_Workflow_RunByNameOperationCompleted = AddressOf Me.OnBusinessRules_Workflow_RunByNameOperationCompleted
        End If
        ' The argument order token, c, workflowName is positional and must match the parameter
        ' order of the SOAP method named by the string; InvokeAsync uses that name to find the
        ' method's serialization metadata on this class, so a misspelled name fails at run time,
        ' not at compile time.
        Me.InvokeAsync("BusinessRules_Workflow_RunByName", New Object() {token, c, workflowName}, Me.BusinessRules_Workflow_RunByNameOperationCompleted, userState)
    End Sub
    
    Private Sub OnBusinessRules_Workflow_RunByNameOperationCompleted(ByVal arg As Object)
        ' Checks the event's backing delegate field so no event args object is built when nobody
        ' has subscribed; with no handler the response is simply dropped.
        If (Not (Me.BusinessRules_Workflow_RunByNameCompletedEvent) Is Nothing) Then
            ' InvokeAsync calls this on the synchronization context that was current when the call
            ' started, passing an InvokeCompletedEventArgs boxed as Object, so the CType cannot
            ' fail for calls started here.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged; a server fault or
            ' transport failure arrives in Error instead of being thrown, so handlers must check
            ' it before using the results.
            RaiseEvent BusinessRules_Workflow_RunByNameCompleted(Me, New BusinessRules_Workflow_RunByNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_Wor"& _ 
        "kflow_FindByWorkflowType", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_Workflow_FindByWorkflowType(ByRef token As AuthenticationToken, ByVal type As WorkFlowType) As Workflow()
        ' Invoke blocks until the response arrives and throws on a SOAP fault; in that case the
        ' next line never runs and the caller's token keeps the value it was passed.
        Dim results() As Object = Me.Invoke("BusinessRules_Workflow_FindByWorkflowType", New Object() {token, type})
        ' The response carries the token back as a second out value, so the caller's variable is
        ' replaced by whatever the server returned, for example a refreshed token.
        token = CType(results(1),AuthenticationToken)
        ' results(0) is the Workflow array; if the response has no array, CType of Nothing yields
        ' Nothing, so callers should handle Nothing as well as an empty array.
        Return CType(results(0),Workflow())
    End Function
    
    '''<remarks/>
    Public Function BeginBusinessRules_Workflow_FindByWorkflowType(ByVal token As AuthenticationToken, ByVal type As WorkFlowType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only the outgoing token is captured here because the parameter is ByVal; the updated
        ' token is available only through the ByRef parameter of the matching End call.
        Return Me.BeginInvoke("BusinessRules_Workflow_FindByWorkflowType", New Object() {token, type}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndBusinessRules_Workflow_FindByWorkflowType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Workflow()
        ' EndInvoke waits if the call has not finished yet and rethrows any fault from the call,
        ' so an exception here means results and the token are both left unset.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same layout as the blocking call: index 1 is the returned token, index 0 the return
        ' value.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Workflow())
    End Function
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_FindByWorkflowTypeAsync(ByVal token As AuthenticationToken, ByVal type As WorkFlowType)
        ' Delegates to the overload with a userState of Nothing; all state handling lives there.
        Me.BusinessRules_Workflow_FindByWorkflowTypeAsync(token, type, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_FindByWorkflowTypeAsync(ByVal token As AuthenticationToken, ByVal type As WorkFlowType, ByVal userState As Object)
        ' Lazy creation of the completion delegate, as in the other event-based operations in this
        ' class; each operation keeps its own field so callbacks never go to the wrong event.
        If (Me.BusinessRules_Workflow_FindByWorkflowTypeOperationCompleted Is Nothing) Then
            Me.BusinessRules_Workflow_FindByWorkflowTypeOperationCompleted = AddressOf Me.OnBusinessRules_Workflow_FindByWorkflowTypeOperationCompleted
        End If
        ' The token and type are boxed into the argument array in the same order as the blocking
        ' method's parameters.
        Me.InvokeAsync("BusinessRules_Workflow_FindByWorkflowType", New Object() {token, type}, Me.BusinessRules_Workflow_FindByWorkflowTypeOperationCompleted, userState)
    End Sub
    
    Private Sub OnBusinessRules_Workflow_FindByWorkflowTypeOperationCompleted(ByVal arg As Object)
        ' Skips work when no handler is attached to FindByWorkflowTypeCompleted.
        If (Not (Me.BusinessRules_Workflow_FindByWorkflowTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the operation-specific event args from the raw Results array, which still
            ' holds the workflow array at index 0 and the returned token at index 1.
            RaiseEvent BusinessRules_Workflow_FindByWorkflowTypeCompleted(Me, New BusinessRules_Workflow_FindByWorkflowTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_Wor"& _ 
        "kflow_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_Workflow_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Workflow
        ' bvin is sent as given; the empty string and Nothing are not filtered out, so how they
        ' are handled depends on the server and the serializer.
        Dim results() As Object = Me.Invoke("BusinessRules_Workflow_FindByBvin", New Object() {token, bvin})
        ' Replaces the caller's token with the one returned in the response; the caller must keep
        ' using its variable, not a copy taken before this call.
        token = CType(results(1),AuthenticationToken)
        ' A lookup that finds nothing can come back as Nothing, because CType of a Nothing element
        ' gives Nothing instead of throwing.
        Return CType(results(0),Workflow)
    End Function
    
    '''<remarks/>
    Public Function BeginBusinessRules_Workflow_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the lookup without blocking; callback runs when the response arrives, and
        ' asyncState comes back through the IAsyncResult.
        Return Me.BeginInvoke("BusinessRules_Workflow_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndBusinessRules_Workflow_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Workflow
        ' The same IAsyncResult returned by the Begin call must be passed here; EndInvoke uses it
        ' to fetch this call's results.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Workflow)
    End Function
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Convenience overload with no userState.
        Me.BusinessRules_Workflow_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' First call on this instance wires the delegate to
        ' OnBusinessRules_Workflow_FindByBvinOperationCompleted; later calls reuse it.
        If (Me.BusinessRules_Workflow_FindByBvinOperationCompleted Is Nothing) Then
            Me.BusinessRules_Workflow_FindByBvinOperationCompleted = AddressOf Me.OnBusinessRules_Workflow_FindByBvinOperationCompleted
        End If
        ' userState is handed to InvokeAsync and returned in the completed event args; it is also
        ' the value the base class's CancelAsync takes to cancel this call.
        Me.InvokeAsync("BusinessRules_Workflow_FindByBvin", New Object() {token, bvin}, Me.BusinessRules_Workflow_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnBusinessRules_Workflow_FindByBvinOperationCompleted(ByVal arg As Object)
        ' No subscribers means no event args are built and the result is dropped.
        If (Not (Me.BusinessRules_Workflow_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event's sender is this proxy instance, so one handler can serve several proxies.
            RaiseEvent BusinessRules_Workflow_FindByBvinCompleted(Me, New BusinessRules_Workflow_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_Wor"& _ 
        "kflow_FindByName", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_Workflow_FindByName(ByRef token As AuthenticationToken, ByVal name As String) As Workflow
        ' Same request shape as FindByBvin, but keyed by name; the server decides which workflow
        ' matches when names are duplicated.
        Dim results() As Object = Me.Invoke("BusinessRules_Workflow_FindByName", New Object() {token, name})
        ' Token round trip: index 1 of the response overwrites the caller's ByRef token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Workflow)
    End Function
    
    '''<remarks/>
    Public Function BeginBusinessRules_Workflow_FindByName(ByVal token As AuthenticationToken, ByVal name As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of FindByName; pair it with EndBusinessRules_Workflow_FindByName to
        ' get the workflow and the updated token.
        Return Me.BeginInvoke("BusinessRules_Workflow_FindByName", New Object() {token, name}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndBusinessRules_Workflow_FindByName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Workflow
        ' Rethrows any fault from the call, as the blocking form would.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Workflow)
    End Function
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_FindByNameAsync(ByVal token As AuthenticationToken, ByVal name As String)
        ' Forwards with userState Nothing.
        Me.BusinessRules_Workflow_FindByNameAsync(token, name, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_FindByNameAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal userState As Object)
        ' Lazily binds the FindByName completion delegate.
        If (Me.BusinessRules_Workflow_FindByNameOperationCompleted Is Nothing) Then
            Me.BusinessRules_Workflow_FindByNameOperationCompleted = AddressOf Me.OnBusinessRules_Workflow_FindByNameOperationCompleted
        End If
        ' The method-name string must match the SOAP method on this class exactly, because its
        ' attribute supplies the action and namespaces used for the request.
        Me.InvokeAsync("BusinessRules_Workflow_FindByName", New Object() {token, name}, Me.BusinessRules_Workflow_FindByNameOperationCompleted, userState)
    End Sub
    
    Private Sub OnBusinessRules_Workflow_FindByNameOperationCompleted(ByVal arg As Object)
        ' Raises FindByNameCompleted only when a handler is attached.
        If (Not (Me.BusinessRules_Workflow_FindByNameCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_Workflow_FindByNameCompleted(Me, New BusinessRules_Workflow_FindByNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_Wor"& _ 
        "kflow_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_Workflow_Insert(ByRef token As AuthenticationToken, ByVal w As Workflow) As Boolean
        ' The whole Workflow object w is serialized into the request; whatever fields it holds at
        ' this moment are what the server receives.
        Dim results() As Object = Me.Invoke("BusinessRules_Workflow_Insert", New Object() {token, w})
        token = CType(results(1),AuthenticationToken)
        ' CType of a Boolean response; if the element were missing, a Nothing value would convert
        ' to False, so False does not always mean the server refused the insert.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginBusinessRules_Workflow_Insert(ByVal token As AuthenticationToken, ByVal w As Workflow, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of Insert; w is serialized when the request is sent, so changing it after
        ' this call may or may not affect what is sent.
        Return Me.BeginInvoke("BusinessRules_Workflow_Insert", New Object() {token, w}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndBusinessRules_Workflow_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Returns the Boolean result and, through the ByRef parameter, the updated token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_InsertAsync(ByVal token As AuthenticationToken, ByVal w As Workflow)
        ' Overload without userState.
        Me.BusinessRules_Workflow_InsertAsync(token, w, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_InsertAsync(ByVal token As AuthenticationToken, ByVal w As Workflow, ByVal userState As Object)
        ' Lazy binding of the Insert completion delegate.
        If (Me.BusinessRules_Workflow_InsertOperationCompleted Is Nothing) Then
            Me.BusinessRules_Workflow_InsertOperationCompleted = AddressOf Me.OnBusinessRules_Workflow_InsertOperationCompleted
        End If
        ' token then w, in the same order as the blocking Insert's parameters.
        Me.InvokeAsync("BusinessRules_Workflow_Insert", New Object() {token, w}, Me.BusinessRules_Workflow_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnBusinessRules_Workflow_InsertOperationCompleted(ByVal arg As Object)
        ' Skips building event args when InsertCompleted has no subscribers.
        If (Not (Me.BusinessRules_Workflow_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_Workflow_InsertCompleted(Me, New BusinessRules_Workflow_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_Wor"& _ 
        "kflow_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_Workflow_Update(ByRef token As AuthenticationToken, ByVal w As Workflow) As Boolean
        ' Same shape as Insert: the full Workflow is sent, and the server picks the record to
        ' change from its contents.
        Dim results() As Object = Me.Invoke("BusinessRules_Workflow_Update", New Object() {token, w})
        token = CType(results(1),AuthenticationToken)
        ' As with Insert, a missing Boolean element would read as False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginBusinessRules_Workflow_Update(ByVal token As AuthenticationToken, ByVal w As Workflow, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts an Update without blocking.
        Return Me.BeginInvoke("BusinessRules_Workflow_Update", New Object() {token, w}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndBusinessRules_Workflow_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Collects the Update result; as in the other End methods, the returned token is at index
        ' 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_UpdateAsync(ByVal token As AuthenticationToken, ByVal w As Workflow)
        ' Forwards with userState Nothing.
        Me.BusinessRules_Workflow_UpdateAsync(token, w, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_UpdateAsync(ByVal token As AuthenticationToken, ByVal w As Workflow, ByVal userState As Object)
        ' Binds the Update completion delegate on first use.
        If (Me.BusinessRules_Workflow_UpdateOperationCompleted Is Nothing) Then
            Me.BusinessRules_Workflow_UpdateOperationCompleted = AddressOf Me.OnBusinessRules_Workflow_UpdateOperationCompleted
        End If
        ' Queues the Update call; the result is reported through UpdateCompleted.
        Me.InvokeAsync("BusinessRules_Workflow_Update", New Object() {token, w}, Me.BusinessRules_Workflow_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnBusinessRules_Workflow_UpdateOperationCompleted(ByVal arg As Object)
        ' Raises UpdateCompleted only for attached handlers.
        If (Not (Me.BusinessRules_Workflow_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_Workflow_UpdateCompleted(Me, New BusinessRules_Workflow_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_Wor"& _ 
        "kflow_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_Workflow_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Deletes by bvin alone; unlike Insert and Update, no Workflow object is sent.
        Dim results() As Object = Me.Invoke("BusinessRules_Workflow_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Boolean outcome from index 0; with Nothing it would be False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginBusinessRules_Workflow_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of Delete; the token sent is the value passed now.
        Return Me.BeginInvoke("BusinessRules_Workflow_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndBusinessRules_Workflow_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' End form of Delete; it rethrows faults and copies back the token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Overload without userState.
        Me.BusinessRules_Workflow_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazy binding of the Delete completion delegate.
        If (Me.BusinessRules_Workflow_DeleteOperationCompleted Is Nothing) Then
            Me.BusinessRules_Workflow_DeleteOperationCompleted = AddressOf Me.OnBusinessRules_Workflow_DeleteOperationCompleted
        End If
        ' Argument order token, bvin, as in the blocking Delete.
        Me.InvokeAsync("BusinessRules_Workflow_Delete", New Object() {token, bvin}, Me.BusinessRules_Workflow_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnBusinessRules_Workflow_DeleteOperationCompleted(ByVal arg As Object)
        ' Raises DeleteCompleted only when it has subscribers.
        If (Not (Me.BusinessRules_Workflow_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_Workflow_DeleteCompleted(Me, New BusinessRules_Workflow_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_Wor"& _ 
        "kflow_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_Workflow_FindAll(ByRef token As AuthenticationToken) As Workflow()
        ' The only argument is the token, so the array holds a single element.
        Dim results() As Object = Me.Invoke("BusinessRules_Workflow_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' Workflow array at index 0; it can be Nothing as well as empty, as with
        ' FindByWorkflowType.
        Return CType(results(0),Workflow())
    End Function
    
    '''<remarks/>
    Public Function BeginBusinessRules_Workflow_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form with a single-element argument array.
        Return Me.BeginInvoke("BusinessRules_Workflow_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndBusinessRules_Workflow_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Workflow()
        ' End form; index 1 still holds the token even though only one argument was sent.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Workflow())
    End Function
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_FindAllAsync(ByVal token As AuthenticationToken)
        ' Forwards with userState Nothing.
        Me.BusinessRules_Workflow_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_Workflow_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Lazy binding of the FindAll completion delegate.
        If (Me.BusinessRules_Workflow_FindAllOperationCompleted Is Nothing) Then
            Me.BusinessRules_Workflow_FindAllOperationCompleted = AddressOf Me.OnBusinessRules_Workflow_FindAllOperationCompleted
        End If
        ' Queues FindAll; the result arrives in FindAllCompleted.
        Me.InvokeAsync("BusinessRules_Workflow_FindAll", New Object() {token}, Me.BusinessRules_Workflow_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnBusinessRules_Workflow_FindAllOperationCompleted(ByVal arg As Object)
        ' Builds FindAllCompleted args only when someone is listening.
        If (Not (Me.BusinessRules_Workflow_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_Workflow_FindAllCompleted(Me, New BusinessRules_Workflow_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_Wor"& _ 
        "kFlowStep_MoveUp", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_WorkFlowStep_MoveUp(ByRef token As AuthenticationToken, ByVal stepId As String, ByVal workFlowId As String) As Boolean
        ' Sends three values in order: token, stepId, workFlowId; swapping the two string ids
        ' would still compile and serialize, so the order must be kept by hand.
        Dim results() As Object = Me.Invoke("BusinessRules_WorkFlowStep_MoveUp", New Object() {token, stepId, workFlowId})
        token = CType(results(1),AuthenticationToken)
        ' Boolean outcome of the move; a Nothing value would convert to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginBusinessRules_WorkFlowStep_MoveUp(ByVal token As AuthenticationToken, ByVal stepId As String, ByVal workFlowId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form; the same three-value argument order applies.
        Return Me.BeginInvoke("BusinessRules_WorkFlowStep_MoveUp", New Object() {token, stepId, workFlowId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndBusinessRules_WorkFlowStep_MoveUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' End form; it copies back the updated token and returns the Boolean.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_WorkFlowStep_MoveUpAsync(ByVal token As AuthenticationToken, ByVal stepId As String, ByVal workFlowId As String)
        ' Forwards with userState Nothing.
        Me.BusinessRules_WorkFlowStep_MoveUpAsync(token, stepId, workFlowId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub BusinessRules_WorkFlowStep_MoveUpAsync(ByVal token As AuthenticationToken, ByVal stepId As String, ByVal workFlowId As String, ByVal userState As Object)
        ' Lazy binding of the MoveUp completion delegate.
        If (Me.BusinessRules_WorkFlowStep_MoveUpOperationCompleted Is Nothing) Then
            Me.BusinessRules_WorkFlowStep_MoveUpOperationCompleted = AddressOf Me.OnBusinessRules_WorkFlowStep_MoveUpOperationCompleted
        End If
        ' Queues the move with the same three-value order; completion goes to
        ' OnBusinessRules_WorkFlowStep_MoveUpOperationCompleted.
        Me.InvokeAsync("BusinessRules_WorkFlowStep_MoveUp", New Object() {token, stepId, workFlowId}, Me.BusinessRules_WorkFlowStep_MoveUpOperationCompleted, userState)
    End Sub
    
End Class
