' Sends user-account operations, such as address addition, lock handling, lookup, deletion and
' insertion, to a remote SOAP service as document/literal wrapped calls through the
' SoapHttpClientProtocol base. Each operation comes in up to three call styles: a blocking method
' over Invoke, a Begin/End pair over IAsyncResult, and an event-driven Async pair whose completion
' handler raises a Completed event. The authentication token goes out with every request. Reply
' parts come back as an object array with the return value at index 0 and the returned token at
' index 1, and the blocking and End methods copy that token into the caller's ByRef variable. The
' completion callbacks are created lazily once per operation, cached in fields and reused by later
' Async calls.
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
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserA"& _ 
        "ccount_AddAddressCollection", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_AddAddressCollection(ByRef token As AuthenticationToken, instance As UserAccount, c() As Address) As Boolean
        ' Invoke serializes the three arguments in order into the wrapped request element named by
        ' the attribute above and blocks until the reply is read. A SOAP fault or transport error
        ' surfaces here as an exception, so neither the token nor the result below is touched when
        ' the call fails.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_AddAddressCollection", New Object() {token, instance, c})
        ' Because token is ByRef, the base class returns its new value after the return value, so
        ' slot 1 is the token and slot 0 the answer. Swapping these indexes would fail the casts
        ' at run time.
        token = CType(results(1),AuthenticationToken)
        ' Option Strict Off lets this conversion be checked only at run time. If the slot held
        ' Nothing, CType would give False rather than throw.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_UserAccount_AddAddressCollection(token As AuthenticationToken, instance As UserAccount, c() As Address, callback As System.AsyncCallback, asyncState As Object) As System.IAsyncResult
        ' Only starts the request and returns at once. The token is passed by value here, so the
        ' caller sees the token sent back by the service only through the ByRef parameter of the
        ' matching End method.
        Return Me.BeginInvoke("Membership_UserAccount_AddAddressCollection", New Object() {token, instance, c}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_UserAccount_AddAddressCollection(asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits for the call started by the Begin method to finish and rethrows any
        ' failure it met. asyncResult must be the object that Begin returned on this same proxy
        ' instance.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same reply layout as the blocking call, so the refreshed token is copied out before the
        ' Boolean is returned.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_AddAddressCollectionAsync(token As AuthenticationToken, instance As UserAccount, c() As Address)
        ' Convenience overload with no caller state, so the completion event will report Nothing
        ' as its UserState.
        Me.Membership_UserAccount_AddAddressCollectionAsync(token, instance, c, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_AddAddressCollectionAsync(token As AuthenticationToken, instance As UserAccount, c() As Address, userState As Object)
        ' The delegate is built on first use and kept in the field, so repeated Async calls share
        ' one callback instead of allocating a new one each time.
        If (Me.Membership_UserAccount_AddAddressCollectionOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_AddAddressCollectionOperationCompleted = AddressOf Me.OnMembership_UserAccount_AddAddressCollectionOperationCompleted
        End If
        ' InvokeAsync returns immediately. When the reply or an error arrives, the base class
        ' calls the cached callback with an InvokeCompletedEventArgs and carries userState through
        ' unchanged, so a handler can match each reply to its request.
        Me.InvokeAsync("Membership_UserAccount_AddAddressCollection", New Object() {token, instance, c}, Me.Membership_UserAccount_AddAddressCollectionOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when an event-based address-collection call ends, turning the base class's generic
    ''' completion data into the operation's own event.
    ''' </summary>
    Private Sub OnMembership_UserAccount_AddAddressCollectionOperationCompleted(arg As Object)
        ' The implicit event backing field is Nothing while no handler is attached. In that case
        ' nothing is raised and the outcome, including any error, is discarded.
        If (Not (Me.Membership_UserAccount_AddAddressCollectionCompletedEvent) Is Nothing) Then
            ' The callback receives its data typed as Object, so this cast recovers the Results,
            ' Error, Cancelled and UserState values.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is handed on as the whole array, so the event args see the same layout,
            ' answer at 0 and token at 1, that the blocking method reads.
            RaiseEvent Membership_UserAccount_AddAddressCollectionCompleted(Me, New Membership_UserAccount_AddAddressCollectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserA"& _ 
        "ccount_CheckLock", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_CheckLock(ByRef token As AuthenticationToken, instance As UserAccount) As Boolean
        ' Only the token and the account instance are sent. The service's Boolean reply comes back
        ' at index 0 and its token at index 1.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_CheckLock", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' If the reply slot were Nothing, the caller would get False, the same value as a negative
        ' answer.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_UserAccount_CheckLock(token As AuthenticationToken, instance As UserAccount, callback As System.AsyncCallback, asyncState As Object) As System.IAsyncResult
        ' The caller's token variable is not updated by this call. Pass the returned IAsyncResult
        ' to the End method to get both the answer and the new token.
        Return Me.BeginInvoke("Membership_UserAccount_CheckLock", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_UserAccount_CheckLock(asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Must be given the IAsyncResult from the matching Begin call. Any failure from the
        ' request is thrown here rather than in Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_CheckLockAsync(token As AuthenticationToken, instance As UserAccount)
        ' Forwards with Nothing as the state, so concurrent check calls made this way cannot be
        ' told apart by UserState in the event.
        Me.Membership_UserAccount_CheckLockAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_CheckLockAsync(token As AuthenticationToken, instance As UserAccount, userState As Object)
        ' Lazily creates and caches the completion callback, as the other Async methods do, so the
        ' delegate is allocated only once per proxy.
        If (Me.Membership_UserAccount_CheckLockOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_CheckLockOperationCompleted = AddressOf Me.OnMembership_UserAccount_CheckLockOperationCompleted
        End If
        ' The callback fires later with the outcome. An exception from the service reaches the
        ' caller only through the event args' Error, not as a thrown exception here.
        Me.InvokeAsync("Membership_UserAccount_CheckLock", New Object() {token, instance}, Me.Membership_UserAccount_CheckLockOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_CheckLockOperationCompleted(arg As Object)
        ' Without subscribers to the check event, the finished call's result is not delivered
        ' anywhere.
        If (Not (Me.Membership_UserAccount_CheckLockCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the operation's event args from the base class's raw completion values and
            ' raises the event for every attached handler.
            RaiseEvent Membership_UserAccount_CheckLockCompleted(Me, New Membership_UserAccount_CheckLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserA"& _ 
        "ccount_Unlock", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_Unlock(ByRef token As AuthenticationToken, instance As UserAccount) As Boolean
        ' Sends the same two values as the lock call. The service's token replaces the caller's
        ' token before the Boolean result is returned.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_Unlock", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_UserAccount_Unlock(token As AuthenticationToken, instance As UserAccount, callback As System.AsyncCallback, asyncState As Object) As System.IAsyncResult
        ' Starts the request without waiting. The callback, if given, runs when the reply is
        ' ready, and the End method must still be called to read it.
        Return Me.BeginInvoke("Membership_UserAccount_Unlock", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_UserAccount_Unlock(asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks if the call is not yet complete, then unpacks the reply in the same order as the
        ' blocking method.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_UnlockAsync(token As AuthenticationToken, instance As UserAccount)
        ' No caller state is attached to this request.
        Me.Membership_UserAccount_UnlockAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_UnlockAsync(token As AuthenticationToken, instance As UserAccount, userState As Object)
        ' The field is Nothing only before the first event-based call, so the check keeps one
        ' shared callback for the proxy's lifetime.
        If (Me.Membership_UserAccount_UnlockOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_UnlockOperationCompleted = AddressOf Me.OnMembership_UserAccount_UnlockOperationCompleted
        End If
        ' The argument array must list token and instance in the order the request element
        ' expects, matching the blocking method.
        Me.InvokeAsync("Membership_UserAccount_Unlock", New Object() {token, instance}, Me.Membership_UserAccount_UnlockOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_UnlockOperationCompleted(arg As Object)
        ' Only raises the event when at least one handler is attached.
        If (Not (Me.Membership_UserAccount_UnlockCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_UnlockCompleted(Me, New Membership_UserAccount_UnlockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserA"& _ 
        "ccount_Lock", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_Lock(ByRef token As AuthenticationToken, instance As UserAccount) As Boolean
        ' Returns the service's Boolean for the lock request. A fault is thrown as an exception
        ' instead of being reported as False.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_Lock", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_UserAccount_Lock(token As AuthenticationToken, instance As UserAccount, callback As System.AsyncCallback, asyncState As Object) As System.IAsyncResult
        ' Starts the lock request on a background operation and returns a handle to it.
        Return Me.BeginInvoke("Membership_UserAccount_Lock", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_UserAccount_Lock(asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Reads slot 1 into the caller's token before returning the Boolean in slot 0, the same
        ' order the blocking method uses.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_LockAsync(token As AuthenticationToken, instance As UserAccount)
        ' Delegates to the full overload with no user state.
        Me.Membership_UserAccount_LockAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_LockAsync(token As AuthenticationToken, instance As UserAccount, userState As Object)
        ' Keeps a single cached delegate for lock completions, separate from the other operations'
        ' callbacks.
        If (Me.Membership_UserAccount_LockOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_LockOperationCompleted = AddressOf Me.OnMembership_UserAccount_LockOperationCompleted
        End If
        ' Queues the call and returns. The result arrives through the completed event, not through
        ' a return value.
        Me.InvokeAsync("Membership_UserAccount_Lock", New Object() {token, instance}, Me.Membership_UserAccount_LockOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_LockOperationCompleted(arg As Object)
        ' No handler attached means the lock result is dropped.
        If (Not (Me.Membership_UserAccount_LockCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_LockCompleted(Me, New Membership_UserAccount_LockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserA"& _ 
        "ccount_ReplacementTags", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_ReplacementTags(ByRef token As AuthenticationToken, instance As UserAccount) As EmailTemplateTag()
        ' Sends only the token and the account. The answer is an array of tag objects rather than
        ' a Boolean.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_ReplacementTags", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' CType to an array type only checks the reference. If the slot is Nothing, this returns
        ' Nothing rather than an empty array, so callers that iterate the result must handle both.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_UserAccount_ReplacementTags(token As AuthenticationToken, instance As UserAccount, callback As System.AsyncCallback, asyncState As Object) As System.IAsyncResult
        ' As with the other Begin methods, the token is not refreshed until the End method runs.
        Return Me.BeginInvoke("Membership_UserAccount_ReplacementTags", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_UserAccount_ReplacementTags(asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EmailTemplateTag()
        ' Any exception raised while the request ran is thrown from here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the same array the service sent, possibly Nothing.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_ReplacementTagsAsync(token As AuthenticationToken, instance As UserAccount)
        Me.Membership_UserAccount_ReplacementTagsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_ReplacementTagsAsync(token As AuthenticationToken, instance As UserAccount, userState As Object)
        ' Callback creation is deferred until the first Async call for this operation.
        If (Me.Membership_UserAccount_ReplacementTagsOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_ReplacementTagsOperationCompleted = AddressOf Me.OnMembership_UserAccount_ReplacementTagsOperationCompleted
        End If
        ' The tags reach the caller through the completed event's arguments once the reply is
        ' read.
        Me.InvokeAsync("Membership_UserAccount_ReplacementTags", New Object() {token, instance}, Me.Membership_UserAccount_ReplacementTagsOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_ReplacementTagsOperationCompleted(arg As Object)
        ' The tag array is delivered only when a handler is attached.
        If (Not (Me.Membership_UserAccount_ReplacementTagsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_ReplacementTagsCompleted(Me, New Membership_UserAccount_ReplacementTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserA"& _ 
        "ccount_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_FindByBvin(ByRef token As AuthenticationToken, bvin As String) As UserAccount
        ' The account is looked up by the bvin string alone. Whatever value the caller passes,
        ' including Nothing, goes to the serializer unchanged.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' When the reply carries no account, this cast yields Nothing, so callers need a null
        ' check before using the result.
        Return CType(results(0),UserAccount)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_UserAccount_FindByBvin(token As AuthenticationToken, bvin As String, callback As System.AsyncCallback, asyncState As Object) As System.IAsyncResult
        ' The lookup runs asynchronously. The account is returned by the End method, not by this
        ' call.
        Return Me.BeginInvoke("Membership_UserAccount_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_UserAccount_FindByBvin(asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount
        ' Unpacks the lookup result with the same slot layout as the blocking method.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserAccount)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_FindByBvinAsync(token As AuthenticationToken, bvin As String)
        ' Uses Nothing as the state for the event-based lookup.
        Me.Membership_UserAccount_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_FindByBvinAsync(token As AuthenticationToken, bvin As String, userState As Object)
        ' Caches the completion callback on first use.
        If (Me.Membership_UserAccount_FindByBvinOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_FindByBvinOperationCompleted = AddressOf Me.OnMembership_UserAccount_FindByBvinOperationCompleted
        End If
        ' The found account arrives later in the completed event's Results array at index 0.
        Me.InvokeAsync("Membership_UserAccount_FindByBvin", New Object() {token, bvin}, Me.Membership_UserAccount_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_FindByBvinOperationCompleted(arg As Object)
        ' The account is delivered only when a handler is attached.
        If (Not (Me.Membership_UserAccount_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_FindByBvinCompleted(Me, New Membership_UserAccount_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserA"& _ 
        "ccount_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_Delete(ByRef token As AuthenticationToken, bvin As String) As Boolean
        ' Deletion is requested by bvin only, with no account object. The Boolean answer is
        ' whatever the service returns in slot 0.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_UserAccount_Delete(token As AuthenticationToken, bvin As String, callback As System.AsyncCallback, asyncState As Object) As System.IAsyncResult
        ' Sends the delete request without waiting for it to finish.
        Return Me.BeginInvoke("Membership_UserAccount_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_UserAccount_Delete(asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Must be paired with the IAsyncResult from the delete Begin call. It blocks until the
        ' service replies.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_DeleteAsync(token As AuthenticationToken, bvin As String)
        ' Forwards to the state-taking overload with Nothing.
        Me.Membership_UserAccount_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_DeleteAsync(token As AuthenticationToken, bvin As String, userState As Object)
        ' Builds the delegate once and reuses it for later delete calls.
        If (Me.Membership_UserAccount_DeleteOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_DeleteOperationCompleted = AddressOf Me.OnMembership_UserAccount_DeleteOperationCompleted
        End If
        ' Returns at once. Errors from the delete are reported through the event's Error value.
        Me.InvokeAsync("Membership_UserAccount_Delete", New Object() {token, bvin}, Me.Membership_UserAccount_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_DeleteOperationCompleted(arg As Object)
        ' With no subscriber, the delete's outcome is never reported.
        If (Not (Me.Membership_UserAccount_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_DeleteCompleted(Me, New Membership_UserAccount_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserA"& _ 
        "ccount_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_Insert(ByRef token As AuthenticationToken, u As UserAccount) As Boolean
        ' The account to add is passed as u. Only the Boolean reply and the refreshed token are
        ' returned, and any values the service fills in on the account are not copied back.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_Insert", New Object() {token, u})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_UserAccount_Insert(token As AuthenticationToken, u As UserAccount, callback As System.AsyncCallback, asyncState As Object) As System.IAsyncResult
        ' The insert proceeds in the background, and the token sent back by the service is read
        ' only by the End method.
        Return Me.BeginInvoke("Membership_UserAccount_Insert", New Object() {token, u}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_UserAccount_Insert(asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Unpacks the insert reply in the same slot order as the blocking call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_InsertAsync(token As AuthenticationToken, u As UserAccount)
        ' Calls the full overload with no user state.
        Me.Membership_UserAccount_InsertAsync(token, u, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_UserAccount_InsertAsync(token As AuthenticationToken, u As UserAccount, userState As Object)
        ' Lazily creates the insert completion callback.
        If (Me.Membership_UserAccount_InsertOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_InsertOperationCompleted = AddressOf Me.OnMembership_UserAccount_InsertOperationCompleted
        End If
        ' The Boolean outcome reaches handlers through the completed event.
        Me.InvokeAsync("Membership_UserAccount_Insert", New Object() {token, u}, Me.Membership_UserAccount_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_InsertOperationCompleted(arg As Object)
        ' Without a handler, the insert's result and any error are discarded.
        If (Not (Me.Membership_UserAccount_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_InsertCompleted(Me, New Membership_UserAccount_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserA"& _ 
        "ccount_Insert_WithStatus", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_Insert_WithStatus(ByRef token As AuthenticationToken, u As UserAccount, ByRef status As CreateUserStatus) As Boolean
        ' Because status is ByRef, its current value is sent with the request too, after the token
        ' and the account.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_Insert_WithStatus", New Object() {token, u, status})
        ' ByRef parameters come back after the return value in declaration order, so the token is
        ' at slot 1 and status at slot 2.
        token = CType(results(1),AuthenticationToken)
        ' The caller's status variable is overwritten with the service's value before the Boolean
        ' in slot 0 is returned.
        status = CType(results(2),CreateUserStatus)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_UserAccount_Insert_WithStatus(token As AuthenticationToken, u As UserAccount, status As CreateUserStatus, callback As System.AsyncCallback, asyncState As Object) As System.IAsyncResult
        ' Here status goes out by value, so this call does not change the caller's variable.
        Return Me.BeginInvoke("Membership_UserAccount_Insert_WithStatus", New Object() {token, u, status}, callback, asyncState)
    End Function
    
End Class
