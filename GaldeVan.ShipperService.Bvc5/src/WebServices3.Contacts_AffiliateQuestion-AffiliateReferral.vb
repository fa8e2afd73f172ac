' Wraps remote SOAP operations for affiliates, affiliate questions and affiliate referrals as
' client methods on the proxy class. Each method sends an authentication token plus an identifier,
' item or criteria object, and returns the service's reply. Operations appear in up to three
' forms: a blocking call through Invoke, a Begin/End pair over IAsyncResult, and an event-based
' form through InvokeAsync whose completion handler raises a matching Completed event. Every form
' unpacks a positional object array in which index 0 is the operation's return value and index 1
' is the token the service sends back, so the caller's token is replaced after each completed
' call. Each event-based operation lazily creates one completion delegate, kept in a field and
' reused across calls.
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Function BeginContacts_Affiliate_FindNotAssociatedUsers(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The operation name must match the web method the service exposes, and the argument array
        ' (token, then bvin) must follow that method's parameter order. Returns at once; because
        ' token is ByVal here, the refreshed token only reaches the caller through the matching
        ' End method.
        Return Me.BeginInvoke("Contacts_Affiliate_FindNotAssociatedUsers", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Affiliate_FindNotAssociatedUsers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount()
        ' EndInvoke waits for the request started by the matching Begin call and rethrows any
        ' exception it raised, such as a SoapException or a network error, so the casts below only
        ' run on a completed reply. Pass the IAsyncResult that
        ' BeginContacts_Affiliate_FindNotAssociatedUsers returned.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 holds the token the service returned; writing it into the ByRef parameter is how
        ' the Begin/End path hands the refreshed token back.
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the return value; CType passes Nothing through unchanged, so callers should
        ' allow for Nothing as well as an empty array.
        Return CType(results(0),UserAccount())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Affiliate_FindNotAssociatedUsersAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards a Nothing user state, so completion events raised for calls made through this
        ' overload cannot be told apart by UserState.
        Me.Contacts_Affiliate_FindNotAssociatedUsersAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Affiliate_FindNotAssociatedUsersAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate is built only on the first event-based call and reused
        ' afterwards, so later calls do not allocate a new one.
        If (Me.Contacts_Affiliate_FindNotAssociatedUsersOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_FindNotAssociatedUsersOperationCompleted = AddressOf Me.OnContacts_Affiliate_FindNotAssociatedUsersOperationCompleted
        End If
        ' InvokeAsync starts the request and returns immediately. On completion it calls the
        ' delegate above with an InvokeCompletedEventArgs, posted through the synchronization
        ' context that was current when the call began, so handlers started from a UI thread run
        ' on that thread. userState travels unchanged into the event arguments.
        Me.InvokeAsync("Contacts_Affiliate_FindNotAssociatedUsers", New Object() {token, bvin}, Me.Contacts_Affiliate_FindNotAssociatedUsersOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per finished event-based call, whether it succeeded, failed or was cancelled, and
    ''' turns the framework's generic completion arguments into this operation's own event.
    ''' </summary>
    Private Sub OnContacts_Affiliate_FindNotAssociatedUsersOperationCompleted(ByVal arg As Object)
        ' The event's backing delegate is Nothing when no handler is attached; in that case the
        ' result, including any error, is dropped without notice.
        If (Not (Me.Contacts_Affiliate_FindNotAssociatedUsersCompletedEvent) Is Nothing) Then
            ' InvokeAsync always hands its callback an InvokeCompletedEventArgs, so this cast
            ' matches what the framework supplies.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results carries the same positional array as the blocking path, with the return
            ' value first and the token second. It is passed along with Error, Cancelled and
            ' UserState so that handlers can check for failure before reading the result.
            RaiseEvent Contacts_Affiliate_FindNotAssociatedUsersCompleted(Me, New Contacts_Affiliate_FindNotAssociatedUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Affiliate_F"& _ 
        "indByUserId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Affiliate_FindByUserId(ByRef token As AuthenticationToken, ByVal bvin As String) As Affiliate()
        ' Invoke blocks until the reply arrives and throws on a SoapException or transport error,
        ' in which case the assignment below never runs and token keeps its old value. The
        ' argument array (token, bvin) must follow the web method's parameter order.
        Dim results() As Object = Me.Invoke("Contacts_Affiliate_FindByUserId", New Object() {token, bvin})
        ' Overwrites the caller's variable with the token the service returned, so later calls
        ' should pass this variable rather than an older copy.
        token = CType(results(1),AuthenticationToken)
        ' Returns index 0, the affiliates found for the given user id; a missing array comes back
        ' as Nothing.
        Return CType(results(0),Affiliate())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Affiliate_FindByUserId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the lookup above; the token is ByVal here and is only refreshed through
        ' EndContacts_Affiliate_FindByUserId.
        Return Me.BeginInvoke("Contacts_Affiliate_FindByUserId", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Affiliate_FindByUserId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Affiliate()
        ' Must receive the IAsyncResult from BeginContacts_Affiliate_FindByUserId; any exception
        ' from the remote call surfaces here rather than in the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Hands the returned token back through the ByRef parameter, matching what the blocking
        ' form does.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Affiliate())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Affiliate_FindByUserIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Nothing user state, as with the other two-argument overloads.
        Me.Contacts_Affiliate_FindByUserIdAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Affiliate_FindByUserIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily creates the delegate once per proxy instance; every later FindByUserIdAsync call
        ' reuses it.
        If (Me.Contacts_Affiliate_FindByUserIdOperationCompleted Is Nothing) Then
            Me.Contacts_Affiliate_FindByUserIdOperationCompleted = AddressOf Me.OnContacts_Affiliate_FindByUserIdOperationCompleted
        End If
        ' Completion flows to OnContacts_Affiliate_FindByUserIdOperationCompleted, which raises
        ' the Completed event on the caller's synchronization context.
        Me.InvokeAsync("Contacts_Affiliate_FindByUserId", New Object() {token, bvin}, Me.Contacts_Affiliate_FindByUserIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Affiliate_FindByUserIdOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the affiliates array and any error from this call are discarded.
        If (Not (Me.Contacts_Affiliate_FindByUserIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results keeps the array order from the request's reply: the Affiliate array at 0 and
            ' the returned token at 1.
            RaiseEvent Contacts_Affiliate_FindByUserIdCompleted(Me, New Contacts_Affiliate_FindByUserIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_AffiliateQu"& _ 
        "estion_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_AffiliateQuestion_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As AffiliateQuestion
        ' Same token-and-bvin request shape as the affiliate lookups, but the reply's index 0 is a
        ' single AffiliateQuestion rather than an array.
        Dim results() As Object = Me.Invoke("Contacts_AffiliateQuestion_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' A single object rather than an array; if the reply carries no question, CType yields
        ' Nothing, so callers must check before use.
        Return CType(results(0),AffiliateQuestion)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_AffiliateQuestion_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the question lookup; pair it with EndContacts_AffiliateQuestion_FindByBvin
        ' to collect both the question and the refreshed token.
        Return Me.BeginInvoke("Contacts_AffiliateQuestion_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_AffiliateQuestion_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As AffiliateQuestion
        ' Rethrows any error from the remote call before the casts run.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),AffiliateQuestion)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_AffiliateQuestion_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Uses a Nothing user state.
        Me.Contacts_AffiliateQuestion_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_AffiliateQuestion_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delegate is built on first use only.
        If (Me.Contacts_AffiliateQuestion_FindByBvinOperationCompleted Is Nothing) Then
            Me.Contacts_AffiliateQuestion_FindByBvinOperationCompleted = AddressOf Me.OnContacts_AffiliateQuestion_FindByBvinOperationCompleted
        End If
        ' The arguments are packed in the same order as the blocking call, so the service sees an
        ' identical request.
        Me.InvokeAsync("Contacts_AffiliateQuestion_FindByBvin", New Object() {token, bvin}, Me.Contacts_AffiliateQuestion_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_AffiliateQuestion_FindByBvinOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the looked-up question is lost.
        If (Not (Me.Contacts_AffiliateQuestion_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_AffiliateQuestion_FindByBvinCompleted(Me, New Contacts_AffiliateQuestion_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_AffiliateQue"& _ 
        "stion_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_AffiliateQuestion_FindAll(ByRef token As AuthenticationToken) As AffiliateQuestion()
        ' Only the token is sent, so the request array has one element, yet the reply still has
        ' two: for example {questions, newToken}, because the ByRef token is echoed back after the
        ' return value.
        Dim results() As Object = Me.Invoke("Contacts_AffiliateQuestion_FindAll", New Object() {token})
        ' Even with no other parameters, index 1 is the returned token, not part of the result
        ' list.
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the full set of questions; it may be Nothing if the reply carries no array.
        Return CType(results(0),AffiliateQuestion())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_AffiliateQuestion_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The object array carries only the token, matching the single-parameter web method.
        Return Me.BeginInvoke("Contacts_AffiliateQuestion_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_AffiliateQuestion_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As AffiliateQuestion()
        ' Unpacks the same two-slot array as the blocking FindAll.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),AffiliateQuestion())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_AffiliateQuestion_FindAllAsync(ByVal token As AuthenticationToken)
        ' Forwards a Nothing user state to the full overload.
        Me.Contacts_AffiliateQuestion_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_AffiliateQuestion_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Same lazy creation of the completion delegate as the other operations.
        If (Me.Contacts_AffiliateQuestion_FindAllOperationCompleted Is Nothing) Then
            Me.Contacts_AffiliateQuestion_FindAllOperationCompleted = AddressOf Me.OnContacts_AffiliateQuestion_FindAllOperationCompleted
        End If
        ' The token alone is sent; the returned question list reaches handlers through the
        ' Completed event.
        Me.InvokeAsync("Contacts_AffiliateQuestion_FindAll", New Object() {token}, Me.Contacts_AffiliateQuestion_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_AffiliateQuestion_FindAllOperationCompleted(ByVal arg As Object)
        ' The question list is only delivered if a handler is attached.
        If (Not (Me.Contacts_AffiliateQuestion_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_AffiliateQuestion_FindAllCompleted(Me, New Contacts_AffiliateQuestion_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_AffiliateQue"& _ 
        "stion_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_AffiliateQuestion_Insert(ByRef token As AuthenticationToken, ByVal item As AffiliateQuestion) As Boolean
        ' Sends the whole AffiliateQuestion to be stored. A reply of {True, newToken} makes this
        ' return True and replace token; an error throws before either assignment.
        Dim results() As Object = Me.Invoke("Contacts_AffiliateQuestion_Insert", New Object() {token, item})
        token = CType(results(1),AuthenticationToken)
        ' CType of Nothing to Boolean gives False, so an absent return value would read the same
        ' as a refused insert.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_AffiliateQuestion_Insert(ByVal token As AuthenticationToken, ByVal item As AffiliateQuestion, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the insert; its success flag and the refreshed token come only from
        ' EndContacts_AffiliateQuestion_Insert.
        Return Me.BeginInvoke("Contacts_AffiliateQuestion_Insert", New Object() {token, item}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_AffiliateQuestion_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the insert to finish and rethrows its error, if any.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the service's success flag from index 0.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_AffiliateQuestion_InsertAsync(ByVal token As AuthenticationToken, ByVal item As AffiliateQuestion)
        ' Uses a Nothing user state, so concurrent inserts made through this overload share the
        ' same UserState.
        Me.Contacts_AffiliateQuestion_InsertAsync(token, item, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_AffiliateQuestion_InsertAsync(ByVal token As AuthenticationToken, ByVal item As AffiliateQuestion, ByVal userState As Object)
        ' Lazily creates the insert completion delegate.
        If (Me.Contacts_AffiliateQuestion_InsertOperationCompleted Is Nothing) Then
            Me.Contacts_AffiliateQuestion_InsertOperationCompleted = AddressOf Me.OnContacts_AffiliateQuestion_InsertOperationCompleted
        End If
        ' The item is serialized with the request at start time, so the request reflects the
        ' object's state when this call is made.
        Me.InvokeAsync("Contacts_AffiliateQuestion_Insert", New Object() {token, item}, Me.Contacts_AffiliateQuestion_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_AffiliateQuestion_InsertOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the insert's outcome and any error are not reported.
        If (Not (Me.Contacts_AffiliateQuestion_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_AffiliateQuestion_InsertCompleted(Me, New Contacts_AffiliateQuestion_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_AffiliateQue"& _ 
        "stion_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_AffiliateQuestion_Update(ByRef token As AuthenticationToken, ByVal item As AffiliateQuestion) As Boolean
        ' Sends the full question object; the Boolean at index 0 is the service's report of
        ' whether the update took effect.
        Dim results() As Object = Me.Invoke("Contacts_AffiliateQuestion_Update", New Object() {token, item})
        token = CType(results(1),AuthenticationToken)
        ' Returns False if index 0 is Nothing, the same as an explicit False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_AffiliateQuestion_Update(ByVal token As AuthenticationToken, ByVal item As AffiliateQuestion, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Pair with EndContacts_AffiliateQuestion_Update using the IAsyncResult returned here.
        Return Me.BeginInvoke("Contacts_AffiliateQuestion_Update", New Object() {token, item}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_AffiliateQuestion_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows errors from the update before the results are read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_AffiliateQuestion_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As AffiliateQuestion)
        ' Nothing user state.
        Me.Contacts_AffiliateQuestion_UpdateAsync(token, item, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_AffiliateQuestion_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As AffiliateQuestion, ByVal userState As Object)
        ' The delegate is created once and reused.
        If (Me.Contacts_AffiliateQuestion_UpdateOperationCompleted Is Nothing) Then
            Me.Contacts_AffiliateQuestion_UpdateOperationCompleted = AddressOf Me.OnContacts_AffiliateQuestion_UpdateOperationCompleted
        End If
        ' Sends the token and item in the same order as the blocking Update.
        Me.InvokeAsync("Contacts_AffiliateQuestion_Update", New Object() {token, item}, Me.Contacts_AffiliateQuestion_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_AffiliateQuestion_UpdateOperationCompleted(ByVal arg As Object)
        ' The success flag reaches callers only if a handler is attached.
        If (Not (Me.Contacts_AffiliateQuestion_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_AffiliateQuestion_UpdateCompleted(Me, New Contacts_AffiliateQuestion_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_AffiliateQue"& _ 
        "stion_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_AffiliateQuestion_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Identifies the question to remove by its bvin alone; the Boolean at index 0 reports
        ' whether the service deleted it.
        Dim results() As Object = Me.Invoke("Contacts_AffiliateQuestion_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_AffiliateQuestion_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Start of the asynchronous delete; collect the result with
        ' EndContacts_AffiliateQuestion_Delete.
        Return Me.BeginInvoke("Contacts_AffiliateQuestion_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_AffiliateQuestion_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for completion and rethrows any remote error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_AffiliateQuestion_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Nothing user state.
        Me.Contacts_AffiliateQuestion_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_AffiliateQuestion_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily creates the delete completion delegate.
        If (Me.Contacts_AffiliateQuestion_DeleteOperationCompleted Is Nothing) Then
            Me.Contacts_AffiliateQuestion_DeleteOperationCompleted = AddressOf Me.OnContacts_AffiliateQuestion_DeleteOperationCompleted
        End If
        ' Sends token and bvin in the web method's parameter order.
        Me.InvokeAsync("Contacts_AffiliateQuestion_Delete", New Object() {token, bvin}, Me.Contacts_AffiliateQuestion_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_AffiliateQuestion_DeleteOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the delete outcome is dropped.
        If (Not (Me.Contacts_AffiliateQuestion_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_AffiliateQuestion_DeleteCompleted(Me, New Contacts_AffiliateQuestion_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_AffiliateRef"& _ 
        "erral_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_AffiliateReferral_Insert(ByRef token As AuthenticationToken, ByVal item As AffiliateReferral) As Boolean
        ' Stores a referral record; returns the service's success flag and refreshes token the
        ' same way the question insert does.
        Dim results() As Object = Me.Invoke("Contacts_AffiliateReferral_Insert", New Object() {token, item})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_AffiliateReferral_Insert(ByVal token As AuthenticationToken, ByVal item As AffiliateReferral, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the referral insert; the token is refreshed only through the End method.
        Return Me.BeginInvoke("Contacts_AffiliateReferral_Insert", New Object() {token, item}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_AffiliateReferral_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any remote error before unpacking.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_AffiliateReferral_InsertAsync(ByVal token As AuthenticationToken, ByVal item As AffiliateReferral)
        ' Nothing user state.
        Me.Contacts_AffiliateReferral_InsertAsync(token, item, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_AffiliateReferral_InsertAsync(ByVal token As AuthenticationToken, ByVal item As AffiliateReferral, ByVal userState As Object)
        ' Lazily creates the referral-insert completion delegate.
        If (Me.Contacts_AffiliateReferral_InsertOperationCompleted Is Nothing) Then
            Me.Contacts_AffiliateReferral_InsertOperationCompleted = AddressOf Me.OnContacts_AffiliateReferral_InsertOperationCompleted
        End If
        ' The item is serialized when the call starts.
        Me.InvokeAsync("Contacts_AffiliateReferral_Insert", New Object() {token, item}, Me.Contacts_AffiliateReferral_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_AffiliateReferral_InsertOperationCompleted(ByVal arg As Object)
        ' The insert result is reported only to attached handlers.
        If (Not (Me.Contacts_AffiliateReferral_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_AffiliateReferral_InsertCompleted(Me, New Contacts_AffiliateReferral_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_AffiliateRef"& _ 
        "erral_FindByCriteria", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_AffiliateReferral_FindByCriteria(ByRef token As AuthenticationToken, ByVal item As AffiliateReferralSearchCriteria) As AffiliateReferral()
        ' The criteria object is sent as the item argument; the service decides which referrals
        ' match, and index 0 holds those referrals.
        Dim results() As Object = Me.Invoke("Contacts_AffiliateReferral_FindByCriteria", New Object() {token, item})
        token = CType(results(1),AuthenticationToken)
        ' May be Nothing if the reply carries no array.
        Return CType(results(0),AffiliateReferral())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_AffiliateReferral_FindByCriteria(ByVal token As AuthenticationToken, ByVal item As AffiliateReferralSearchCriteria, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the criteria search; the token is refreshed only when
        ' EndContacts_AffiliateReferral_FindByCriteria runs.
        Return Me.BeginInvoke("Contacts_AffiliateReferral_FindByCriteria", New Object() {token, item}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_AffiliateReferral_FindByCriteria(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As AffiliateReferral()
        ' Waits for the search and rethrows its error, if any.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 is the refreshed token, written back through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        ' Returns the matching referrals from index 0.
        Return CType(results(0),AffiliateReferral())
    End Function
    
End Class
