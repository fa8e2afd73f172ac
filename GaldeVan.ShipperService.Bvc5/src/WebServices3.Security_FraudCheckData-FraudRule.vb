' Client-side SOAP calls to the remote WebServices3 operations for listing collectible payment
' methods, evaluating fraud-check data, and finding, inserting, updating, deleting and listing
' fraud rules. Each operation comes in three forms: a blocking call on Invoke, a Begin/End pair on
' BeginInvoke and EndInvoke, and an event-based Async call on InvokeAsync that reports through a
' Completed event. Every form sends the AuthenticationToken first. The token comes back in slot 1
' of the results array, and the operation's own return value is in slot 0. Each event-based
' operation lazily creates one completion callback field and reuses it for every later call on the
' same instance.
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
    ''' The action URI and the request and response namespaces are what the SOAP message carries on
    ''' the wire, so they must stay identical to what the service expects. Renaming this method does
    ''' not change them. Literal use with Wrapped style places the arguments inside one element
    ''' named after the operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Payment_AvailableP"& _
        "ayments_CollectibleMethods", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Payment_AvailablePayments_CollectibleMethods(ByRef token As AuthenticationToken) As PaymentMethod()
        ' Invoke serializes the arguments in order and returns the response parts as an object
        ' array. Index 0 holds the operation's return value, and index 1 holds the token, which is
        ' returned because the parameter is ByRef. The string passed must equal this method's own
        ' name, because Invoke looks that method up on this class to read its SOAP attribute.
        Dim results() As Object = Me.Invoke("Payment_AvailablePayments_CollectibleMethods", New Object() {token})
        ' The caller's token variable is overwritten with the token the server sent back. If the
        ' server returns a SOAP fault, Invoke throws before this line runs, so the caller's token
        ' stays as it was.
        token = CType(results(1),AuthenticationToken)
        ' For example, a reply of {array of 3 PaymentMethod, token} returns that 3-element array.
        Return CType(results(0),PaymentMethod())
    End Function
    
    Public Function BeginPayment_AvailablePayments_CollectibleMethods(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking. The token is passed ByVal because nothing can
        ' be written back until End is called. Keep the returned IAsyncResult and pass it to the
        ' matching End method, where any failure surfaces.
        Return Me.BeginInvoke("Payment_AvailablePayments_CollectibleMethods", New Object() {token}, callback, asyncState)
    End Function
    
    Public Function EndPayment_AvailablePayments_CollectibleMethods(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As PaymentMethod()
        ' EndInvoke blocks until the call started by the matching Begin method finishes and
        ' rethrows any failure from it. A handle from a different operation would make the casts
        ' below meet the wrong response types.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The layout is the same as on the blocking path: slot 1 carries the returned token, which
        ' this ByRef parameter hands back to the caller.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),PaymentMethod())
    End Function
    
    Public Overloads Sub Payment_AvailablePayments_CollectibleMethodsAsync(ByVal token As AuthenticationToken)
        ' Passes Nothing as the user state, so completion events from overlapping calls made
        ' through this overload cannot be told apart by UserState.
        Me.Payment_AvailablePayments_CollectibleMethodsAsync(token, Nothing)
    End Sub
    
    Public Overloads Sub Payment_AvailablePayments_CollectibleMethodsAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The SendOrPostCallback is created on first use and cached in this field. Every later
        ' call reuses that one delegate instead of allocating a new one.
        If (Me.Payment_AvailablePayments_CollectibleMethodsOperationCompleted Is Nothing) Then
            Me.Payment_AvailablePayments_CollectibleMethodsOperationCompleted = AddressOf Me.OnPayment_AvailablePayments_CollectibleMethodsOperationCompleted
        End If
        ' InvokeAsync returns at once. When the response arrives, the cached callback runs on the
        ' synchronization context captured here and receives the results, error and cancellation
        ' flag packaged together.
        Me.InvokeAsync("Payment_AvailablePayments_CollectibleMethods", New Object() {token}, Me.Payment_AvailablePayments_CollectibleMethodsOperationCompleted, userState)
    End Sub
    
    Private Sub OnPayment_AvailablePayments_CollectibleMethodsOperationCompleted(ByVal arg As Object)
        ' Checks the event's backing delegate. With no handler attached, the outcome is dropped,
        ' including any error and the returned token. Subscribe before the call completes if
        ' either is needed.
        If (Not (Me.Payment_AvailablePayments_CollectibleMethodsCompletedEvent) Is Nothing) Then
            ' The argument is always an InvokeCompletedEventArgs, because the only registration of
            ' this callback is the InvokeAsync call above.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results holds both the return value and the returned token, and Error carries any
            ' fault instead of throwing it. Handlers must read these from the event args, because
            ' the async path never updates the caller's token variable.
            RaiseEvent Payment_AvailablePayments_CollectibleMethodsCompleted(Me, New Payment_AvailablePayments_CollectibleMethodsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Security_FraudCheck"& _
        "Data_HasViolations", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Security_FraudCheckData_HasViolations(ByRef token As AuthenticationToken, ByVal instance As FraudCheckData) As Boolean
        ' The arguments go in declaration order: token, then instance. The instance is only
        ' serialized into the request, so changes the server makes to it do not flow back. Only
        ' the ByRef token returns, in slot 1.
        Dim results() As Object = Me.Invoke("Security_FraudCheckData_HasViolations", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' A reply of {True, token} returns True. If slot 0 is Nothing, CType to Boolean yields
        ' False, so a missing value reads the same as a False answer.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginSecurity_FraudCheckData_HasViolations(ByVal token As AuthenticationToken, ByVal instance As FraudCheckData, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Both the token and the instance travel in the request array. The result and the
        ' refreshed token come back only through EndSecurity_FraudCheckData_HasViolations.
        Return Me.BeginInvoke("Security_FraudCheckData_HasViolations", New Object() {token, instance}, callback, asyncState)
    End Function
    
    Public Function EndSecurity_FraudCheckData_HasViolations(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Slot 1 is the token the server returned, written back through the ByRef parameter just
        ' as in the blocking call.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Security_FraudCheckData_HasViolationsAsync(ByVal token As AuthenticationToken, ByVal instance As FraudCheckData)
        ' Forwards with a Nothing user state, so this call cannot be distinguished from others by
        ' UserState when its event fires.
        Me.Security_FraudCheckData_HasViolationsAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Security_FraudCheckData_HasViolationsAsync(ByVal token As AuthenticationToken, ByVal instance As FraudCheckData, ByVal userState As Object)
        ' The completion delegate for this operation is created once and cached. It is separate
        ' from the fields used by the other operations, so their events never cross.
        If (Me.Security_FraudCheckData_HasViolationsOperationCompleted Is Nothing) Then
            Me.Security_FraudCheckData_HasViolationsOperationCompleted = AddressOf Me.OnSecurity_FraudCheckData_HasViolationsOperationCompleted
        End If
        ' The argument array here must keep the same order as the blocking call, token then
        ' instance, or the request will not match the operation's parameters.
        Me.InvokeAsync("Security_FraudCheckData_HasViolations", New Object() {token, instance}, Me.Security_FraudCheckData_HasViolationsOperationCompleted, userState)
    End Sub
    
    Private Sub OnSecurity_FraudCheckData_HasViolationsOperationCompleted(ByVal arg As Object)
        ' With no subscriber, the verdict, any error and the returned token are all discarded
        ' silently.
        If (Not (Me.Security_FraudCheckData_HasViolationsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args receive the whole Results array, so handlers get both the Boolean and
            ' the token from it.
            RaiseEvent Security_FraudCheckData_HasViolationsCompleted(Me, New Security_FraudCheckData_HasViolationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Security_FraudCheck"& _
        "Data_FailureSummary", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Security_FraudCheckData_FailureSummary(ByRef token As AuthenticationToken, ByVal instance As FraudCheckData) As String
        ' Sends the token and the FraudCheckData and gets back the String the server builds for
        ' that data in slot 0, with the refreshed token in slot 1.
        Dim results() As Object = Me.Invoke("Security_FraudCheckData_FailureSummary", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' CType of Nothing to String gives Nothing, so a reply with no value in slot 0 reaches the
        ' caller as Nothing. Callers should allow for that.
        Return CType(results(0),String)
    End Function
    
    Public Function BeginSecurity_FraudCheckData_FailureSummary(ByVal token As AuthenticationToken, ByVal instance As FraudCheckData, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of the summary request. Pair it with
        ' EndSecurity_FraudCheckData_FailureSummary on the same IAsyncResult to get the String and
        ' the token.
        Return Me.BeginInvoke("Security_FraudCheckData_FailureSummary", New Object() {token, instance}, callback, asyncState)
    End Function
    
    Public Function EndSecurity_FraudCheckData_FailureSummary(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token returned with the summary replaces the caller's variable here, as on the
        ' blocking path.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub Security_FraudCheckData_FailureSummaryAsync(ByVal token As AuthenticationToken, ByVal instance As FraudCheckData)
        ' Convenience overload that supplies Nothing for the user state.
        Me.Security_FraudCheckData_FailureSummaryAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Security_FraudCheckData_FailureSummaryAsync(ByVal token As AuthenticationToken, ByVal instance As FraudCheckData, ByVal userState As Object)
        ' Lazily caches this operation's own completion delegate on first use.
        If (Me.Security_FraudCheckData_FailureSummaryOperationCompleted Is Nothing) Then
            Me.Security_FraudCheckData_FailureSummaryOperationCompleted = AddressOf Me.OnSecurity_FraudCheckData_FailureSummaryOperationCompleted
        End If
        Me.InvokeAsync("Security_FraudCheckData_FailureSummary", New Object() {token, instance}, Me.Security_FraudCheckData_FailureSummaryOperationCompleted, userState)
    End Sub
    
    Private Sub OnSecurity_FraudCheckData_FailureSummaryOperationCompleted(ByVal arg As Object)
        ' Raises nothing unless a handler is attached to the completed event, so an unobserved
        ' failure goes unnoticed.
        If (Not (Me.Security_FraudCheckData_FailureSummaryCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed through unchanged for the handler
            ' to inspect.
            RaiseEvent Security_FraudCheckData_FailureSummaryCompleted(Me, New Security_FraudCheckData_FailureSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Security_FraudRule_"& _
        "FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Security_FraudRule_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As FraudRule
        ' bvin is sent exactly as given. No check for Nothing or an empty value happens here, so
        ' such input reaches the server as is.
        Dim results() As Object = Me.Invoke("Security_FraudRule_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' CType of Nothing to FraudRule is Nothing, so a reply without a rule returns Nothing.
        ' Test the result before using it.
        Return CType(results(0),FraudRule)
    End Function
    
    Public Function BeginSecurity_FraudRule_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the lookup without blocking. The rule and the returned token are available only
        ' through EndSecurity_FraudRule_FindByBvin.
        Return Me.BeginInvoke("Security_FraudRule_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndSecurity_FraudRule_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As FraudRule
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Updates the caller's token from slot 1 before the rule in slot 0 is returned.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),FraudRule)
    End Function
    
    Public Overloads Sub Security_FraudRule_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Supplies Nothing as the user state for the three-argument overload.
        Me.Security_FraudRule_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Security_FraudRule_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The cached delegate is shared by every FindByBvin async call on this instance.
        If (Me.Security_FraudRule_FindByBvinOperationCompleted Is Nothing) Then
            Me.Security_FraudRule_FindByBvinOperationCompleted = AddressOf Me.OnSecurity_FraudRule_FindByBvinOperationCompleted
        End If
        Me.InvokeAsync("Security_FraudRule_FindByBvin", New Object() {token, bvin}, Me.Security_FraudRule_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnSecurity_FraudRule_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Skips building event args entirely when no handler is subscribed.
        If (Not (Me.Security_FraudRule_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Security_FraudRule_FindByBvinCompleted(Me, New Security_FraudRule_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Security_FraudRule_"& _
        "Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Security_FraudRule_Insert(ByRef token As AuthenticationToken, ByVal f As FraudRule) As Boolean
        ' The FraudRule is serialized into the request. Values the server assigns while inserting
        ' are not copied back into this object, because only the token is ByRef. Reload the rule
        ' if those values are needed.
        Dim results() As Object = Me.Invoke("Security_FraudRule_Insert", New Object() {token, f})
        token = CType(results(1),AuthenticationToken)
        ' A reply of {False, token} returns False. A missing slot 0 value also yields False
        ' through CType.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginSecurity_FraudRule_Insert(ByVal token As AuthenticationToken, ByVal f As FraudRule, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The rule is serialized when the request is sent. To stay predictable, do not change the
        ' object until EndSecurity_FraudRule_Insert returns.
        Return Me.BeginInvoke("Security_FraudRule_Insert", New Object() {token, f}, callback, asyncState)
    End Function
    
    Public Function EndSecurity_FraudRule_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The returned token overwrites the caller's variable, matching the synchronous Insert.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Security_FraudRule_InsertAsync(ByVal token As AuthenticationToken, ByVal f As FraudRule)
        ' Forwards with a Nothing user state.
        Me.Security_FraudRule_InsertAsync(token, f, Nothing)
    End Sub
    
    Public Overloads Sub Security_FraudRule_InsertAsync(ByVal token As AuthenticationToken, ByVal f As FraudRule, ByVal userState As Object)
        ' Creates the Insert completion delegate once and caches it for later calls.
        If (Me.Security_FraudRule_InsertOperationCompleted Is Nothing) Then
            Me.Security_FraudRule_InsertOperationCompleted = AddressOf Me.OnSecurity_FraudRule_InsertOperationCompleted
        End If
        Me.InvokeAsync("Security_FraudRule_Insert", New Object() {token, f}, Me.Security_FraudRule_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnSecurity_FraudRule_InsertOperationCompleted(ByVal arg As Object)
        ' The Boolean outcome and the token reach the caller only through a subscribed handler.
        If (Not (Me.Security_FraudRule_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Security_FraudRule_InsertCompleted(Me, New Security_FraudRule_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Security_FraudRule_"& _
        "Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Security_FraudRule_Update(ByRef token As AuthenticationToken, ByVal f As FraudRule) As Boolean
        ' Same shape as Insert. The rule goes out by value, and only the Boolean and the token
        ' come back, so the local object does not reflect server-side changes.
        Dim results() As Object = Me.Invoke("Security_FraudRule_Update", New Object() {token, f})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean comes from slot 0; Nothing there converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginSecurity_FraudRule_Update(ByVal token As AuthenticationToken, ByVal f As FraudRule, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking Update. The result and the token come back through
        ' EndSecurity_FraudRule_Update.
        Return Me.BeginInvoke("Security_FraudRule_Update", New Object() {token, f}, callback, asyncState)
    End Function
    
    Public Function EndSecurity_FraudRule_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Slot 1 holds the refreshed token, copied into the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Security_FraudRule_UpdateAsync(ByVal token As AuthenticationToken, ByVal f As FraudRule)
        ' Forwards with a Nothing user state.
        Me.Security_FraudRule_UpdateAsync(token, f, Nothing)
    End Sub
    
    Public Overloads Sub Security_FraudRule_UpdateAsync(ByVal token As AuthenticationToken, ByVal f As FraudRule, ByVal userState As Object)
        ' Lazily caches the Update completion delegate.
        If (Me.Security_FraudRule_UpdateOperationCompleted Is Nothing) Then
            Me.Security_FraudRule_UpdateOperationCompleted = AddressOf Me.OnSecurity_FraudRule_UpdateOperationCompleted
        End If
        Me.InvokeAsync("Security_FraudRule_Update", New Object() {token, f}, Me.Security_FraudRule_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnSecurity_FraudRule_UpdateOperationCompleted(ByVal arg As Object)
        ' Without a handler, a failed update is never reported on this path.
        If (Not (Me.Security_FraudRule_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Security_FraudRule_UpdateCompleted(Me, New Security_FraudRule_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Security_FraudRule_"& _
        "Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Security_FraudRule_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Identifies the rule to delete by its bvin string rather than by a FraudRule object. The
        ' Boolean reply is in slot 0.
        Dim results() As Object = Me.Invoke("Security_FraudRule_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' A reply of {True, token} returns True, and Nothing in slot 0 returns False.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginSecurity_FraudRule_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the delete without blocking. Call EndSecurity_FraudRule_Delete with the returned
        ' handle to get the outcome and the token.
        Return Me.BeginInvoke("Security_FraudRule_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndSecurity_FraudRule_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The refreshed token from slot 1 replaces the caller's variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Security_FraudRule_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with a Nothing user state.
        Me.Security_FraudRule_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Security_FraudRule_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Creates and caches the Delete completion delegate on first use.
        If (Me.Security_FraudRule_DeleteOperationCompleted Is Nothing) Then
            Me.Security_FraudRule_DeleteOperationCompleted = AddressOf Me.OnSecurity_FraudRule_DeleteOperationCompleted
        End If
        Me.InvokeAsync("Security_FraudRule_Delete", New Object() {token, bvin}, Me.Security_FraudRule_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnSecurity_FraudRule_DeleteOperationCompleted(ByVal arg As Object)
        ' The completed event fires only when a handler is attached.
        If (Not (Me.Security_FraudRule_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Security_FraudRule_DeleteCompleted(Me, New Security_FraudRule_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Security_FraudRule_"& _
        "FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Security_FraudRule_FindAll(ByRef token As AuthenticationToken) As FraudRule()
        ' Only the token is sent. The full list arrives as one FraudRule array in slot 0.
        Dim results() As Object = Me.Invoke("Security_FraudRule_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' A reply of {array of 2 FraudRule, token} returns that 2-element array. If slot 0 is
        ' Nothing, Nothing is returned.
        Return CType(results(0),FraudRule())
    End Function
    
    Public Function BeginSecurity_FraudRule_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of FindAll. The list and the token come back through
        ' EndSecurity_FraudRule_FindAll.
        Return Me.BeginInvoke("Security_FraudRule_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    Public Function EndSecurity_FraudRule_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As FraudRule()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Slot 1 supplies the refreshed token, written back through the ByRef parameter before the
        ' array is returned.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),FraudRule())
    End Function
    
    Public Overloads Sub Security_FraudRule_FindAllAsync(ByVal token As AuthenticationToken)
        ' Passes Nothing as the user state, so the completion of this call carries no
        ' caller-supplied marker to match it against other calls.
        Me.Security_FraudRule_FindAllAsync(token, Nothing)
    End Sub
    
End Class
