' Client-side SOAP proxy calls for vendor records: updating, deleting, listing all, filtered and
' paged listing, counting, and linking user accounts to a vendor. Each operation comes in up to
' three shapes, all built on the inherited SoapHttpClientProtocol: a blocking call through Invoke,
' a Begin/End pair through BeginInvoke and EndInvoke, and an event-based Async call through
' InvokeAsync. The Async call's completion goes through a private On...OperationCompleted handler
' that raises the matching Completed event. Every operation sends an AuthenticationToken as its
' first argument and reads a token back from the second slot of the response array, which blocking
' and End methods write into the caller's ByRef variable.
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
    Public Overloads Sub Contacts_Vendor_UpdateAsync(ByVal token As AuthenticationToken, ByVal v As Vendor, ByVal userState As Object)
        ' The completion delegate is created on the first Update call and stored in a field, so
        ' later calls reuse the same delegate instead of building a new one each time.
        If (Me.Contacts_Vendor_UpdateOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_UpdateOperationCompleted = AddressOf Me.OnContacts_Vendor_UpdateOperationCompleted
        End If
        ' The argument array order must match the service's wrapped request elements, so token
        ' comes first and the vendor second. When the call finishes, InvokeAsync hands an
        ' InvokeCompletedEventArgs to the stored delegate. The userState passed here is what the
        ' handler later reports as UserState.
        Me.InvokeAsync("Contacts_Vendor_Update", New Object() {token, v}, Me.Contacts_Vendor_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when an Update request started by Contacts_Vendor_UpdateAsync finishes, whether it
    ''' succeeded, failed or was cancelled, and turns the library's generic completion data into the
    ''' operation-specific event.
    ''' </summary>
    Private Sub OnContacts_Vendor_UpdateOperationCompleted(ByVal arg As Object)
        ' Contacts_Vendor_UpdateCompletedEvent is the hidden delegate field that Visual Basic
        ' creates for the event. If nobody has subscribed, the result is dropped, including any
        ' error the call produced.
        If (Not (Me.Contacts_Vendor_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed along unchanged, so a subscriber
            ' sees the response array and can detect a failed call through Error instead of an
            ' exception thrown here.
            RaiseEvent Contacts_Vendor_UpdateCompleted(Me, New Contacts_Vendor_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Invoke blocks until the response arrives and uses the method attribute above to build
        ' the wrapped, literal SOAP body. The returned array holds the return value first and then
        ' the ref/out values in declaration order.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_Delete", New Object() {token, bvin})
        ' Because token is ByRef, the caller's variable is replaced with the token the service
        ' returns. For example, a response of {True, newToken} leaves the caller holding newToken
        ' and returns True.
        token = CType(results(1),AuthenticationToken)
        ' Under Option Strict Off this cast would also happen implicitly. CType makes the
        ' conversion of slot 0 to Boolean explicit and fails if the slot holds something that
        ' cannot convert.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Vendor_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only starts the request and returns at once. The token passed here is ByVal, so the
        ' refreshed token is available only from EndContacts_Vendor_Delete.
        Return Me.BeginInvoke("Contacts_Vendor_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Vendor_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the call is still running. It throws the call's failure here, so
        ' errors in the Begin/End pattern surface at this point and not in Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Slot 1 is read the same way as in the blocking Delete, so both patterns hand the caller
        ' the refreshed token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passing Nothing as userState means the Completed event reports no state object for this
        ' call.
        Me.Contacts_Vendor_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Each operation has its own delegate field, so Delete completions are never routed to
        ' another operation's handler.
        If (Me.Contacts_Vendor_DeleteOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_DeleteOperationCompleted = AddressOf Me.OnContacts_Vendor_DeleteOperationCompleted
        End If
        ' The bvin string is the second element of the request and names the vendor record the
        ' service should remove.
        Me.InvokeAsync("Contacts_Vendor_Delete", New Object() {token, bvin}, Me.Contacts_Vendor_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Mirrors the Update handler: it casts the library's argument and raises the Delete-specific
    ''' event.
    ''' </summary>
    Private Sub OnContacts_Vendor_DeleteOperationCompleted(ByVal arg As Object)
        ' Checking for subscribers first avoids building event arguments that no one would read.
        If (Not (Me.Contacts_Vendor_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean returned by the service stays inside invokeArgs.Results at index 0, and
            ' the refreshed token stays at index 1.
            RaiseEvent Contacts_Vendor_DeleteCompleted(Me, New Contacts_Vendor_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_FindAll(ByRef token As AuthenticationToken) As Vendor()
        ' The request array holds only the token, so this operation takes no selection criteria.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_FindAll", New Object() {token})
        ' The token is written back before the vendor array is converted. If the slot-0 cast
        ' fails, the caller has already received the new token.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 must hold a Vendor array. A null result from the service passes through the cast
        ' as Nothing.
        Return CType(results(0),Vendor())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Vendor_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin sends the same one-element argument array as the blocking FindAll, so both
        ' patterns issue identical requests.
        Return Me.BeginInvoke("Contacts_Vendor_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Vendor_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Vendor()
        ' The asyncResult passed here must be the one returned by BeginContacts_Vendor_FindAll for
        ' this proxy.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The vendor array is returned after the token has been copied out, matching the blocking
        ' method's order.
        Return CType(results(0),Vendor())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_FindAllAsync(ByVal token As AuthenticationToken)
        ' Convenience overload that forwards with no user state.
        Me.Contacts_Vendor_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The delegate field is shared by every FindAll call on this proxy instance. It is filled
        ' only once.
        If (Me.Contacts_Vendor_FindAllOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_FindAllOperationCompleted = AddressOf Me.OnContacts_Vendor_FindAllOperationCompleted
        End If
        ' InvokeAsync returns immediately. The result reaches callers only through the
        ' FindAllCompleted event.
        Me.InvokeAsync("Contacts_Vendor_FindAll", New Object() {token}, Me.Contacts_Vendor_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handles completion of FindAll requests started by Contacts_Vendor_FindAllAsync.
    ''' </summary>
    Private Sub OnContacts_Vendor_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Vendor_FindAllCompletedEvent) Is Nothing) Then
            ' InvokeAsync always delivers an InvokeCompletedEventArgs to this delegate, which is
            ' what makes the cast from Object valid.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The vendor array and refreshed token stay in Results, so the event-args type has to
            ' read them by position, just as the blocking method does.
            RaiseEvent Contacts_Vendor_FindAllCompleted(Me, New Contacts_Vendor_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_FindAllWithFilter", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_FindAllWithFilter(ByRef token As AuthenticationToken, ByVal filter As String) As Vendor()
        ' The filter string is sent as given, and its interpretation is up to the service.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_FindAllWithFilter", New Object() {token, filter})
        token = CType(results(1),AuthenticationToken)
        ' The filtered result has the same shape as FindAll: a Vendor array in slot 0 and the
        ' token in slot 1.
        Return CType(results(0),Vendor())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Vendor_FindAllWithFilter(ByVal token As AuthenticationToken, ByVal filter As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the filtered query without waiting. The filter and token are captured in the
        ' argument array at this moment.
        Return Me.BeginInvoke("Contacts_Vendor_FindAllWithFilter", New Object() {token, filter}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Vendor_FindAllWithFilter(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Vendor()
        ' Completes a filtered query started by BeginContacts_Vendor_FindAllWithFilter and returns
        ' its vendors.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' If the service returned no array, the caller gets Nothing rather than an empty array.
        Return CType(results(0),Vendor())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_FindAllWithFilterAsync(ByVal token As AuthenticationToken, ByVal filter As String)
        ' Forwards with a Nothing user state, so completion handlers cannot tell these calls apart
        ' by state.
        Me.Contacts_Vendor_FindAllWithFilterAsync(token, filter, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_FindAllWithFilterAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal userState As Object)
        ' Lazy creation again: the field stays set for the lifetime of the proxy instance after
        ' the first call.
        If (Me.Contacts_Vendor_FindAllWithFilterOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_FindAllWithFilterOperationCompleted = AddressOf Me.OnContacts_Vendor_FindAllWithFilterOperationCompleted
        End If
        ' The argument order is token, then filter, the same as in the blocking and Begin
        ' variants.
        Me.InvokeAsync("Contacts_Vendor_FindAllWithFilter", New Object() {token, filter}, Me.Contacts_Vendor_FindAllWithFilterOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the filtered-query event once the request finishes.
    ''' </summary>
    Private Sub OnContacts_Vendor_FindAllWithFilterOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Vendor_FindAllWithFilterCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers get the vendors and token through the event args built from Results, and
            ' any failure through Error.
            RaiseEvent Contacts_Vendor_FindAllWithFilterCompleted(Me, New Contacts_Vendor_FindAllWithFilterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_FindAllWithFilter_Wi"& _ 
        "thPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_FindAllWithFilter_WithPaging(ByRef token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As Vendor()
        ' rowCount is sent to the service as the fifth element even though its value also comes
        ' back, because it is declared ByRef. startRowIndex and maximumRows travel as the third
        ' and fourth elements.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_FindAllWithFilter_WithPaging", New Object() {token, filter, startRowIndex, maximumRows, rowCount})
        ' With two ByRef parameters, the response array has three slots: the return value, then
        ' the token, then rowCount.
        token = CType(results(1),AuthenticationToken)
        ' The caller's rowCount is overwritten with the value the service returns. For example, a
        ' response of {vendors, newToken, 57} sets rowCount to 57 no matter what the caller sent.
        rowCount = CType(results(2),Integer)
        ' The vendor array in slot 0 is returned only after both ref values have been copied out.
        Return CType(results(0),Vendor())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Vendor_FindAllWithFilter_WithPaging(ByVal token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Here rowCount is ByVal, so the value the service returns is available only through
        ' EndContacts_Vendor_FindAllWithFilter_WithPaging.
        Return Me.BeginInvoke("Contacts_Vendor_FindAllWithFilter_WithPaging", New Object() {token, filter, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Vendor_FindAllWithFilter_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As Vendor()
        ' EndInvoke yields the same three-slot array as the blocking call and throws the call's
        ' error if there was one.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Slot 2 carries the service's rowCount back into the caller's ByRef variable, just like
        ' the blocking method.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Vendor())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_FindAllWithFilter_WithPagingAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        ' Forwards all paging arguments unchanged and adds a Nothing user state.
        Me.Contacts_Vendor_FindAllWithFilter_WithPagingAsync(token, filter, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_FindAllWithFilter_WithPagingAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        ' Like the other operations, the paged query gets its own completion delegate, created on
        ' first use.
        If (Me.Contacts_Vendor_FindAllWithFilter_WithPagingOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_FindAllWithFilter_WithPagingOperationCompleted = AddressOf Me.OnContacts_Vendor_FindAllWithFilter_WithPagingOperationCompleted
        End If
        ' The five-element array must keep the same positions as in the blocking call, because the
        ' service binds the elements by their order in the wrapped request.
        Me.InvokeAsync("Contacts_Vendor_FindAllWithFilter_WithPaging", New Object() {token, filter, startRowIndex, maximumRows, rowCount}, Me.Contacts_Vendor_FindAllWithFilter_WithPagingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the paged-query event after the request completes.
    ''' </summary>
    Private Sub OnContacts_Vendor_FindAllWithFilter_WithPagingOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Vendor_FindAllWithFilter_WithPagingCompletedEvent) Is Nothing) Then
            ' The cast from Object is safe because InvokeAsync always passes
            ' InvokeCompletedEventArgs.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The rowCount returned by the service is at index 2 of Results, so the event args can
            ' expose it alongside the vendors and token.
            RaiseEvent Contacts_Vendor_FindAllWithFilter_WithPagingCompleted(Me, New Contacts_Vendor_FindAllWithFilter_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_GetRowCount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_GetRowCount(ByRef token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer) As Integer
        ' Unlike the paged query, rowCount is ByVal here. It is sent as the third element, but the
        ' count comes back as the return value.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_GetRowCount", New Object() {token, filter, rowCount})
        ' Only the token is a ref value, so the response has just two slots.
        token = CType(results(1),AuthenticationToken)
        ' The count is read from slot 0. The rowCount argument the caller passed is never updated
        ' by this method.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Vendor_GetRowCount(ByVal token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the same three elements as the blocking GetRowCount.
        Return Me.BeginInvoke("Contacts_Vendor_GetRowCount", New Object() {token, filter, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Vendor_GetRowCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' Finishes a count request started by BeginContacts_Vendor_GetRowCount, throwing the
        ' call's error if any.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the Integer from slot 0, the same as the blocking variant.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer)
        ' Forwards with no user state.
        Me.Contacts_Vendor_GetRowCountAsync(token, filter, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer, ByVal userState As Object)
        ' The count operation keeps its own delegate field, filled on the first Async call.
        If (Me.Contacts_Vendor_GetRowCountOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_GetRowCountOperationCompleted = AddressOf Me.OnContacts_Vendor_GetRowCountOperationCompleted
        End If
        ' Starts the count request. The resulting Integer arrives only through
        ' GetRowCountCompleted.
        Me.InvokeAsync("Contacts_Vendor_GetRowCount", New Object() {token, filter, rowCount}, Me.Contacts_Vendor_GetRowCountOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the count event when the request finishes.
    ''' </summary>
    Private Sub OnContacts_Vendor_GetRowCountOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Vendor_GetRowCountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The count stays at index 0 of Results and the token at index 1 for the event args to
            ' expose.
            RaiseEvent Contacts_Vendor_GetRowCountCompleted(Me, New Contacts_Vendor_GetRowCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_AddUser", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_AddUser(ByRef token As AuthenticationToken, ByVal userId As String, ByVal vendorId As String) As Boolean
        ' userId is sent before vendorId. Swapping the arguments would send each value under the
        ' other's element.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_AddUser", New Object() {token, userId, vendorId})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean in slot 0 is returned as the service sent it.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Vendor_AddUser(ByVal token As AuthenticationToken, ByVal userId As String, ByVal vendorId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the add-user request, with the same element order as the blocking call.
        Return Me.BeginInvoke("Contacts_Vendor_AddUser", New Object() {token, userId, vendorId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Vendor_AddUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for and completes a request from BeginContacts_Vendor_AddUser.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The Boolean result is read only after the refreshed token has been stored.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_AddUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal vendorId As String)
        ' Forwards with a Nothing user state.
        Me.Contacts_Vendor_AddUserAsync(token, userId, vendorId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_AddUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal vendorId As String, ByVal userState As Object)
        ' The AddUser delegate field is separate from RemoveUser's, so the two operations raise
        ' different events.
        If (Me.Contacts_Vendor_AddUserOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_AddUserOperationCompleted = AddressOf Me.OnContacts_Vendor_AddUserOperationCompleted
        End If
        ' The four-argument overload is the one that actually sends. The shorter overload only
        ' adds Nothing as the state.
        Me.InvokeAsync("Contacts_Vendor_AddUser", New Object() {token, userId, vendorId}, Me.Contacts_Vendor_AddUserOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the add-user event when its request finishes.
    ''' </summary>
    Private Sub OnContacts_Vendor_AddUserOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Vendor_AddUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args receive Results unchanged, with the Boolean at index 0 and the token
            ' at index 1.
            RaiseEvent Contacts_Vendor_AddUserCompleted(Me, New Contacts_Vendor_AddUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_RemoveUser", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_RemoveUser(ByRef token As AuthenticationToken, ByVal userId As String, ByVal vendorId As String) As Boolean
        ' Same argument layout as AddUser: token, userId, vendorId.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_RemoveUser", New Object() {token, userId, vendorId})
        token = CType(results(1),AuthenticationToken)
        ' Returns the Boolean from slot 0 after the token has been updated.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Vendor_RemoveUser(ByVal token As AuthenticationToken, ByVal userId As String, ByVal vendorId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the remove-user request without waiting for the response.
        Return Me.BeginInvoke("Contacts_Vendor_RemoveUser", New Object() {token, userId, vendorId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Vendor_RemoveUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Completes a request from BeginContacts_Vendor_RemoveUser and throws its failure, if
        ' there was one.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the same slot-0 Boolean as the blocking RemoveUser.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_RemoveUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal vendorId As String)
        ' Forwards with no user state.
        Me.Contacts_Vendor_RemoveUserAsync(token, userId, vendorId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_RemoveUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal vendorId As String, ByVal userState As Object)
        ' The RemoveUser delegate is created only once per proxy instance.
        If (Me.Contacts_Vendor_RemoveUserOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_RemoveUserOperationCompleted = AddressOf Me.OnContacts_Vendor_RemoveUserOperationCompleted
        End If
        ' Starts the remove request. The outcome is reported only through RemoveUserCompleted.
        Me.InvokeAsync("Contacts_Vendor_RemoveUser", New Object() {token, userId, vendorId}, Me.Contacts_Vendor_RemoveUserOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the remove-user event when its request completes.
    ''' </summary>
    Private Sub OnContacts_Vendor_RemoveUserOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Vendor_RemoveUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are passed along so subscribers can tell a failed or cancelled
            ' call from one that returned False.
            RaiseEvent Contacts_Vendor_RemoveUserCompleted(Me, New Contacts_Vendor_RemoveUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_FindAssociated"& _ 
        "Users", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_FindAssociatedUsers(ByRef token As AuthenticationToken, ByVal bvin As String) As UserAccount()
        ' bvin identifies the vendor whose linked user accounts are requested.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_FindAssociatedUsers", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is cast to a UserAccount array, unlike the other queries here, which return
        ' Vendor arrays.
        Return CType(results(0),UserAccount())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Vendor_FindAssociatedUsers(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the lookup with the same two-element array as the blocking call.
        Return Me.BeginInvoke("Contacts_Vendor_FindAssociatedUsers", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Vendor_FindAssociatedUsers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount()
        ' EndInvoke returns the two-slot response or throws the call's error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the user accounts after the token has been written back.
        Return CType(results(0),UserAccount())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_FindAssociatedUsersAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with a Nothing user state.
        Me.Contacts_Vendor_FindAssociatedUsersAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_FindAssociatedUsersAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Uses the same lazy delegate creation as every other Async method in this class.
        If (Me.Contacts_Vendor_FindAssociatedUsersOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_FindAssociatedUsersOperationCompleted = AddressOf Me.OnContacts_Vendor_FindAssociatedUsersOperationCompleted
        End If
        ' The completion goes to OnContacts_Vendor_FindAssociatedUsersOperationCompleted, which is
        ' stored in the field checked above.
        Me.InvokeAsync("Contacts_Vendor_FindAssociatedUsers", New Object() {token, bvin}, Me.Contacts_Vendor_FindAssociatedUsersOperationCompleted, userState)
    End Sub
    
End Class
