' Client-side proxy calls that send SOAP requests about policy blocks and print templates to a
' remote web service and hand back what the service replies. Each operation offers up to three
' call styles. A blocking method carrying the SOAP attribute calls Invoke. A Begin/End pair wraps
' BeginInvoke and EndInvoke. An Async overload pair starts InvokeAsync, and a private callback
' later turns the reply into a Completed event. Every reply read here is unpacked the same way:
' element 0 is the return value and element 1 is the token the service sends back, which replaces
' the caller's token.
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
    ''' Starts the Update request without blocking and returns at once. The token goes by value
    ''' here, so the token the service sends back can only be read through the ByRef parameter of
    ''' the matching End call.
    ''' </summary>
    Public Function BeginContent_PolicyBlock_Update(ByVal token As AuthenticationToken, ByVal p As PolicyBlock, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_PolicyBlock_Update", New Object() {token, p}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must be given the IAsyncResult returned by BeginContent_PolicyBlock_Update. EndInvoke waits
    ''' for the reply if it has not arrived yet, and rethrows any failure of the call, such as a
    ''' SOAP fault.
    ''' </summary>
    Public Function EndContent_PolicyBlock_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The reply array lists the return value first and then the ByRef parameters in
        ' declaration order, so index 1 is the token.
        token = CType(results(1),AuthenticationToken)
        ' CType of Nothing to Boolean yields False, so a missing element 0 would read the same as
        ' a reply of False.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as the user state, so a Completed handler cannot use the state to tell
    ''' overlapping Update calls apart.
    ''' </summary>
    Public Overloads Sub Content_PolicyBlock_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As PolicyBlock)
        Me.Content_PolicyBlock_UpdateAsync(token, p, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState is not sent to the service. It is carried through InvokeAsync and comes back in
    ''' the completed event args.
    ''' </summary>
    Public Overloads Sub Content_PolicyBlock_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As PolicyBlock, ByVal userState As Object)
        ' The callback delegate is created on first use and kept in this field, so later calls
        ' reuse the same delegate instead of building one per request.
        If (Me.Content_PolicyBlock_UpdateOperationCompleted Is Nothing) Then
            Me.Content_PolicyBlock_UpdateOperationCompleted = AddressOf Me.OnContent_PolicyBlock_UpdateOperationCompleted
        End If
        ' Returns immediately. The reply, error or cancellation is delivered later to
        ' OnContent_PolicyBlock_UpdateOperationCompleted, on the synchronization context that was
        ' current when InvokeAsync was called.
        Me.InvokeAsync("Content_PolicyBlock_Update", New Object() {token, p}, Me.Content_PolicyBlock_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The callback delegate takes a single Object, so the InvokeCompletedEventArgs arrives boxed
    ''' and is cast back below.
    ''' </summary>
    Private Sub OnContent_PolicyBlock_UpdateOperationCompleted(ByVal arg As Object)
        ' The event's backing field is Nothing while no handler is attached. In that case the
        ' completed result, including any error, is dropped and nobody observes it.
        If (Not (Me.Content_PolicyBlock_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args get the whole Results array rather than element 0 alone. Error and
            ' Cancelled are passed along instead of being thrown, so an event handler must check
            ' them itself.
            RaiseEvent Content_PolicyBlock_UpdateCompleted(Me, New Content_PolicyBlock_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The SOAP action is the service namespace followed by the operation name, split across two
    ''' string literals joined with &amp;. The document/literal wrapped style puts token and bvin
    ''' inside a request element named after the operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PolicyBlock" & _ 
        "_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_PolicyBlock_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Blocks the calling thread for the full round trip. The name string must match this
        ' method's name, because the base class finds the SOAP metadata by that name, and the
        ' Begin and Async variants depend on it as well.
        Dim results() As Object = Me.Invoke("Content_PolicyBlock_Delete", New Object() {token, bvin})
        ' Because token is ByRef, this assignment replaces the caller's variable. After the call
        ' the caller holds the token the service returned, not the one it sent.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The array order, token then bvin, must match the parameter order of
    ''' Content_PolicyBlock_Delete, since the arguments are serialized by position against that
    ''' method's signature.
    ''' </summary>
    Public Function BeginContent_PolicyBlock_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_PolicyBlock_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' As in the blocking version, a fault reported by the service surfaces here as an exception,
    ''' not as a False return.
    ''' </summary>
    Public Function EndContent_PolicyBlock_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Same as the three-argument overload, with no user state.
    ''' </summary>
    Public Overloads Sub Content_PolicyBlock_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Content_PolicyBlock_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses a cached callback field of its own, separate from Update's, so completions of different
    ''' operations raise different events.
    ''' </summary>
    Public Overloads Sub Content_PolicyBlock_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Content_PolicyBlock_DeleteOperationCompleted Is Nothing) Then
            Me.Content_PolicyBlock_DeleteOperationCompleted = AddressOf Me.OnContent_PolicyBlock_DeleteOperationCompleted
        End If
        Me.InvokeAsync("Content_PolicyBlock_Delete", New Object() {token, bvin}, Me.Content_PolicyBlock_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Only requests started through Content_PolicyBlock_DeleteAsync come through here. Begin/End
    ''' callers are notified through the AsyncCallback they passed to BeginInvoke instead.
    ''' </summary>
    Private Sub OnContent_PolicyBlock_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_PolicyBlock_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_PolicyBlock_DeleteCompleted(Me, New Content_PolicyBlock_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Declares a PolicyBlock array as its return type, so element 0 of the reply is deserialized
    ''' as that array type.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PolicyBlock" & _ 
        "_FindByPolicyId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_PolicyBlock_FindByPolicyId(ByRef token As AuthenticationToken, ByVal policyId As String) As PolicyBlock()
        Dim results() As Object = Me.Invoke("Content_PolicyBlock_FindByPolicyId", New Object() {token, policyId})
        token = CType(results(1),AuthenticationToken)
        ' CType leaves Nothing as Nothing for an array, so callers should check the result before
        ' indexing it. An empty array and Nothing are different outcomes.
        Return CType(results(0),PolicyBlock())
    End Function
    
    ''' <summary>
    ''' Sends the same wrapped request as the blocking FindByPolicyId, with policyId passed exactly
    ''' as given and no check on this side.
    ''' </summary>
    Public Function BeginContent_PolicyBlock_FindByPolicyId(ByVal token As AuthenticationToken, ByVal policyId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_PolicyBlock_FindByPolicyId", New Object() {token, policyId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the same two reply slots as the blocking lookup. The array comes back as the return
    ''' value and the token through the ByRef argument.
    ''' </summary>
    Public Function EndContent_PolicyBlock_FindByPolicyId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As PolicyBlock()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),PolicyBlock())
    End Function
    
    ''' <summary>
    ''' Overload with no user state, so overlapping lookups cannot be told apart in the handler by
    ''' state.
    ''' </summary>
    Public Overloads Sub Content_PolicyBlock_FindByPolicyIdAsync(ByVal token As AuthenticationToken, ByVal policyId As String)
        Me.Content_PolicyBlock_FindByPolicyIdAsync(token, policyId, Nothing)
    End Sub
    
    ''' <summary>
    ''' The user state comes back unchanged in the completed event args, so one handler can match
    ''' overlapping lookups to the policy ids it asked for.
    ''' </summary>
    Public Overloads Sub Content_PolicyBlock_FindByPolicyIdAsync(ByVal token As AuthenticationToken, ByVal policyId As String, ByVal userState As Object)
        If (Me.Content_PolicyBlock_FindByPolicyIdOperationCompleted Is Nothing) Then
            Me.Content_PolicyBlock_FindByPolicyIdOperationCompleted = AddressOf Me.OnContent_PolicyBlock_FindByPolicyIdOperationCompleted
        End If
        Me.InvokeAsync("Content_PolicyBlock_FindByPolicyId", New Object() {token, policyId}, Me.Content_PolicyBlock_FindByPolicyIdOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once for each FindByPolicyId request started through InvokeAsync, and forwards the
    ''' result only if a handler is subscribed.
    ''' </summary>
    Private Sub OnContent_PolicyBlock_FindByPolicyIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_PolicyBlock_FindByPolicyIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_PolicyBlock_FindByPolicyIdCompleted(Me, New Content_PolicyBlock_FindByPolicyIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The request carries three parameters in this order: token, bvin and the integer sortOrder.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PolicyBlock" & _ 
        "_UpdateSortOrder", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_PolicyBlock_UpdateSortOrder(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal sortOrder As Integer) As Boolean
        ' sortOrder is boxed into the Object array as an Integer. No range check happens on this
        ' side, so any value, negative ones included, is passed to the service.
        Dim results() As Object = Me.Invoke("Content_PolicyBlock_UpdateSortOrder", New Object() {token, bvin, sortOrder})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' callback and asyncState follow the operation's own parameters. asyncState is returned on the
    ''' IAsyncResult's AsyncState and is not sent to the service.
    ''' </summary>
    Public Function BeginContent_PolicyBlock_UpdateSortOrder(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal sortOrder As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_PolicyBlock_UpdateSortOrder", New Object() {token, bvin, sortOrder}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the service's Boolean outcome and replaces the caller's token, in the same way as
    ''' the blocking UpdateSortOrder.
    ''' </summary>
    Public Function EndContent_PolicyBlock_UpdateSortOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload with no user state, forwarding all three operation arguments unchanged.
    ''' </summary>
    Public Overloads Sub Content_PolicyBlock_UpdateSortOrderAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal sortOrder As Integer)
        Me.Content_PolicyBlock_UpdateSortOrderAsync(token, bvin, sortOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' The argument array here must keep the same order as in the blocking and Begin variants,
    ''' because all three map onto one operation signature.
    ''' </summary>
    Public Overloads Sub Content_PolicyBlock_UpdateSortOrderAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal sortOrder As Integer, ByVal userState As Object)
        If (Me.Content_PolicyBlock_UpdateSortOrderOperationCompleted Is Nothing) Then
            Me.Content_PolicyBlock_UpdateSortOrderOperationCompleted = AddressOf Me.OnContent_PolicyBlock_UpdateSortOrderOperationCompleted
        End If
        Me.InvokeAsync("Content_PolicyBlock_UpdateSortOrder", New Object() {token, bvin, sortOrder}, Me.Content_PolicyBlock_UpdateSortOrderOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the completion in UpdateSortOrder's own event args type and raises it only when a
    ''' handler exists.
    ''' </summary>
    Private Sub OnContent_PolicyBlock_UpdateSortOrderOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_PolicyBlock_UpdateSortOrderCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_PolicyBlock_UpdateSortOrderCompleted(Me, New Content_PolicyBlock_UpdateSortOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends both the block's bvin and a policy id. The reordering itself is done by the service,
    ''' and this method only relays its Boolean result.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PolicyBlock" & _ 
        "_MoveUp", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_PolicyBlock_MoveUp(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal policyID As String) As Boolean
        ' Argument order is token, bvin, policyID. Swapping the two strings would still compile,
        ' since both are String, but would send the values in each other's place.
        Dim results() As Object = Me.Invoke("Content_PolicyBlock_MoveUp", New Object() {token, bvin, policyID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Same three operation arguments as the blocking MoveUp, followed by the callback and the
    ''' state for the asynchronous pattern.
    ''' </summary>
    Public Function BeginContent_PolicyBlock_MoveUp(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal policyID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_PolicyBlock_MoveUp", New Object() {token, bvin, policyID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Completes a MoveUp started with BeginContent_PolicyBlock_MoveUp. Any failure of the call is
    ''' rethrown here.
    ''' </summary>
    Public Function EndContent_PolicyBlock_MoveUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload with no user state for MoveUp.
    ''' </summary>
    Public Overloads Sub Content_PolicyBlock_MoveUpAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal policyID As String)
        Me.Content_PolicyBlock_MoveUpAsync(token, bvin, policyID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Sets up MoveUp's cached callback field once, then starts the request with the same argument
    ''' order as the blocking call.
    ''' </summary>
    Public Overloads Sub Content_PolicyBlock_MoveUpAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal policyID As String, ByVal userState As Object)
        If (Me.Content_PolicyBlock_MoveUpOperationCompleted Is Nothing) Then
            Me.Content_PolicyBlock_MoveUpOperationCompleted = AddressOf Me.OnContent_PolicyBlock_MoveUpOperationCompleted
        End If
        Me.InvokeAsync("Content_PolicyBlock_MoveUp", New Object() {token, bvin, policyID}, Me.Content_PolicyBlock_MoveUpOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Content_PolicyBlock_MoveUpCompleted with the full reply, or with the error or
    ''' cancellation flag.
    ''' </summary>
    Private Sub OnContent_PolicyBlock_MoveUpOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_PolicyBlock_MoveUpCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_PolicyBlock_MoveUpCompleted(Me, New Content_PolicyBlock_MoveUpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Mirrors MoveUp with only the operation name changed. The argument array and reply layout are
    ''' the same, so a change to one should be checked against the other.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PolicyBlock" & _ 
        "_MoveDown", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_PolicyBlock_MoveDown(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal policyID As String) As Boolean
        ' Blocking MoveDown. The service's Boolean result is returned, and the refreshed token is
        ' written back through token.
        Dim results() As Object = Me.Invoke("Content_PolicyBlock_MoveDown", New Object() {token, bvin, policyID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of MoveDown. The token sent is a copy taken at call time.
    ''' </summary>
    Public Function BeginContent_PolicyBlock_MoveDown(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal policyID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_PolicyBlock_MoveDown", New Object() {token, bvin, policyID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads results(1) into the ByRef token exactly as the blocking MoveDown does.
    ''' </summary>
    Public Function EndContent_PolicyBlock_MoveDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload with no user state for MoveDown.
    ''' </summary>
    Public Overloads Sub Content_PolicyBlock_MoveDownAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal policyID As String)
        Me.Content_PolicyBlock_MoveDownAsync(token, bvin, policyID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches MoveDown's callback delegate on first use, so repeated calls share it.
    ''' </summary>
    Public Overloads Sub Content_PolicyBlock_MoveDownAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal policyID As String, ByVal userState As Object)
        If (Me.Content_PolicyBlock_MoveDownOperationCompleted Is Nothing) Then
            Me.Content_PolicyBlock_MoveDownOperationCompleted = AddressOf Me.OnContent_PolicyBlock_MoveDownOperationCompleted
        End If
        Me.InvokeAsync("Content_PolicyBlock_MoveDown", New Object() {token, bvin, policyID}, Me.Content_PolicyBlock_MoveDownOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Drops the completion when no handler is attached, otherwise raises MoveDownCompleted.
    ''' </summary>
    Private Sub OnContent_PolicyBlock_MoveDownOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_PolicyBlock_MoveDownCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_PolicyBlock_MoveDownCompleted(Me, New Content_PolicyBlock_MoveDownCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The two literals join into the full action: the part ending in Content_PrintTemplat, plus
    ''' e_ReplacementTags, gives Content_PrintTemplate_ReplacementTags. Editing either half changes
    ''' the action the service sees.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PrintTemplat" & _ 
        "e_ReplacementTags", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_PrintTemplate_ReplacementTags(ByRef token As AuthenticationToken, ByVal instance As PrintTemplate) As EmailTemplateTag()
        ' Sends the whole PrintTemplate object, serialized into the request, rather than an
        ' identifier.
        Dim results() As Object = Me.Invoke("Content_PrintTemplate_ReplacementTags", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' The reply is cast to an EmailTemplateTag array. If element 0 is Nothing, the caller
        ' receives Nothing.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    ''' <summary>
    ''' Begin form of ReplacementTags, taking the same template instance.
    ''' </summary>
    Public Function BeginContent_PrintTemplate_ReplacementTags(ByVal token As AuthenticationToken, ByVal instance As PrintTemplate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_PrintTemplate_ReplacementTags", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the tag array and the refreshed token, as the blocking ReplacementTags does.
    ''' </summary>
    Public Function EndContent_PrintTemplate_ReplacementTags(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EmailTemplateTag()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    ''' <summary>
    ''' Overload with no user state for ReplacementTags.
    ''' </summary>
    Public Overloads Sub Content_PrintTemplate_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As PrintTemplate)
        Me.Content_PrintTemplate_ReplacementTagsAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the ReplacementTags callback delegate once and starts the request.
    ''' </summary>
    Public Overloads Sub Content_PrintTemplate_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As PrintTemplate, ByVal userState As Object)
        If (Me.Content_PrintTemplate_ReplacementTagsOperationCompleted Is Nothing) Then
            Me.Content_PrintTemplate_ReplacementTagsOperationCompleted = AddressOf Me.OnContent_PrintTemplate_ReplacementTagsOperationCompleted
        End If
        Me.InvokeAsync("Content_PrintTemplate_ReplacementTags", New Object() {token, instance}, Me.Content_PrintTemplate_ReplacementTagsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises ReplacementTagsCompleted with the full reply array when a handler is subscribed.
    ''' </summary>
    Private Sub OnContent_PrintTemplate_ReplacementTagsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_PrintTemplate_ReplacementTagsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_PrintTemplate_ReplacementTagsCompleted(Me, New Content_PrintTemplate_ReplacementTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes a template and an Order and returns the String the service produces from them.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PrintTemplat" & _ 
        "e_ReplacedTemplate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_PrintTemplate_ReplacedTemplate(ByRef token As AuthenticationToken, ByVal instance As PrintTemplate, ByVal o As Order) As String
        ' Three arguments in the order token, instance, o. Both the template and the order are
        ' serialized in full into the request.
        Dim results() As Object = Me.Invoke("Content_PrintTemplate_ReplacedTemplate", New Object() {token, instance, o})
        token = CType(results(1),AuthenticationToken)
        ' CType to String leaves Nothing as Nothing, so callers should allow for a Nothing result.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Begin form of ReplacedTemplate, sending the same three operation arguments.
    ''' </summary>
    Public Function BeginContent_PrintTemplate_ReplacedTemplate(ByVal token As AuthenticationToken, ByVal instance As PrintTemplate, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_PrintTemplate_ReplacedTemplate", New Object() {token, instance, o}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the resulting String and replaces the caller's token from results(1).
    ''' </summary>
    Public Function EndContent_PrintTemplate_ReplacedTemplate(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Overload with no user state for ReplacedTemplate.
    ''' </summary>
    Public Overloads Sub Content_PrintTemplate_ReplacedTemplateAsync(ByVal token As AuthenticationToken, ByVal instance As PrintTemplate, ByVal o As Order)
        Me.Content_PrintTemplate_ReplacedTemplateAsync(token, instance, o, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the ReplacedTemplate callback delegate on first use, then starts the request.
    ''' </summary>
    Public Overloads Sub Content_PrintTemplate_ReplacedTemplateAsync(ByVal token As AuthenticationToken, ByVal instance As PrintTemplate, ByVal o As Order, ByVal userState As Object)
        If (Me.Content_PrintTemplate_ReplacedTemplateOperationCompleted Is Nothing) Then
            Me.Content_PrintTemplate_ReplacedTemplateOperationCompleted = AddressOf Me.OnContent_PrintTemplate_ReplacedTemplateOperationCompleted
        End If
        Me.InvokeAsync("Content_PrintTemplate_ReplacedTemplate", New Object() {token, instance, o}, Me.Content_PrintTemplate_ReplacedTemplateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Forwards the ReplacedTemplate result, error or cancellation to subscribers of
    ''' ReplacedTemplateCompleted.
    ''' </summary>
    Private Sub OnContent_PrintTemplate_ReplacedTemplateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_PrintTemplate_ReplacedTemplateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_PrintTemplate_ReplacedTemplateCompleted(Me, New Content_PrintTemplate_ReplacedTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up a single PrintTemplate by bvin rather than returning an array.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_PrintTemplat" & _ 
        "e_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_PrintTemplate_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As PrintTemplate
        ' Blocking lookup. The token and bvin go out in that order, and the reply is unpacked
        ' below.
        Dim results() As Object = Me.Invoke("Content_PrintTemplate_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' CType leaves Nothing as Nothing, so a lookup that yields no template reaches the caller
        ' as Nothing.
        Return CType(results(0),PrintTemplate)
    End Function
    
    ''' <summary>
    ''' Starts the FindByBvin lookup without blocking. The reply is read by passing the returned
    ''' IAsyncResult to EndInvoke.
    ''' </summary>
    Public Function BeginContent_PrintTemplate_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_PrintTemplate_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
End Class
