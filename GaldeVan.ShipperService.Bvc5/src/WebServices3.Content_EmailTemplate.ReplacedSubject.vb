' Sends an email template, usually with one related record (a user, mailing-list member, RMA, gift
' certificate, product, order, or order plus vendor/manufacturer), to a SOAP web service and gets
' back the subject or body text the service builds from them. Each operation comes in up to three
' forms: a blocking call through Invoke, a Begin/End pair on BeginInvoke and EndInvoke, and an
' event-based Async method that finishes in a private handler raising a Completed event. Every
' blocking and End form reads the same response layout: element 0 is the returned string and
' element 1 is an authentication token from the service, which overwrites the caller's ByRef
' token. The Async forms reuse one callback delegate per operation, created lazily and kept in a
' field of the proxy instance.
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
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithUserAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal u As [UserAccount], ByVal newPassword As String, ByVal userState As Object)
        ' The delegate is built only on the first Async call and then reused, so later calls on
        ' this proxy share one callback instead of allocating a new one each time.
        If (Me.Content_EmailTemplate_ReplacedSubject_WithUserOperationCompleted Is Nothing) Then
            ' AddressOf binds the handler to this proxy instance; InvokeAsync calls it on the
            ' synchronization context that was current when the request started, so UI or page
            ' code can handle the event without marshalling.
            Me.Content_EmailTemplate_ReplacedSubject_WithUserOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedSubject_WithUserOperationCompleted
        End If
        ' The name string must match the synchronous proxy method that carries the
        ' SoapDocumentMethod attribute, because the base class finds the SOAP action and message
        ' shape by that name. The array order token, instance, u, newPassword must match that
        ' method's parameters. userState comes back unchanged in the completed event args.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedSubject_WithUser", New Object() {token, instance, u, newPassword}, Me.Content_EmailTemplate_ReplacedSubject_WithUserOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per finished WithUser request and turns the base class's generic completion data
    ''' into this operation's own event args.
    ''' </summary>
    Private Sub OnContent_EmailTemplate_ReplacedSubject_WithUserOperationCompleted(ByVal arg As Object)
        ' The backing field of a VB event is Nothing while no handler is attached; in that case
        ' the result, including any error, is dropped without notice.
        If (Not (Me.Content_EmailTemplate_ReplacedSubject_WithUserCompletedEvent) Is Nothing) Then
            ' InvokeAsync hands its callback an InvokeCompletedEventArgs, so this conversion
            ' matches what the base class supplies.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results holds the same array a blocking call returns: the string at index 0 and the
            ' refreshed token at index 1. Error and Cancelled are passed on so the subscriber
            ' decides how to treat a failed or cancelled call.
            RaiseEvent Content_EmailTemplate_ReplacedSubject_WithUserCompleted(Me, New Content_EmailTemplate_ReplacedSubject_WithUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTem"& _ 
        "plate_ReplacedSubject_WithMailingListMember", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_EmailTemplate_ReplacedSubject_WithMailingListMember(ByRef token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal m As [MailingListMember]) As String
        ' Blocks until the response arrives. A SOAP fault or transport failure is thrown here,
        ' before token is assigned, so the caller keeps its original token when the call fails.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedSubject_WithMailingListMember", New Object() {token, instance, m})
        ' The service sends the token back at index 1. Assigning it to the ByRef parameter
        ' replaces the caller's variable, so code that held the old token must use the new one for
        ' its next call.
        token = CType(results(1),[AuthenticationToken])
        ' Index 0 is the return value. CType on a missing value gives Nothing rather than an empty
        ' string, so callers should allow for Nothing.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_EmailTemplate_ReplacedSubject_WithMailingListMember(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal m As [MailingListMember], ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token is passed ByVal here; its refreshed value comes back only through the matching
        ' End call. callback runs on a thread-pool thread, not on the caller's context.
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedSubject_WithMailingListMember", New Object() {token, instance, m}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_EmailTemplate_ReplacedSubject_WithMailingListMember(ByVal asyncResult As System.IAsyncResult, ByRef token As [AuthenticationToken]) As String
        ' asyncResult must come from
        ' BeginContent_EmailTemplate_ReplacedSubject_WithMailingListMember on this same proxy.
        ' EndInvoke waits if the request is still running and rethrows any failure it met.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token is updated only at End time. A caller that never calls End never receives the
        ' refreshed token.
        token = CType(results(1),[AuthenticationToken])
        ' For example, a response array {"Welcome back", t2} sets token to t2 and returns "Welcome
        ' back".
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithMailingListMemberAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal m As [MailingListMember])
        ' Passing Nothing as userState gives the completed event no key to match it with a
        ' particular call, so overlapping calls through this overload cannot be told apart.
        Me.Content_EmailTemplate_ReplacedSubject_WithMailingListMemberAsync(token, instance, m, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithMailingListMemberAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal m As [MailingListMember], ByVal userState As Object)
        ' This field is used only by the mailing-list-member operation, so each operation's
        ' completion handler stays separate.
        If (Me.Content_EmailTemplate_ReplacedSubject_WithMailingListMemberOperationCompleted Is Nothing) Then
            ' The handler is bound once here and reused by every later call of this Async method
            ' on the same proxy.
            Me.Content_EmailTemplate_ReplacedSubject_WithMailingListMemberOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedSubject_WithMailingListMemberOperationCompleted
        End If
        ' The payload order token, instance, m must match the parameters of the synchronous
        ' WithMailingListMember method, because the values are sent by position.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedSubject_WithMailingListMember", New Object() {token, instance, m}, Me.Content_EmailTemplate_ReplacedSubject_WithMailingListMemberOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Called through the delegate stored above once the mailing-list-member request finishes,
    ''' whether it succeeded, failed or was cancelled.
    ''' </summary>
    Private Sub OnContent_EmailTemplate_ReplacedSubject_WithMailingListMemberOperationCompleted(ByVal arg As Object)
        ' With no subscriber, the completed call's result and any error are simply discarded.
        If (Not (Me.Content_EmailTemplate_ReplacedSubject_WithMailingListMemberCompletedEvent) Is Nothing) Then
            ' The base class delivers its completion data as Object; this converts it back to read
            ' Results, Error, Cancelled and UserState.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The args pass the raw Results array on, so the string sits at index 0 and the token
            ' at index 1, as in the blocking call.
            RaiseEvent Content_EmailTemplate_ReplacedSubject_WithMailingListMemberCompleted(Me, New Content_EmailTemplate_ReplacedSubject_WithMailingListMemberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTem"& _ 
        "plate_ReplacedSubject_WithRma", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_EmailTemplate_ReplacedSubject_WithRma(ByRef token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal r As [RMA]) As String
        ' Sends token, template and RMA in that order and waits. Invoke keeps its own copy of the
        ' array contents, so changing r after this line does not affect the request.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedSubject_WithRma", New Object() {token, instance, r})
        ' For example, a response {"RMA received", t2} leaves token pointing at t2 once this line
        ' runs.
        token = CType(results(1),[AuthenticationToken])
        ' Returns "RMA received" in that example; a Nothing result comes back as Nothing.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_EmailTemplate_ReplacedSubject_WithRma(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal r As [RMA], ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the RMA request without blocking. The returned IAsyncResult is the only handle
        ' for collecting the result, so it must be kept for the End call.
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedSubject_WithRma", New Object() {token, instance, r}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_EmailTemplate_ReplacedSubject_WithRma(ByVal asyncResult As System.IAsyncResult, ByRef token As [AuthenticationToken]) As String
        ' Waits for the RMA request if it is still pending and rethrows its exception if it
        ' failed; in that case the lines below never run and token stays unchanged.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same layout as the blocking call: index 1 holds the token that replaces the caller's.
        token = CType(results(1),[AuthenticationToken])
        ' Index 0 holds the subject text.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithRmaAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal r As [RMA])
        ' Passes Nothing as userState, so the result is identified only by the event it raises.
        Me.Content_EmailTemplate_ReplacedSubject_WithRmaAsync(token, instance, r, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithRmaAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal r As [RMA], ByVal userState As Object)
        ' The RMA callback delegate is created only once per proxy instance.
        If (Me.Content_EmailTemplate_ReplacedSubject_WithRmaOperationCompleted Is Nothing) Then
            ' Binds the RMA completion handler that turns base-class completion data into the RMA
            ' event.
            Me.Content_EmailTemplate_ReplacedSubject_WithRmaOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedSubject_WithRmaOperationCompleted
        End If
        ' Returns at once. The outcome arrives only through the RMA completed event, and the
        ' refreshed token comes back inside its Results, not through token.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedSubject_WithRma", New Object() {token, instance, r}, Me.Content_EmailTemplate_ReplacedSubject_WithRmaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the RMA Async call; it does nothing unless someone is listening.
    ''' </summary>
    Private Sub OnContent_EmailTemplate_ReplacedSubject_WithRmaOperationCompleted(ByVal arg As Object)
        ' Checks for subscribers before building event args, so an unobserved call creates no
        ' extra objects.
        If (Not (Me.Content_EmailTemplate_ReplacedSubject_WithRmaCompletedEvent) Is Nothing) Then
            ' Converts the Object argument back to the completion data passed by InvokeAsync.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' UserState is passed through so a caller can match this result with the userState
            ' given to the Async call.
            RaiseEvent Content_EmailTemplate_ReplacedSubject_WithRmaCompleted(Me, New Content_EmailTemplate_ReplacedSubject_WithRmaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTem"& _ 
        "plate_ReplacedSubject_WithGiftCertificate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_EmailTemplate_ReplacedSubject_WithGiftCertificate(ByRef token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal g As [GiftCertificate]) As String
        ' Blocking gift-certificate call; the array order token, instance, g must match the
        ' method's parameters.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedSubject_WithGiftCertificate", New Object() {token, instance, g})
        ' The token echoed back by the service replaces the caller's token only after a successful
        ' response.
        token = CType(results(1),[AuthenticationToken])
        ' The subject string at index 0 is the function result.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_EmailTemplate_ReplacedSubject_WithGiftCertificate(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal g As [GiftCertificate], ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begins the gift-certificate request; callback, if given, is called when the response is
        ' ready, and asyncState becomes IAsyncResult.AsyncState.
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedSubject_WithGiftCertificate", New Object() {token, instance, g}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_EmailTemplate_ReplacedSubject_WithGiftCertificate(ByVal asyncResult As System.IAsyncResult, ByRef token As [AuthenticationToken]) As String
        ' Collects the gift-certificate result; calling End twice or with a handle from another
        ' Begin method is not supported by the base class.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Updates the ByRef token from index 1, as in the blocking form.
        token = CType(results(1),[AuthenticationToken])
        ' Returns the subject from index 0.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithGiftCertificateAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal g As [GiftCertificate])
        ' Forwards to the four-argument overload with no userState.
        Me.Content_EmailTemplate_ReplacedSubject_WithGiftCertificateAsync(token, instance, g, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithGiftCertificateAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal g As [GiftCertificate], ByVal userState As Object)
        ' Lazily creates the gift-certificate completion delegate on first use.
        If (Me.Content_EmailTemplate_ReplacedSubject_WithGiftCertificateOperationCompleted Is Nothing) Then
            ' The stored delegate lets every later gift-certificate Async call reuse the same
            ' handler.
            Me.Content_EmailTemplate_ReplacedSubject_WithGiftCertificateOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedSubject_WithGiftCertificateOperationCompleted
        End If
        ' Queues the gift-certificate request and returns without waiting; the stored delegate
        ' runs when it completes.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedSubject_WithGiftCertificate", New Object() {token, instance, g}, Me.Content_EmailTemplate_ReplacedSubject_WithGiftCertificateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns a finished gift-certificate request into the matching completed event.
    ''' </summary>
    Private Sub OnContent_EmailTemplate_ReplacedSubject_WithGiftCertificateOperationCompleted(ByVal arg As Object)
        ' No subscribers means no event and no error report.
        If (Not (Me.Content_EmailTemplate_ReplacedSubject_WithGiftCertificateCompletedEvent) Is Nothing) Then
            ' Reads Results, Error, Cancelled and UserState from the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the event with this proxy as sender so one handler can serve several proxy
            ' instances.
            RaiseEvent Content_EmailTemplate_ReplacedSubject_WithGiftCertificateCompleted(Me, New Content_EmailTemplate_ReplacedSubject_WithGiftCertificateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTem"& _ 
        "plate_ReplacedBody", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_EmailTemplate_ReplacedBody(ByRef token As [AuthenticationToken], ByVal instance As [EmailTemplate]) As String
        ' Only token and template are sent, with no related record, so the payload array has two
        ' items and the response still has two: body at 0, token at 1.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedBody", New Object() {token, instance})
        ' For example, a response {"Hello", t2} sets token to t2.
        token = CType(results(1),[AuthenticationToken])
        ' and the function then returns "Hello".
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_EmailTemplate_ReplacedBody(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begins the body request with only token and template in the payload.
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedBody", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_EmailTemplate_ReplacedBody(ByVal asyncResult As System.IAsyncResult, ByRef token As [AuthenticationToken]) As String
        ' Waits for and collects the body result; a failed request throws here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token refresh happens only in End, never in Begin.
        token = CType(results(1),[AuthenticationToken])
        ' Index 0 is the body text.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedBodyAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate])
        ' Forwards with a Nothing userState.
        Me.Content_EmailTemplate_ReplacedBodyAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedBodyAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal userState As Object)
        ' The body operation keeps its own delegate field, separate from the subject operations.
        If (Me.Content_EmailTemplate_ReplacedBodyOperationCompleted Is Nothing) Then
            ' Binds the body completion handler once per proxy.
            Me.Content_EmailTemplate_ReplacedBodyOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedBodyOperationCompleted
        End If
        ' Sends token and template without blocking; the result arrives through the body completed
        ' event.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedBody", New Object() {token, instance}, Me.Content_EmailTemplate_ReplacedBodyOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the template-only body request.
    ''' </summary>
    Private Sub OnContent_EmailTemplate_ReplacedBodyOperationCompleted(ByVal arg As Object)
        ' Skips raising the event when no handler is attached.
        If (Not (Me.Content_EmailTemplate_ReplacedBodyCompletedEvent) Is Nothing) Then
            ' Converts the completion data back from Object.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args carry the body at Results(0) and the refreshed token at Results(1).
            RaiseEvent Content_EmailTemplate_ReplacedBodyCompleted(Me, New Content_EmailTemplate_ReplacedBodyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTem"& _ 
        "plate_ReplacedBody_WithProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_EmailTemplate_ReplacedBody_WithProduct(ByRef token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal p As [Product]) As String
        ' Sends token, template and product; p goes third because it is the method's third
        ' parameter.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedBody_WithProduct", New Object() {token, instance, p})
        ' The refreshed token from index 1 replaces the caller's.
        token = CType(results(1),[AuthenticationToken])
        ' The body text from index 0 is returned; it may be Nothing.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_EmailTemplate_ReplacedBody_WithProduct(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal p As [Product], ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begins the product body request; the token returned later by End must replace any copy
        ' the caller holds.
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedBody_WithProduct", New Object() {token, instance, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_EmailTemplate_ReplacedBody_WithProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As [AuthenticationToken]) As String
        ' Ends the product request and rethrows any failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Writes the echoed token back to the caller's variable.
        token = CType(results(1),[AuthenticationToken])
        ' Returns the body string.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithProductAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal p As [Product])
        ' Forwards with no userState.
        Me.Content_EmailTemplate_ReplacedBody_WithProductAsync(token, instance, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithProductAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal p As [Product], ByVal userState As Object)
        ' Creates the product completion delegate only when it does not exist yet.
        If (Me.Content_EmailTemplate_ReplacedBody_WithProductOperationCompleted Is Nothing) Then
            ' Binds the product handler to this proxy.
            Me.Content_EmailTemplate_ReplacedBody_WithProductOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedBody_WithProductOperationCompleted
        End If
        ' Queues the product body request; its outcome comes only through the product completed
        ' event.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedBody_WithProduct", New Object() {token, instance, p}, Me.Content_EmailTemplate_ReplacedBody_WithProductOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the product body request.
    ''' </summary>
    Private Sub OnContent_EmailTemplate_ReplacedBody_WithProductOperationCompleted(ByVal arg As Object)
        ' No listeners means the result is not reported.
        If (Not (Me.Content_EmailTemplate_ReplacedBody_WithProductCompletedEvent) Is Nothing) Then
            ' Reads the completion data passed by InvokeAsync.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' UserState lets the subscriber match this event with the call that started it.
            RaiseEvent Content_EmailTemplate_ReplacedBody_WithProductCompleted(Me, New Content_EmailTemplate_ReplacedBody_WithProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTem"& _ 
        "plate_ReplacedBody_WithOrder", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_EmailTemplate_ReplacedBody_WithOrder(ByRef token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal o As [Order]) As String
        ' Sends the order with token and template and blocks for the response.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedBody_WithOrder", New Object() {token, instance, o})
        ' Replaces the caller's token with the one the service returned.
        token = CType(results(1),[AuthenticationToken])
        ' Returns the order body text from index 0.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_EmailTemplate_ReplacedBody_WithOrder(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal o As [Order], ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begins the order body request; keep the IAsyncResult for the End call.
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedBody_WithOrder", New Object() {token, instance, o}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_EmailTemplate_ReplacedBody_WithOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As [AuthenticationToken]) As String
        ' Waits for the order request and throws if it failed.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Token from index 1, as in the other End methods.
        token = CType(results(1),[AuthenticationToken])
        ' Body text from index 0.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithOrderAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal o As [Order])
        ' Forwards with a Nothing userState.
        Me.Content_EmailTemplate_ReplacedBody_WithOrderAsync(token, instance, o, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithOrderAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal o As [Order], ByVal userState As Object)
        ' Creates the order completion delegate on first use only.
        If (Me.Content_EmailTemplate_ReplacedBody_WithOrderOperationCompleted Is Nothing) Then
            ' Binds the order handler.
            Me.Content_EmailTemplate_ReplacedBody_WithOrderOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedBody_WithOrderOperationCompleted
        End If
        ' Queues the order body request without waiting.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedBody_WithOrder", New Object() {token, instance, o}, Me.Content_EmailTemplate_ReplacedBody_WithOrderOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the order body request.
    ''' </summary>
    Private Sub OnContent_EmailTemplate_ReplacedBody_WithOrderOperationCompleted(ByVal arg As Object)
        ' Raises nothing when no handler is attached.
        If (Not (Me.Content_EmailTemplate_ReplacedBody_WithOrderCompletedEvent) Is Nothing) Then
            ' Converts the completion data back from Object.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the order result, any error, the cancel flag and userState to subscribers.
            RaiseEvent Content_EmailTemplate_ReplacedBody_WithOrderCompleted(Me, New Content_EmailTemplate_ReplacedBody_WithOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTem"& _ 
        "plate_ReplacedBody_WithVendor", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Content_EmailTemplate_ReplacedBody_WithVendor(ByRef token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal o As [Order], ByVal m As [VendorManufacturerBase]) As String
        ' Four values go out: token, template, order, then vendor/manufacturer. Swapping o and m
        ' would send them under the wrong parameters.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedBody_WithVendor", New Object() {token, instance, o, m})
        ' Same token handling: the echoed token from index 1 overwrites the caller's.
        token = CType(results(1),[AuthenticationToken])
        ' Returns the body built from both order and vendor/manufacturer.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Function BeginContent_EmailTemplate_ReplacedBody_WithVendor(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal o As [Order], ByVal m As [VendorManufacturerBase], ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begins the four-value request; the same order token, instance, o, m applies.
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedBody_WithVendor", New Object() {token, instance, o, m}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_EmailTemplate_ReplacedBody_WithVendor(ByVal asyncResult As System.IAsyncResult, ByRef token As [AuthenticationToken]) As String
        ' Collects the vendor body result, rethrowing any failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token is refreshed only at End.
        token = CType(results(1),[AuthenticationToken])
        ' Returns index 0, the body text.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithVendorAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal o As [Order], ByVal m As [VendorManufacturerBase])
        ' Forwards with no userState.
        Me.Content_EmailTemplate_ReplacedBody_WithVendorAsync(token, instance, o, m, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedBody_WithVendorAsync(ByVal token As [AuthenticationToken], ByVal instance As [EmailTemplate], ByVal o As [Order], ByVal m As [VendorManufacturerBase], ByVal userState As Object)
        ' Creates the vendor completion delegate only when none is stored yet.
        If (Me.Content_EmailTemplate_ReplacedBody_WithVendorOperationCompleted Is Nothing) Then
            ' Binds the vendor completion handler to this proxy.
            Me.Content_EmailTemplate_ReplacedBody_WithVendorOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedBody_WithVendorOperationCompleted
        End If
        ' Queues the vendor body request with order and vendor/manufacturer; the result arrives
        ' through the stored delegate.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedBody_WithVendor", New Object() {token, instance, o, m}, Me.Content_EmailTemplate_ReplacedBody_WithVendorOperationCompleted, userState)
    End Sub
    
End Class
