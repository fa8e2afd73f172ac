' Calls a remote SOAP web service's contact operations, which add, change, find and delete
' manufacturers and find and delete mailing-list members. Most operations come in three calling
' styles: a blocking call, a Begin/End pair, and event-based Async overloads. All three hand the
' same operation name and ordered argument array to the inherited SoapHttpClientProtocol
' machinery. Every request carries the authentication token. The blocking and End forms overwrite
' the caller's token variable with the copy the service sends back, so that copy is what the next
' call should use. The event-based forms lazily cache one completion delegate per operation and
' surface the raw reply through a matching Completed event.
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' The attribute maps this method to the remote operation's SOAP action and namespaces. Literal
    ''' use with wrapped style sends the parameters as child elements of one wrapper element named
    ''' after the operation. Invoke finds this attributed method by the name string it is given, so
    ''' that string must stay equal to the method's name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingListMe"& _ 
        "mber_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingListMember_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Invoke serializes token and bvin in that order and blocks until the response arrives. A
        ' SOAP fault is thrown as an exception, so the lines below run only when the service
        ' answered normally.
        Dim results() As Object = Me.Invoke("Contacts_MailingListMember_Delete", New Object() {token, bvin})
        ' The reply array holds the return value first, then every ByRef parameter in declaration
        ' order. token is the only ByRef parameter, so index 1 is the service's token, and it
        ' replaces the caller's variable.
        token = CType(results(1),AuthenticationToken)
        ' CType unboxes the reply; if the return element came back as Nothing, Visual Basic
        ' converts it to False rather than throwing.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking. token is ByVal here because the refreshed token
    ''' only becomes available from the matching End call. The service reply triggers callback, and
    ''' IAsyncResult.AsyncState returns asyncState.
    ''' </summary>
    Public Function BeginContacts_MailingListMember_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_MailingListMember_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Needs the IAsyncResult returned by BeginContacts_MailingListMember_Delete. EndInvoke waits
    ''' if the request is still running and rethrows any transport or SOAP error at this point.
    ''' </summary>
    Public Function EndContacts_MailingListMember_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same layout as the blocking form: index 0 is the Boolean reply and index 1 is the
        ' refreshed token, written back through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so a Completed handler cannot tell apart concurrent calls of
    ''' this operation by their user state.
    ''' </summary>
    Public Overloads Sub Contacts_MailingListMember_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_MailingListMember_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form. Nothing is returned; the reply, including the service's token, reaches the
    ''' caller only through the Contacts_MailingListMember_DeleteCompleted event arguments built
    ''' from the raw results.
    ''' </summary>
    Public Overloads Sub Contacts_MailingListMember_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate is created on first use and then reused. It is shared by every
        ' async call of this operation on this instance, so a new delegate is not allocated per
        ' call.
        If (Me.Contacts_MailingListMember_DeleteOperationCompleted Is Nothing) Then
            Me.Contacts_MailingListMember_DeleteOperationCompleted = AddressOf Me.OnContacts_MailingListMember_DeleteOperationCompleted
        End If
        ' InvokeAsync records the caller's synchronization context, so the completion delegate,
        ' and therefore the event, runs in that context, for example on a UI thread. userState
        ' passes through to the event arguments unchanged.
        Me.InvokeAsync("Contacts_MailingListMember_Delete", New Object() {token, bvin}, Me.Contacts_MailingListMember_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Bridges the untyped completion delegate to the typed event; arg is the
    ''' InvokeCompletedEventArgs that InvokeAsync supplies.
    ''' </summary>
    Private Sub OnContacts_MailingListMember_DeleteOperationCompleted(ByVal arg As Object)
        ' Contacts_MailingListMember_DeleteCompletedEvent is the hidden delegate field Visual
        ' Basic generates for the event. When no handler is attached, no event arguments are built
        ' and the reply, including any error, goes unreported.
        If (Not (Me.Contacts_MailingListMember_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged. When Error is set
            ' or the call was cancelled, Results may be Nothing, so handlers should check Error
            ' and Cancelled before reading the reply.
            RaiseEvent Contacts_MailingListMember_DeleteCompleted(Me, New Contacts_MailingListMember_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same wrapped, literal mapping for a lookup that sends the bvin argument with the token and
    ''' gets back an array of MailingListMember objects.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingListMe"& _ 
        "mber_FindByListId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingListMember_FindByListId(ByRef token As AuthenticationToken, ByVal bvin As String) As MailingListMember()
        ' The reply layout is unchanged by the array return type: index 0 is the member array and
        ' index 1 is the token.
        Dim results() As Object = Me.Invoke("Contacts_MailingListMember_FindByListId", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' CType on an array keeps a Nothing reply as Nothing instead of converting it to an empty
        ' array, so callers should handle both Nothing and zero elements before iterating.
        Return CType(results(0),MailingListMember())
    End Function
    
    ''' <summary>
    ''' Pair this with EndContacts_MailingListMember_FindByListId; in the Begin/End style, that End
    ''' call is the only place the refreshed token comes back.
    ''' </summary>
    Public Function BeginContacts_MailingListMember_FindByListId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_MailingListMember_FindByListId", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndContacts_MailingListMember_FindByListId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As MailingListMember()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),MailingListMember())
    End Function
    
    Public Overloads Sub Contacts_MailingListMember_FindByListIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_MailingListMember_FindByListIdAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy delegate caching and context capture as the delete operation, but through this
    ''' operation's own field and event, so its handlers never receive another operation's replies.
    ''' </summary>
    Public Overloads Sub Contacts_MailingListMember_FindByListIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Contacts_MailingListMember_FindByListIdOperationCompleted Is Nothing) Then
            Me.Contacts_MailingListMember_FindByListIdOperationCompleted = AddressOf Me.OnContacts_MailingListMember_FindByListIdOperationCompleted
        End If
        Me.InvokeAsync("Contacts_MailingListMember_FindByListId", New Object() {token, bvin}, Me.Contacts_MailingListMember_FindByListIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_MailingListMember_FindByListIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_MailingListMember_FindByListIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_MailingListMember_FindByListIdCompleted(Me, New Contacts_MailingListMember_FindByListIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike the bvin-based delete, this operation identifies the member by Email and ListID. Both
    ''' follow token in the request, in that order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingListMe"& _ 
        "mber_DeleteByEmail", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingListMember_DeleteByEmail(ByRef token As AuthenticationToken, ByVal Email As String, ByVal ListID As String) As Boolean
        ' Three values go out, but only token is ByRef, so the reply still has two entries. For
        ' example, arguments (token, email, listId) come back as {True, newToken}, giving True at
        ' index 0 and newToken at index 1.
        Dim results() As Object = Me.Invoke("Contacts_MailingListMember_DeleteByEmail", New Object() {token, Email, ListID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The argument array must list Email and ListID in the same order as the blocking call,
    ''' because array positions are matched to the parameter positions of the attributed method.
    ''' </summary>
    Public Function BeginContacts_MailingListMember_DeleteByEmail(ByVal token As AuthenticationToken, ByVal Email As String, ByVal ListID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_MailingListMember_DeleteByEmail", New Object() {token, Email, ListID}, callback, asyncState)
    End Function
    
    Public Function EndContacts_MailingListMember_DeleteByEmail(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_MailingListMember_DeleteByEmailAsync(ByVal token As AuthenticationToken, ByVal Email As String, ByVal ListID As String)
        Me.Contacts_MailingListMember_DeleteByEmailAsync(token, Email, ListID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same event pattern, with both Email and ListID forwarded in request order behind the token.
    ''' </summary>
    Public Overloads Sub Contacts_MailingListMember_DeleteByEmailAsync(ByVal token As AuthenticationToken, ByVal Email As String, ByVal ListID As String, ByVal userState As Object)
        If (Me.Contacts_MailingListMember_DeleteByEmailOperationCompleted Is Nothing) Then
            Me.Contacts_MailingListMember_DeleteByEmailOperationCompleted = AddressOf Me.OnContacts_MailingListMember_DeleteByEmailOperationCompleted
        End If
        Me.InvokeAsync("Contacts_MailingListMember_DeleteByEmail", New Object() {token, Email, ListID}, Me.Contacts_MailingListMember_DeleteByEmailOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_MailingListMember_DeleteByEmailOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_MailingListMember_DeleteByEmailCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_MailingListMember_DeleteByEmailCompleted(Me, New Contacts_MailingListMember_DeleteByEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up one manufacturer by bvin. The reply is a single Manufacturer object rather than an
    ''' array.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufacturer_F"& _ 
        "indByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Manufacturer
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' A reference-type CType leaves a Nothing reply as Nothing instead of throwing, so callers
        ' must test the result before using it.
        Return CType(results(0),Manufacturer)
    End Function
    
    ''' <summary>
    ''' The argument order token, bvin must match the blocking method, since the attributed method's
    ''' parameters drive serialization.
    ''' </summary>
    Public Function BeginContacts_Manufacturer_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Manufacturer_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Manufacturer_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Manufacturer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Manufacturer)
    End Function
    
    Public Overloads Sub Contacts_Manufacturer_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_Manufacturer_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Manufacturer_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Contacts_Manufacturer_FindByBvinOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_FindByBvinOperationCompleted = AddressOf Me.OnContacts_Manufacturer_FindByBvinOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Manufacturer_FindByBvin", New Object() {token, bvin}, Me.Contacts_Manufacturer_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Manufacturer_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Manufacturer_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Manufacturer_FindByBvinCompleted(Me, New Contacts_Manufacturer_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Insert sends the whole Manufacturer object, which the XML serializer writes out from its
    ''' public members. The Boolean reply is the service's own outcome flag; SOAP faults arrive as
    ''' exceptions instead.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufacturer_I"& _ 
        "nsert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_Insert(ByRef token As AuthenticationToken, ByVal m As Manufacturer) As Boolean
        ' m is ByVal and does not appear in the reply array, so nothing the service does to the
        ' manufacturer flows back into m. Only token returns at index 1.
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_Insert", New Object() {token, m})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_Manufacturer_Insert(ByVal token As AuthenticationToken, ByVal m As Manufacturer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Manufacturer_Insert", New Object() {token, m}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Completes the insert begun by BeginContacts_Manufacturer_Insert. It returns the service's
    ''' Boolean and refreshes the caller's token.
    ''' </summary>
    Public Function EndContacts_Manufacturer_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_Manufacturer_InsertAsync(ByVal token As AuthenticationToken, ByVal m As Manufacturer)
        Me.Contacts_Manufacturer_InsertAsync(token, m, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy delegate and captured-context dispatch, using the insert operation's own field and
    ''' event.
    ''' </summary>
    Public Overloads Sub Contacts_Manufacturer_InsertAsync(ByVal token As AuthenticationToken, ByVal m As Manufacturer, ByVal userState As Object)
        If (Me.Contacts_Manufacturer_InsertOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_InsertOperationCompleted = AddressOf Me.OnContacts_Manufacturer_InsertOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Manufacturer_Insert", New Object() {token, m}, Me.Contacts_Manufacturer_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Manufacturer_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Manufacturer_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Manufacturer_InsertCompleted(Me, New Contacts_Manufacturer_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Update takes the same arguments (token, Manufacturer) and gives the same Boolean reply as
    ''' Insert; only the operation name and SOAP action differ.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufacturer_U"& _ 
        "pdate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_Update(ByRef token As AuthenticationToken, ByVal m As Manufacturer) As Boolean
        ' As with Insert, m is not written back; only the token comes back through index 1.
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_Update", New Object() {token, m})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_Manufacturer_Update(ByVal token As AuthenticationToken, ByVal m As Manufacturer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Manufacturer_Update", New Object() {token, m}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Manufacturer_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_Manufacturer_UpdateAsync(ByVal token As AuthenticationToken, ByVal m As Manufacturer)
        Me.Contacts_Manufacturer_UpdateAsync(token, m, Nothing)
    End Sub
    
    ''' <summary>
    ''' Async update follows the same pattern, so a handler attached to the insert event will not
    ''' see update replies.
    ''' </summary>
    Public Overloads Sub Contacts_Manufacturer_UpdateAsync(ByVal token As AuthenticationToken, ByVal m As Manufacturer, ByVal userState As Object)
        If (Me.Contacts_Manufacturer_UpdateOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_UpdateOperationCompleted = AddressOf Me.OnContacts_Manufacturer_UpdateOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Manufacturer_Update", New Object() {token, m}, Me.Contacts_Manufacturer_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Manufacturer_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Manufacturer_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Manufacturer_UpdateCompleted(Me, New Contacts_Manufacturer_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Deletes a manufacturer by bvin and returns the same two-entry reply as the mailing-list
    ''' member delete.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufacturer_D"& _ 
        "elete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_Manufacturer_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Manufacturer_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' index 0 is the Boolean reply and index 1 is the token, as in every End method here.
    ''' </summary>
    Public Function EndContacts_Manufacturer_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_Manufacturer_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_Manufacturer_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Manufacturer_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Contacts_Manufacturer_DeleteOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_DeleteOperationCompleted = AddressOf Me.OnContacts_Manufacturer_DeleteOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Manufacturer_Delete", New Object() {token, bvin}, Me.Contacts_Manufacturer_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Manufacturer_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Manufacturer_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Manufacturer_DeleteCompleted(Me, New Contacts_Manufacturer_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' FindAll sends nothing but the token, so the wrapper element in the request carries a single
    ''' child.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufacturer_F"& _ 
        "indAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_FindAll(ByRef token As AuthenticationToken) As Manufacturer()
        ' With a single input, index 1 is still the token: the reply layout depends on which
        ' parameters are ByRef, not on how many values are sent.
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The manufacturer array may be Nothing or empty, and callers must handle both.
        Return CType(results(0),Manufacturer())
    End Function
    
    ''' <summary>
    ''' Begin half of FindAll. callback and asyncState are the only extra arguments because the
    ''' operation has no other inputs.
    ''' </summary>
    Public Function BeginContacts_Manufacturer_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Manufacturer_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Manufacturer_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Manufacturer()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Manufacturer())
    End Function
    
    ''' <summary>
    ''' Shortest overload: only the token, with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Contacts_Manufacturer_FindAllAsync(ByVal token As AuthenticationToken)
        Me.Contacts_Manufacturer_FindAllAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same delegate caching and captured-context completion as the other async operations, using
    ''' the FindAll field and event.
    ''' </summary>
    Public Overloads Sub Contacts_Manufacturer_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Contacts_Manufacturer_FindAllOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_FindAllOperationCompleted = AddressOf Me.OnContacts_Manufacturer_FindAllOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Manufacturer_FindAll", New Object() {token}, Me.Contacts_Manufacturer_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Contacts_Manufacturer_FindAllCompleted only when a handler is attached; otherwise the
    ''' reply is discarded.
    ''' </summary>
    Private Sub OnContacts_Manufacturer_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Manufacturer_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Manufacturer_FindAllCompleted(Me, New Contacts_Manufacturer_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Filtered variant of FindAll. filter is sent as a plain string, and its syntax and meaning
    ''' are decided by the service, not checked by this client.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufacturer_F"& _ 
        "indAllWithFilter", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_FindAllWithFilter(ByRef token As AuthenticationToken, ByVal filter As String) As Manufacturer()
        ' Same reply layout as FindAll: the manufacturer array at index 0 and the refreshed token
        ' at index 1.
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_FindAllWithFilter", New Object() {token, filter})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Manufacturer())
    End Function
    
    ''' <summary>
    ''' Begin half of the filtered lookup. token comes before filter, in the same order as the
    ''' blocking call, so the arguments map to the right parameters.
    ''' </summary>
    Public Function BeginContacts_Manufacturer_FindAllWithFilter(ByVal token As AuthenticationToken, ByVal filter As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Manufacturer_FindAllWithFilter", New Object() {token, filter}, callback, asyncState)
    End Function
    
End Class
