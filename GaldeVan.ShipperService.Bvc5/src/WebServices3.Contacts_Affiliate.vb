' Wraps remote affiliate operations as SOAP calls over HTTP, each offered in up to three styles on
' one proxy instance: a blocking call, a Begin/End pair using IAsyncResult, and an event-based
' Async method that reports through a Completed event. Every call sends an AuthenticationToken and
' gets a token back, which the blocking and End methods write into the caller's ByRef variable.
' Each response is an object array: the return value comes first, then each by-reference parameter
' in order. Each event-based operation creates its completion delegate once and raises its event
' only when a handler is attached.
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
    ''' Starts the delete call without blocking. The token goes out by value, so the refreshed token
    ''' is only available by passing the returned IAsyncResult to EndContacts_Affiliate_Delete.
    ''' callback runs when the reply arrives, and asyncState is carried on the IAsyncResult.
    ''' </summary>
    Public Function BeginContacts_Affiliate_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The argument array must follow the service's parameter order, token then bvin; Invoke
        ' maps arguments by position, not by name.
        Return Me.BeginInvoke("Contacts_Affiliate_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Needs the IAsyncResult that BeginContacts_Affiliate_Delete returned. EndInvoke waits for the
    ''' reply and rethrows any SOAP fault or transport error from the call, so failures surface here
    ''' rather than in Begin.
    ''' </summary>
    Public Function EndContacts_Affiliate_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Slot 1 is the token the service returned, and assigning it replaces the caller's token
        ' through the ByRef parameter. Slot 0 is the Boolean outcome, and a Nothing there would
        ' convert to False.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so the Completed event args carry no caller value to tell
    ''' overlapping delete calls apart.
    ''' </summary>
    Public Overloads Sub Contacts_Affiliate_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_Affiliate_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' The event-based variant runs the call in the background and reports the outcome through
    ''' Contacts_Affiliate_DeleteCompleted instead of a return value. No ByRef token is updated
    ''' here, because the returned token travels inside the event args' results.
    ''' </summary>
    Public Overloads Sub Contacts_Affiliate_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate is created on first use and then reused by every later delete
        ' call on this instance.
        If (Me.Contacts_Affiliate_DeleteOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_DeleteOperationCompleted = AddressOf Me.OnContacts_Affiliate_DeleteOperationCompleted
        End If
        ' The completion callback receives userState unchanged, and it ends up on the event args.
        ' Under the event-based pattern the callback is posted to the synchronization context that
        ' was current when this call began.
        Me.InvokeAsync("Contacts_Affiliate_Delete", New Object() {token, bvin}, Me.Contacts_Affiliate_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion callback handed to InvokeAsync for deletes. Its arg is the
    ''' InvokeCompletedEventArgs that the protocol base class builds.
    ''' </summary>
    Private Sub OnContacts_Affiliate_DeleteOperationCompleted(ByVal arg As Object)
        ' Checks the event's backing field so that, with no handler attached, the cast and the new
        ' args object are skipped. RaiseEvent alone would already do nothing in that case.
        If (Not (Me.Contacts_Affiliate_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied over as they are. A failed or
            ' cancelled call therefore still raises the event, with Error or Cancelled set.
            RaiseEvent Contacts_Affiliate_DeleteCompleted(Me, New Contacts_Affiliate_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The first attribute argument is the SOAP action for this call, split across two string
    ''' literals joined with &amp;. The action and both namespaces must match the service's binding.
    ''' Literal use with Wrapped parameters sends the arguments as child elements of one element
    ''' named after the method.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_FindA"& _ 
        "ll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_FindAll(ByRef token As AuthenticationToken) As Affiliate()
        ' Invoke blocks until the reply arrives and throws on a SOAP fault or transport failure.
        ' token is the only by-reference parameter, so the response has two slots.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' If slot 0 is Nothing, the cast yields Nothing, so callers may receive Nothing as well as
        ' an empty array.
        Return CType(results(0),Affiliate())
    End Function
    
    ''' <summary>
    ''' Non-blocking start of the find-all call. Pair it with EndContacts_Affiliate_FindAll to get
    ''' both the affiliates and the refreshed token.
    ''' </summary>
    Public Function BeginContacts_Affiliate_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Affiliate_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Uses the same slot layout as the blocking call, with the Affiliate array in slot 0 and the
    ''' token in slot 1.
    ''' </summary>
    Public Function EndContacts_Affiliate_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Affiliate()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Affiliate())
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState to the full overload.
    ''' </summary>
    Public Overloads Sub Contacts_Affiliate_FindAllAsync(ByVal token As AuthenticationToken)
        Me.Contacts_Affiliate_FindAllAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches its delegate lazily like the delete path, but in its own field, so each operation's
    ''' completion goes to its own handler and event.
    ''' </summary>
    Public Overloads Sub Contacts_Affiliate_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Contacts_Affiliate_FindAllOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_FindAllOperationCompleted = AddressOf Me.OnContacts_Affiliate_FindAllOperationCompleted
        End If
        ' The argument array holds the token alone, matching the blocking call's request.
        Me.InvokeAsync("Contacts_Affiliate_FindAll", New Object() {token}, Me.Contacts_Affiliate_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Affiliate_FindAllOperationCompleted(ByVal arg As Object)
        ' When no handler is attached, the callback builds nothing and raises nothing.
        If (Not (Me.Contacts_Affiliate_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw results in the find-all args type, so handlers get this operation's
            ' result shape.
            RaiseEvent Contacts_Affiliate_FindAllCompleted(Me, New Contacts_Affiliate_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' SOAP action for the filtered, paged lookup, again split across two literals.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_FindA"& _ 
        "llWithFilter_WithPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_FindAllWithFilter_WithPaging(ByRef token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As Affiliate()
        ' token and rowCount are both by-reference, so the response has three slots: the array,
        ' the token and the count. The incoming rowCount is also sent. startRowIndex and
        ' maximumRows pass through unchecked, so zero or negative values reach the service as
        ' given.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_FindAllWithFilter_WithPaging", New Object() {token, filter, startRowIndex, maximumRows, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' Slot 2 is written back into the caller's rowCount. For example, a response of {array of
        ' 10, token, 57} leaves rowCount at 57 and returns an array of 10 items.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Affiliate())
    End Function
    
    ''' <summary>
    ''' rowCount is taken by value here and goes out as input only. The value the service returns
    ''' comes back only through the matching End method.
    ''' </summary>
    Public Function BeginContacts_Affiliate_FindAllWithFilter_WithPaging(ByVal token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Affiliate_FindAllWithFilter_WithPaging", New Object() {token, filter, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the slots in the same order as the blocking call. If the service reordered its
    ''' by-reference parameters, slots 1 and 2 would no longer line up.
    ''' </summary>
    Public Function EndContacts_Affiliate_FindAllWithFilter_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As Affiliate()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Affiliate())
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState and keeps the caller's argument order.
    ''' </summary>
    Public Overloads Sub Contacts_Affiliate_FindAllWithFilter_WithPagingAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        Me.Contacts_Affiliate_FindAllWithFilter_WithPagingAsync(token, filter, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    ''' <summary>
    ''' rowCount is input only here, and the count the service returns reaches the caller through
    ''' the Completed event's results.
    ''' </summary>
    Public Overloads Sub Contacts_Affiliate_FindAllWithFilter_WithPagingAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        If (Me.Contacts_Affiliate_FindAllWithFilter_WithPagingOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_FindAllWithFilter_WithPagingOperationCompleted = AddressOf Me.OnContacts_Affiliate_FindAllWithFilter_WithPagingOperationCompleted
        End If
        ' The five arguments go in the same order as in the blocking call, which the service
        ' depends on.
        Me.InvokeAsync("Contacts_Affiliate_FindAllWithFilter_WithPaging", New Object() {token, filter, startRowIndex, maximumRows, rowCount}, Me.Contacts_Affiliate_FindAllWithFilter_WithPagingOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Affiliate_FindAllWithFilter_WithPagingOperationCompleted(ByVal arg As Object)
        ' Skips building the args when no handler is attached.
        If (Not (Me.Contacts_Affiliate_FindAllWithFilter_WithPagingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The paged args type receives the full results array, including the returned count in
            ' slot 2.
            RaiseEvent Contacts_Affiliate_FindAllWithFilter_WithPagingCompleted(Me, New Contacts_Affiliate_FindAllWithFilter_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' SOAP action for the filtered lookup without paging.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_FindA"& _ 
        "llWithFilter", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_FindAllWithFilter(ByRef token As AuthenticationToken, ByVal filter As String) As Affiliate()
        ' filter is forwarded as given, with no parsing or validation on the client. The response
        ' holds only the array and the token, with no row count.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_FindAllWithFilter", New Object() {token, filter})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Affiliate())
    End Function
    
    Public Function BeginContacts_Affiliate_FindAllWithFilter(ByVal token As AuthenticationToken, ByVal filter As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' filter goes out by value, and only the End method returns the refreshed token.
        Return Me.BeginInvoke("Contacts_Affiliate_FindAllWithFilter", New Object() {token, filter}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Affiliate_FindAllWithFilter(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Affiliate()
        ' Like the blocking call, it reads two slots: the array, then the token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Affiliate())
    End Function
    
    Public Overloads Sub Contacts_Affiliate_FindAllWithFilterAsync(ByVal token As AuthenticationToken, ByVal filter As String)
        ' Passes Nothing as userState.
        Me.Contacts_Affiliate_FindAllWithFilterAsync(token, filter, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Affiliate_FindAllWithFilterAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal userState As Object)
        ' Has its own cached delegate, created on first use.
        If (Me.Contacts_Affiliate_FindAllWithFilterOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_FindAllWithFilterOperationCompleted = AddressOf Me.OnContacts_Affiliate_FindAllWithFilterOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Affiliate_FindAllWithFilter", New Object() {token, filter}, Me.Contacts_Affiliate_FindAllWithFilterOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Affiliate_FindAllWithFilterOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Affiliate_FindAllWithFilterCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Carries results or the error to handlers of the filtered-lookup event.
            RaiseEvent Contacts_Affiliate_FindAllWithFilterCompleted(Me, New Contacts_Affiliate_FindAllWithFilterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' SOAP action for the row-count call.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_GetRo"& _ 
        "wCount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_GetRowCount(ByRef token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer) As Integer
        ' rowCount is passed by value, so it is sent to the service but nothing is written back
        ' into it. The response has two slots, and the count is the function's return value from
        ' slot 0.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_GetRowCount", New Object() {token, filter, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing in slot 0 would convert to 0.
        Return CType(results(0),Integer)
    End Function
    
    Public Function BeginContacts_Affiliate_GetRowCount(ByVal token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The three arguments go in the same order as in the blocking call.
        Return Me.BeginInvoke("Contacts_Affiliate_GetRowCount", New Object() {token, filter, rowCount}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Affiliate_GetRowCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Slot 1 holds the token and slot 0 the count, the same layout as the blocking call.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub Contacts_Affiliate_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer)
        Me.Contacts_Affiliate_GetRowCountAsync(token, filter, rowCount, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Affiliate_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer, ByVal userState As Object)
        ' Row-count completions use their own lazily created delegate.
        If (Me.Contacts_Affiliate_GetRowCountOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_GetRowCountOperationCompleted = AddressOf Me.OnContacts_Affiliate_GetRowCountOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Affiliate_GetRowCount", New Object() {token, filter, rowCount}, Me.Contacts_Affiliate_GetRowCountOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Affiliate_GetRowCountOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Affiliate_GetRowCountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The returned count is inside invokeArgs.Results and is passed to the args unchanged.
            RaiseEvent Contacts_Affiliate_GetRowCountCompleted(Me, New Contacts_Affiliate_GetRowCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' SOAP action for adding a user, with its name split across two literals.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_AddUse"& _ 
        "r", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_AddUser(ByRef token As AuthenticationToken, ByVal userId As String, ByVal affiliateId As String) As Boolean
        ' userId and affiliateId are both String and are sent in that order, so swapping them at a
        ' call site would still compile.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_AddUser", New Object() {token, userId, affiliateId})
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is the service's Boolean outcome. A False reply does not throw, so callers have
        ' to check it.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_Affiliate_AddUser(ByVal token As AuthenticationToken, ByVal userId As String, ByVal affiliateId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token is sent by value, and only the End method returns the refreshed one.
        Return Me.BeginInvoke("Contacts_Affiliate_AddUser", New Object() {token, userId, affiliateId}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Affiliate_AddUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_Affiliate_AddUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal affiliateId As String)
        ' Passes Nothing as userState.
        Me.Contacts_Affiliate_AddUserAsync(token, userId, affiliateId, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Affiliate_AddUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal affiliateId As String, ByVal userState As Object)
        ' Add-user completions have their own cached delegate.
        If (Me.Contacts_Affiliate_AddUserOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_AddUserOperationCompleted = AddressOf Me.OnContacts_Affiliate_AddUserOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Affiliate_AddUser", New Object() {token, userId, affiliateId}, Me.Contacts_Affiliate_AddUserOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Affiliate_AddUserOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Affiliate_AddUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args carry the Boolean outcome inside Results, together with any Error.
            RaiseEvent Contacts_Affiliate_AddUserCompleted(Me, New Contacts_Affiliate_AddUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' SOAP action for removing a user.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_Remove"& _ 
        "User", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_RemoveUser(ByRef token As AuthenticationToken, ByVal userId As String, ByVal affiliateId As String) As Boolean
        ' Uses the same argument order as the add call, userId then affiliateId, and the same
        ' two-slot response.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_RemoveUser", New Object() {token, userId, affiliateId})
        token = CType(results(1),AuthenticationToken)
        ' As with adding, a False result comes back as a value, not as an exception.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_Affiliate_RemoveUser(ByVal token As AuthenticationToken, ByVal userId As String, ByVal affiliateId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start of the remove call, with arguments in the same order.
        Return Me.BeginInvoke("Contacts_Affiliate_RemoveUser", New Object() {token, userId, affiliateId}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Affiliate_RemoveUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_Affiliate_RemoveUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal affiliateId As String)
        Me.Contacts_Affiliate_RemoveUserAsync(token, userId, affiliateId, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Affiliate_RemoveUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal affiliateId As String, ByVal userState As Object)
        ' Remove-user completions have their own cached delegate.
        If (Me.Contacts_Affiliate_RemoveUserOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_RemoveUserOperationCompleted = AddressOf Me.OnContacts_Affiliate_RemoveUserOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Affiliate_RemoveUser", New Object() {token, userId, affiliateId}, Me.Contacts_Affiliate_RemoveUserOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Affiliate_RemoveUserOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Affiliate_RemoveUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the remove-user event with the copied results, error, cancellation flag and
            ' user state.
            RaiseEvent Contacts_Affiliate_RemoveUserCompleted(Me, New Contacts_Affiliate_RemoveUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' SOAP action for listing users tied to one record.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_FindA"& _ 
        "ssociatedUsers", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_FindAssociatedUsers(ByRef token As AuthenticationToken, ByVal bvin As String) As UserAccount()
        ' Returns UserAccount records rather than Affiliate, and bvin is the only argument after
        ' the token.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_FindAssociatedUsers", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If slot 0 is Nothing, the cast yields Nothing.
        Return CType(results(0),UserAccount())
    End Function
    
    Public Function BeginContacts_Affiliate_FindAssociatedUsers(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Affiliate_FindAssociatedUsers", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Affiliate_FindAssociatedUsers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Casts slot 0 to a UserAccount array, matching the blocking call.
        Return CType(results(0),UserAccount())
    End Function
    
    Public Overloads Sub Contacts_Affiliate_FindAssociatedUsersAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_Affiliate_FindAssociatedUsersAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Affiliate_FindAssociatedUsersAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Contacts_Affiliate_FindAssociatedUsersOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_FindAssociatedUsersOperationCompleted = AddressOf Me.OnContacts_Affiliate_FindAssociatedUsersOperationCompleted
        End If
        ' The bvin value goes out with the token, and the users come back inside the event args.
        Me.InvokeAsync("Contacts_Affiliate_FindAssociatedUsers", New Object() {token, bvin}, Me.Contacts_Affiliate_FindAssociatedUsersOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Affiliate_FindAssociatedUsersOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Affiliate_FindAssociatedUsersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the associated-users event with results or error copied from the protocol's
            ' args.
            RaiseEvent Contacts_Affiliate_FindAssociatedUsersCompleted(Me, New Contacts_Affiliate_FindAssociatedUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' SOAP action for listing users not tied to the record.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_FindN"& _ 
        "otAssociatedUsers", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_FindNotAssociatedUsers(ByRef token As AuthenticationToken, ByVal bvin As String) As UserAccount()
        ' Sends the same request as the associated-users call, token then bvin, and also gets a
        ' two-slot response.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_FindNotAssociatedUsers", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If slot 0 is Nothing, the cast yields Nothing rather than an empty array.
        Return CType(results(0),UserAccount())
    End Function
    
End Class
