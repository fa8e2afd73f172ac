' Wraps the manufacturer operations of the WebServices3 SOAP client: filtered and paged
' manufacturer lists, a row count, linking and unlinking a user and a manufacturer, and lookups of
' users linked or not linked to a manufacturer and of manufacturers linked to a user. Each
' operation shares one wire call across up to three calling styles: a blocking method over Invoke,
' a Begin/End pair over BeginInvoke and EndInvoke, and an event-based XxxAsync method whose
' completion passes through a private OnXxxOperationCompleted callback into the XxxCompleted
' event. Every request sends an AuthenticationToken first, and each blocking and End method reads
' a token back from the response. The response is an object array with the return value in slot 0
' and the ByRef values after it, in signature order.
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
    Public Function EndContacts_Manufacturer_FindAllWithFilter(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Manufacturer()
        ' EndInvoke blocks until the call behind asyncResult finishes. It rethrows any fault or
        ' transport error from that call, so a failure surfaces here rather than in the Begin
        ' call. The IAsyncResult must come from the matching Begin call for this same operation.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Slot 1 holds the token echoed by the server. Writing it back through ByRef lets the
        ' caller pass the updated token on to the next request.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is the operation's return value. A response with no manufacturers can yield an
        ' empty array or Nothing, so callers should check for both before indexing.
        Return CType(results(0),Manufacturer())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_FindAllWithFilterAsync(ByVal token As AuthenticationToken, ByVal filter As String)
        ' Convenience overload that passes Nothing as userState. With Nothing, the completed event
        ' cannot tell concurrent calls of this operation apart, and CancelAsync has no key to
        ' target this call.
        Me.Contacts_Manufacturer_FindAllWithFilterAsync(token, filter, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_FindAllWithFilterAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal userState As Object)
        ' The completion delegate is created on the first asynchronous call and stored in a field,
        ' so later calls reuse the same delegate instead of allocating a new one each time.
        If (Me.Contacts_Manufacturer_FindAllWithFilterOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_FindAllWithFilterOperationCompleted = AddressOf Me.OnContacts_Manufacturer_FindAllWithFilterOperationCompleted
        End If
        ' InvokeAsync returns at once. When the call ends, the delegate runs through the
        ' synchronization context captured here, so on a UI thread the completed event fires back
        ' on that thread.
        Me.InvokeAsync("Contacts_Manufacturer_FindAllWithFilter", New Object() {token, filter}, Me.Contacts_Manufacturer_FindAllWithFilterOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per finished InvokeAsync call of this operation and turns the base class's generic
    ''' completion data into the operation's typed event.
    ''' </summary>
    Private Sub OnContacts_Manufacturer_FindAllWithFilterOperationCompleted(ByVal arg As Object)
        ' Checks the hidden backing field of the event, which stays Nothing while no handler is
        ' attached. Without subscribers, the result, any error and the returned token are dropped
        ' silently.
        If (Not (Me.Contacts_Manufacturer_FindAllWithFilterCompletedEvent) Is Nothing) Then
            ' The base class always passes InvokeCompletedEventArgs here, so this cast holds for
            ' completions started by the Async method above.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands on the raw results array, the error, the cancellation flag and the caller's
            ' userState. The typed event args then expose slot 0 and the token to handlers.
            RaiseEvent Contacts_Manufacturer_FindAllWithFilterCompleted(Me, New Contacts_Manufacturer_FindAllWithFilterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufacturer_FindAllWithFilter_WithPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_FindAllWithFilter_WithPaging(ByRef token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As Manufacturer()
        ' startRowIndex and maximumRows choose the page, and rowCount is sent as a ByRef
        ' parameter. For example, startRowIndex 20 with maximumRows 10 asks the server for the
        ' rows after the first twenty, ten at most.
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_FindAllWithFilter_WithPaging", New Object() {token, filter, startRowIndex, maximumRows, rowCount})
        ' The token sits in slot 1 here as in the other operations, because it is the first ByRef
        ' parameter after the return value.
        token = CType(results(1),AuthenticationToken)
        ' Slot 2 carries the rowCount the server sends back, and it replaces the caller's value.
        ' If the response holds 57, rowCount is 57 after the call, whatever was passed in.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Manufacturer())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Manufacturer_FindAllWithFilter_WithPaging(ByVal token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Unlike the blocking form, token and rowCount are ByVal here. Their sent values travel
        ' with the request, and the values returned by the server are only available from the End
        ' method.
        Return Me.BeginInvoke("Contacts_Manufacturer_FindAllWithFilter_WithPaging", New Object() {token, filter, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Manufacturer_FindAllWithFilter_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As Manufacturer()
        ' Blocks until the paged request finishes and rethrows any error it raised, so the ByRef
        ' outputs below are set only on success.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The updated count comes from slot 2, which matches the order token, then rowCount, in
        ' the blocking signature. Reordering the ByRef parameters would shift these indexes.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Manufacturer())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_FindAllWithFilter_WithPagingAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        ' Delegates with a Nothing userState. The rowCount passed here is only sent to the server;
        ' the returned count reaches the caller through the completed event args.
        Me.Contacts_Manufacturer_FindAllWithFilter_WithPagingAsync(token, filter, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_FindAllWithFilter_WithPagingAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        ' Lazily creates and caches the completion delegate for the paged operation, separately
        ' from the unpaged FindAllWithFilter delegate.
        If (Me.Contacts_Manufacturer_FindAllWithFilter_WithPagingOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_FindAllWithFilter_WithPagingOperationCompleted = AddressOf Me.OnContacts_Manufacturer_FindAllWithFilter_WithPagingOperationCompleted
        End If
        ' The argument array must list values in the same order as the blocking method's
        ' parameters, because the serializer maps them to request elements by position.
        Me.InvokeAsync("Contacts_Manufacturer_FindAllWithFilter_WithPaging", New Object() {token, filter, startRowIndex, maximumRows, rowCount}, Me.Contacts_Manufacturer_FindAllWithFilter_WithPagingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the paged call. It runs on the context captured when the Async
    ''' method was called.
    ''' </summary>
    Private Sub OnContacts_Manufacturer_FindAllWithFilter_WithPagingOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Manufacturer_FindAllWithFilter_WithPagingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The results array passed on still holds the items in slot 0, the token in slot 1 and
            ' the row count in slot 2. The typed args expose these values from that array.
            RaiseEvent Contacts_Manufacturer_FindAllWithFilter_WithPagingCompleted(Me, New Contacts_Manufacturer_FindAllWithFilter_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufacturer_GetRowCount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_GetRowCount(ByRef token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer) As Integer
        ' Sends rowCount ByVal, so the caller's variable is never updated. The count comes back as
        ' the function's return value instead.
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_GetRowCount", New Object() {token, filter, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' CType turns the boxed value in slot 0 into an Integer. A Nothing slot would convert to 0
        ' rather than throw.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Manufacturer_GetRowCount(ByVal token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The asynchronous count request carries the same three values, in the same order, as the
        ' blocking call.
        Return Me.BeginInvoke("Contacts_Manufacturer_GetRowCount", New Object() {token, filter, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Manufacturer_GetRowCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' Blocks for the count request started by the matching Begin call and rethrows its
        ' failure, if any.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer)
        ' Passes Nothing for userState, so handlers cannot tell apart two count requests pending
        ' at once.
        Me.Contacts_Manufacturer_GetRowCountAsync(token, filter, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer, ByVal userState As Object)
        If (Me.Contacts_Manufacturer_GetRowCountOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_GetRowCountOperationCompleted = AddressOf Me.OnContacts_Manufacturer_GetRowCountOperationCompleted
        End If
        ' Starts the count request without blocking. The result reaches subscribers of the
        ' GetRowCount completed event through the callback cached just above.
        Me.InvokeAsync("Contacts_Manufacturer_GetRowCount", New Object() {token, filter, rowCount}, Me.Contacts_Manufacturer_GetRowCountOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Manufacturer_GetRowCountOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Manufacturer_GetRowCountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' If no handler is attached, the count is lost. Handlers should check the error and
            ' cancellation flags before reading the result.
            RaiseEvent Contacts_Manufacturer_GetRowCountCompleted(Me, New Contacts_Manufacturer_GetRowCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufacturer_AddUser", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_AddUser(ByRef token As AuthenticationToken, ByVal userId As String, ByVal manufacturerId As String) As Boolean
        ' Both ids are sent as strings in this order, userId then manufacturerId. Swapping them
        ' would still type-check but send the ids in each other's places.
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_AddUser", New Object() {token, userId, manufacturerId})
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 carries the server's Boolean answer. A Nothing slot would convert to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Manufacturer_AddUser(ByVal token As AuthenticationToken, ByVal userId As String, ByVal manufacturerId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the link request. The token sent here is ByVal, so the echoed token is
        ' only available from the End call.
        Return Me.BeginInvoke("Contacts_Manufacturer_AddUser", New Object() {token, userId, manufacturerId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Manufacturer_AddUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 holds the Boolean result. The token from slot 1 has already been written back to
        ' the caller just above.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_AddUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal manufacturerId As String)
        ' Delegates to the full overload with a Nothing userState.
        Me.Contacts_Manufacturer_AddUserAsync(token, userId, manufacturerId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_AddUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal manufacturerId As String, ByVal userState As Object)
        If (Me.Contacts_Manufacturer_AddUserOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_AddUserOperationCompleted = AddressOf Me.OnContacts_Manufacturer_AddUserOperationCompleted
        End If
        ' The same argument order as the blocking call is kept, so the server receives userId
        ' before manufacturerId.
        Me.InvokeAsync("Contacts_Manufacturer_AddUser", New Object() {token, userId, manufacturerId}, Me.Contacts_Manufacturer_AddUserOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Manufacturer_AddUserOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Manufacturer_AddUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw completion data for AddUser subscribers, who must check the error flag
            ' before reading the result.
            RaiseEvent Contacts_Manufacturer_AddUserCompleted(Me, New Contacts_Manufacturer_AddUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufacturer_RemoveUser", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_RemoveUser(ByRef token As AuthenticationToken, ByVal userId As String, ByVal manufacturerId As String) As Boolean
        ' Mirrors AddUser with the same argument order and a Boolean reply. Only the SOAP action
        ' and method name differ, so the two must not be swapped.
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_RemoveUser", New Object() {token, userId, manufacturerId})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Manufacturer_RemoveUser(ByVal token As AuthenticationToken, ByVal userId As String, ByVal manufacturerId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The userState-free pattern still applies: asyncState is only handed back to the
        ' callback, and the server never receives it.
        Return Me.BeginInvoke("Contacts_Manufacturer_RemoveUser", New Object() {token, userId, manufacturerId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Manufacturer_RemoveUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the Boolean reply from slot 0 after the echoed token has been written back.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_RemoveUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal manufacturerId As String)
        ' Delegates with a Nothing userState, so a later CancelAsync call cannot single out this
        ' request.
        Me.Contacts_Manufacturer_RemoveUserAsync(token, userId, manufacturerId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_RemoveUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal manufacturerId As String, ByVal userState As Object)
        If (Me.Contacts_Manufacturer_RemoveUserOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_RemoveUserOperationCompleted = AddressOf Me.OnContacts_Manufacturer_RemoveUserOperationCompleted
        End If
        ' Reuses the lazily created RemoveUser completion delegate, so each call adds no new
        ' delegate allocation.
        Me.InvokeAsync("Contacts_Manufacturer_RemoveUser", New Object() {token, userId, manufacturerId}, Me.Contacts_Manufacturer_RemoveUserOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Manufacturer_RemoveUserOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Manufacturer_RemoveUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised only when a handler is attached. Otherwise the outcome of the unlink request,
            ' including failures, goes unnoticed.
            RaiseEvent Contacts_Manufacturer_RemoveUserCompleted(Me, New Contacts_Manufacturer_RemoveUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufacturer" & _ 
        "_FindAssociatedUsers", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_FindAssociatedUsers(ByRef token As AuthenticationToken, ByVal bvin As String) As UserAccount()
        ' The bvin value is the single key sent after the token. The reply is an array of
        ' UserAccount rather than Manufacturer.
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_FindAssociatedUsers", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserAccount())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Manufacturer_FindAssociatedUsers(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the associated-users lookup without blocking. Pair it with
        ' EndContacts_Manufacturer_FindAssociatedUsers to read the users and the token.
        Return Me.BeginInvoke("Contacts_Manufacturer_FindAssociatedUsers", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Manufacturer_FindAssociatedUsers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount()
        ' Blocks until that lookup finishes and rethrows its error, so the casts below run only on
        ' a successful reply.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserAccount())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_FindAssociatedUsersAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Delegates with a Nothing userState.
        Me.Contacts_Manufacturer_FindAssociatedUsersAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_FindAssociatedUsersAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Contacts_Manufacturer_FindAssociatedUsersOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_FindAssociatedUsersOperationCompleted = AddressOf Me.OnContacts_Manufacturer_FindAssociatedUsersOperationCompleted
        End If
        ' InvokeAsync queues the call and returns. The user list arrives later through
        ' FindAssociatedUsersCompleted.
        Me.InvokeAsync("Contacts_Manufacturer_FindAssociatedUsers", New Object() {token, bvin}, Me.Contacts_Manufacturer_FindAssociatedUsersOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Manufacturer_FindAssociatedUsersOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Manufacturer_FindAssociatedUsersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the raw results on, where slot 0 holds the UserAccount array and slot 1 the
            ' token, matching the blocking method.
            RaiseEvent Contacts_Manufacturer_FindAssociatedUsersCompleted(Me, New Contacts_Manufacturer_FindAssociatedUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufacturer" & _ 
        "_FindNotAssociatedUsers", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_FindNotAssociatedUsers(ByRef token As AuthenticationToken, ByVal bvin As String) As UserAccount()
        ' Same request shape as FindAssociatedUsers, token then bvin, but under a different SOAP
        ' action, so the server treats it as a separate operation.
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_FindNotAssociatedUsers", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserAccount())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Manufacturer_FindNotAssociatedUsers(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin form of the not-associated lookup. Its End counterpart casts slot 0 to
        ' UserAccount().
        Return Me.BeginInvoke("Contacts_Manufacturer_FindNotAssociatedUsers", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Manufacturer_FindNotAssociatedUsers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' A reply with no users can arrive as an empty array or Nothing. Callers should handle
        ' both.
        Return CType(results(0),UserAccount())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_FindNotAssociatedUsersAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Delegates with a Nothing userState to the overload that does the work.
        Me.Contacts_Manufacturer_FindNotAssociatedUsersAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_FindNotAssociatedUsersAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Contacts_Manufacturer_FindNotAssociatedUsersOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_FindNotAssociatedUsersOperationCompleted = AddressOf Me.OnContacts_Manufacturer_FindNotAssociatedUsersOperationCompleted
        End If
        ' The delegate cached just above routes completion to the matching event and never to the
        ' associated-users event.
        Me.InvokeAsync("Contacts_Manufacturer_FindNotAssociatedUsers", New Object() {token, bvin}, Me.Contacts_Manufacturer_FindNotAssociatedUsersOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Manufacturer_FindNotAssociatedUsersOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Manufacturer_FindNotAssociatedUsersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Lets subscribers read the users and token from the typed args, together with any
            ' error and the cancellation flag.
            RaiseEvent Contacts_Manufacturer_FindNotAssociatedUsersCompleted(Me, New Contacts_Manufacturer_FindNotAssociatedUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufacturer" & _ 
        "_FindByUserId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_FindByUserId(ByRef token As AuthenticationToken, ByVal bvin As String) As Manufacturer()
        ' The single string parameter is named bvin here even though the operation is keyed by
        ' user. It is sent as the second request element whatever its name.
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_FindByUserId", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Manufacturer())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Manufacturer_FindByUserId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the by-user lookup asynchronously. Its End method returns a Manufacturer array,
        ' like the filtered lists.
        Return Me.BeginInvoke("Contacts_Manufacturer_FindByUserId", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Manufacturer_FindByUserId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Manufacturer()
        ' Waits for the lookup and rethrows any fault, so a failed request never reaches the casts
        ' below.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Manufacturer())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_FindByUserIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Delegates with a Nothing userState.
        Me.Contacts_Manufacturer_FindByUserIdAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Manufacturer_FindByUserIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Contacts_Manufacturer_FindByUserIdOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_FindByUserIdOperationCompleted = AddressOf Me.OnContacts_Manufacturer_FindByUserIdOperationCompleted
        End If
        ' Starts the by-user lookup without blocking. The result is delivered only through
        ' FindByUserIdCompleted.
        Me.InvokeAsync("Contacts_Manufacturer_FindByUserId", New Object() {token, bvin}, Me.Contacts_Manufacturer_FindByUserIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Manufacturer_FindByUserIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Manufacturer_FindByUserIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the by-user completion data. The Manufacturer array sits in slot 0 of the
            ' results array passed on here.
            RaiseEvent Contacts_Manufacturer_FindByUserIdCompleted(Me, New Contacts_Manufacturer_FindByUserIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
