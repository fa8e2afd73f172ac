' Generated-style SOAP client proxy for the contact-us question and drop-ship notification
' operations of a remote web service, plus the event-based call for affiliate-referral search.
' Each operation comes in up to three calling styles, all routed through the
' SoapHttpClientProtocol base class: a blocking call through Invoke, a Begin/End pair through
' BeginInvoke and EndInvoke, and an event-based call through InvokeAsync. The event-based style
' shares per-operation delegate fields, created lazily on first use, whose handlers raise the
' matching Completed event. Every operation sends an AuthenticationToken first, and the blocking
' and End forms write the token the service returns back into the caller's ByRef variable.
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
    ''' Convenience overload that forwards with Nothing as userState, so the completion event gets
    ''' no caller state to tell concurrent searches apart.
    ''' </summary>
    Public Overloads Sub Contacts_AffiliateReferral_FindByCriteriaAsync(ByVal token As AuthenticationToken, ByVal item As AffiliateReferralSearchCriteria)
        Me.Contacts_AffiliateReferral_FindByCriteriaAsync(token, item, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the search without blocking; the result reaches the caller only through the
    ''' Contacts_AffiliateReferral_FindByCriteriaCompleted event, raised on the synchronization
    ''' context that was current when this method ran.
    ''' </summary>
    Public Overloads Sub Contacts_AffiliateReferral_FindByCriteriaAsync(ByVal token As AuthenticationToken, ByVal item As AffiliateReferralSearchCriteria, ByVal userState As Object)
        ' The callback delegate is built once and cached in the field, so repeated calls reuse the
        ' same delegate instead of allocating a new one each time.
        If (Me.Contacts_AffiliateReferral_FindByCriteriaOperationCompleted Is Nothing) Then
            Me.Contacts_AffiliateReferral_FindByCriteriaOperationCompleted = AddressOf Me.OnContacts_AffiliateReferral_FindByCriteriaOperationCompleted
        End If
        ' InvokeAsync tracks the call by userState; that same object can be passed to CancelAsync,
        ' and the base class rejects a userState that a still-pending call already uses.
        Me.InvokeAsync("Contacts_AffiliateReferral_FindByCriteria", New Object() {token, item}, Me.Contacts_AffiliateReferral_FindByCriteriaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback that the base class hands back through InvokeAsync; it turns the generic
    ''' completion data into the operation-specific event arguments.
    ''' </summary>
    Private Sub OnContacts_AffiliateReferral_FindByCriteriaOperationCompleted(ByVal arg As Object)
        ' With no subscribers the outcome is dropped silently, and so is any Error, so callers of
        ' the Async methods must attach a handler first.
        If (Not (Me.Contacts_AffiliateReferral_FindByCriteriaCompletedEvent) Is Nothing) Then
            ' The base class passes an InvokeCompletedEventArgs as the Object argument, which is
            ' why this direct cast holds.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged, so a fault on the
            ' server surfaces here as Error and not as a thrown exception.
            RaiseEvent Contacts_AffiliateReferral_FindByCriteriaCompleted(Me, New Contacts_AffiliateReferral_FindByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The attribute fixes the SOAP action, both XML namespaces, literal serialization and wrapped
    ''' parameters; editing any of them changes the message sent on the wire for this operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_ContactUsQuest"& _ 
        "ion_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_ContactUsQuestion_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ContactUsQuestion
        ' Invoke blocks until the response arrives and throws on a SOAP fault or transport
        ' failure, so on error the lines below never run and the caller's token stays as it was.
        Dim results() As Object = Me.Invoke("Contacts_ContactUsQuestion_FindByBvin", New Object() {token, bvin})
        ' Invoke returns the return value first, followed by the ByRef parameters in order; for a
        ' response of {question, token} the token is at index 1 and replaces the caller's token.
        token = CType(results(1),AuthenticationToken)
        ' The question is read from index 0; the cast yields Nothing when the service returns no
        ' element for the given bvin.
        Return CType(results(0),ContactUsQuestion)
    End Function
    
    ''' <summary>
    ''' Starts the lookup and returns at once; the caller must later pass the returned IAsyncResult
    ''' to EndContacts_ContactUsQuestion_FindByBvin to collect the result and the refreshed token.
    ''' </summary>
    Public Function BeginContacts_ContactUsQuestion_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_ContactUsQuestion_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Completes a call begun by BeginContacts_ContactUsQuestion_FindByBvin; the token comes back
    ''' only here, because the Begin method takes it ByVal.
    ''' </summary>
    Public Function EndContacts_ContactUsQuestion_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ContactUsQuestion
        ' EndInvoke waits for the call if it is still running and rethrows any fault raised during
        ' it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ContactUsQuestion)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Contacts_ContactUsQuestion_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_ContactUsQuestion_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based lookup; the refreshed token is not written back to the caller here and is
    ''' available only inside the results passed to the completion event.
    ''' </summary>
    Public Overloads Sub Contacts_ContactUsQuestion_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Contacts_ContactUsQuestion_FindByBvinOperationCompleted Is Nothing) Then
            Me.Contacts_ContactUsQuestion_FindByBvinOperationCompleted = AddressOf Me.OnContacts_ContactUsQuestion_FindByBvinOperationCompleted
        End If
        ' The delegate field is passed as the callback, so completion always goes through
        ' OnContacts_ContactUsQuestion_FindByBvinOperationCompleted.
        Me.InvokeAsync("Contacts_ContactUsQuestion_FindByBvin", New Object() {token, bvin}, Me.Contacts_ContactUsQuestion_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Contacts_ContactUsQuestion_FindByBvinCompleted only when a handler is attached;
    ''' otherwise the response is discarded.
    ''' </summary>
    Private Sub OnContacts_ContactUsQuestion_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_ContactUsQuestion_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_ContactUsQuestion_FindByBvinCompleted(Me, New Contacts_ContactUsQuestion_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same binding settings as the other operations; only the action name differs, and the request
    ''' carries the token alone.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_ContactUsQuest"& _ 
        "ion_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_ContactUsQuestion_FindAll(ByRef token As AuthenticationToken) As ContactUsQuestion()
        ' The only parameter sent is the token, so the service decides which questions come back.
        Dim results() As Object = Me.Invoke("Contacts_ContactUsQuestion_FindAll", New Object() {token})
        ' The token is again the first ByRef parameter, so for a response of {questions, token} it
        ' sits at index 1.
        token = CType(results(1),AuthenticationToken)
        ' The whole array is returned as deserialized; the cast gives Nothing if the response
        ' holds no array element.
        Return CType(results(0),ContactUsQuestion())
    End Function
    
    ''' <summary>
    ''' Begin half of the FindAll pair; it sends the token by value and leaves the token update to
    ''' the End method.
    ''' </summary>
    Public Function BeginContacts_ContactUsQuestion_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_ContactUsQuestion_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The IAsyncResult must come from BeginContacts_ContactUsQuestion_FindAll, since EndInvoke
    ''' reads its results from the call that produced it.
    ''' </summary>
    Public Function EndContacts_ContactUsQuestion_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ContactUsQuestion()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ContactUsQuestion())
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Contacts_ContactUsQuestion_FindAllAsync(ByVal token As AuthenticationToken)
        Me.Contacts_ContactUsQuestion_FindAllAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' The delegate field is built once on first use and then reused, so every FindAll completion
    ''' goes through the same handler method.
    ''' </summary>
    Public Overloads Sub Contacts_ContactUsQuestion_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Contacts_ContactUsQuestion_FindAllOperationCompleted Is Nothing) Then
            Me.Contacts_ContactUsQuestion_FindAllOperationCompleted = AddressOf Me.OnContacts_ContactUsQuestion_FindAllOperationCompleted
        End If
        Me.InvokeAsync("Contacts_ContactUsQuestion_FindAll", New Object() {token}, Me.Contacts_ContactUsQuestion_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The casts and the subscriber check follow the same rules as the other completion handlers,
    ''' and the event fires on the context captured when the call started.
    ''' </summary>
    Private Sub OnContacts_ContactUsQuestion_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_ContactUsQuestion_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_ContactUsQuestion_FindAllCompleted(Me, New Contacts_ContactUsQuestion_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binding for the insert operation; the item is serialized as literal XML inside the wrapper
    ''' element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_ContactUsQuest"& _ 
        "ion_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_ContactUsQuestion_Insert(ByRef token As AuthenticationToken, ByVal item As ContactUsQuestion) As Boolean
        ' Sends the token and the whole question object in one request.
        Dim results() As Object = Me.Invoke("Contacts_ContactUsQuestion_Insert", New Object() {token, item})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean at index 0 is the service's own success flag, separate from exceptions: a
        ' false result still returns normally, with the token updated from index 1.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin half of the insert; until the End method runs the caller has neither the success flag
    ''' nor the new token.
    ''' </summary>
    Public Function BeginContacts_ContactUsQuestion_Insert(ByVal token As AuthenticationToken, ByVal item As ContactUsQuestion, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_ContactUsQuestion_Insert", New Object() {token, item}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The flag and the token are read from the same results array that the blocking Insert uses,
    ''' at indexes 0 and 1.
    ''' </summary>
    Public Function EndContacts_ContactUsQuestion_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Contacts_ContactUsQuestion_InsertAsync(ByVal token As AuthenticationToken, ByVal item As ContactUsQuestion)
        Me.Contacts_ContactUsQuestion_InsertAsync(token, item, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts an insert that reports through Contacts_ContactUsQuestion_InsertCompleted; the item
    ''' is captured in the argument array at this point.
    ''' </summary>
    Public Overloads Sub Contacts_ContactUsQuestion_InsertAsync(ByVal token As AuthenticationToken, ByVal item As ContactUsQuestion, ByVal userState As Object)
        If (Me.Contacts_ContactUsQuestion_InsertOperationCompleted Is Nothing) Then
            Me.Contacts_ContactUsQuestion_InsertOperationCompleted = AddressOf Me.OnContacts_ContactUsQuestion_InsertOperationCompleted
        End If
        Me.InvokeAsync("Contacts_ContactUsQuestion_Insert", New Object() {token, item}, Me.Contacts_ContactUsQuestion_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the raw completion data for the insert event and raises it only when the event has
    ''' subscribers.
    ''' </summary>
    Private Sub OnContacts_ContactUsQuestion_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_ContactUsQuestion_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_ContactUsQuestion_InsertCompleted(Me, New Contacts_ContactUsQuestion_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binding for the update operation; its shape matches the insert: token plus item in, Boolean
    ''' plus token out.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_ContactUsQuest"& _ 
        "ion_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_ContactUsQuestion_Update(ByRef token As AuthenticationToken, ByVal item As ContactUsQuestion) As Boolean
        ' Invoke sends the token first and the item second, matching the parameter order of the
        ' method signature.
        Dim results() As Object = Me.Invoke("Contacts_ContactUsQuestion_Update", New Object() {token, item})
        token = CType(results(1),AuthenticationToken)
        ' A response of {True, token} returns True after replacing the caller's token; a fault
        ' throws before either happens.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin half of the update pair; pass the returned IAsyncResult to
    ''' EndContacts_ContactUsQuestion_Update.
    ''' </summary>
    Public Function BeginContacts_ContactUsQuestion_Update(ByVal token As AuthenticationToken, ByVal item As ContactUsQuestion, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_ContactUsQuestion_Update", New Object() {token, item}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The token is returned here through ByRef, because the Begin method sent it ByVal.
    ''' </summary>
    Public Function EndContacts_ContactUsQuestion_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Contacts_ContactUsQuestion_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As ContactUsQuestion)
        Me.Contacts_ContactUsQuestion_UpdateAsync(token, item, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based update; give a distinct userState to each call that may overlap with another,
    ''' because the base class keys pending calls by it.
    ''' </summary>
    Public Overloads Sub Contacts_ContactUsQuestion_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As ContactUsQuestion, ByVal userState As Object)
        If (Me.Contacts_ContactUsQuestion_UpdateOperationCompleted Is Nothing) Then
            Me.Contacts_ContactUsQuestion_UpdateOperationCompleted = AddressOf Me.OnContacts_ContactUsQuestion_UpdateOperationCompleted
        End If
        Me.InvokeAsync("Contacts_ContactUsQuestion_Update", New Object() {token, item}, Me.Contacts_ContactUsQuestion_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Contacts_ContactUsQuestion_UpdateCompleted with the Error and Cancelled flags from
    ''' the base class, and only when a handler is attached.
    ''' </summary>
    Private Sub OnContacts_ContactUsQuestion_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_ContactUsQuestion_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_ContactUsQuestion_UpdateCompleted(Me, New Contacts_ContactUsQuestion_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binding for delete; unlike insert and update it identifies the question by its bvin string
    ''' alone.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_ContactUsQuest"& _ 
        "ion_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_ContactUsQuestion_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Only the token and the bvin are sent, so the server decides what the bvin matches.
        Dim results() As Object = Me.Invoke("Contacts_ContactUsQuestion_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The service's Boolean is returned as is; the refreshed token at index 1 has already been
        ' copied to the caller.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin half of the delete pair; the IAsyncResult it returns must be passed to
    ''' EndContacts_ContactUsQuestion_Delete.
    ''' </summary>
    Public Function BeginContacts_ContactUsQuestion_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_ContactUsQuestion_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Collects the delete outcome; EndInvoke rethrows any fault from the call.
    ''' </summary>
    Public Function EndContacts_ContactUsQuestion_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Contacts_ContactUsQuestion_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_ContactUsQuestion_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' The delete delegate field follows the same build-once rule as the other operations' fields,
    ''' and the result reaches callers only through the completion event.
    ''' </summary>
    Public Overloads Sub Contacts_ContactUsQuestion_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Contacts_ContactUsQuestion_DeleteOperationCompleted Is Nothing) Then
            Me.Contacts_ContactUsQuestion_DeleteOperationCompleted = AddressOf Me.OnContacts_ContactUsQuestion_DeleteOperationCompleted
        End If
        Me.InvokeAsync("Contacts_ContactUsQuestion_Delete", New Object() {token, bvin}, Me.Contacts_ContactUsQuestion_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Without a subscriber to Contacts_ContactUsQuestion_DeleteCompleted, the delete result and
    ''' any error are lost.
    ''' </summary>
    Private Sub OnContacts_ContactUsQuestion_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_ContactUsQuestion_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_ContactUsQuestion_DeleteCompleted(Me, New Contacts_ContactUsQuestion_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binding for the drop-ship notification lookup; same literal, wrapped style as the contact-us
    ''' operations.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_DropShipNotifi"& _ 
        "cation_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_DropShipNotification_FindByBvin(ByRef token As AuthenticationToken, ByVal Bvin As String) As DropShipNotification
        ' The Bvin parameter is sent as the second element after the token.
        Dim results() As Object = Me.Invoke("Contacts_DropShipNotification_FindByBvin", New Object() {token, Bvin})
        token = CType(results(1),AuthenticationToken)
        ' For a response of {notification, token}, index 0 holds the notification and index 1 the
        ' refreshed token that was just stored.
        Return CType(results(0),DropShipNotification)
    End Function
    
    ''' <summary>
    ''' Begin half of the lookup; it needs a matching call to
    ''' EndContacts_DropShipNotification_FindByBvin to get the notification.
    ''' </summary>
    Public Function BeginContacts_DropShipNotification_FindByBvin(ByVal token As AuthenticationToken, ByVal Bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_DropShipNotification_FindByBvin", New Object() {token, Bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the results array in the same layout as the blocking lookup and writes the token back
    ''' through ByRef.
    ''' </summary>
    Public Function EndContacts_DropShipNotification_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DropShipNotification
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DropShipNotification)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Contacts_DropShipNotification_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal Bvin As String)
        Me.Contacts_DropShipNotification_FindByBvinAsync(token, Bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based notification lookup; the delegate field is filled on first use and reused by
    ''' every later call.
    ''' </summary>
    Public Overloads Sub Contacts_DropShipNotification_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal Bvin As String, ByVal userState As Object)
        If (Me.Contacts_DropShipNotification_FindByBvinOperationCompleted Is Nothing) Then
            Me.Contacts_DropShipNotification_FindByBvinOperationCompleted = AddressOf Me.OnContacts_DropShipNotification_FindByBvinOperationCompleted
        End If
        Me.InvokeAsync("Contacts_DropShipNotification_FindByBvin", New Object() {token, Bvin}, Me.Contacts_DropShipNotification_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Builds Contacts_DropShipNotification_FindByBvinCompletedEventArgs from the base-class
    ''' results and raises the event only when a handler is attached.
    ''' </summary>
    Private Sub OnContacts_DropShipNotification_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_DropShipNotification_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_DropShipNotification_FindByBvinCompleted(Me, New Contacts_DropShipNotification_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binding for the notification insert; it takes the token and a DropShipNotification named
    ''' dsn.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_DropShipNotifi"& _ 
        "cation_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_DropShipNotification_Insert(ByRef token As AuthenticationToken, ByVal dsn As DropShipNotification) As Boolean
        ' The dsn object is serialized as literal XML inside the wrapper element, together with
        ' the token.
        Dim results() As Object = Me.Invoke("Contacts_DropShipNotification_Insert", New Object() {token, dsn})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean from the service is returned after the caller's token has been replaced from
        ' index 1.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin half of the notification insert; the token is sent by value here.
    ''' </summary>
    Public Function BeginContacts_DropShipNotification_Insert(ByVal token As AuthenticationToken, ByVal dsn As DropShipNotification, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_DropShipNotification_Insert", New Object() {token, dsn}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The End call must receive the IAsyncResult from BeginContacts_DropShipNotification_Insert,
    ''' and it writes the returned token back through ByRef.
    ''' </summary>
    Public Function EndContacts_DropShipNotification_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Contacts_DropShipNotification_InsertAsync(ByVal token As AuthenticationToken, ByVal dsn As DropShipNotification)
        Me.Contacts_DropShipNotification_InsertAsync(token, dsn, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based notification insert; its result is delivered through
    ''' Contacts_DropShipNotification_InsertCompleted.
    ''' </summary>
    Public Overloads Sub Contacts_DropShipNotification_InsertAsync(ByVal token As AuthenticationToken, ByVal dsn As DropShipNotification, ByVal userState As Object)
        If (Me.Contacts_DropShipNotification_InsertOperationCompleted Is Nothing) Then
            Me.Contacts_DropShipNotification_InsertOperationCompleted = AddressOf Me.OnContacts_DropShipNotification_InsertOperationCompleted
        End If
        Me.InvokeAsync("Contacts_DropShipNotification_Insert", New Object() {token, dsn}, Me.Contacts_DropShipNotification_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' As in the other handlers, a missing subscriber means the outcome and any error are
    ''' discarded.
    ''' </summary>
    Private Sub OnContacts_DropShipNotification_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_DropShipNotification_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_DropShipNotification_InsertCompleted(Me, New Contacts_DropShipNotification_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binding for the notification update; its request and response shapes mirror the notification
    ''' insert.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_DropShipNotifi"& _ 
        "cation_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_DropShipNotification_Update(ByRef token As AuthenticationToken, ByVal dsn As DropShipNotification) As Boolean
        ' Sends the token and dsn; Invoke blocks until the reply arrives or throws.
        Dim results() As Object = Me.Invoke("Contacts_DropShipNotification_Update", New Object() {token, dsn})
        token = CType(results(1),AuthenticationToken)
        ' The success flag at index 0 is returned once the token at index 1 has been stored.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin half of the notification update; finish it with
    ''' EndContacts_DropShipNotification_Update.
    ''' </summary>
    Public Function BeginContacts_DropShipNotification_Update(ByVal token As AuthenticationToken, ByVal dsn As DropShipNotification, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_DropShipNotification_Update", New Object() {token, dsn}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' EndInvoke rethrows any fault, so the caller's token changes only when the call succeeds.
    ''' </summary>
    Public Function EndContacts_DropShipNotification_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards to the three-argument overload with Nothing as userState, so the completion event
    ''' receives no caller state.
    ''' </summary>
    Public Overloads Sub Contacts_DropShipNotification_UpdateAsync(ByVal token As AuthenticationToken, ByVal dsn As DropShipNotification)
        Me.Contacts_DropShipNotification_UpdateAsync(token, dsn, Nothing)
    End Sub
    
End Class
