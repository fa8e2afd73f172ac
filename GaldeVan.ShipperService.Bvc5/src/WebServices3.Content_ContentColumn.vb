' Wraps a remote SOAP service so that callers can find, insert, update, delete, list, copy blocks
' of and clone content columns, and add regions to a country, as ordinary method calls. Each
' content column operation comes in three forms: a blocking call through Invoke, a Begin/End pair
' through BeginInvoke and EndInvoke, and an Async method that reports through a Completed event.
' Every request sends an AuthenticationToken with its arguments. The blocking and End paths write
' the token the server returns back into the caller's variable. The event path keeps one
' completion delegate per operation on the instance, creates it on first use and reuses it for
' later calls.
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
    ''' The SOAP action is split across two source lines only by the &amp; continuation, but it is a
    ''' single value that must match the action the service expects, so edits must keep both halves
    ''' joined exactly. Wrapped literal style sends each parameter as a child element of one request
    ''' element in the given namespace, in the order the method declares them.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentColumn_F"& _
        "indByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentColumn_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ContentColumn
        ' Invoke looks up this method's metadata by the name passed here and serializes the array
        ' by position, so the string must equal the method name and the array must list the
        ' arguments in signature order. The call blocks until the response arrives and throws on a
        ' SOAP fault or transport failure, which leaves the caller's token unchanged.
        Dim results() As Object = Me.Invoke("Content_ContentColumn_FindByBvin", New Object() {token, bvin})
        ' The result array holds the return value first, followed by the ByRef parameters, so
        ' index 1 is the token echoed back by the server. Assigning it overwrites the caller's
        ' variable, and a Nothing in that slot would clear it.
        token = CType(results(1),AuthenticationToken)
        ' If the response carries no element for the column, the cast yields Nothing rather than
        ' throwing, so callers should test the result before using it.
        Return CType(results(0),ContentColumn)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking. The token is taken ByVal because the updated token
    ''' can only be read once the response is in, and the matching End method supplies it. callback
    ''' runs when the call finishes, and asyncState is handed back through the returned
    ''' IAsyncResult.
    ''' </summary>
    Public Function BeginContent_ContentColumn_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ContentColumn_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndContent_ContentColumn_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ContentColumn
        ' This must receive the IAsyncResult returned by the matching Begin method. EndInvoke
        ' waits if the call has not finished yet and rethrows any fault raised during it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The result array is unpacked exactly as in the blocking version: index 1 is the
        ' refreshed token and index 0 is the column.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ContentColumn)
    End Function
    
    ''' <summary>
    ''' This overload starts the event-based call with no user state, so a handler cannot use
    ''' UserState to tell these calls apart.
    ''' </summary>
    Public Overloads Sub Content_ContentColumn_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Content_ContentColumn_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Content_ContentColumn_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate is created once per instance and then cached, so repeated calls
        ' share one delegate instead of allocating a new one each time.
        If (Me.Content_ContentColumn_FindByBvinOperationCompleted Is Nothing) Then
            Me.Content_ContentColumn_FindByBvinOperationCompleted = AddressOf Me.OnContent_ContentColumn_FindByBvinOperationCompleted
        End If
        ' InvokeAsync returns at once. When the response, an error or a cancellation arrives, it
        ' calls the cached delegate through the synchronization context captured at this call, so
        ' the handler can run on the caller's thread, such as a UI thread.
        Me.InvokeAsync("Content_ContentColumn_FindByBvin", New Object() {token, bvin}, Me.Content_ContentColumn_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the InvokeCompletedEventArgs built by the base class and repackages it as this
    ''' operation's own event args type.
    ''' </summary>
    Private Sub OnContent_ContentColumn_FindByBvinOperationCompleted(ByVal arg As Object)
        ' The Completed event's hidden backing field is Nothing when no handler is attached. In
        ' that case the outcome is dropped silently, including any error, because on this path
        ' errors are carried in the args instead of being thrown.
        If (Not (Me.Content_ContentColumn_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed through unchanged, so handlers
            ' must check Error and Cancelled before reading the result.
            RaiseEvent Content_ContentColumn_FindByBvinCompleted(Me, New Content_ContentColumn_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same request shape as the lookup by bvin, except the second element sent is the display
    ''' name, under its own action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentColumn_F"& _
        "indByDisplayName", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentColumn_FindByDisplayName(ByRef token As AuthenticationToken, ByVal displayName As String) As ContentColumn
        ' displayName goes to the service as given, because nothing in this proxy trims or
        ' validates it. Any matching rules are decided on the other end.
        Dim results() As Object = Me.Invoke("Content_ContentColumn_FindByDisplayName", New Object() {token, displayName})
        ' The server's token replaces the caller's token here too, so a caller that keeps one
        ' token across calls picks up whatever the service returns each time.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ContentColumn)
    End Function
    
    ''' <summary>
    ''' Non-blocking start of the display-name lookup. The refreshed token becomes available only
    ''' through EndContent_ContentColumn_FindByDisplayName.
    ''' </summary>
    Public Function BeginContent_ContentColumn_FindByDisplayName(ByVal token As AuthenticationToken, ByVal displayName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ContentColumn_FindByDisplayName", New Object() {token, displayName}, callback, asyncState)
    End Function
    
    Public Function EndContent_ContentColumn_FindByDisplayName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ContentColumn
        ' Pass the IAsyncResult from BeginContent_ContentColumn_FindByDisplayName. A result from
        ' another operation's Begin call would unpack the wrong response.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ContentColumn)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing user state to the three-argument overload, which does the actual
    ''' work.
    ''' </summary>
    Public Overloads Sub Content_ContentColumn_FindByDisplayNameAsync(ByVal token As AuthenticationToken, ByVal displayName As String)
        Me.Content_ContentColumn_FindByDisplayNameAsync(token, displayName, Nothing)
    End Sub
    
    Public Overloads Sub Content_ContentColumn_FindByDisplayNameAsync(ByVal token As AuthenticationToken, ByVal displayName As String, ByVal userState As Object)
        ' Each operation has its own cached delegate field, so this display-name callback never
        ' fires for the bvin lookup and the reverse also holds.
        If (Me.Content_ContentColumn_FindByDisplayNameOperationCompleted Is Nothing) Then
            Me.Content_ContentColumn_FindByDisplayNameOperationCompleted = AddressOf Me.OnContent_ContentColumn_FindByDisplayNameOperationCompleted
        End If
        Me.InvokeAsync("Content_ContentColumn_FindByDisplayName", New Object() {token, displayName}, Me.Content_ContentColumn_FindByDisplayNameOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentColumn_FindByDisplayNameOperationCompleted(ByVal arg As Object)
        ' The raise is skipped when no handler is subscribed, so subscribe before starting the
        ' call if the result matters.
        If (Not (Me.Content_ContentColumn_FindByDisplayNameCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ContentColumn_FindByDisplayNameCompleted(Me, New Content_ContentColumn_FindByDisplayNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Insert sends a whole ContentColumn instead of a key. The column is serialized by the XML
    ''' serializer, so only what that serializer writes reaches the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentColumn_I"& _
        "nsert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentColumn_Insert(ByRef token As AuthenticationToken, ByVal c As ContentColumn) As Boolean
        ' c is passed by value and only the return value and token come back, so any values the
        ' server assigns while inserting are not copied into c.
        Dim results() As Object = Me.Invoke("Content_ContentColumn_Insert", New Object() {token, c})
        token = CType(results(1),AuthenticationToken)
        ' With Option Strict Off, converting a Nothing result to Boolean gives False, so an empty
        ' result reads as False rather than throwing.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the insert. The column is serialized when the request is sent, so changing c
    ''' after this call may or may not affect what is sent.
    ''' </summary>
    Public Function BeginContent_ContentColumn_Insert(ByVal token As AuthenticationToken, ByVal c As ContentColumn, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ContentColumn_Insert", New Object() {token, c}, callback, asyncState)
    End Function
    
    Public Function EndContent_ContentColumn_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke rethrows a fault from the insert here, not in the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Content_ContentColumn_InsertAsync(ByVal token As AuthenticationToken, ByVal c As ContentColumn)
        Me.Content_ContentColumn_InsertAsync(token, c, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the insert and returns at once. The Boolean arrives later through
    ''' Content_ContentColumn_InsertCompleted.
    ''' </summary>
    Public Overloads Sub Content_ContentColumn_InsertAsync(ByVal token As AuthenticationToken, ByVal c As ContentColumn, ByVal userState As Object)
        If (Me.Content_ContentColumn_InsertOperationCompleted Is Nothing) Then
            Me.Content_ContentColumn_InsertOperationCompleted = AddressOf Me.OnContent_ContentColumn_InsertOperationCompleted
        End If
        Me.InvokeAsync("Content_ContentColumn_Insert", New Object() {token, c}, Me.Content_ContentColumn_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentColumn_InsertOperationCompleted(ByVal arg As Object)
        ' Without a subscribed handler, an insert started through the Async method completes with
        ' its Boolean and any error discarded.
        If (Not (Me.Content_ContentColumn_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ContentColumn_InsertCompleted(Me, New Content_ContentColumn_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Update mirrors insert: one ContentColumn plus the token, returning a Boolean.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentColumn_U"& _
        "pdate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentColumn_Update(ByRef token As AuthenticationToken, ByVal c As ContentColumn) As Boolean
        ' Arguments go in the order token, then c. Swapping them in the array would no longer line
        ' up with the method signature the serializer reads.
        Dim results() As Object = Me.Invoke("Content_ContentColumn_Update", New Object() {token, c})
        token = CType(results(1),AuthenticationToken)
        ' As with insert, a missing result converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the update. The updated token is readable only after
    ''' EndContent_ContentColumn_Update.
    ''' </summary>
    Public Function BeginContent_ContentColumn_Update(ByVal token As AuthenticationToken, ByVal c As ContentColumn, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ContentColumn_Update", New Object() {token, c}, callback, asyncState)
    End Function
    
    Public Function EndContent_ContentColumn_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Content_ContentColumn_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As ContentColumn)
        Me.Content_ContentColumn_UpdateAsync(token, c, Nothing)
    End Sub
    
    Public Overloads Sub Content_ContentColumn_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As ContentColumn, ByVal userState As Object)
        ' Update gets its own cached delegate, separate from the insert delegate, even though the
        ' two methods have the same shape.
        If (Me.Content_ContentColumn_UpdateOperationCompleted Is Nothing) Then
            Me.Content_ContentColumn_UpdateOperationCompleted = AddressOf Me.OnContent_ContentColumn_UpdateOperationCompleted
        End If
        Me.InvokeAsync("Content_ContentColumn_Update", New Object() {token, c}, Me.Content_ContentColumn_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentColumn_UpdateOperationCompleted(ByVal arg As Object)
        ' The update outcome is raised only when a handler is attached.
        If (Not (Me.Content_ContentColumn_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ContentColumn_UpdateCompleted(Me, New Content_ContentColumn_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Delete identifies the column by its bvin string alone, not by a whole ContentColumn.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentColumn_D"& _
        "elete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentColumn_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' The bvin is sent unchecked, so an empty or Nothing value still makes a round trip and
        ' the service decides the outcome.
        Dim results() As Object = Me.Invoke("Content_ContentColumn_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' A missing result converts to False, the same as an unsuccessful delete.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the delete. Pair it with EndContent_ContentColumn_Delete to collect the
    ''' Boolean and the token.
    ''' </summary>
    Public Function BeginContent_ContentColumn_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ContentColumn_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndContent_ContentColumn_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Content_ContentColumn_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Content_ContentColumn_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Content_ContentColumn_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Delete has its own cached completion delegate, like every other Async operation in the
        ' class.
        If (Me.Content_ContentColumn_DeleteOperationCompleted Is Nothing) Then
            Me.Content_ContentColumn_DeleteOperationCompleted = AddressOf Me.OnContent_ContentColumn_DeleteOperationCompleted
        End If
        Me.InvokeAsync("Content_ContentColumn_Delete", New Object() {token, bvin}, Me.Content_ContentColumn_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentColumn_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ContentColumn_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ContentColumn_DeleteCompleted(Me, New Content_ContentColumn_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' FindAll takes no filter; the token is its only argument.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentColumn_F"& _
        "indAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentColumn_FindAll(ByRef token As AuthenticationToken) As ContentColumn()
        ' The parameter array holds just the token, so results(1) still lines up with the token
        ' because the return value always takes index 0.
        Dim results() As Object = Me.Invoke("Content_ContentColumn_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The array is cast directly. The XML serializer gives Nothing when the result element is
        ' absent and a zero-length array when it is present but empty, so callers should handle
        ' both cases.
        Return CType(results(0),ContentColumn())
    End Function
    
    ''' <summary>
    ''' Begin form of the list call; only the token, callback and state are needed.
    ''' </summary>
    Public Function BeginContent_ContentColumn_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ContentColumn_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    Public Function EndContent_ContentColumn_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ContentColumn()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ContentColumn())
    End Function
    
    ''' <summary>
    ''' The one-argument overload passes Nothing as userState.
    ''' </summary>
    Public Overloads Sub Content_ContentColumn_FindAllAsync(ByVal token As AuthenticationToken)
        Me.Content_ContentColumn_FindAllAsync(token, Nothing)
    End Sub
    
    Public Overloads Sub Content_ContentColumn_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Content_ContentColumn_FindAllOperationCompleted Is Nothing) Then
            Me.Content_ContentColumn_FindAllOperationCompleted = AddressOf Me.OnContent_ContentColumn_FindAllOperationCompleted
        End If
        ' The token is the single element sent, matching the blocking FindAll.
        Me.InvokeAsync("Content_ContentColumn_FindAll", New Object() {token}, Me.Content_ContentColumn_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentColumn_FindAllOperationCompleted(ByVal arg As Object)
        ' No subscriber means the list is fetched and then discarded.
        If (Not (Me.Content_ContentColumn_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ContentColumn_FindAllCompleted(Me, New Content_ContentColumn_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' CopyAllBlocksTo sends a whole source ContentColumn plus the target column's id as a plain
    ''' string, three arguments in total.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentColumn_C"& _
        "opyAllBlocksTo", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentColumn_CopyAllBlocksTo(ByRef token As AuthenticationToken, ByVal instance As ContentColumn, ByVal newColumnId As String) As Boolean
        ' Argument order is token, instance, newColumnId. The target id is not checked here, so a
        ' bad id still reaches the service.
        Dim results() As Object = Me.Invoke("Content_ContentColumn_CopyAllBlocksTo", New Object() {token, instance, newColumnId})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean is the only outcome returned; a Nothing result converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the block copy, with the same three arguments followed by callback and state.
    ''' </summary>
    Public Function BeginContent_ContentColumn_CopyAllBlocksTo(ByVal token As AuthenticationToken, ByVal instance As ContentColumn, ByVal newColumnId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ContentColumn_CopyAllBlocksTo", New Object() {token, instance, newColumnId}, callback, asyncState)
    End Function
    
    Public Function EndContent_ContentColumn_CopyAllBlocksTo(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Content_ContentColumn_CopyAllBlocksToAsync(ByVal token As AuthenticationToken, ByVal instance As ContentColumn, ByVal newColumnId As String)
        Me.Content_ContentColumn_CopyAllBlocksToAsync(token, instance, newColumnId, Nothing)
    End Sub
    
    Public Overloads Sub Content_ContentColumn_CopyAllBlocksToAsync(ByVal token As AuthenticationToken, ByVal instance As ContentColumn, ByVal newColumnId As String, ByVal userState As Object)
        ' Cached delegate for the block copy, created on first Async use.
        If (Me.Content_ContentColumn_CopyAllBlocksToOperationCompleted Is Nothing) Then
            Me.Content_ContentColumn_CopyAllBlocksToOperationCompleted = AddressOf Me.OnContent_ContentColumn_CopyAllBlocksToOperationCompleted
        End If
        Me.InvokeAsync("Content_ContentColumn_CopyAllBlocksTo", New Object() {token, instance, newColumnId}, Me.Content_ContentColumn_CopyAllBlocksToOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentColumn_CopyAllBlocksToOperationCompleted(ByVal arg As Object)
        ' A completed copy is reported only to subscribers of
        ' Content_ContentColumn_CopyAllBlocksToCompleted.
        If (Not (Me.Content_ContentColumn_CopyAllBlocksToCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ContentColumn_CopyAllBlocksToCompleted(Me, New Content_ContentColumn_CopyAllBlocksToCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Clone has the same shape as CopyAllBlocksTo, but its string argument is a column name rather
    ''' than an id.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentColumn_C"& _
        "lone", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentColumn_Clone(ByRef token As AuthenticationToken, ByVal instance As ContentColumn, ByVal newColumnName As String) As Boolean
        ' Sent in the order token, instance, newColumnName. Any new column the server creates is
        ' not returned, only a Boolean and the token.
        Dim results() As Object = Me.Invoke("Content_ContentColumn_Clone", New Object() {token, instance, newColumnName})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the clone. EndContent_ContentColumn_Clone provides the result and the
    ''' refreshed token.
    ''' </summary>
    Public Function BeginContent_ContentColumn_Clone(ByVal token As AuthenticationToken, ByVal instance As ContentColumn, ByVal newColumnName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ContentColumn_Clone", New Object() {token, instance, newColumnName}, callback, asyncState)
    End Function
    
    Public Function EndContent_ContentColumn_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Content_ContentColumn_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ContentColumn, ByVal newColumnName As String)
        Me.Content_ContentColumn_CloneAsync(token, instance, newColumnName, Nothing)
    End Sub
    
    Public Overloads Sub Content_ContentColumn_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ContentColumn, ByVal newColumnName As String, ByVal userState As Object)
        ' Clone keeps its own cached completion delegate, separate from the block-copy delegate.
        If (Me.Content_ContentColumn_CloneOperationCompleted Is Nothing) Then
            Me.Content_ContentColumn_CloneOperationCompleted = AddressOf Me.OnContent_ContentColumn_CloneOperationCompleted
        End If
        Me.InvokeAsync("Content_ContentColumn_Clone", New Object() {token, instance, newColumnName}, Me.Content_ContentColumn_CloneOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentColumn_CloneOperationCompleted(ByVal arg As Object)
        ' As elsewhere, no handler means a silently dropped clone result.
        If (Not (Me.Content_ContentColumn_CloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ContentColumn_CloneCompleted(Me, New Content_ContentColumn_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' AddRegions acts on a Country and an array of Region instead of a content column. Its action
    ''' string is split across lines like the others.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Country_AddRegion"& _
        "s", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Country_AddRegions(ByRef token As AuthenticationToken, ByVal instance As Country, ByVal r() As Region) As Boolean
        ' The Country and every element of r are serialized into one request, so a large region
        ' array makes a single large message rather than many calls.
        Dim results() As Object = Me.Invoke("Content_Country_AddRegions", New Object() {token, instance, r})
        token = CType(results(1),AuthenticationToken)
        ' Only a Boolean and the token return; the Country passed in is not updated with the added
        ' regions.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Asynchronous use of AddRegions goes through this Begin/End pair. Completion is signaled
    ''' through callback or the IAsyncResult, after which the End method reads the result.
    ''' </summary>
    Public Function BeginContent_Country_AddRegions(ByVal token As AuthenticationToken, ByVal instance As Country, ByVal r() As Region, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_Country_AddRegions", New Object() {token, instance, r}, callback, asyncState)
    End Function
    
    Public Function EndContent_Country_AddRegions(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits for the AddRegions call if needed and rethrows its fault, then index 1
        ' supplies the token and index 0 the Boolean.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
End Class
