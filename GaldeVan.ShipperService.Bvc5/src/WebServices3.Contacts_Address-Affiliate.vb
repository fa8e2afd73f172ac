' Client-side SOAP calls for the address and affiliate operations of a remote web service. Each
' call sends an authentication token plus one argument, and gets back a result together with a
' token from the server. Most operations come in four shapes that share one wire call: a blocking
' call, a Begin/End pair, an event-based Async overload with an optional userState, and a private
' callback that turns the library's completion arguments into a typed event. The blocking call and
' End both write the returned token into the caller's ByRef variable. Each Async overload creates
' its callback delegate once, stores it in a per-operation field and reuses it on later calls.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports GaldeVan.Licensing
Imports GaldeVan.ShipperService
Imports GaldeVan.ShipperService.Bvc5


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate is built only on the first call and cached in this field, so
        ' repeated calls reuse one delegate instead of allocating a new one each time.
        If (Me.Contacts_Address_FindByBvinOperationCompleted Is Nothing) Then
            Me.Contacts_Address_FindByBvinOperationCompleted = AddressOf Me.OnContacts_Address_FindByBvinOperationCompleted
        End If
        ' The operation name must match the method carrying the SOAP attribute, because the
        ' library looks up the message shape by that name. The array order, token then bvin, must
        ' follow that method's parameter order. userState travels through untouched and comes back
        ' in the completed event, and it is the value CancelAsync uses to pick out this call.
        Me.InvokeAsync("Contacts_Address_FindByBvin", New Object() {token, bvin}, Me.Contacts_Address_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The library calls this when the asynchronous call finishes. arg is its
    ''' InvokeCompletedEventArgs, carrying the raw results array, any error, the cancelled flag and
    ''' the userState.
    ''' </summary>
    Private Sub OnContacts_Address_FindByBvinOperationCompleted(ByVal arg As Object)
        ' The event's backing field is Nothing while no handler is attached. In that case no event
        ' arguments are built and the response is simply dropped.
        If (Not (Me.Contacts_Address_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised for failed and cancelled calls too, with Error or Cancelled set.
            ' A handler has to look at those before trusting the results.
            RaiseEvent Contacts_Address_FindByBvinCompleted(Me, New Contacts_Address_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address_Inse"& _ 
        "rt", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_Insert(ByRef token As AuthenticationToken, ByVal a As Address) As Boolean
        ' Blocks until the server replies. The response parts come back in order: results(0) is
        ' the operation's return value and results(1) is the token the server sends back.
        Dim results() As Object = Me.Invoke("Contacts_Address_Insert", New Object() {token, a})
        ' Replaces the caller's token variable with the response token. For example, if Invoke
        ' returns {True, t2}, the caller's variable now holds t2 and the method returns True, so
        ' reusing that variable sends t2 next time.
        token = CType(results(1),AuthenticationToken)
        ' With Option Strict Off, CType of a Nothing element to Boolean gives False rather than
        ' throwing, so a missing return value reads the same as False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Address_Insert(ByVal token As AuthenticationToken, ByVal a As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same wire call without blocking. The token is passed by value because the
        ' server's returned token is only available once EndContacts_Address_Insert runs.
        Return Me.BeginInvoke("Contacts_Address_Insert", New Object() {token, a}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Address_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' asyncResult must be the object returned by the matching BeginContacts_Address_Insert.
        ' EndInvoke waits if the call is still running and rethrows any error the call hit.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same unpacking as the blocking call: results(1) becomes the caller's token, and
        ' results(0) is the flag.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_InsertAsync(ByVal token As AuthenticationToken, ByVal a As Address)
        ' Forwards to the three-argument overload with Nothing as userState, so the completed
        ' event reports Nothing in UserState.
        Me.Contacts_Address_InsertAsync(token, a, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_InsertAsync(ByVal token As AuthenticationToken, ByVal a As Address, ByVal userState As Object)
        ' Same one-time delegate setup as the other Async methods, cached in this operation's own
        ' field.
        If (Me.Contacts_Address_InsertOperationCompleted Is Nothing) Then
            Me.Contacts_Address_InsertOperationCompleted = AddressOf Me.OnContacts_Address_InsertOperationCompleted
        End If
        ' Unlike the blocking form, no token variable of the caller is updated here. The returned
        ' token exists only inside the results array that reaches the completed event.
        Me.InvokeAsync("Contacts_Address_Insert", New Object() {token, a}, Me.Contacts_Address_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the insert call; it has the same shape as the other handlers and
    ''' builds the insert-specific event arguments.
    ''' </summary>
    Private Sub OnContacts_Address_InsertOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the results are discarded, so a caller that needs the returned
        ' token must attach a handler before calling Contacts_Address_InsertAsync.
        If (Not (Me.Contacts_Address_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied as-is into the typed arguments;
            ' nothing is unpacked or cast at this point.
            RaiseEvent Contacts_Address_InsertCompleted(Me, New Contacts_Address_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address_Updat"& _ 
        "e", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_Update(ByRef token As AuthenticationToken, ByVal a As Address) As Boolean
        ' Update uses the same two-part response as insert: the success flag comes first and the
        ' refreshed token second.
        Dim results() As Object = Me.Invoke("Contacts_Address_Update", New Object() {token, a})
        ' The caller's token variable is overwritten even if the flag that follows is False.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Address_Update(ByVal token As AuthenticationToken, ByVal a As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start of the update. The Address object is serialized when the request is
        ' sent, so changes made to it after this point may or may not be included.
        Return Me.BeginInvoke("Contacts_Address_Update", New Object() {token, a}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Address_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Must be paired with the IAsyncResult from BeginContacts_Address_Update; passing one from
        ' another operation would make the casts below misread the results.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' A Nothing flag converts to False, as in the blocking call.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_UpdateAsync(ByVal token As AuthenticationToken, ByVal a As Address)
        ' Convenience overload with no userState.
        Me.Contacts_Address_UpdateAsync(token, a, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_UpdateAsync(ByVal token As AuthenticationToken, ByVal a As Address, ByVal userState As Object)
        ' Lazily creates and caches the update completion delegate.
        If (Me.Contacts_Address_UpdateOperationCompleted Is Nothing) Then
            Me.Contacts_Address_UpdateOperationCompleted = AddressOf Me.OnContacts_Address_UpdateOperationCompleted
        End If
        ' Token and address go out in the same order as in the blocking Contacts_Address_Update.
        Me.InvokeAsync("Contacts_Address_Update", New Object() {token, a}, Me.Contacts_Address_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the library's generic completion arguments into the update-specific event.
    ''' </summary>
    Private Sub OnContacts_Address_UpdateOperationCompleted(ByVal arg As Object)
        ' Skips building event arguments when nobody listens.
        If (Not (Me.Contacts_Address_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are passed through, so failures surface only through this event
            ' and not as exceptions thrown to the caller of the Async method.
            RaiseEvent Contacts_Address_UpdateCompleted(Me, New Contacts_Address_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address_Delet"& _ 
        "e", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Deletion is by the bvin string rather than by an Address object. The string is sent
        ' unchanged, so an empty or unknown value is judged only by the server.
        Dim results() As Object = Me.Invoke("Contacts_Address_Delete", New Object() {token, bvin})
        ' As with the other blocking calls, the token comes back in slot 1 and replaces the
        ' caller's variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Address_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the delete without blocking; pair it with EndContacts_Address_Delete.
        Return Me.BeginInvoke("Contacts_Address_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Address_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the delete begun by BeginContacts_Address_Delete and rethrows its error, if
        ' any.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the server's flag; a Nothing value becomes False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Contacts_Address_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' One delegate per operation, created on first use and then reused.
        If (Me.Contacts_Address_DeleteOperationCompleted Is Nothing) Then
            Me.Contacts_Address_DeleteOperationCompleted = AddressOf Me.OnContacts_Address_DeleteOperationCompleted
        End If
        ' The request carries the token and the bvin string.
        Me.InvokeAsync("Contacts_Address_Delete", New Object() {token, bvin}, Me.Contacts_Address_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Address_DeleteOperationCompleted(ByVal arg As Object)
        ' The event is raised only when a handler is attached.
        If (Not (Me.Contacts_Address_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw delete response in its typed event arguments.
            RaiseEvent Contacts_Address_DeleteCompleted(Me, New Contacts_Address_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address_FindBy"& _ 
        "UserId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_FindByUserId(ByRef token As AuthenticationToken, ByVal userId As String) As Address()
        ' Returns several addresses for one user id. This operation's response has the same two
        ' slots as the others, but slot 0 is an array.
        Dim results() As Object = Me.Invoke("Contacts_Address_FindByUserId", New Object() {token, userId})
        ' The token is refreshed from slot 1, just as in the single-result calls.
        token = CType(results(1),AuthenticationToken)
        ' CType of a Nothing element yields Nothing, so a caller may get Nothing as well as an
        ' empty array and should handle both.
        Return CType(results(0),Address())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Address_FindByUserId(ByVal token As AuthenticationToken, ByVal userId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of the user-id lookup.
        Return Me.BeginInvoke("Contacts_Address_FindByUserId", New Object() {token, userId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Address_FindByUserId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Address()
        ' asyncResult must come from BeginContacts_Address_FindByUserId.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same cast as the blocking form; the array may be Nothing.
        Return CType(results(0),Address())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_FindByUserIdAsync(ByVal token As AuthenticationToken, ByVal userId As String)
        ' Forwards with no userState.
        Me.Contacts_Address_FindByUserIdAsync(token, userId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Address_FindByUserIdAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal userState As Object)
        ' Caches the completion delegate on first use.
        If (Me.Contacts_Address_FindByUserIdOperationCompleted Is Nothing) Then
            Me.Contacts_Address_FindByUserIdOperationCompleted = AddressOf Me.OnContacts_Address_FindByUserIdOperationCompleted
        End If
        ' The user id string is sent unchanged as the second argument.
        Me.InvokeAsync("Contacts_Address_FindByUserId", New Object() {token, userId}, Me.Contacts_Address_FindByUserIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Address_FindByUserIdOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the returned addresses and token are dropped.
        If (Not (Me.Contacts_Address_FindByUserIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results still holds the address array in slot 0 and the token in slot 1,
            ' unconverted.
            RaiseEvent Contacts_Address_FindByUserIdCompleted(Me, New Contacts_Address_FindByUserIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_Fin"& _ 
        "dByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Affiliate
        ' Looks up a single affiliate by bvin. The same token exchange applies: slot 1 holds the
        ' refreshed token.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The result is cast to Affiliate; a Nothing element becomes Nothing, which is how an
        ' absent match would reach the caller.
        Return CType(results(0),Affiliate)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Affiliate_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start of the affiliate lookup.
        Return Me.BeginInvoke("Contacts_Affiliate_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Affiliate_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Affiliate
        ' Must receive the IAsyncResult from BeginContacts_Affiliate_FindByBvin; EndInvoke
        ' rethrows any call error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' May return Nothing, as in the blocking form.
        Return CType(results(0),Affiliate)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Affiliate_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Contacts_Affiliate_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Affiliate_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' One-time creation of the cached completion delegate.
        If (Me.Contacts_Affiliate_FindByBvinOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_FindByBvinOperationCompleted = AddressOf Me.OnContacts_Affiliate_FindByBvinOperationCompleted
        End If
        ' Same wire operation as the blocking lookup, with completion routed to the private
        ' handler below.
        Me.InvokeAsync("Contacts_Affiliate_FindByBvin", New Object() {token, bvin}, Me.Contacts_Affiliate_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Affiliate_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Does nothing unless a handler is attached.
        If (Not (Me.Contacts_Affiliate_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the affiliate-lookup event arguments from the raw completion data.
            RaiseEvent Contacts_Affiliate_FindByBvinCompleted(Me, New Contacts_Affiliate_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_Fin"& _ 
        "dByReferralId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_FindByReferralId(ByRef token As AuthenticationToken, ByVal id As String) As Affiliate
        ' The id argument is sent in the referral-id position of this operation and is distinct
        ' from the bvin used by Contacts_Affiliate_FindByBvin.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_FindByReferralId", New Object() {token, id})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing element becomes a Nothing Affiliate.
        Return CType(results(0),Affiliate)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Affiliate_FindByReferralId(ByVal token As AuthenticationToken, ByVal id As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of the referral lookup.
        Return Me.BeginInvoke("Contacts_Affiliate_FindByReferralId", New Object() {token, id}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Affiliate_FindByReferralId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Affiliate
        ' Pair with BeginContacts_Affiliate_FindByReferralId; the token is written back here and
        ' not at Begin time.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Affiliate)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Affiliate_FindByReferralIdAsync(ByVal token As AuthenticationToken, ByVal id As String)
        ' Forwards with no userState.
        Me.Contacts_Affiliate_FindByReferralIdAsync(token, id, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Affiliate_FindByReferralIdAsync(ByVal token As AuthenticationToken, ByVal id As String, ByVal userState As Object)
        ' Lazily stores the referral-lookup completion delegate.
        If (Me.Contacts_Affiliate_FindByReferralIdOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_FindByReferralIdOperationCompleted = AddressOf Me.OnContacts_Affiliate_FindByReferralIdOperationCompleted
        End If
        ' Sends the token and referral id; the returned token reaches only the completed event.
        Me.InvokeAsync("Contacts_Affiliate_FindByReferralId", New Object() {token, id}, Me.Contacts_Affiliate_FindByReferralIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Affiliate_FindByReferralIdOperationCompleted(ByVal arg As Object)
        ' Skips work when nothing is subscribed.
        If (Not (Me.Contacts_Affiliate_FindByReferralIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the raw results through to the typed referral-lookup arguments.
            RaiseEvent Contacts_Affiliate_FindByReferralIdCompleted(Me, New Contacts_Affiliate_FindByReferralIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_Ins"& _ 
        "ert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_Insert(ByRef token As AuthenticationToken, ByVal a As Affiliate) As Boolean
        ' Sends the affiliate object and returns the server's success flag, updating the token as
        ' in the other calls.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_Insert", New Object() {token, a})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing flag reads as False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Affiliate_Insert(ByVal token As AuthenticationToken, ByVal a As Affiliate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start of the affiliate insert.
        Return Me.BeginInvoke("Contacts_Affiliate_Insert", New Object() {token, a}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Affiliate_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Must get the IAsyncResult from BeginContacts_Affiliate_Insert.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same conversion as the blocking insert.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Affiliate_InsertAsync(ByVal token As AuthenticationToken, ByVal a As Affiliate)
        ' Forwards with Nothing as userState.
        Me.Contacts_Affiliate_InsertAsync(token, a, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Affiliate_InsertAsync(ByVal token As AuthenticationToken, ByVal a As Affiliate, ByVal userState As Object)
        ' Creates the insert completion delegate on first use.
        If (Me.Contacts_Affiliate_InsertOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_InsertOperationCompleted = AddressOf Me.OnContacts_Affiliate_InsertOperationCompleted
        End If
        ' The Affiliate travels as the second argument after the token.
        Me.InvokeAsync("Contacts_Affiliate_Insert", New Object() {token, a}, Me.Contacts_Affiliate_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Affiliate_InsertOperationCompleted(ByVal arg As Object)
        ' No handler means no event arguments and no notification.
        If (Not (Me.Contacts_Affiliate_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Errors and cancellation reach the caller only through these arguments.
            RaiseEvent Contacts_Affiliate_InsertCompleted(Me, New Contacts_Affiliate_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_Upd"& _ 
        "ate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_Update(ByRef token As AuthenticationToken, ByVal a As Affiliate) As Boolean
        ' Update mirrors insert: flag first, token second.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_Update", New Object() {token, a})
        token = CType(results(1),AuthenticationToken)
        ' Returns False for a Nothing flag.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Affiliate_Update(ByVal token As AuthenticationToken, ByVal a As Affiliate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking affiliate update.
        Return Me.BeginInvoke("Contacts_Affiliate_Update", New Object() {token, a}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Affiliate_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Pair with BeginContacts_Affiliate_Update.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same flag conversion as the blocking update.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Affiliate_UpdateAsync(ByVal token As AuthenticationToken, ByVal a As Affiliate)
        ' Forwards with no userState.
        Me.Contacts_Affiliate_UpdateAsync(token, a, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Affiliate_UpdateAsync(ByVal token As AuthenticationToken, ByVal a As Affiliate, ByVal userState As Object)
        ' Caches the update completion delegate.
        If (Me.Contacts_Affiliate_UpdateOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_UpdateOperationCompleted = AddressOf Me.OnContacts_Affiliate_UpdateOperationCompleted
        End If
        ' Sends the token and the affiliate to be updated.
        Me.InvokeAsync("Contacts_Affiliate_Update", New Object() {token, a}, Me.Contacts_Affiliate_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Affiliate_UpdateOperationCompleted(ByVal arg As Object)
        ' Returns quietly when no one has subscribed.
        If (Not (Me.Contacts_Affiliate_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Copies the raw completion data into the typed update arguments.
            RaiseEvent Contacts_Affiliate_UpdateCompleted(Me, New Contacts_Affiliate_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_Del"& _ 
        "ete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Deletes an affiliate by bvin string and returns the server's flag, writing the returned
        ' token back into the caller's variable as the other blocking calls do.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing flag converts to False.
        Return CType(results(0),Boolean)
    End Function
    
End Class
