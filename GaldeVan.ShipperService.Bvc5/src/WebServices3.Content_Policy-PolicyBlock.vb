' Exposes the policy, policy-block and module-controller operations of a remote SOAP service as
' client methods on the partial WebServices3 class. Each operation comes in up to three call
' styles: a blocking method, a Begin/End pair, and an event-based Async pair with a private
' completion handler. Every style passes the operation name and an object array of arguments to
' the SoapHttpClientProtocol base, which sends them as document-literal, wrapped SOAP. Each reply
' array holds the return value at index 0 and a returned AuthenticationToken at index 1, which is
' written back to the caller. The Async overloads of an operation share one callback delegate kept
' in an instance field and built on first use.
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
    Public Function BeginContent_ModuleController_FindCheckouts(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts FindCheckouts without blocking and returns the IAsyncResult that must later go to
        ' EndContent_ModuleController_FindCheckouts. The token goes out by value here because the
        ' refreshed token only comes back at End. The name string must match the blocking method's
        ' name, because the base class looks up a method of that name to read its SOAP action and
        ' namespaces.
        Return Me.BeginInvoke("Content_ModuleController_FindCheckouts", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ModuleController_FindCheckouts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        ' EndInvoke waits if the call is still running and rethrows any SOAP fault or transport
        ' error, so failures surface here rather than at Begin. Calling End twice or with another
        ' operation's IAsyncResult is rejected by the base class.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 is the out value for the ByRef token. Overwriting the caller's variable means
        ' the next call sends the token the server returned, not the one originally passed to
        ' Begin.
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the return value, a string array for this operation. Under Option Strict Off
        ' the cast is checked at run time; an absent value casts to Nothing, so callers must allow
        ' for a Nothing array.
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindCheckoutsAsync(ByVal token As AuthenticationToken)
        ' Passes Nothing as userState, so the completion event carries no caller object to tell
        ' this call apart from others.
        Me.Content_ModuleController_FindCheckoutsAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindCheckoutsAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The delegate field is built only once per instance and reused by every later
        ' FindCheckouts async call, so each call does not allocate a new callback.
        If (Me.Content_ModuleController_FindCheckoutsOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindCheckoutsOperationCompleted = AddressOf Me.OnContent_ModuleController_FindCheckoutsOperationCompleted
        End If
        ' Returns at once. When the reply arrives, the base class posts the delegate through the
        ' synchronization context captured here, so in a UI application the handler runs on the
        ' calling thread. userState tags the pending call: overlapping calls need distinct
        ' userState objects, and CancelAsync takes the same object.
        Me.InvokeAsync("Content_ModuleController_FindCheckouts", New Object() {token}, Me.Content_ModuleController_FindCheckoutsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per finished FindCheckouts async call. arg is the InvokeCompletedEventArgs built
    ''' by the base class, holding the reply array, any error, the cancelled flag and the caller's
    ''' userState.
    ''' </summary>
    Private Sub OnContent_ModuleController_FindCheckoutsOperationCompleted(ByVal arg As Object)
        ' The event's hidden backing field is Nothing while no handler is attached. In that case
        ' the result, including any error, is dropped and nothing is raised.
        If (Not (Me.Content_ModuleController_FindCheckoutsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is the same array End reads, with the return value at index 0 and the token
            ' at index 1. Error, Cancelled and UserState are handed through unchanged for the
            ' handler to inspect.
            RaiseEvent Content_ModuleController_FindCheckoutsCompleted(Me, New Content_ModuleController_FindCheckoutsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleCon"& _ 
        "troller_FindEditors", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindEditors(ByRef token As AuthenticationToken) As String()
        ' Blocks until the service replies, and {token} becomes the wrapped request body. If
        ' Invoke throws, the assignment below never runs, so the caller's token keeps its old
        ' value after a failure.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindEditors", New Object() {token})
        ' Replaces the caller's token with the one returned in the reply, as every operation in
        ' this class does.
        token = CType(results(1),AuthenticationToken)
        ' The editor list sits at index 0, and a reply without one casts to Nothing rather than to
        ' an empty array.
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ModuleController_FindEditors(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same pattern as the blocking FindEditors, but the token is sent by value and comes back
        ' only through EndContent_ModuleController_FindEditors.
        Return Me.BeginInvoke("Content_ModuleController_FindEditors", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ModuleController_FindEditors(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        ' Blocks here if the request begun by BeginContent_ModuleController_FindEditors has not
        ' finished yet, and rethrows its error if it failed.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The refreshed token reaches the caller only through this ByRef parameter, so callers
        ' that discard it keep sending the older token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindEditorsAsync(ByVal token As AuthenticationToken)
        ' Delegates to the overload below with no userState, so only one such call without a state
        ' object can be told apart in the completion event.
        Me.Content_ModuleController_FindEditorsAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindEditorsAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Built lazily, so the handler address is bound on the first FindEditors async call and
        ' reused afterwards.
        If (Me.Content_ModuleController_FindEditorsOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindEditorsOperationCompleted = AddressOf Me.OnContent_ModuleController_FindEditorsOperationCompleted
        End If
        ' The operation name must match the blocking method's name for the base class to find its
        ' SOAP metadata; a mismatch fails at run time, not at build time.
        Me.InvokeAsync("Content_ModuleController_FindEditors", New Object() {token}, Me.Content_ModuleController_FindEditorsOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ModuleController_FindEditorsOperationCompleted(ByVal arg As Object)
        ' Skips building event args when nothing is subscribed, so the completed call is silently
        ' discarded.
        If (Not (Me.Content_ModuleController_FindEditorsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The handler receives the raw reply array, with the editor list at index 0 and the
            ' token at index 1.
            RaiseEvent Content_ModuleController_FindEditorsCompleted(Me, New Content_ModuleController_FindEditorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Policy_Find"& _ 
        "ByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Policy_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Policy
        ' Arguments go in parameter order, token then bvin, because the base class maps array
        ' elements to the blocking method's parameters by position. The reply still has two slots:
        ' the Policy at 0 and the token at 1.
        Dim results() As Object = Me.Invoke("Content_Policy_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' A reply without a Policy casts to Nothing without error, so callers should test the
        ' result before reading its members.
        Return CType(results(0),Policy)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_Policy_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Packs token and bvin in the same order as the blocking call, so End can read the reply
        ' the same way.
        Return Me.BeginInvoke("Content_Policy_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Policy_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Policy
        ' Rethrows any error from the background request begun for this bvin, so callers must wrap
        ' End, not Begin, to handle service faults.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the Policy deserialized from the reply, or Nothing if none came back.
        Return CType(results(0),Policy)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Policy_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Supplies Nothing as userState for callers that run one lookup at a time.
        Me.Content_Policy_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Policy_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The same callback field serves every FindByBvin async call on this instance, whatever
        ' bvin is passed.
        If (Me.Content_Policy_FindByBvinOperationCompleted Is Nothing) Then
            Me.Content_Policy_FindByBvinOperationCompleted = AddressOf Me.OnContent_Policy_FindByBvinOperationCompleted
        End If
        ' The bvin travels inside the argument array. Only userState, not bvin, comes back in the
        ' completion event, so callers that need to match replies to ids must pass a distinct
        ' userState.
        Me.InvokeAsync("Content_Policy_FindByBvin", New Object() {token, bvin}, Me.Content_Policy_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_Policy_FindByBvinOperationCompleted(ByVal arg As Object)
        ' No subscriber means the looked-up Policy and any error are lost.
        If (Not (Me.Content_Policy_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the typed event args from the base class's result, passing the error and
            ' cancelled flag as received.
            RaiseEvent Content_Policy_FindByBvinCompleted(Me, New Content_Policy_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Policy_Ins"& _ 
        "ert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Policy_Insert(ByRef token As AuthenticationToken, ByVal p As Policy) As Boolean
        ' The Policy is serialized in full into the request. Changes the server makes to it are
        ' not copied back, because only index 0 and the token are read from the reply.
        Dim results() As Object = Me.Invoke("Content_Policy_Insert", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' CType of a missing Boolean gives False, so a False result alone does not distinguish an
        ' empty reply from a false one.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_Policy_Insert(ByVal token As AuthenticationToken, ByVal p As Policy, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Serializes p when the request is sent, so later changes to p made before then may or may
        ' not reach the service.
        Return Me.BeginInvoke("Content_Policy_Insert", New Object() {token, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Policy_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any fault raised by the insert begun for this IAsyncResult.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The insert outcome arrives as index 0 and is converted with the same run-time cast as
        ' the blocking version.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Policy_InsertAsync(ByVal token As AuthenticationToken, ByVal p As Policy)
        ' Same as the three-argument overload with no userState.
        Me.Content_Policy_InsertAsync(token, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Policy_InsertAsync(ByVal token As AuthenticationToken, ByVal p As Policy, ByVal userState As Object)
        ' Lazily binds OnContent_Policy_InsertOperationCompleted once per instance.
        If (Me.Content_Policy_InsertOperationCompleted Is Nothing) Then
            Me.Content_Policy_InsertOperationCompleted = AddressOf Me.OnContent_Policy_InsertOperationCompleted
        End If
        ' The Policy passed here is serialized on the background request, and the result reaches
        ' the caller only through Content_Policy_InsertCompleted.
        Me.InvokeAsync("Content_Policy_Insert", New Object() {token, p}, Me.Content_Policy_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_Policy_InsertOperationCompleted(ByVal arg As Object)
        ' An insert completed with no subscriber leaves no trace of success or failure.
        If (Not (Me.Content_Policy_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results holds the Boolean at index 0 and the token at index 1.
            RaiseEvent Content_Policy_InsertCompleted(Me, New Content_Policy_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Policy_Upd"& _ 
        "ate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Policy_Update(ByRef token As AuthenticationToken, ByVal p As Policy) As Boolean
        ' Same wire shape as Insert: token then the whole Policy out, a Boolean and a token back.
        ' Which Policy is updated depends on the object's own contents, since no separate id is
        ' sent.
        Dim results() As Object = Me.Invoke("Content_Policy_Update", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing result casts to False, so an empty reply reads as an unsuccessful update.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_Policy_Update(ByVal token As AuthenticationToken, ByVal p As Policy, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the update in the background and returns the handle End needs.
        Return Me.BeginInvoke("Content_Policy_Update", New Object() {token, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Policy_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the update and rethrows its error, if any.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the Boolean at index 0 after the token at index 1 has been copied out.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Policy_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As Policy)
        ' No userState, so overlapping update calls cannot be told apart in the completion event.
        Me.Content_Policy_UpdateAsync(token, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Policy_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As Policy, ByVal userState As Object)
        ' One callback delegate per instance, reused by every async update.
        If (Me.Content_Policy_UpdateOperationCompleted Is Nothing) Then
            Me.Content_Policy_UpdateOperationCompleted = AddressOf Me.OnContent_Policy_UpdateOperationCompleted
        End If
        ' Returns before the update runs, and any fault is reported through
        ' Content_Policy_UpdateCompleted instead of being thrown here.
        Me.InvokeAsync("Content_Policy_Update", New Object() {token, p}, Me.Content_Policy_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_Policy_UpdateOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the update's outcome is discarded.
        If (Not (Me.Content_Policy_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw reply and error in Content_Policy_UpdateCompletedEventArgs for the
            ' handler.
            RaiseEvent Content_Policy_UpdateCompleted(Me, New Content_Policy_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Policy_Del"& _ 
        "ete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Policy_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Deletes by id only, so the request carries token and bvin rather than a Policy. The
        ' reply's Boolean is at index 0 and the token at index 1.
        Dim results() As Object = Me.Invoke("Content_Policy_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' An empty reply casts to False, just as in Update.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_Policy_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Packs the id as the second argument, matching the blocking Delete's parameter order.
        Return Me.BeginInvoke("Content_Policy_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Policy_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Surfaces any error from the background delete.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the delete outcome from index 0.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Policy_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with a Nothing userState.
        Me.Content_Policy_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Policy_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Binds the shared delete callback on first use.
        If (Me.Content_Policy_DeleteOperationCompleted Is Nothing) Then
            Me.Content_Policy_DeleteOperationCompleted = AddressOf Me.OnContent_Policy_DeleteOperationCompleted
        End If
        ' The id is sent but not echoed in the completion event, so pass a userState to match the
        ' reply with its bvin.
        Me.InvokeAsync("Content_Policy_Delete", New Object() {token, bvin}, Me.Content_Policy_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_Policy_DeleteOperationCompleted(ByVal arg As Object)
        ' Skipped when no handler listens for Content_Policy_DeleteCompleted.
        If (Not (Me.Content_Policy_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the delete's Boolean and token through Results, along with any error.
            RaiseEvent Content_Policy_DeleteCompleted(Me, New Content_Policy_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Policy_Fin"& _ 
        "dAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Policy_FindAll(ByRef token As AuthenticationToken) As Policy()
        ' Sends only the token. If the service returns three policies, results(0) is a Policy
        ' array of length 3. An absent list element casts to Nothing, while an empty one gives a
        ' zero-length array, so callers should handle both.
        Dim results() As Object = Me.Invoke("Content_Policy_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' Returns the array as deserialized, without copying or filtering.
        Return CType(results(0),Policy())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_Policy_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts FindAll in the background with only the token as its argument.
        Return Me.BeginInvoke("Content_Policy_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Policy_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Policy()
        ' Waits for FindAll and rethrows its error, if any.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same index layout as the blocking FindAll: the policies at 0 and the token at 1.
        Return CType(results(0),Policy())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Policy_FindAllAsync(ByVal token As AuthenticationToken)
        ' Forwards with no userState.
        Me.Content_Policy_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Policy_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The FindAll callback field is created only once per instance.
        If (Me.Content_Policy_FindAllOperationCompleted Is Nothing) Then
            Me.Content_Policy_FindAllOperationCompleted = AddressOf Me.OnContent_Policy_FindAllOperationCompleted
        End If
        ' The list is delivered later through Content_Policy_FindAllCompleted, on the captured
        ' synchronization context.
        Me.InvokeAsync("Content_Policy_FindAll", New Object() {token}, Me.Content_Policy_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_Policy_FindAllOperationCompleted(ByVal arg As Object)
        ' No subscriber means the fetched list is dropped.
        If (Not (Me.Content_Policy_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The handler gets the Policy array inside Results at index 0.
            RaiseEvent Content_Policy_FindAllCompleted(Me, New Content_Policy_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PolicyBlock"& _ 
        "_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_PolicyBlock_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As PolicyBlock
        ' Mirrors Content_Policy_FindByBvin for PolicyBlock records: token and bvin go out, and
        ' the PolicyBlock comes back at index 0 with the token at index 1.
        Dim results() As Object = Me.Invoke("Content_PolicyBlock_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' A missing block casts to Nothing rather than raising an error.
        Return CType(results(0),PolicyBlock)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_PolicyBlock_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Argument order must stay token then bvin to match the blocking method.
        Return Me.BeginInvoke("Content_PolicyBlock_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_PolicyBlock_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As PolicyBlock
        ' Rethrows any error from the background block lookup.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the PolicyBlock from index 0 after the token has been refreshed.
        Return CType(results(0),PolicyBlock)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_PolicyBlock_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' No userState is passed, so concurrent lookups for different bvins are indistinguishable
        ' in the event.
        Me.Content_PolicyBlock_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_PolicyBlock_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily creates the shared callback for PolicyBlock lookups.
        If (Me.Content_PolicyBlock_FindByBvinOperationCompleted Is Nothing) Then
            Me.Content_PolicyBlock_FindByBvinOperationCompleted = AddressOf Me.OnContent_PolicyBlock_FindByBvinOperationCompleted
        End If
        ' Completion is reported through Content_PolicyBlock_FindByBvinCompleted, not returned
        ' from this call.
        Me.InvokeAsync("Content_PolicyBlock_FindByBvin", New Object() {token, bvin}, Me.Content_PolicyBlock_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_PolicyBlock_FindByBvinOperationCompleted(ByVal arg As Object)
        ' The result is discarded when no handler is attached.
        If (Not (Me.Content_PolicyBlock_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands the raw reply, error and userState to the typed event args.
            RaiseEvent Content_PolicyBlock_FindByBvinCompleted(Me, New Content_PolicyBlock_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PolicyBlock"& _ 
        "_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_PolicyBlock_Insert(ByRef token As AuthenticationToken, ByVal p As PolicyBlock) As Boolean
        ' The whole PolicyBlock is serialized into the request, and nothing from it is read back
        ' from the reply.
        Dim results() As Object = Me.Invoke("Content_PolicyBlock_Insert", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean outcome comes from index 0, and an empty reply reads as False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_PolicyBlock_Insert(ByVal token As AuthenticationToken, ByVal p As PolicyBlock, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begins the block insert, with p serialized when the request is sent.
        Return Me.BeginInvoke("Content_PolicyBlock_Insert", New Object() {token, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_PolicyBlock_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the block insert and rethrows any failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the insert outcome from index 0.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_PolicyBlock_InsertAsync(ByVal token As AuthenticationToken, ByVal p As PolicyBlock)
        ' Forwards to the overload below with a Nothing userState.
        Me.Content_PolicyBlock_InsertAsync(token, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_PolicyBlock_InsertAsync(ByVal token As AuthenticationToken, ByVal p As PolicyBlock, ByVal userState As Object)
        ' The PolicyBlock insert callback is bound once and then reused.
        If (Me.Content_PolicyBlock_InsertOperationCompleted Is Nothing) Then
            Me.Content_PolicyBlock_InsertOperationCompleted = AddressOf Me.OnContent_PolicyBlock_InsertOperationCompleted
        End If
        ' Returns immediately, and success or failure arrives in
        ' Content_PolicyBlock_InsertCompleted.
        Me.InvokeAsync("Content_PolicyBlock_Insert", New Object() {token, p}, Me.Content_PolicyBlock_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_PolicyBlock_InsertOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the insert's outcome is lost.
        If (Not (Me.Content_PolicyBlock_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results carries the Boolean at index 0 and the token at index 1.
            RaiseEvent Content_PolicyBlock_InsertCompleted(Me, New Content_PolicyBlock_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PolicyBlock"& _ 
        "_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_PolicyBlock_Update(ByRef token As AuthenticationToken, ByVal p As PolicyBlock) As Boolean
        ' Sends the token and the full PolicyBlock and blocks for the reply. If the call throws,
        ' the token below is not updated.
        Dim results() As Object = Me.Invoke("Content_PolicyBlock_Update", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' Under Option Strict Off, a Nothing result casts to False, the same as a false reply.
        Return CType(results(0),Boolean)
    End Function
    
End Class
