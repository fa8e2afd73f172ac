' Sends wish-list, volume-discount and address operations to a SOAP service and returns the
' decoded replies, offering most operations in three calling styles. The blocking form calls
' Invoke, which serializes the arguments as a document/literal wrapped request and returns an
' object array: slot 0 holds the return value, and the later slots hold the ByRef parameters in
' signature order. The caller's token (and, for the account variant, the account) is then
' overwritten from those slots. The Begin/End pair splits the same exchange around an
' IAsyncResult, so End must receive the result of the matching Begin. The event-based Async form
' caches a completion delegate in a field on first use and hands it to InvokeAsync; the private On
' handler then wraps the outcome and raises the matching Completed event.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductVolumeDiscount_De"& _
        "lete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductVolumeDiscount_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Invoke blocks until the reply arrives and throws, rather than returning False, when the
        ' service answers with a SOAP fault or the transport fails. The array order {token, bvin}
        ' must match the web method's parameter order, because wrapped serialization writes the
        ' arguments positionally.
        Dim results() As Object = Me.Invoke("Catalog_ProductVolumeDiscount_Delete", New Object() {token, bvin})
        ' Slot 1 holds the token as returned by the service, because token is ByRef. Writing it
        ' back hands the caller whatever the server put in it; dropping this line would leave the
        ' caller holding the token it sent.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is the web method's return value. The explicit CType narrows the boxed Object to
        ' Boolean, which Option Strict Off would otherwise allow implicitly.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductVolumeDiscount_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin takes token ByVal because nothing can be written back before the exchange ends;
        ' the returned token is only available through the ByRef argument of the matching End
        ' method.
        Return Me.BeginInvoke("Catalog_ProductVolumeDiscount_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductVolumeDiscount_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits for the exchange started by BeginInvoke and rethrows any fault it
        ' produced, so asyncResult must be the value returned by
        ' BeginCatalog_ProductVolumeDiscount_Delete on this same instance.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The slot layout is the same as in the blocking call: slot 1 is the token and slot 0 is
        ' the Boolean result.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductVolumeDiscount_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passing Nothing as userState means the UserState on the completed event args will be
        ' Nothing for calls made through this overload.
        Me.Catalog_ProductVolumeDiscount_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductVolumeDiscount_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The callback delegate is created once, on the first asynchronous call, and stored in a
        ' field, so later calls reuse it instead of allocating a new delegate per request.
        If (Me.Catalog_ProductVolumeDiscount_DeleteOperationCompleted Is Nothing) Then
            Me.Catalog_ProductVolumeDiscount_DeleteOperationCompleted = AddressOf Me.OnCatalog_ProductVolumeDiscount_DeleteOperationCompleted
        End If
        ' InvokeAsync returns at once. When the exchange finishes, the cached delegate is posted
        ' through the synchronization context captured at this call, so this overload never writes
        ' a token back to the caller; the reply reaches the caller only through the Results handed
        ' to the completed event args.
        Me.InvokeAsync("Catalog_ProductVolumeDiscount_Delete", New Object() {token, bvin}, Me.Catalog_ProductVolumeDiscount_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The argument is typed as Object to fit the SendOrPostCallback signature that InvokeAsync
    ''' expects; it is cast to InvokeCompletedEventArgs below.
    ''' </summary>
    Private Sub OnCatalog_ProductVolumeDiscount_DeleteOperationCompleted(ByVal arg As Object)
        ' CompletedEvent is the hidden delegate field behind the Completed event and is Nothing
        ' while no handler is attached. In that case the outcome, including any error, is
        ' discarded without notice.
        If (Not (Me.Catalog_ProductVolumeDiscount_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error and Cancelled are passed through unchanged, so a failed call surfaces
            ' as a non-Nothing Error on the event args rather than as a thrown exception.
            RaiseEvent Catalog_ProductVolumeDiscount_DeleteCompleted(Me, New Catalog_ProductVolumeDiscount_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_WishList_AddItemToList", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_WishList_AddItemToList(ByRef token As AuthenticationToken, ByVal userID As String, ByVal li As LineItem) As Boolean
        ' Only the token is ByRef here; the line item and user ID are sent one way, and the reply
        ' carries just two slots, so any change the service makes to the item is not copied back
        ' into li.
        Dim results() As Object = Me.Invoke("Catalog_WishList_AddItemToList", New Object() {token, userID, li})
        ' Reassigning token replaces the caller's reference with a freshly deserialized object
        ' rather than updating the one that was passed in.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_WishList_AddItemToList(ByVal token As AuthenticationToken, ByVal userID As String, ByVal li As LineItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same argument order as the blocking call: {token, userID, li}. The callback runs once
        ' the reply is received, and it must call EndCatalog_WishList_AddItemToList to obtain the
        ' result.
        Return Me.BeginInvoke("Catalog_WishList_AddItemToList", New Object() {token, userID, li}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_WishList_AddItemToList(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Any SOAP fault from the add operation is rethrown here, not in the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_WishList_AddItemToListAsync(ByVal token As AuthenticationToken, ByVal userID As String, ByVal li As LineItem)
        ' Delegates to the four-argument overload with no user state, so both overloads share the
        ' same cached completion delegate.
        Me.Catalog_WishList_AddItemToListAsync(token, userID, li, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_WishList_AddItemToListAsync(ByVal token As AuthenticationToken, ByVal userID As String, ByVal li As LineItem, ByVal userState As Object)
        ' Each operation has its own delegate field, so the first use of this operation
        ' initializes it independently of the others.
        If (Me.Catalog_WishList_AddItemToListOperationCompleted Is Nothing) Then
            Me.Catalog_WishList_AddItemToListOperationCompleted = AddressOf Me.OnCatalog_WishList_AddItemToListOperationCompleted
        End If
        ' The Completed event for this operation fires only once this request finishes. Several
        ' requests in flight at once can be told apart only by the userState each one carries.
        Me.InvokeAsync("Catalog_WishList_AddItemToList", New Object() {token, userID, li}, Me.Catalog_WishList_AddItemToListOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_WishList_AddItemToListOperationCompleted(ByVal arg As Object)
        ' With no subscriber to Catalog_WishList_AddItemToListCompleted, the result of the add is
        ' silently lost.
        If (Not (Me.Catalog_WishList_AddItemToListCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed event args receive the raw Results array, so their slot layout (0 result,
            ' 1 token) matches the blocking call.
            RaiseEvent Catalog_WishList_AddItemToListCompleted(Me, New Catalog_WishList_AddItemToListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_WishList_AddItemToList_B"& _
        "yAccount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_WishList_AddItemToList_ByAccount(ByRef token As AuthenticationToken, ByRef u As UserAccount, ByVal li As LineItem) As Boolean
        ' Both token and u are ByRef, so the reply carries three values: slot 0 the Boolean
        ' result, slot 1 the token and slot 2 the account, in the order the ByRef parameters
        ' appear in the signature.
        Dim results() As Object = Me.Invoke("Catalog_WishList_AddItemToList_ByAccount", New Object() {token, u, li})
        token = CType(results(1),AuthenticationToken)
        ' The caller's UserAccount variable is replaced by the account deserialized from the
        ' reply, not updated in place. Other references to the object that was passed in keep its
        ' old values.
        u = CType(results(2),UserAccount)
        ' The result is read last, but its position in the array is fixed at slot 0 regardless of
        ' how many ByRef values follow it.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_WishList_AddItemToList_ByAccount(ByVal token As AuthenticationToken, ByVal u As UserAccount, ByVal li As LineItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin sends the account by value; the updated account can only be recovered through the
        ' ByRef u of EndCatalog_WishList_AddItemToList_ByAccount.
        Return Me.BeginInvoke("Catalog_WishList_AddItemToList_ByAccount", New Object() {token, u, li}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_WishList_AddItemToList_ByAccount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef u As UserAccount) As Boolean
        ' EndInvoke yields the same three-slot array as Invoke, so the indices below must stay in
        ' step with those used in the blocking method.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Skipping this assignment would leave the caller with the account as it was sent, even
        ' though the service returned a possibly different one.
        u = CType(results(2),UserAccount)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_WishList_AddItemToList_ByAccountAsync(ByVal token As AuthenticationToken, ByVal u As UserAccount, ByVal li As LineItem)
        ' No user state is attached, so the event args cannot say which call they belong to when
        ' several are pending.
        Me.Catalog_WishList_AddItemToList_ByAccountAsync(token, u, li, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_WishList_AddItemToList_ByAccountAsync(ByVal token As AuthenticationToken, ByVal u As UserAccount, ByVal li As LineItem, ByVal userState As Object)
        ' The delegate is assigned only when the field is still Nothing, so it stays bound to this
        ' instance's handler for its whole lifetime.
        If (Me.Catalog_WishList_AddItemToList_ByAccountOperationCompleted Is Nothing) Then
            Me.Catalog_WishList_AddItemToList_ByAccountOperationCompleted = AddressOf Me.OnCatalog_WishList_AddItemToList_ByAccountOperationCompleted
        End If
        ' Here u is passed by value; the account returned by the service reaches the caller only
        ' inside the Results of the completed event args.
        Me.InvokeAsync("Catalog_WishList_AddItemToList_ByAccount", New Object() {token, u, li}, Me.Catalog_WishList_AddItemToList_ByAccountOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_WishList_AddItemToList_ByAccountOperationCompleted(ByVal arg As Object)
        ' The event is raised only when at least one handler is attached; otherwise the returned
        ' account and token are dropped.
        If (Not (Me.Catalog_WishList_AddItemToList_ByAccountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The full three-slot Results array is forwarded, so the updated account stays
            ' reachable from the event args.
            RaiseEvent Catalog_WishList_AddItemToList_ByAccountCompleted(Me, New Catalog_WishList_AddItemToList_ByAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_WishList_RemoveItemFrom"& _
        "List", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_WishList_RemoveItemFromList(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' The request carries only the token and the bvin string, unchanged; any mapping from bvin
        ' to an item happens on the service side.
        Dim results() As Object = Me.Invoke("Catalog_WishList_RemoveItemFromList", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean comes straight from the service; a False result is returned normally,
        ' whereas a fault is thrown by Invoke before this line runs.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_WishList_RemoveItemFromList(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The callback and asyncState are handed straight to BeginInvoke and come back on the
        ' IAsyncResult given to the callback.
        Return Me.BeginInvoke("Catalog_WishList_RemoveItemFromList", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_WishList_RemoveItemFromList(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke must be called once for each Begin, and only with the IAsyncResult that Begin
        ' returned.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_WishList_RemoveItemFromListAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards to the overload that takes user state, passing Nothing.
        Me.Catalog_WishList_RemoveItemFromListAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_WishList_RemoveItemFromListAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The lazy assignment keeps one delegate per operation, shared by every asynchronous
        ' remove on this instance.
        If (Me.Catalog_WishList_RemoveItemFromListOperationCompleted Is Nothing) Then
            Me.Catalog_WishList_RemoveItemFromListOperationCompleted = AddressOf Me.OnCatalog_WishList_RemoveItemFromListOperationCompleted
        End If
        ' The call is queued and this method returns before any request is sent or answered.
        Me.InvokeAsync("Catalog_WishList_RemoveItemFromList", New Object() {token, bvin}, Me.Catalog_WishList_RemoveItemFromListOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_WishList_RemoveItemFromListOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, a completed remove raises nothing and its result is discarded.
        If (Not (Me.Catalog_WishList_RemoveItemFromListCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Cancelled is forwarded as reported, so handlers should check Cancelled and Error
            ' before reading the result.
            RaiseEvent Catalog_WishList_RemoveItemFromListCompleted(Me, New Catalog_WishList_RemoveItemFromListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_WishList_FindByUserBvin"& _
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_WishList_FindByUserBvin(ByRef token As AuthenticationToken, ByVal userBvin As String) As WishList()
        ' The service returns an array of WishList objects, which is the only array-typed result
        ' among these operations.
        Dim results() As Object = Me.Invoke("Catalog_WishList_FindByUserBvin", New Object() {token, userBvin})
        token = CType(results(1),AuthenticationToken)
        ' The reply is cast to WishList(); a reply whose slot 0 has another type would make this
        ' CType throw InvalidCastException.
        Return CType(results(0),WishList())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_WishList_FindByUserBvin(ByVal token As AuthenticationToken, ByVal userBvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The userBvin string is sent as is and is not checked locally before the request goes
        ' out.
        Return Me.BeginInvoke("Catalog_WishList_FindByUserBvin", New Object() {token, userBvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_WishList_FindByUserBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As WishList()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The array is deserialized from the reply, so modifying it never affects data held by the
        ' service.
        Return CType(results(0),WishList())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_WishList_FindByUserBvinAsync(ByVal token As AuthenticationToken, ByVal userBvin As String)
        ' Uses the same cached delegate as the four-argument overload, with Nothing as the state.
        Me.Catalog_WishList_FindByUserBvinAsync(token, userBvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_WishList_FindByUserBvinAsync(ByVal token As AuthenticationToken, ByVal userBvin As String, ByVal userState As Object)
        ' The first asynchronous lookup creates the delegate; later lookups reuse it.
        If (Me.Catalog_WishList_FindByUserBvinOperationCompleted Is Nothing) Then
            Me.Catalog_WishList_FindByUserBvinOperationCompleted = AddressOf Me.OnCatalog_WishList_FindByUserBvinOperationCompleted
        End If
        ' The array result reaches the caller only through the Results of the completed event
        ' args.
        Me.InvokeAsync("Catalog_WishList_FindByUserBvin", New Object() {token, userBvin}, Me.Catalog_WishList_FindByUserBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_WishList_FindByUserBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_WishList_FindByUserBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is forwarded raw; the typed event args receive the array in slot 0 and the
            ' token in slot 1.
            RaiseEvent Catalog_WishList_FindByUserBvinCompleted(Me, New Catalog_WishList_FindByUserBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address_IsValid", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_IsValid(ByRef token As AuthenticationToken, ByVal instance As Address) As Boolean
        ' The address is serialized and evaluated by the service; only the token and a Boolean
        ' come back, so the local instance is left unchanged.
        Dim results() As Object = Me.Invoke("Contacts_Address_IsValid", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' A False result means the service reported the address as invalid; transport or service
        ' failures throw instead of returning False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Address_IsValid(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin sends a snapshot of the address taken when the request is serialized.
        Return Me.BeginInvoke("Contacts_Address_IsValid", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Address_IsValid(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The validity flag is read from slot 0, the same as in the blocking call.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_IsValidAsync(ByVal token As AuthenticationToken, ByVal instance As Address)
        Me.Contacts_Address_IsValidAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_IsValidAsync(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal userState As Object)
        ' The delegate field is initialized on first use only.
        If (Me.Contacts_Address_IsValidOperationCompleted Is Nothing) Then
            Me.Contacts_Address_IsValidOperationCompleted = AddressOf Me.OnContacts_Address_IsValidOperationCompleted
        End If
        ' The completed event for validation fires once per request, carrying whatever userState
        ' was given here.
        Me.InvokeAsync("Contacts_Address_IsValid", New Object() {token, instance}, Me.Contacts_Address_IsValidOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Address_IsValidOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Address_IsValidCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled travel with the result, so handlers decide whether the validity
            ' flag can be trusted.
            RaiseEvent Contacts_Address_IsValidCompleted(Me, New Contacts_Address_IsValidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address_IsEmpty", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_IsEmpty(ByRef token As AuthenticationToken, ByVal instance As Address) As Boolean
        ' Like the validity check, the test is performed by the service, and the address object
        ' sent is not written back.
        Dim results() As Object = Me.Invoke("Contacts_Address_IsEmpty", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Address_IsEmpty(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Address_IsEmpty", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Address_IsEmpty(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 holds the service's emptiness flag; slot 1 holds the returned token.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_IsEmptyAsync(ByVal token As AuthenticationToken, ByVal instance As Address)
        Me.Contacts_Address_IsEmptyAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_IsEmptyAsync(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal userState As Object)
        ' Lazy initialization keeps a single completion delegate for all asynchronous emptiness
        ' checks on this instance.
        If (Me.Contacts_Address_IsEmptyOperationCompleted Is Nothing) Then
            Me.Contacts_Address_IsEmptyOperationCompleted = AddressOf Me.OnContacts_Address_IsEmptyOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Address_IsEmpty", New Object() {token, instance}, Me.Contacts_Address_IsEmptyOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Address_IsEmptyOperationCompleted(ByVal arg As Object)
        ' No handler attached means the emptiness result is discarded.
        If (Not (Me.Contacts_Address_IsEmptyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Address_IsEmptyCompleted(Me, New Contacts_Address_IsEmptyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address_ToHtmlString", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_ToHtmlString(ByRef token As AuthenticationToken, ByVal instance As Address) As String
        ' The HTML text is produced by the service, not by this client.
        Dim results() As Object = Me.Invoke("Contacts_Address_ToHtmlString", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' CType of Nothing to String gives Nothing, so a missing result yields Nothing rather than
        ' an empty string; callers should handle both.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Address_ToHtmlString(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Address_ToHtmlString", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Address_ToHtmlString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The same Nothing-versus-empty distinction applies to the string returned here.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_ToHtmlStringAsync(ByVal token As AuthenticationToken, ByVal instance As Address)
        Me.Contacts_Address_ToHtmlStringAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_ToHtmlStringAsync(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal userState As Object)
        If (Me.Contacts_Address_ToHtmlStringOperationCompleted Is Nothing) Then
            Me.Contacts_Address_ToHtmlStringOperationCompleted = AddressOf Me.OnContacts_Address_ToHtmlStringOperationCompleted
        End If
        ' The string result reaches handlers only through the completed event args.
        Me.InvokeAsync("Contacts_Address_ToHtmlString", New Object() {token, instance}, Me.Contacts_Address_ToHtmlStringOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Address_ToHtmlStringOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Address_ToHtmlStringCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers should read Error before the string result, since a failed call carries no
            ' usable text.
            RaiseEvent Contacts_Address_ToHtmlStringCompleted(Me, New Contacts_Address_ToHtmlStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address_WriteAddressLis"& _
        "tToXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_WriteAddressListToXml(ByRef token As AuthenticationToken, ByVal source() As Address, ByRef xw As XmlTextWriter) As Boolean
        ' The address array, the token and the writer are serialized into the request in that
        ' order. This operation has no Begin/End or event-based counterpart, so it can only be
        ' called in blocking form.
        Dim results() As Object = Me.Invoke("Contacts_Address_WriteAddressListToXml", New Object() {token, source, xw})
        token = CType(results(1),AuthenticationToken)
        ' Because xw is ByRef, the writer object sent is replaced by one deserialized from slot 2
        ' of the reply, so afterwards xw no longer refers to the instance the caller passed in.
        xw = CType(results(2),XmlTextWriter)
        ' The Boolean in slot 0 is returned only after both ByRef values have been written back;
        ' if Invoke throws, neither token nor xw is changed.
        Return CType(results(0),Boolean)
    End Function
    
End Class
