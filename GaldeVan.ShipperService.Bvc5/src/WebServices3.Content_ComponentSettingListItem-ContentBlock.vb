' Client calls to a remote SOAP service that deletes, clones, reorders and copies component
' setting list items, and finds, inserts and updates content blocks. Each operation comes in three
' forms: a blocking call, a Begin/End pair, and an event-based Async call whose completion handler
' raises a typed Completed event. Every form sends an AuthenticationToken first, and the service
' returns a token that replaces the caller's copy in the blocking and End forms. An End call must
' receive the IAsyncResult from its matching Begin call. The only per-instance state touched here
' is one lazily created completion delegate per operation.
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
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Compon"& _ 
        "entSettingListItem_DeleteSettingList", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSettingListItem_DeleteSettingList(ByRef token As AuthenticationToken, ByVal listName As String, ByVal blockid As String) As Boolean
        ' Invoke finds the SOAP action and namespaces through the attribute on the method with
        ' this exact name, so renaming the method without changing the string fails at run time.
        ' The array order token, listName, blockid must follow the signature's parameter order,
        ' because parts are matched to the signature by position.
        Dim results() As Object = Me.Invoke("Content_ComponentSettingListItem_DeleteSettingList", New Object() {token, listName, blockid})
        ' The response array holds the return value first and then each ByRef parameter in order,
        ' so index 1 is the token the service sent back. It overwrites the caller's variable, and
        ' later calls should pass this refreshed token.
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the service result. If that slot is Nothing, CType to Boolean yields False,
        ' so a False result by itself does not show whether the reply was empty.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ComponentSettingListItem_DeleteSettingList(ByVal token As AuthenticationToken, ByVal listName As String, ByVal blockid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Returns as soon as the request is started. The token is passed ByVal here, so the
        ' refreshed token is only available through the matching End call. The callback runs when
        ' the reply arrives, and asyncState comes back on the IAsyncResult.
        Return Me.BeginInvoke("Content_ComponentSettingListItem_DeleteSettingList", New Object() {token, listName, blockid}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ComponentSettingListItem_DeleteSettingList(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the request is still running, then returns the same array shape as
        ' the blocking call. A SOAP fault or transport error started by
        ' BeginContent_ComponentSettingListItem_DeleteSettingList is raised as an exception here
        ' rather than in Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token is unpacked exactly as in the blocking call: slot 1 is the token, slot 0 the
        ' Boolean.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSettingListItem_DeleteSettingListAsync(ByVal token As AuthenticationToken, ByVal listName As String, ByVal blockid As String)
        ' Passes Nothing as userState, so a handler cannot use state to tell concurrent delete
        ' calls apart.
        Me.Content_ComponentSettingListItem_DeleteSettingListAsync(token, listName, blockid, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSettingListItem_DeleteSettingListAsync(ByVal token As AuthenticationToken, ByVal listName As String, ByVal blockid As String, ByVal userState As Object)
        ' The delegate is created on the first event-based call and kept in a field, so later
        ' calls reuse it instead of allocating a new one each time.
        If (Me.Content_ComponentSettingListItem_DeleteSettingListOperationCompleted Is Nothing) Then
            Me.Content_ComponentSettingListItem_DeleteSettingListOperationCompleted = AddressOf Me.OnContent_ComponentSettingListItem_DeleteSettingListOperationCompleted
        End If
        ' InvokeAsync returns immediately. When the reply arrives, the framework calls the stored
        ' delegate with the results, any error, the cancel flag and userState. The caller's token
        ' is not updated here; the new token travels inside the event's results.
        Me.InvokeAsync("Content_ComponentSettingListItem_DeleteSettingList", New Object() {token, listName, blockid}, Me.Content_ComponentSettingListItem_DeleteSettingListOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the framework's untyped completion callback into the typed DeleteSettingListCompleted
    ''' event.
    ''' </summary>
    Private Sub OnContent_ComponentSettingListItem_DeleteSettingListOperationCompleted(ByVal arg As Object)
        ' The event's hidden backing field is Nothing while no handler is attached. In that case
        ' no event args are built and the outcome of the call is dropped.
        If (Not (Me.Content_ComponentSettingListItem_DeleteSettingListCompletedEvent) Is Nothing) Then
            ' The framework passes an InvokeCompletedEventArgs as the callback state, which is why
            ' this cast from Object is made.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands all four pieces to the operation-specific args type that handlers read. When
            ' Error is set or Cancelled is true, the results array may hold no usable value.
            RaiseEvent Content_ComponentSettingListItem_DeleteSettingListCompleted(Me, New Content_ComponentSettingListItem_DeleteSettingListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Compon"& _ 
        "entSettingListItem_Clone", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSettingListItem_Clone(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingListItem) As ComponentSettingListItem
        ' The whole ComponentSettingListItem is written into the request by XML serialization, so
        ' only its serializable public members reach the service.
        Dim results() As Object = Me.Invoke("Content_ComponentSettingListItem_Clone", New Object() {token, instance})
        ' Replaces the caller's token variable, so after this line the caller no longer holds the
        ' token it passed in.
        token = CType(results(1),AuthenticationToken)
        ' The clone arrives as a newly deserialized object, distinct from instance. If the
        ' response carries no item, the cast gives Nothing rather than failing.
        Return CType(results(0),ComponentSettingListItem)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ComponentSettingListItem_Clone(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingListItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Uses the same name and argument order as the blocking Clone. Collect the result with
        ' EndContent_ComponentSettingListItem_Clone.
        Return Me.BeginInvoke("Content_ComponentSettingListItem_Clone", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ComponentSettingListItem_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ComponentSettingListItem
        ' Blocks the calling thread until the reply arrives. Calling it from inside the callback
        ' passed to Begin avoids that wait, because the reply is already in.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The slot-0 object is the returned clone; it needs no further conversion.
        Return CType(results(0),ComponentSettingListItem)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSettingListItem_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingListItem)
        ' Delegates to the full overload with no userState.
        Me.Content_ComponentSettingListItem_CloneAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSettingListItem_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingListItem, ByVal userState As Object)
        ' Each operation has its own delegate field, so Clone completions reach only
        ' OnContent_ComponentSettingListItem_CloneOperationCompleted, even while other operations
        ' run on the same instance.
        If (Me.Content_ComponentSettingListItem_CloneOperationCompleted Is Nothing) Then
            Me.Content_ComponentSettingListItem_CloneOperationCompleted = AddressOf Me.OnContent_ComponentSettingListItem_CloneOperationCompleted
        End If
        ' The argument array is built the same way as in the blocking call. Any change to its
        ' order must be made in all three forms together.
        Me.InvokeAsync("Content_ComponentSettingListItem_Clone", New Object() {token, instance}, Me.Content_ComponentSettingListItem_CloneOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ComponentSettingListItem_CloneOperationCompleted(ByVal arg As Object)
        ' With no CloneCompleted handler attached, a finished clone is discarded.
        If (Not (Me.Content_ComponentSettingListItem_CloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The results passed on keep the blocking call's order, so the clone is in slot 0 and
            ' the token in slot 1.
            RaiseEvent Content_ComponentSettingListItem_CloneCompleted(Me, New Content_ComponentSettingListItem_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Compon"& _ 
        "entSettingListItem_MoveUp", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSettingListItem_MoveUp(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal listName As String, ByVal componentID As String) As Boolean
        ' bvin identifies the item to move, and listName and componentID identify the list holding
        ' it. No check is made on these strings before they are sent.
        Dim results() As Object = Me.Invoke("Content_ComponentSettingListItem_MoveUp", New Object() {token, bvin, listName, componentID})
        ' The refreshed token from this call must be used for the next one, just as after any
        ' other operation.
        token = CType(results(1),AuthenticationToken)
        ' For example, a reply of {True, tok} makes the method return True and leaves token set to
        ' tok.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ComponentSettingListItem_MoveUp(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal listName As String, ByVal componentID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Takes the same three strings plus callback and state. Nothing about the move happens
        ' locally.
        Return Me.BeginInvoke("Content_ComponentSettingListItem_MoveUp", New Object() {token, bvin, listName, componentID}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ComponentSettingListItem_MoveUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' asyncResult must come from BeginContent_ComponentSettingListItem_MoveUp; otherwise this
        ' does not yield a MoveUp reply.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSettingListItem_MoveUpAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal listName As String, ByVal componentID As String)
        ' Calls the overload with a Nothing userState.
        Me.Content_ComponentSettingListItem_MoveUpAsync(token, bvin, listName, componentID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSettingListItem_MoveUpAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal listName As String, ByVal componentID As String, ByVal userState As Object)
        ' Assigned once per instance and reused by every later MoveUpAsync call.
        If (Me.Content_ComponentSettingListItem_MoveUpOperationCompleted Is Nothing) Then
            Me.Content_ComponentSettingListItem_MoveUpOperationCompleted = AddressOf Me.OnContent_ComponentSettingListItem_MoveUpOperationCompleted
        End If
        ' Dispatches the request and returns. The Boolean outcome arrives later through
        ' MoveUpCompleted.
        Me.InvokeAsync("Content_ComponentSettingListItem_MoveUp", New Object() {token, bvin, listName, componentID}, Me.Content_ComponentSettingListItem_MoveUpOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ComponentSettingListItem_MoveUpOperationCompleted(ByVal arg As Object)
        ' Builds no args unless a MoveUpCompleted handler is attached.
        If (Not (Me.Content_ComponentSettingListItem_MoveUpCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The framework's completion data is wrapped in the MoveUp-specific args.
            RaiseEvent Content_ComponentSettingListItem_MoveUpCompleted(Me, New Content_ComponentSettingListItem_MoveUpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Compon"& _ 
        "entSettingListItem_MoveDown", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSettingListItem_MoveDown(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal listName As String, ByVal componentID As String) As Boolean
        ' MoveDown takes the same arguments as MoveUp and differs only in this operation name, so
        ' a wrong string here would silently move the item the other way.
        Dim results() As Object = Me.Invoke("Content_ComponentSettingListItem_MoveDown", New Object() {token, bvin, listName, componentID})
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the Boolean reply. An empty slot becomes False through CType.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ComponentSettingListItem_MoveDown(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal listName As String, ByVal componentID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The string must match the blocking method's name so the framework finds the MoveDown
        ' attribute.
        Return Me.BeginInvoke("Content_ComponentSettingListItem_MoveDown", New Object() {token, bvin, listName, componentID}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ComponentSettingListItem_MoveDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Errors from the asynchronous request are raised here as exceptions.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token returned by the service replaces the caller's through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSettingListItem_MoveDownAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal listName As String, ByVal componentID As String)
        ' Uses no userState.
        Me.Content_ComponentSettingListItem_MoveDownAsync(token, bvin, listName, componentID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSettingListItem_MoveDownAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal listName As String, ByVal componentID As String, ByVal userState As Object)
        ' The completion delegate is created lazily on first use.
        If (Me.Content_ComponentSettingListItem_MoveDownOperationCompleted Is Nothing) Then
            Me.Content_ComponentSettingListItem_MoveDownOperationCompleted = AddressOf Me.OnContent_ComponentSettingListItem_MoveDownOperationCompleted
        End If
        ' Token, bvin, listName and componentID go in the same order as in the blocking form.
        Me.InvokeAsync("Content_ComponentSettingListItem_MoveDown", New Object() {token, bvin, listName, componentID}, Me.Content_ComponentSettingListItem_MoveDownOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ComponentSettingListItem_MoveDownOperationCompleted(ByVal arg As Object)
        ' The MoveDownCompleted event is raised only when it has subscribers.
        If (Not (Me.Content_ComponentSettingListItem_MoveDownCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass straight through to the handler.
            RaiseEvent Content_ComponentSettingListItem_MoveDownCompleted(Me, New Content_ComponentSettingListItem_MoveDownCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Compon"& _ 
        "entSettingListItem_CopyTo", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSettingListItem_CopyTo(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingListItem, ByVal newSetting As ComponentSettingListItem) As Boolean
        ' instance is the source and newSetting the target. Parts are bound by position, so
        ' swapping them in this array would send each object under the other's parameter, copying
        ' in the reverse direction.
        Dim results() As Object = Me.Invoke("Content_ComponentSettingListItem_CopyTo", New Object() {token, instance, newSetting})
        token = CType(results(1),AuthenticationToken)
        ' Returns the service's Boolean answer for the copy. An empty reply yields False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ComponentSettingListItem_CopyTo(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingListItem, ByVal newSetting As ComponentSettingListItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Both items are passed ByVal, so nothing about them is read back when the call ends.
        Return Me.BeginInvoke("Content_ComponentSettingListItem_CopyTo", New Object() {token, instance, newSetting}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ComponentSettingListItem_CopyTo(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Returns the array shaped as token in slot 1 and Boolean in slot 0.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSettingListItem_CopyToAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingListItem, ByVal newSetting As ComponentSettingListItem)
        ' Forwards to the full overload with Nothing as state.
        Me.Content_ComponentSettingListItem_CopyToAsync(token, instance, newSetting, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSettingListItem_CopyToAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingListItem, ByVal newSetting As ComponentSettingListItem, ByVal userState As Object)
        ' The CopyTo delegate is created once and then reused.
        If (Me.Content_ComponentSettingListItem_CopyToOperationCompleted Is Nothing) Then
            Me.Content_ComponentSettingListItem_CopyToOperationCompleted = AddressOf Me.OnContent_ComponentSettingListItem_CopyToOperationCompleted
        End If
        ' Keeps the same source-then-target order as the blocking call.
        Me.InvokeAsync("Content_ComponentSettingListItem_CopyTo", New Object() {token, instance, newSetting}, Me.Content_ComponentSettingListItem_CopyToOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ComponentSettingListItem_CopyToOperationCompleted(ByVal arg As Object)
        ' Without a CopyToCompleted handler, nothing further happens.
        If (Not (Me.Content_ComponentSettingListItem_CopyToCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The copy outcome reaches handlers inside the CopyTo-specific args.
            RaiseEvent Content_ComponentSettingListItem_CopyToCompleted(Me, New Content_ComponentSettingListItem_CopyToCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Conten"& _ 
        "tBlock_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentBlock_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ContentBlock
        ' bvin is the only lookup key sent with the token.
        Dim results() As Object = Me.Invoke("Content_ContentBlock_FindByBvin", New Object() {token, bvin})
        ' The token must be refreshed even on a read-only lookup, since every operation returns
        ' one in slot 1.
        token = CType(results(1),AuthenticationToken)
        ' If the service returns no block, slot 0 is Nothing and the caller receives Nothing, so
        ' callers should check before use.
        Return CType(results(0),ContentBlock)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ContentBlock_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the lookup. The ContentBlock is retrieved with
        ' EndContent_ContentBlock_FindByBvin.
        Return Me.BeginInvoke("Content_ContentBlock_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ContentBlock_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ContentBlock
        ' Waits for the lookup if it is still running.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is cast to ContentBlock, and an absent result gives Nothing.
        Return CType(results(0),ContentBlock)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' No userState is given.
        Me.Content_ContentBlock_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' First use assigns the delegate, and later lookups reuse it.
        If (Me.Content_ContentBlock_FindByBvinOperationCompleted Is Nothing) Then
            Me.Content_ContentBlock_FindByBvinOperationCompleted = AddressOf Me.OnContent_ContentBlock_FindByBvinOperationCompleted
        End If
        ' Only token and bvin are sent.
        Me.InvokeAsync("Content_ContentBlock_FindByBvin", New Object() {token, bvin}, Me.Content_ContentBlock_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentBlock_FindByBvinOperationCompleted(ByVal arg As Object)
        ' The found block is passed on only to attached FindByBvinCompleted handlers.
        If (Not (Me.Content_ContentBlock_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The ContentBlock lives inside the results passed to the args.
            RaiseEvent Content_ContentBlock_FindByBvinCompleted(Me, New Content_ContentBlock_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Conten"& _ 
        "tBlock_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentBlock_Insert(ByRef token As AuthenticationToken, ByVal b As ContentBlock) As Boolean
        ' The block b is serialized in full into the request. The Boolean reply is the service's
        ' answer for the insert.
        Dim results() As Object = Me.Invoke("Content_ContentBlock_Insert", New Object() {token, b})
        ' As with every call, the token that comes back replaces the caller's.
        token = CType(results(1),AuthenticationToken)
        ' An empty reply casts to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ContentBlock_Insert(ByVal token As AuthenticationToken, ByVal b As ContentBlock, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The block is sent without waiting for a reply.
        Return Me.BeginInvoke("Content_ContentBlock_Insert", New Object() {token, b}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ContentBlock_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Call this only with the IAsyncResult from BeginContent_ContentBlock_Insert.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_InsertAsync(ByVal token As AuthenticationToken, ByVal b As ContentBlock)
        ' Passes Nothing as userState.
        Me.Content_ContentBlock_InsertAsync(token, b, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_InsertAsync(ByVal token As AuthenticationToken, ByVal b As ContentBlock, ByVal userState As Object)
        ' The Insert delegate is allocated on the first call only.
        If (Me.Content_ContentBlock_InsertOperationCompleted Is Nothing) Then
            Me.Content_ContentBlock_InsertOperationCompleted = AddressOf Me.OnContent_ContentBlock_InsertOperationCompleted
        End If
        ' The token and block are sent in signature order.
        Me.InvokeAsync("Content_ContentBlock_Insert", New Object() {token, b}, Me.Content_ContentBlock_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentBlock_InsertOperationCompleted(ByVal arg As Object)
        ' No handler means the insert result is dropped.
        If (Not (Me.Content_ContentBlock_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers receive the insert outcome in Insert-specific args.
            RaiseEvent Content_ContentBlock_InsertCompleted(Me, New Content_ContentBlock_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Conten"& _ 
        "tBlock_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentBlock_Update(ByRef token As AuthenticationToken, ByVal b As ContentBlock) As Boolean
        ' Takes the same arguments as Insert, with only the operation name differing, so this
        ' string decides which action the service performs on b.
        Dim results() As Object = Me.Invoke("Content_ContentBlock_Update", New Object() {token, b})
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is the Boolean reply to the update.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ContentBlock_Update(ByVal token As AuthenticationToken, ByVal b As ContentBlock, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begins the update and returns an IAsyncResult for EndContent_ContentBlock_Update.
        Return Me.BeginInvoke("Content_ContentBlock_Update", New Object() {token, b}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ContentBlock_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Any error from the update surfaces here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The returned token overwrites the caller's variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_UpdateAsync(ByVal token As AuthenticationToken, ByVal b As ContentBlock)
        ' Calls the full overload with no state.
        Me.Content_ContentBlock_UpdateAsync(token, b, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_UpdateAsync(ByVal token As AuthenticationToken, ByVal b As ContentBlock, ByVal userState As Object)
        ' The Update delegate is created once and kept.
        If (Me.Content_ContentBlock_UpdateOperationCompleted Is Nothing) Then
            Me.Content_ContentBlock_UpdateOperationCompleted = AddressOf Me.OnContent_ContentBlock_UpdateOperationCompleted
        End If
        ' Sends the update and returns at once.
        Me.InvokeAsync("Content_ContentBlock_Update", New Object() {token, b}, Me.Content_ContentBlock_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentBlock_UpdateOperationCompleted(ByVal arg As Object)
        ' UpdateCompleted is raised only when a handler is attached.
        If (Not (Me.Content_ContentBlock_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The completion data, including any error, is wrapped for Update handlers.
            RaiseEvent Content_ContentBlock_UpdateCompleted(Me, New Content_ContentBlock_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
