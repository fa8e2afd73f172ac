' Client-side SOAP proxy calls for email template operations on a remote web service. They render
' a template body against a user, mailing list member, RMA or gift certificate, look a template up
' by its bvin, and insert, update or delete templates. Operations come as a blocking method that
' calls Invoke, a Begin/End pair over BeginInvoke and EndInvoke, and an event-based Async method
' that uses InvokeAsync and raises a Completed event from a private handler. Each call sends an
' AuthenticationToken and gets a token back in the second slot of the results array, after the
' return value. The Begin, End and Async paths reuse the blocking method's SOAP metadata by naming
' it in a string.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Runs when an InvokeAsync call for the vendor variant finishes. The base class passes an
    ''' InvokeCompletedEventArgs typed as Object, which is why the cast is needed. If nothing is
    ''' subscribed to the Completed event, the outcome is dropped, including any error.
    ''' </summary>
    Private Sub OnContent_EmailTemplate_ReplacedBody_WithVendorOperationCompleted(ByVal arg As Object)
        ' The compiler-generated backing field of the event is Nothing while there are no
        ' subscribers, so event args are only built when someone will read them.
        If (Not (Me.Content_EmailTemplate_ReplacedBody_WithVendorCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is still the raw array, with the return value first and the token second.
            ' Error and Cancelled are passed along, so a subscriber must check them before it
            ' reads the result.
            RaiseEvent Content_EmailTemplate_ReplacedBody_WithVendorCompleted(Me, New Content_EmailTemplate_ReplacedBody_WithVendorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Supplies the SOAPAction and the request and response namespaces. With Literal use and
    ''' Wrapped style, the four parameters go out as children of one element named after the
    ''' operation, in declared order. The two string pieces are concatenated into a single action
    ''' URI.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_Replace"& _ 
        "dBody_WithUser", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_ReplacedBody_WithUser(ByRef token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal u As UserAccount, ByVal newPassword As String) As String
        ' Invoke finds this method by the name string and builds the envelope from its signature
        ' and attribute, so the array must list arguments in the same order as the parameters. A
        ' SOAP fault comes out of Invoke as an exception, and then token is not reassigned.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedBody_WithUser", New Object() {token, instance, u, newPassword})
        ' Invoke returns the return value followed by the ByRef parameters. Slot 1 is therefore
        ' the token sent back by the server, and it overwrites the caller's variable so that later
        ' calls use it.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Starts the same call without blocking. Token is ByVal here because the returned token can
    ''' only be read later, in the matching End method.
    ''' </summary>
    Public Function BeginContent_EmailTemplate_ReplacedBody_WithUser(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal u As UserAccount, ByVal newPassword As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedBody_WithUser", New Object() {token, instance, u, newPassword}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Needs the IAsyncResult from the matching Begin call. EndInvoke waits for the response and
    ''' rethrows any failure of the call.
    ''' </summary>
    Public Function EndContent_EmailTemplate_ReplacedBody_WithUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same layout as the blocking call: slot 1 holds the returned token and slot 0 holds the
        ' rendered body string.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so a Completed handler cannot tell apart overlapping calls
    ''' started through this overload.
    ''' </summary>
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithUserAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal u As UserAccount, ByVal newPassword As String)
        Me.Content_EmailTemplate_ReplacedBody_WithUserAsync(token, instance, u, newPassword, Nothing)
    End Sub
    
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithUserAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal u As UserAccount, ByVal newPassword As String, ByVal userState As Object)
        ' The completion delegate is created on first use and kept in a field, so later calls
        ' reuse it instead of allocating a new one.
        If (Me.Content_EmailTemplate_ReplacedBody_WithUserOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_ReplacedBody_WithUserOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedBody_WithUserOperationCompleted
        End If
        ' InvokeAsync returns at once and reports through the cached delegate. Because token is
        ' ByVal, the refreshed token reaches the caller only through the Completed event's args.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedBody_WithUser", New Object() {token, instance, u, newPassword}, Me.Content_EmailTemplate_ReplacedBody_WithUserOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the user variant. It receives the InvokeCompletedEventArgs built by
    ''' the base class when the InvokeAsync call ends.
    ''' </summary>
    Private Sub OnContent_EmailTemplate_ReplacedBody_WithUserOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_EmailTemplate_ReplacedBody_WithUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' UserState is the object that was given to the Async overload, which lets a
            ' subscriber match this completion to the call that started it.
            RaiseEvent Content_EmailTemplate_ReplacedBody_WithUserCompleted(Me, New Content_EmailTemplate_ReplacedBody_WithUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Mailing list member variant. Its three body parameters (token, template and member) are
    ''' wrapped under the operation element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_Replace"& _ 
        "dBody_WithMailingListMember", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_ReplacedBody_WithMailingListMember(ByRef token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal m As MailingListMember) As String
        ' Slots are matched to the declared parameters by position, so the order token, instance,
        ' m must follow the signature.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedBody_WithMailingListMember", New Object() {token, instance, m})
        ' Example: for a normal response, results(0) holds the body string and results(1) the
        ' token. Swapping the two casts would throw InvalidCastException.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' The name string must equal the blocking method's name, because BeginInvoke takes its
    ''' serialization metadata from that method.
    ''' </summary>
    Public Function BeginContent_EmailTemplate_ReplacedBody_WithMailingListMember(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal m As MailingListMember, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedBody_WithMailingListMember", New Object() {token, instance, m}, callback, asyncState)
    End Function
    
    Public Function EndContent_EmailTemplate_ReplacedBody_WithMailingListMember(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Rethrows a fault or transport error from the call before any result slot is read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithMailingListMemberAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal m As MailingListMember)
        ' Delegates to the userState overload with Nothing as the state.
        Me.Content_EmailTemplate_ReplacedBody_WithMailingListMemberAsync(token, instance, m, Nothing)
    End Sub
    
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithMailingListMemberAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal m As MailingListMember, ByVal userState As Object)
        ' Caches the completion delegate on first use, as the other Async methods do.
        If (Me.Content_EmailTemplate_ReplacedBody_WithMailingListMemberOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_ReplacedBody_WithMailingListMemberOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedBody_WithMailingListMemberOperationCompleted
        End If
        ' The member argument is serialized at call time into the outgoing request.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedBody_WithMailingListMember", New Object() {token, instance, m}, Me.Content_EmailTemplate_ReplacedBody_WithMailingListMemberOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplate_ReplacedBody_WithMailingListMemberOperationCompleted(ByVal arg As Object)
        ' Without subscribers the result is discarded, including the token returned by the server.
        If (Not (Me.Content_EmailTemplate_ReplacedBody_WithMailingListMemberCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args receive the raw results array. The body string and the refreshed
            ' token are read from it by position.
            RaiseEvent Content_EmailTemplate_ReplacedBody_WithMailingListMemberCompleted(Me, New Content_EmailTemplate_ReplacedBody_WithMailingListMemberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' RMA variant. The request element carries token, template and RMA in this order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_Replace"& _ 
        "dBody_WithRma", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_ReplacedBody_WithRma(ByRef token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal r As RMA) As String
        ' Blocks until the response is parsed, and throws on a SOAP fault or a transport failure.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedBody_WithRma", New Object() {token, instance, r})
        ' The returned token replaces the caller's, so callers must pass a variable rather than an
        ' expression to keep it.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' The token goes out as a value, and the reply's token is only read when
    ''' EndContent_EmailTemplate_ReplacedBody_WithRma runs.
    ''' </summary>
    Public Function BeginContent_EmailTemplate_ReplacedBody_WithRma(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal r As RMA, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedBody_WithRma", New Object() {token, instance, r}, callback, asyncState)
    End Function
    
    Public Function EndContent_EmailTemplate_ReplacedBody_WithRma(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Waits for completion if the call is still running, then returns the same two-slot array
        ' as Invoke.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithRmaAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal r As RMA)
        ' Forwards with a Nothing userState.
        Me.Content_EmailTemplate_ReplacedBody_WithRmaAsync(token, instance, r, Nothing)
    End Sub
    
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithRmaAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal r As RMA, ByVal userState As Object)
        ' First call creates the delegate and later calls reuse it.
        If (Me.Content_EmailTemplate_ReplacedBody_WithRmaOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_ReplacedBody_WithRmaOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedBody_WithRmaOperationCompleted
        End If
        ' Returns immediately, and completion is reported through
        ' OnContent_EmailTemplate_ReplacedBody_WithRmaOperationCompleted.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedBody_WithRma", New Object() {token, instance, r}, Me.Content_EmailTemplate_ReplacedBody_WithRmaOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplate_ReplacedBody_WithRmaOperationCompleted(ByVal arg As Object)
        ' Only builds and raises the event when at least one handler is attached.
        If (Not (Me.Content_EmailTemplate_ReplacedBody_WithRmaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Cancelled and Error are forwarded unchanged, so the result should only be read when
            ' both show success.
            RaiseEvent Content_EmailTemplate_ReplacedBody_WithRmaCompleted(Me, New Content_EmailTemplate_ReplacedBody_WithRmaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Gift certificate variant, with the same wrapped literal layout as the other body-rendering
    ''' operations.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_Replace"& _ 
        "dBody_WithGiftCertificate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_ReplacedBody_WithGiftCertificate(ByRef token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal g As GiftCertificate) As String
        ' The three arguments are serialized in declared order: token, template, certificate.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedBody_WithGiftCertificate", New Object() {token, instance, g})
        ' Slot 1 is always the echoed token, because token is the only ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Pair with EndContent_EmailTemplate_ReplacedBody_WithGiftCertificate to collect both the body
    ''' and the refreshed token.
    ''' </summary>
    Public Function BeginContent_EmailTemplate_ReplacedBody_WithGiftCertificate(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal g As GiftCertificate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedBody_WithGiftCertificate", New Object() {token, instance, g}, callback, asyncState)
    End Function
    
    Public Function EndContent_EmailTemplate_ReplacedBody_WithGiftCertificate(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Any exception raised during the call comes out here rather than in the Begin method.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithGiftCertificateAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal g As GiftCertificate)
        ' Convenience overload with no user state.
        Me.Content_EmailTemplate_ReplacedBody_WithGiftCertificateAsync(token, instance, g, Nothing)
    End Sub
    
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithGiftCertificateAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal g As GiftCertificate, ByVal userState As Object)
        ' The completion delegate field is filled once and shared by every later call of this
        ' operation.
        If (Me.Content_EmailTemplate_ReplacedBody_WithGiftCertificateOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_ReplacedBody_WithGiftCertificateOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedBody_WithGiftCertificateOperationCompleted
        End If
        ' The outcome arrives through the Completed event instead of a return value.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedBody_WithGiftCertificate", New Object() {token, instance, g}, Me.Content_EmailTemplate_ReplacedBody_WithGiftCertificateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplate_ReplacedBody_WithGiftCertificateOperationCompleted(ByVal arg As Object)
        ' Skips all work when no subscriber is attached.
        If (Not (Me.Content_EmailTemplate_ReplacedBody_WithGiftCertificateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed event args receive the raw results array together with the status flags.
            RaiseEvent Content_EmailTemplate_ReplacedBody_WithGiftCertificateCompleted(Me, New Content_EmailTemplate_ReplacedBody_WithGiftCertificateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks a template up by its bvin. The response's first slot is deserialized as an
    ''' EmailTemplate.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_FindB"& _ 
        "yBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As EmailTemplate
        ' Only token and bvin are sent, and bvin is passed through without any check here.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' CType leaves Nothing as Nothing, so an empty response element yields Nothing rather than
        ' an exception at this cast.
        Return CType(results(0),EmailTemplate)
    End Function
    
    Public Function BeginContent_EmailTemplate_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the lookup without blocking. The template and the token are read later in
        ' EndContent_EmailTemplate_FindByBvin.
        Return Me.BeginInvoke("Content_EmailTemplate_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndContent_EmailTemplate_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EmailTemplate
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Writes the returned token back through the ByRef parameter, as the blocking call does.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),EmailTemplate)
    End Function
    
    Public Overloads Sub Content_EmailTemplate_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Content_EmailTemplate_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Content_EmailTemplate_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Creates and caches the completion delegate on first use.
        If (Me.Content_EmailTemplate_FindByBvinOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_FindByBvinOperationCompleted = AddressOf Me.OnContent_EmailTemplate_FindByBvinOperationCompleted
        End If
        ' The result template is delivered through Content_EmailTemplate_FindByBvinCompleted.
        Me.InvokeAsync("Content_EmailTemplate_FindByBvin", New Object() {token, bvin}, Me.Content_EmailTemplate_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplate_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_EmailTemplate_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes results, error, cancellation and user state into the typed event args.
            RaiseEvent Content_EmailTemplate_FindByBvinCompleted(Me, New Content_EmailTemplate_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Insert operation. The action string's second piece is empty, so the action URI ends in the
    ''' operation name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_Insert"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_Insert(ByRef token As AuthenticationToken, ByVal e As EmailTemplate) As Boolean
        ' Sends the whole template object. Its public serializable members make up the request
        ' body.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_Insert", New Object() {token, e})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean reply from the server comes back in slot 0.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContent_EmailTemplate_Insert(ByVal token As AuthenticationToken, ByVal e As EmailTemplate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The template is serialized when the request is sent, not when the results are read.
        Return Me.BeginInvoke("Content_EmailTemplate_Insert", New Object() {token, e}, callback, asyncState)
    End Function
    
    Public Function EndContent_EmailTemplate_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Reads the token back from slot 1 after EndInvoke has rethrown any failure.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Content_EmailTemplate_InsertAsync(ByVal token As AuthenticationToken, ByVal e As EmailTemplate)
        ' Forwards with a Nothing userState.
        Me.Content_EmailTemplate_InsertAsync(token, e, Nothing)
    End Sub
    
    Public Overloads Sub Content_EmailTemplate_InsertAsync(ByVal token As AuthenticationToken, ByVal e As EmailTemplate, ByVal userState As Object)
        ' Caches the completion delegate on first use.
        If (Me.Content_EmailTemplate_InsertOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_InsertOperationCompleted = AddressOf Me.OnContent_EmailTemplate_InsertOperationCompleted
        End If
        ' The Boolean outcome and the token arrive through Content_EmailTemplate_InsertCompleted.
        Me.InvokeAsync("Content_EmailTemplate_Insert", New Object() {token, e}, Me.Content_EmailTemplate_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplate_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_EmailTemplate_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised only when handlers are attached. Otherwise the outcome is dropped.
            RaiseEvent Content_EmailTemplate_InsertCompleted(Me, New Content_EmailTemplate_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Update operation, with the same two-parameter layout as Insert: token and template.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_Updat"& _ 
        "e", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_Update(ByRef token As AuthenticationToken, ByVal e As EmailTemplate) As Boolean
        ' Blocks until the reply is parsed, and throws on a SOAP fault.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_Update", New Object() {token, e})
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 carries the Boolean result of the update.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContent_EmailTemplate_Update(ByVal token As AuthenticationToken, ByVal e As EmailTemplate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The result is collected with EndContent_EmailTemplate_Update, which also returns the
        ' token.
        Return Me.BeginInvoke("Content_EmailTemplate_Update", New Object() {token, e}, callback, asyncState)
    End Function
    
    Public Function EndContent_EmailTemplate_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Overwrites the caller's token with the one returned by the server.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Content_EmailTemplate_UpdateAsync(ByVal token As AuthenticationToken, ByVal e As EmailTemplate)
        ' Forwards with a Nothing userState.
        Me.Content_EmailTemplate_UpdateAsync(token, e, Nothing)
    End Sub
    
    Public Overloads Sub Content_EmailTemplate_UpdateAsync(ByVal token As AuthenticationToken, ByVal e As EmailTemplate, ByVal userState As Object)
        ' Creates the completion delegate once and reuses it afterwards.
        If (Me.Content_EmailTemplate_UpdateOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_UpdateOperationCompleted = AddressOf Me.OnContent_EmailTemplate_UpdateOperationCompleted
        End If
        ' The result is reported through Content_EmailTemplate_UpdateCompleted.
        Me.InvokeAsync("Content_EmailTemplate_Update", New Object() {token, e}, Me.Content_EmailTemplate_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplate_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_EmailTemplate_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are forwarded for the subscriber to check before it reads the
            ' Boolean.
            RaiseEvent Content_EmailTemplate_UpdateCompleted(Me, New Content_EmailTemplate_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Delete operation. Like the lookup, it identifies the template only by its bvin string.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_Delete"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' The request carries token and bvin in this order.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean reply is returned after the token has been written back.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContent_EmailTemplate_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the delete without blocking and uses the blocking method's metadata through the
        ' name string. The IAsyncResult is needed to collect the reply through EndInvoke.
        Return Me.BeginInvoke("Content_EmailTemplate_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
End Class
