' Client-side SOAP calls for managing component setting lists on a remote web service: find,
' insert, update and delete a list item, delete a whole list, and move an item up or down. Each
' operation follows one pattern. A synchronous method carrying the SOAP attribute calls Invoke, a
' Begin/End pair wraps BeginInvoke and EndInvoke, and Async overloads call InvokeAsync with a
' lazily created callback field that later raises a completed event. Every request sends an
' AuthenticationToken and reads one back from the response, so synchronous and End callers find
' the server's token in their ByRef variable. The operation name string in each Invoke variant
' must equal the attributed synchronous method's name, because the base class looks up the SOAP
' metadata by that name.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Runs when an asynchronous GetSettingList call finishes. InvokeAsync hands it the completion
    ''' data boxed as Object, which is why the parameter is untyped and cast below.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_GetSettingListOperationCompleted(ByVal arg As Object)
        ' GetSettingListCompletedEvent is the backing delegate Visual Basic generates for the
        ' event. When no handler is attached, the finished result, including any error, is dropped
        ' without notice.
        If (Not (Me.Datalayer_ComponentSettingsManager_GetSettingListCompletedEvent) Is Nothing) Then
            ' The base class passes an InvokeCompletedEventArgs to the callback, so this cast
            ' matches calls started through InvokeAsync.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied into the operation-specific event
            ' args. A handler can then tell success from failure or cancellation and match the
            ' reply to the userState given when the call started.
            RaiseEvent Datalayer_ComponentSettingsManager_GetSettingListCompleted(Me, New Datalayer_ComponentSettingsManager_GetSettingListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSett"& _ 
        "ingsManager_FindSettingListItem", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_FindSettingListItem(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String) As ComponentSettingListItem
        ' Invoke serializes the three values in this order as the wrapped request element and
        ' blocks until the reply arrives. The returned array holds the return value first, then
        ' each ByRef parameter in declaration order, which puts the token at index 1.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_FindSettingListItem", New Object() {token, instance, bvin})
        ' For example, if the reply yields {item, tokenB}, the caller's token variable now holds
        ' tokenB rather than the token that was sent.
        token = CType(results(1),AuthenticationToken)
        ' The found item sits at index 0. If the response carries no item, the cast yields
        ' Nothing, so callers need to check before use.
        Return CType(results(0),ComponentSettingListItem)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_FindSettingListItem(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same SOAP exchange without blocking. The token is passed ByVal here because
        ' the updated copy can only be read in the matching End call. callback fires when the
        ' reply arrives, and asyncState is exposed on the returned IAsyncResult.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_FindSettingListItem", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_FindSettingListItem(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ComponentSettingListItem
        ' EndInvoke waits for the call to finish if it is still running and rethrows any failure
        ' from it. asyncResult must be the value returned by the matching Begin call for this
        ' operation.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Unpacking mirrors the synchronous method: index 1 is the refreshed token and index 0 is
        ' the found item.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ComponentSettingListItem)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_FindSettingListItemAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String)
        ' Forwards with Nothing as userState, so completed-event handlers cannot use UserState to
        ' tell concurrent FindSettingListItem calls apart.
        Me.Datalayer_ComponentSettingsManager_FindSettingListItemAsync(token, instance, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_FindSettingListItemAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String, ByVal userState As Object)
        ' The SendOrPostCallback field is created on first use and then reused for later calls on
        ' this proxy instance. That first call needs no separate setup step.
        If (Me.Datalayer_ComponentSettingsManager_FindSettingListItemOperationCompleted Is Nothing) Then
            ' AddressOf binds to this instance, so the completion is raised on the same proxy that
            ' started the call.
            Me.Datalayer_ComponentSettingsManager_FindSettingListItemOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_FindSettingListItemOperationCompleted
        End If
        ' InvokeAsync returns at once, and the reply is delivered to the callback through the
        ' synchronization context current when this method ran. The base class rejects a
        ' non-Nothing userState that a still-pending call on this proxy already uses, so each
        ' concurrent call needs its own.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_FindSettingListItem", New Object() {token, instance, bvin}, Me.Datalayer_ComponentSettingsManager_FindSettingListItemOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion path for FindSettingListItemAsync, wired in through the callback field set in the
    ''' four-argument overload.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_FindSettingListItemOperationCompleted(ByVal arg As Object)
        ' Skipping the raise when nobody subscribed avoids building unused event args. Handlers
        ' attached after the reply has arrived never see it.
        If (Not (Me.Datalayer_ComponentSettingsManager_FindSettingListItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array is handed over, so the item and the refreshed token both
            ' travel with the event.
            RaiseEvent Datalayer_ComponentSettingsManager_FindSettingListItemCompleted(Me, New Datalayer_ComponentSettingsManager_FindSettingListItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSett"& _ 
        "ingsManager_InsertSettingListItem", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_InsertSettingListItem(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal listName As String, ByVal c As ComponentSettingListItem, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String) As Boolean
        ' Seven values go out in declaration order: token, instance, listName, the item,
        ' developerId, ComponentType and ComponentSubType. Invoke matches them to the attributed
        ' signature by position, so reordering the array would misplace values.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_InsertSettingListItem", New Object() {token, instance, listName, c, developerId, ComponentType, ComponentSubType})
        ' The server's token from index 1 replaces the caller's copy.
        token = CType(results(1),AuthenticationToken)
        ' CType turns a Nothing at index 0 into False, so an empty answer reads as an unsuccessful
        ' insert.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_InsertSettingListItem(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal listName As String, ByVal c As ComponentSettingListItem, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Uses the same seven-value array as the synchronous insert. Both must stay in step with
        ' that method's parameter list.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_InsertSettingListItem", New Object() {token, instance, listName, c, developerId, ComponentType, ComponentSubType}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_InsertSettingListItem(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the insert started by the Begin call, rethrowing its failure if any, before
        ' unpacking the Boolean and the token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 is the token returned by the server, written into the caller's ByRef variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_InsertSettingListItemAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal listName As String, ByVal c As ComponentSettingListItem, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String)
        ' Forwards with Nothing as userState.
        Me.Datalayer_ComponentSettingsManager_InsertSettingListItemAsync(token, instance, listName, c, developerId, ComponentType, ComponentSubType, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_InsertSettingListItemAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal listName As String, ByVal c As ComponentSettingListItem, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String, ByVal userState As Object)
        ' The insert callback is allocated by the first Async insert on this proxy and reused by
        ' later calls.
        If (Me.Datalayer_ComponentSettingsManager_InsertSettingListItemOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_InsertSettingListItemOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_InsertSettingListItemOperationCompleted
        End If
        ' Passes the same positional array as the synchronous insert. The operation name is what
        ' lets InvokeAsync find the SOAP metadata of the attributed method.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_InsertSettingListItem", New Object() {token, instance, listName, c, developerId, ComponentType, ComponentSubType}, Me.Datalayer_ComponentSettingsManager_InsertSettingListItemOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion path for InsertSettingListItemAsync. A failed or cancelled call still arrives
    ''' here, with Error or Cancelled set instead of a usable result.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_InsertSettingListItemOperationCompleted(ByVal arg As Object)
        ' Without subscribers the insert outcome is discarded.
        If (Not (Me.Datalayer_ComponentSettingsManager_InsertSettingListItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean outcome and the token stay inside Results. Handlers should check Error
            ' and Cancelled first.
            RaiseEvent Datalayer_ComponentSettingsManager_InsertSettingListItemCompleted(Me, New Datalayer_ComponentSettingsManager_InsertSettingListItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSett"& _ 
        "ingsManager_DeleteSettingList", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_DeleteSettingList(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal listName As String) As Boolean
        ' The request holds only token, instance and listName, so the list is identified by its
        ' name alone.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_DeleteSettingList", New Object() {token, instance, listName})
        ' The refreshed token comes back at index 1.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean answer is at index 0, and a Nothing there converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_DeleteSettingList(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal listName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start of the list delete. The token goes ByVal, and its reply copy is read
        ' in the End method.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_DeleteSettingList", New Object() {token, instance, listName}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_DeleteSettingList(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Completes the pending list delete and rethrows any error raised during the exchange.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 holds the token to use from now on.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_DeleteSettingListAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal listName As String)
        ' Forwards with Nothing as userState.
        Me.Datalayer_ComponentSettingsManager_DeleteSettingListAsync(token, instance, listName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_DeleteSettingListAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal listName As String, ByVal userState As Object)
        ' The list-delete callback field is filled on first use and reused by later calls.
        If (Me.Datalayer_ComponentSettingsManager_DeleteSettingListOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_DeleteSettingListOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_DeleteSettingListOperationCompleted
        End If
        ' The three-value array must match the synchronous delete's parameters in order.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_DeleteSettingList", New Object() {token, instance, listName}, Me.Datalayer_ComponentSettingsManager_DeleteSettingListOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion path for DeleteSettingListAsync.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_DeleteSettingListOperationCompleted(ByVal arg As Object)
        ' No subscriber means the outcome, including errors, is dropped.
        If (Not (Me.Datalayer_ComponentSettingsManager_DeleteSettingListCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands Results, Error, Cancelled and UserState to the delete-list event args.
            RaiseEvent Datalayer_ComponentSettingsManager_DeleteSettingListCompleted(Me, New Datalayer_ComponentSettingsManager_DeleteSettingListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSett"& _ 
        "ingsManager_UpdateSettingListItem", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_UpdateSettingListItem(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal c As ComponentSettingListItem, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String) As Boolean
        ' Six values go out. Unlike insert there is no listName, so the item itself, together with
        ' the developer id, type and subtype, is all the server receives about where it belongs.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_UpdateSettingListItem", New Object() {token, instance, c, developerId, ComponentType, ComponentSubType})
        ' The caller's token is replaced with the copy from the reply.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean result comes from index 0, where Nothing would become False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_UpdateSettingListItem(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal c As ComponentSettingListItem, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the update without blocking, using the same six-value positional array as the
        ' synchronous method.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_UpdateSettingListItem", New Object() {token, instance, c, developerId, ComponentType, ComponentSubType}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_UpdateSettingListItem(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Finishes the pending update and rethrows any failure from it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 is the refreshed token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_UpdateSettingListItemAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal c As ComponentSettingListItem, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String)
        ' Forwards with Nothing as userState.
        Me.Datalayer_ComponentSettingsManager_UpdateSettingListItemAsync(token, instance, c, developerId, ComponentType, ComponentSubType, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_UpdateSettingListItemAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal c As ComponentSettingListItem, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String, ByVal userState As Object)
        ' The update callback field is created once per proxy and reused.
        If (Me.Datalayer_ComponentSettingsManager_UpdateSettingListItemOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_UpdateSettingListItemOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_UpdateSettingListItemOperationCompleted
        End If
        ' The positional array must stay identical to the synchronous update's parameter order.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_UpdateSettingListItem", New Object() {token, instance, c, developerId, ComponentType, ComponentSubType}, Me.Datalayer_ComponentSettingsManager_UpdateSettingListItemOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion path for UpdateSettingListItemAsync.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_UpdateSettingListItemOperationCompleted(ByVal arg As Object)
        ' Dropped silently when nobody subscribed to UpdateSettingListItemCompleted.
        If (Not (Me.Datalayer_ComponentSettingsManager_UpdateSettingListItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes Results, Error, Cancelled and UserState on, so handlers can tell outcome,
            ' failure and cancellation apart.
            RaiseEvent Datalayer_ComponentSettingsManager_UpdateSettingListItemCompleted(Me, New Datalayer_ComponentSettingsManager_UpdateSettingListItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSett"& _ 
        "ingsManager_DeleteSettingListItem", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_DeleteSettingListItem(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String) As Boolean
        ' Removes one item identified by bvin. Unlike MoveSettingListItemUp, no list name is sent.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_DeleteSettingListItem", New Object() {token, instance, bvin})
        ' The refreshed token comes back at index 1.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean outcome is at index 0, with Nothing read as False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_DeleteSettingListItem(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start of the item delete, with the token passed ByVal.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_DeleteSettingListItem", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_DeleteSettingListItem(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for completion and rethrows any error from the exchange.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The server's token replaces the caller's ByRef variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_DeleteSettingListItemAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Datalayer_ComponentSettingsManager_DeleteSettingListItemAsync(token, instance, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_DeleteSettingListItemAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String, ByVal userState As Object)
        ' The item-delete callback is allocated on first use and reused afterwards.
        If (Me.Datalayer_ComponentSettingsManager_DeleteSettingListItemOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_DeleteSettingListItemOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_DeleteSettingListItemOperationCompleted
        End If
        ' The array order token, instance, bvin must match the synchronous method.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_DeleteSettingListItem", New Object() {token, instance, bvin}, Me.Datalayer_ComponentSettingsManager_DeleteSettingListItemOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion path for DeleteSettingListItemAsync.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_DeleteSettingListItemOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when no handler is attached.
        If (Not (Me.Datalayer_ComponentSettingsManager_DeleteSettingListItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, including the Boolean and the token, travel in the event args alongside
            ' Error and Cancelled.
            RaiseEvent Datalayer_ComponentSettingsManager_DeleteSettingListItemCompleted(Me, New Datalayer_ComponentSettingsManager_DeleteSettingListItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSett"& _ 
        "ingsManager_MoveSettingListItemUp", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_MoveSettingListItemUp(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String, ByVal listName As String) As Boolean
        ' Sends the item's bvin and then the list name. Since the array is positional, swapping
        ' them would put each value in the other's slot.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_MoveSettingListItemUp", New Object() {token, instance, bvin, listName})
        ' Index 1 carries the refreshed token.
        token = CType(results(1),AuthenticationToken)
        ' A Nothing at index 0 converts to False, the same as a refused move.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_MoveSettingListItemUp(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String, ByVal listName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the move-up request without blocking, with the same four values in the same
        ' order.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_MoveSettingListItemUp", New Object() {token, instance, bvin, listName}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_MoveSettingListItemUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Completes the pending move-up and rethrows any failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The caller's token now holds the one from the reply.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_MoveSettingListItemUpAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String, ByVal listName As String)
        ' Forwards with Nothing as userState.
        Me.Datalayer_ComponentSettingsManager_MoveSettingListItemUpAsync(token, instance, bvin, listName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_MoveSettingListItemUpAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String, ByVal listName As String, ByVal userState As Object)
        ' The move-up callback field is created lazily and shared by later calls.
        If (Me.Datalayer_ComponentSettingsManager_MoveSettingListItemUpOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_MoveSettingListItemUpOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_MoveSettingListItemUpOperationCompleted
        End If
        ' The operation name links this call to the attributed MoveSettingListItemUp method's SOAP
        ' metadata.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_MoveSettingListItemUp", New Object() {token, instance, bvin, listName}, Me.Datalayer_ComponentSettingsManager_MoveSettingListItemUpOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion path for MoveSettingListItemUpAsync.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_MoveSettingListItemUpOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the outcome is lost.
        If (Not (Me.Datalayer_ComponentSettingsManager_MoveSettingListItemUpCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the completion data in the move-up event args for the handler.
            RaiseEvent Datalayer_ComponentSettingsManager_MoveSettingListItemUpCompleted(Me, New Datalayer_ComponentSettingsManager_MoveSettingListItemUpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSett"& _ 
        "ingsManager_MoveSettingListItemDown", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_MoveSettingListItemDown(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String, ByVal listName As String) As Boolean
        ' Mirrors move-up: bvin precedes listName in the positional array, and swapping them would
        ' send each in the wrong slot.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_MoveSettingListItemDown", New Object() {token, instance, bvin, listName})
        ' The token is refreshed from index 1.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean from index 0 converts Nothing to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_MoveSettingListItemDown(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String, ByVal listName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start of the move-down request, with the token passed ByVal.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_MoveSettingListItemDown", New Object() {token, instance, bvin, listName}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_MoveSettingListItemDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the move-down request to finish and rethrows any failure from it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The reply's token replaces the caller's copy.
        token = CType(results(1),AuthenticationToken)
        ' Returns the server's Boolean answer from index 0.
        Return CType(results(0),Boolean)
    End Function
    
End Class
