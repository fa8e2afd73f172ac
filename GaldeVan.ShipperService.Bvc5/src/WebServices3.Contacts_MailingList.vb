' Client-side proxy calls for drop-ship notification and mailing-list operations of a SOAP web
' service. Each operation comes in three shapes: a blocking call through Invoke, a Begin/End pair
' over BeginInvoke and EndInvoke, and an event-based Async method whose completion runs through a
' cached callback to a private handler that raises a Completed event. Every shape sends the
' authentication token and the operation's arguments as an object array in parameter order. The
' reply is a result array with the return value at index 0 and the token sent back by the service
' at index 1. The blocking and End methods take the token ByRef and overwrite the caller's
' variable, while the Begin and Async methods take it ByVal, so the refreshed token reaches an
' Async caller only through the results inside the completed event's arguments.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Overloads Sub Contacts_DropShipNotification_UpdateAsync(ByVal token As AuthenticationToken, ByVal dsn As DropShipNotification, ByVal userState As Object)
        ' The completion delegate is built on the first Async call and stored in the field, and
        ' later calls reuse it instead of creating a new one each time.
        If (Me.Contacts_DropShipNotification_UpdateOperationCompleted Is Nothing) Then
            Me.Contacts_DropShipNotification_UpdateOperationCompleted = AddressOf Me.OnContacts_DropShipNotification_UpdateOperationCompleted
        End If
        ' InvokeAsync returns at once. When the exchange ends, the stored callback receives an
        ' InvokeCompletedEventArgs that holds the results, any error, the cancel flag and the
        ' userState given here.
        Me.InvokeAsync("Contacts_DropShipNotification_Update", New Object() {token, dsn}, Me.Contacts_DropShipNotification_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when an Update call started by the Async method above finishes, and turns the
    ''' framework's generic completion arguments into the typed event arguments.
    ''' </summary>
    Private Sub OnContacts_DropShipNotification_UpdateOperationCompleted(ByVal arg As Object)
        ' The check on the event's hidden backing field skips the work when nobody has subscribed,
        ' so without a handler the outcome, including any error, is dropped without notice.
        If (Not (Me.Contacts_DropShipNotification_UpdateCompletedEvent) Is Nothing) Then
            ' InvokeAsync hands its callback an InvokeCompletedEventArgs, so this cast holds as
            ' long as the handler is used only as that callback.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is forwarded as the raw array, with the return value first and the returned
            ' token second. When the call failed, Error is set instead.
            RaiseEvent Contacts_DropShipNotification_UpdateCompleted(Me, New Contacts_DropShipNotification_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_DropShipNoti"& _ 
        "fication_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_DropShipNotification_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Invoke finds the SOAP attributes through this name string, so the string must match the
        ' method's own name. A SOAP fault is thrown as SoapException before the next line runs,
        ' which leaves the caller's token as it was passed in.
        Dim results() As Object = Me.Invoke("Contacts_DropShipNotification_Delete", New Object() {token, bvin})
        ' Because token is ByRef, the serializer returns it after the return value, so it sits at
        ' index 1 and the caller's variable is replaced with the service's copy.
        token = CType(results(1),AuthenticationToken)
        ' CType(Nothing, Boolean) yields False in Visual Basic, so an absent return value reads
        ' the same as a refused delete.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_DropShipNotification_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The same operation name is used, so the request is shaped by the attributes on the
        ' blocking Delete method. The token goes out by value and comes back only through
        ' EndContacts_DropShipNotification_Delete.
        Return Me.BeginInvoke("Contacts_DropShipNotification_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_DropShipNotification_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the call has not finished yet and throws any error the call produced.
        ' It must receive the IAsyncResult returned by the matching Begin method.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token is taken from index 1 exactly as in the blocking method, so the caller's
        ' variable ends up with the same value a synchronous call would leave.
        token = CType(results(1),AuthenticationToken)
        ' An IAsyncResult from another operation would hand back that operation's array. For
        ' example, a result from BeginContacts_MailingList_FindAll puts a MailingList array at
        ' index 0, and this Boolean cast then fails with InvalidCastException.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_DropShipNotification_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passing Nothing as userState leaves the completed handler nothing to tell overlapping
        ' Delete calls apart.
        Me.Contacts_DropShipNotification_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_DropShipNotification_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delegate is created lazily once per proxy instance and then reused by every later
        ' DeleteAsync call.
        If (Me.Contacts_DropShipNotification_DeleteOperationCompleted Is Nothing) Then
            Me.Contacts_DropShipNotification_DeleteOperationCompleted = AddressOf Me.OnContacts_DropShipNotification_DeleteOperationCompleted
        End If
        ' The object array must list token then bvin, matching the parameter order of the blocking
        ' Delete method whose attributes describe the message.
        Me.InvokeAsync("Contacts_DropShipNotification_Delete", New Object() {token, bvin}, Me.Contacts_DropShipNotification_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Bridges the InvokeAsync completion for Delete to the public DeleteCompleted event.
    ''' </summary>
    Private Sub OnContacts_DropShipNotification_DeleteOperationCompleted(ByVal arg As Object)
        ' With no subscriber the results and any exception are discarded here, so callers who need
        ' the outcome must attach a handler before starting the call.
        If (Not (Me.Contacts_DropShipNotification_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed arguments get the whole Results array, so the Boolean outcome and the
            ' returned token both stay reachable from the event.
            RaiseEvent Contacts_DropShipNotification_DeleteCompleted(Me, New Contacts_DropShipNotification_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingList_Ad"& _ 
        "dMembers", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingList_AddMembers(ByRef token As AuthenticationToken, ByVal instance As MailingList, ByVal list() As MailingListMember) As Boolean
        ' The member array is sent as it is, in the position after the list instance. Its elements
        ' are serialized in array order.
        Dim results() As Object = Me.Invoke("Contacts_MailingList_AddMembers", New Object() {token, instance, list})
        ' The token returned by the service replaces the caller's token before the Boolean outcome
        ' is read.
        token = CType(results(1),AuthenticationToken)
        ' A Nothing result converts to False, so the caller cannot tell an empty reply from a
        ' rejected add.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_MailingList_AddMembers(ByVal token As AuthenticationToken, ByVal instance As MailingList, ByVal list() As MailingListMember, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The member array is captured in the object array now but is serialized later on the
        ' background request, so changing its elements before completion may change what is sent.
        Return Me.BeginInvoke("Contacts_MailingList_AddMembers", New Object() {token, instance, list}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_MailingList_AddMembers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Any error of the background call is rethrown here, so the token at index 1 is not read
        ' after a failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The value at index 0 must be a Boolean, which holds only when the IAsyncResult came from
        ' BeginContacts_MailingList_AddMembers.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_AddMembersAsync(ByVal token As AuthenticationToken, ByVal instance As MailingList, ByVal list() As MailingListMember)
        ' Delegates to the full overload with a Nothing userState, so this form suits callers that
        ' start one AddMembers call at a time.
        Me.Contacts_MailingList_AddMembersAsync(token, instance, list, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_AddMembersAsync(ByVal token As AuthenticationToken, ByVal instance As MailingList, ByVal list() As MailingListMember, ByVal userState As Object)
        ' The cached delegate means only one handler method is ever registered for AddMembers,
        ' however many calls are started.
        If (Me.Contacts_MailingList_AddMembersOperationCompleted Is Nothing) Then
            Me.Contacts_MailingList_AddMembersOperationCompleted = AddressOf Me.OnContacts_MailingList_AddMembersOperationCompleted
        End If
        ' The argument order token, instance, list must match the blocking method's parameter
        ' list, because the serializer maps values to message parts by position.
        Me.InvokeAsync("Contacts_MailingList_AddMembers", New Object() {token, instance, list}, Me.Contacts_MailingList_AddMembersOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises AddMembersCompleted on behalf of InvokeAsync once the add-members exchange ends,
    ''' whether it succeeded, failed or was cancelled.
    ''' </summary>
    Private Sub OnContacts_MailingList_AddMembersOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when no handler is attached, so errors from an unobserved
        ' AddMembersAsync call go unseen.
        If (Not (Me.Contacts_MailingList_AddMembersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Cancelled and Error are passed through unchanged, so a handler should check them
            ' before reading the result.
            RaiseEvent Contacts_MailingList_AddMembersCompleted(Me, New Contacts_MailingList_AddMembersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingList_Se"& _ 
        "ndToList", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingList_SendToList(ByRef token As AuthenticationToken, ByVal instance As MailingList, ByVal templateId As String, ByVal sendAsync As Boolean) As Boolean
        ' sendAsync is only a Boolean field in the request, placed fourth. It does not make this
        ' client call asynchronous, because this method blocks until the reply arrives.
        Dim results() As Object = Me.Invoke("Contacts_MailingList_SendToList", New Object() {token, instance, templateId, sendAsync})
        ' The service's copy of the token overwrites the caller's one before the send outcome is
        ' returned.
        token = CType(results(1),AuthenticationToken)
        ' As with the other Boolean operations, a Nothing result becomes False after the cast.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_MailingList_SendToList(ByVal token As AuthenticationToken, ByVal instance As MailingList, ByVal templateId As String, ByVal sendAsync As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Here the client call itself runs in the background, independent of the sendAsync value
        ' carried inside the request.
        Return Me.BeginInvoke("Contacts_MailingList_SendToList", New Object() {token, instance, templateId, sendAsync}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_MailingList_SendToList(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' This blocks if the send request has not completed, then yields the result array or
        ' throws the call's error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the send outcome. An IAsyncResult from a non-Boolean operation would make
        ' this cast fail.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_SendToListAsync(ByVal token As AuthenticationToken, ByVal instance As MailingList, ByVal templateId As String, ByVal sendAsync As Boolean)
        ' Forwards with a Nothing userState, so the completed event's UserState is Nothing for
        ' calls made through this overload.
        Me.Contacts_MailingList_SendToListAsync(token, instance, templateId, sendAsync, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_SendToListAsync(ByVal token As AuthenticationToken, ByVal instance As MailingList, ByVal templateId As String, ByVal sendAsync As Boolean, ByVal userState As Object)
        ' The delegate is reused from the field after its first creation for SendToList.
        If (Me.Contacts_MailingList_SendToListOperationCompleted Is Nothing) Then
            Me.Contacts_MailingList_SendToListOperationCompleted = AddressOf Me.OnContacts_MailingList_SendToListOperationCompleted
        End If
        ' All four values go in parameter order, and userState is kept by InvokeAsync only to hand
        ' back in the completion arguments.
        Me.InvokeAsync("Contacts_MailingList_SendToList", New Object() {token, instance, templateId, sendAsync}, Me.Contacts_MailingList_SendToListOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the SendToList completion into the public SendToListCompleted event.
    ''' </summary>
    Private Sub OnContacts_MailingList_SendToListOperationCompleted(ByVal arg As Object)
        ' Skips raising when the event has no subscribers, which also drops any error from the
        ' call.
        If (Not (Me.Contacts_MailingList_SendToListCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The full result array travels with the event, so index 1 still carries the token the
            ' service returned.
            RaiseEvent Contacts_MailingList_SendToListCompleted(Me, New Contacts_MailingList_SendToListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingList_Fi"& _ 
        "ndAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingList_FindAll(ByRef token As AuthenticationToken) As MailingList()
        ' Only the token is sent. The reply array still holds the list array at index 0 and the
        ' returned token at index 1.
        Dim results() As Object = Me.Invoke("Contacts_MailingList_FindAll", New Object() {token})
        ' The caller's token is replaced even though no other argument is sent for this lookup.
        token = CType(results(1),AuthenticationToken)
        ' The cast to a MailingList array passes Nothing through unchanged, so callers should
        ' allow for a Nothing result as well as an empty array.
        Return CType(results(0),MailingList())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_MailingList_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' A one-element argument array, because the token is the operation's only parameter.
        Return Me.BeginInvoke("Contacts_MailingList_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_MailingList_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As MailingList()
        ' Waits for and unpacks the FindAll reply, rethrowing the call's error if it failed.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The cast succeeds only for a result produced by BeginContacts_MailingList_FindAll or
        ' BeginContacts_MailingList_FindAllPublic, since both return the same array type.
        Return CType(results(0),MailingList())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_FindAllAsync(ByVal token As AuthenticationToken)
        ' Uses a Nothing userState, which leaves the handler unable to tell overlapping FindAll
        ' calls apart.
        Me.Contacts_MailingList_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Same lazy, once-only delegate setup as the other operations, kept in FindAll's own
        ' field.
        If (Me.Contacts_MailingList_FindAllOperationCompleted Is Nothing) Then
            Me.Contacts_MailingList_FindAllOperationCompleted = AddressOf Me.OnContacts_MailingList_FindAllOperationCompleted
        End If
        ' FindAll has its own completion field and event, so its completions never reach handlers
        ' of the other operations.
        Me.InvokeAsync("Contacts_MailingList_FindAll", New Object() {token}, Me.Contacts_MailingList_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Hands FindAll results to subscribers of FindAllCompleted.
    ''' </summary>
    Private Sub OnContacts_MailingList_FindAllOperationCompleted(ByVal arg As Object)
        ' No handler means the fetched lists are discarded.
        If (Not (Me.Contacts_MailingList_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed arguments receive the raw Results array, so the list array is still at
            ' index 0 inside it.
            RaiseEvent Contacts_MailingList_FindAllCompleted(Me, New Contacts_MailingList_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingList_Fi"& _ 
        "ndAllPublic", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingList_FindAllPublic(ByRef token As AuthenticationToken) As MailingList()
        ' This has the same shape as FindAll but names a different operation, and the name string
        ' alone decides which service operation runs.
        Dim results() As Object = Me.Invoke("Contacts_MailingList_FindAllPublic", New Object() {token})
        ' The returned token overwrites the caller's token, as with every blocking call here.
        token = CType(results(1),AuthenticationToken)
        ' A Nothing reply passes through the array cast as Nothing rather than as an empty array.
        Return CType(results(0),MailingList())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_MailingList_FindAllPublic(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the FindAllPublic request in the background with the token as its only argument.
        Return Me.BeginInvoke("Contacts_MailingList_FindAllPublic", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_MailingList_FindAllPublic(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As MailingList()
        ' Rethrows any failure of the FindAllPublic call before its results are unpacked.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Index 0 holds the public lists. An IAsyncResult from a Boolean operation would fail this
        ' cast.
        Return CType(results(0),MailingList())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_FindAllPublicAsync(ByVal token As AuthenticationToken)
        ' Delegates to the userState overload with Nothing.
        Me.Contacts_MailingList_FindAllPublicAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_FindAllPublicAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Creates FindAllPublic's completion delegate on first use only.
        If (Me.Contacts_MailingList_FindAllPublicOperationCompleted Is Nothing) Then
            Me.Contacts_MailingList_FindAllPublicOperationCompleted = AddressOf Me.OnContacts_MailingList_FindAllPublicOperationCompleted
        End If
        ' userState is returned untouched in the event arguments and is never sent to the service.
        Me.InvokeAsync("Contacts_MailingList_FindAllPublic", New Object() {token}, Me.Contacts_MailingList_FindAllPublicOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Routes FindAllPublic completion to its Completed event.
    ''' </summary>
    Private Sub OnContacts_MailingList_FindAllPublicOperationCompleted(ByVal arg As Object)
        ' Completion is ignored when the event has no handlers.
        If (Not (Me.Contacts_MailingList_FindAllPublicCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState are copied as received from InvokeAsync.
            RaiseEvent Contacts_MailingList_FindAllPublicCompleted(Me, New Contacts_MailingList_FindAllPublicCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingList_Fi"& _ 
        "ndByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingList_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As MailingList
        ' The bvin string is sent as the second parameter, and a single MailingList comes back at
        ' index 0.
        Dim results() As Object = Me.Invoke("Contacts_MailingList_FindByBvin", New Object() {token, bvin})
        ' The caller's token is replaced by the one the service returned.
        token = CType(results(1),AuthenticationToken)
        ' If the reply carries no list, index 0 is Nothing and the cast returns Nothing, so
        ' callers must check before using the result.
        Return CType(results(0),MailingList)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_MailingList_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token and bvin go in the same order as in the blocking FindByBvin method.
        Return Me.BeginInvoke("Contacts_MailingList_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_MailingList_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As MailingList
        ' EndInvoke must receive the IAsyncResult from BeginContacts_MailingList_FindByBvin. Any
        ' error of that call is thrown here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The single-list cast fails for results from operations that return an array or a
        ' Boolean.
        Return CType(results(0),MailingList)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passes Nothing as userState on to the full overload.
        Me.Contacts_MailingList_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delegate field for FindByBvin is filled on the first Async call and reused after
        ' that.
        If (Me.Contacts_MailingList_FindByBvinOperationCompleted Is Nothing) Then
            Me.Contacts_MailingList_FindByBvinOperationCompleted = AddressOf Me.OnContacts_MailingList_FindByBvinOperationCompleted
        End If
        ' The argument array order token, bvin must follow the blocking method's parameters.
        Me.InvokeAsync("Contacts_MailingList_FindByBvin", New Object() {token, bvin}, Me.Contacts_MailingList_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FindByBvinCompleted once InvokeAsync reports that the lookup has finished.
    ''' </summary>
    Private Sub OnContacts_MailingList_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Without subscribers the looked-up list, or the error, is dropped.
        If (Not (Me.Contacts_MailingList_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole result array, with the list first and the token second, is handed to the
            ' typed arguments.
            RaiseEvent Contacts_MailingList_FindByBvinCompleted(Me, New Contacts_MailingList_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingList_In"& _ 
        "sert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingList_Insert(ByRef token As AuthenticationToken, ByVal m As MailingList) As Boolean
        ' The MailingList instance m is serialized as the second message part.
        Dim results() As Object = Me.Invoke("Contacts_MailingList_Insert", New Object() {token, m})
        ' The service's token replaces the caller's one even when the insert result is False.
        token = CType(results(1),AuthenticationToken)
        ' A Nothing result reads as False after conversion to Boolean.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_MailingList_Insert(ByVal token As AuthenticationToken, ByVal m As MailingList, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' m is serialized when the background request is sent, so changes to it made before then
        ' may be included.
        Return Me.BeginInvoke("Contacts_MailingList_Insert", New Object() {token, m}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_MailingList_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the insert finishes and rethrows its error if there was one.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Valid only for an IAsyncResult from BeginContacts_MailingList_Insert or another
        ' operation that returns a Boolean.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_InsertAsync(ByVal token As AuthenticationToken, ByVal m As MailingList)
        ' Forwards with a Nothing userState.
        Me.Contacts_MailingList_InsertAsync(token, m, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_InsertAsync(ByVal token As AuthenticationToken, ByVal m As MailingList, ByVal userState As Object)
        ' The Insert completion delegate is created once and kept for later calls.
        If (Me.Contacts_MailingList_InsertOperationCompleted Is Nothing) Then
            Me.Contacts_MailingList_InsertOperationCompleted = AddressOf Me.OnContacts_MailingList_InsertOperationCompleted
        End If
        ' The arguments token, m follow the order of the blocking Insert method's parameters.
        Me.InvokeAsync("Contacts_MailingList_Insert", New Object() {token, m}, Me.Contacts_MailingList_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises InsertCompleted from the InvokeAsync completion.
    ''' </summary>
    Private Sub OnContacts_MailingList_InsertOperationCompleted(ByVal arg As Object)
        ' If no handler is attached, the insert outcome and any error are discarded.
        If (Not (Me.Contacts_MailingList_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The result array is forwarded whole, so the returned token stays at index 1 for the
            ' handler.
            RaiseEvent Contacts_MailingList_InsertCompleted(Me, New Contacts_MailingList_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingList_Up"& _ 
        "date", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingList_Update(ByRef token As AuthenticationToken, ByVal m As MailingList) As Boolean
        ' Sends the token and the list m. The reply carries a Boolean and the refreshed token.
        Dim results() As Object = Me.Invoke("Contacts_MailingList_Update", New Object() {token, m})
        ' Overwrites the caller's token with the service's value before returning.
        token = CType(results(1),AuthenticationToken)
        ' CType turns a Nothing result into False, the same value as a refused update.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_MailingList_Update(ByVal token As AuthenticationToken, ByVal m As MailingList, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the update in the background. The returned token is only available through
        ' EndContacts_MailingList_Update.
        Return Me.BeginInvoke("Contacts_MailingList_Update", New Object() {token, m}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_MailingList_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the update if needed and throws any error the call produced.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The Boolean cast depends on the IAsyncResult coming from
        ' BeginContacts_MailingList_Update or another Boolean operation.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_UpdateAsync(ByVal token As AuthenticationToken, ByVal m As MailingList)
        ' Delegates with a Nothing userState.
        Me.Contacts_MailingList_UpdateAsync(token, m, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_MailingList_UpdateAsync(ByVal token As AuthenticationToken, ByVal m As MailingList, ByVal userState As Object)
        ' Lazy creation of the Update delegate, stored for reuse by later calls.
        If (Me.Contacts_MailingList_UpdateOperationCompleted Is Nothing) Then
            Me.Contacts_MailingList_UpdateOperationCompleted = AddressOf Me.OnContacts_MailingList_UpdateOperationCompleted
        End If
        ' The argument order token, m must match the Update method's parameter list.
        Me.InvokeAsync("Contacts_MailingList_Update", New Object() {token, m}, Me.Contacts_MailingList_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Bridges the Update completion to the public UpdateCompleted event.
    ''' </summary>
    Private Sub OnContacts_MailingList_UpdateOperationCompleted(ByVal arg As Object)
        ' No subscriber means the result and any error of the update are dropped.
        If (Not (Me.Contacts_MailingList_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The arguments carry Results, Error, Cancelled and UserState exactly as InvokeAsync
            ' reported them.
            RaiseEvent Contacts_MailingList_UpdateCompleted(Me, New Contacts_MailingList_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
