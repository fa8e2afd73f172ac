' Client-side SOAP calls for category maintenance and gift-certificate lookups, with each remote
' operation offered in three calling styles over one wire format. The blocking form sends its
' arguments through Invoke and unpacks the reply array. The Begin/End pair splits that same
' exchange around an IAsyncResult. The ...Async overloads start the call through InvokeAsync and
' report back by raising a completion event. Every operation sends an AuthenticationToken and
' reads one back at reply index 1, so after a blocking or End call the caller holds the token the
' service returned.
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
    ''' The action string and the request and response namespaces must match the service description
    ''' exactly. With Literal use and Wrapped style, the arguments become child elements of one
    ''' element named after the operation, so renaming a parameter changes the element name the
    ''' service receives.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_Regen" & _
        "erateDynamicCategories", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_RegenerateDynamicCategories(ByRef token As AuthenticationToken) As Boolean
        ' Invoke pairs the array values with the method's parameters by position. It returns an
        ' array holding the return value at index 0, followed by the ByRef parameters in
        ' declaration order. A SOAP fault is thrown here as an exception, before the token is
        ' touched.
        Dim results() As Object = Me.Invoke("Catalog_Category_RegenerateDynamicCategories", New Object() {token})
        ' The caller's variable is overwritten with the token the service sent back, which is why
        ' token is ByRef here but ByVal in the Begin and Async forms.
        token = CType(results(1),AuthenticationToken)
        ' CType of Nothing to Boolean yields False rather than throwing, so an absent value would
        ' read as false.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the same exchange without blocking. Token is ByVal because the refreshed token can
    ''' only be read through the matching End call.
    ''' </summary>
    Public Function BeginCatalog_Category_RegenerateDynamicCategories(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The callback runs when the reply arrives, and asyncState comes back unchanged on the
        ' returned IAsyncResult.
        Return Me.BeginInvoke("Catalog_Category_RegenerateDynamicCategories", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must be given the IAsyncResult from the matching Begin call. If the reply has not arrived
    ''' yet, this blocks until it does.
    ''' </summary>
    Public Function EndCatalog_Category_RegenerateDynamicCategories(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke rethrows any fault or transport error from the call, so on failure the token
        ' assignment below never runs and the caller keeps its old token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so calls started through this overload cannot be told apart by
    ''' state in the completed handler.
    ''' </summary>
    Public Overloads Sub Catalog_Category_RegenerateDynamicCategoriesAsync(ByVal token As AuthenticationToken)
        Me.Catalog_Category_RegenerateDynamicCategoriesAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Returns at once and reports through the completion event. The token argument is sent but
    ''' never written back, so the refreshed token only reaches the caller inside the event's
    ''' results.
    ''' </summary>
    Public Overloads Sub Catalog_Category_RegenerateDynamicCategoriesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The delegate is built on first use and then reused, so every event-based call of this
        ' operation on this instance shares one callback.
        If (Me.Catalog_Category_RegenerateDynamicCategoriesOperationCompleted Is Nothing) Then
            Me.Catalog_Category_RegenerateDynamicCategoriesOperationCompleted = AddressOf Me.OnCatalog_Category_RegenerateDynamicCategoriesOperationCompleted
        End If
        ' InvokeAsync captures the caller's synchronization context, so the completion callback
        ' below is posted back to that context, such as a UI thread. userState is the key
        ' CancelAsync uses to find this call.
        Me.InvokeAsync("Catalog_Category_RegenerateDynamicCategories", New Object() {token}, Me.Catalog_Category_RegenerateDynamicCategoriesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per finished event-based call of this operation, whether it succeeded, failed or
    ''' was cancelled.
    ''' </summary>
    Private Sub OnCatalog_Category_RegenerateDynamicCategoriesOperationCompleted(ByVal arg As Object)
        ' This reads the event's hidden backing field, which stays Nothing until a handler is
        ' attached. With no subscriber, the reply is dropped and no event args are built.
        If (Not (Me.Catalog_Category_RegenerateDynamicCategoriesCompletedEvent) Is Nothing) Then
            ' The cast relies on the base class handing this callback an InvokeCompletedEventArgs;
            ' any other object would raise InvalidCastException.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Errors are not thrown on this path; they travel in invokeArgs.Error alongside
            ' Cancelled and UserState. Results is the same array the blocking form unpacks, with
            ' the return value at 0 and the token at 1.
            RaiseEvent Catalog_Category_RegenerateDynamicCategoriesCompleted(Me, New Catalog_Category_RegenerateDynamicCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same binding settings as the other operations in this class; only the action suffix differs,
    ''' and it must match the published operation name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_Catego" & _
        "ryNameExists", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_CategoryNameExists(ByRef token As AuthenticationToken, ByVal categoryName As String, ByVal parentID As String) As Boolean
        ' The order token, categoryName, parentID must match the parameter list, because Invoke
        ' maps the values by position and not by name. The proxy checks neither string before
        ' sending.
        Dim results() As Object = Me.Invoke("Catalog_Category_CategoryNameExists", New Object() {token, categoryName, parentID})
        ' The token is replaced only after a successful reply, since a fault has already been
        ' thrown by Invoke.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Same three arguments as the blocking call, plus the callback and state used by the
    ''' IAsyncResult pattern.
    ''' </summary>
    Public Function BeginCatalog_Category_CategoryNameExists(ByVal token As AuthenticationToken, ByVal categoryName As String, ByVal parentID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_CategoryNameExists", New Object() {token, categoryName, parentID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The Boolean answer and refreshed token come from the same two-slot reply array as the
    ''' blocking form.
    ''' </summary>
    Public Function EndCatalog_Category_CategoryNameExists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Calling End a second time on the same IAsyncResult, or with one from another operation,
        ' is not something this method guards against.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Delegates with a Nothing userState, so the completed handler gets no way to match the reply
    ''' to a particular request.
    ''' </summary>
    Public Overloads Sub Catalog_Category_CategoryNameExistsAsync(ByVal token As AuthenticationToken, ByVal categoryName As String, ByVal parentID As String)
        Me.Catalog_Category_CategoryNameExistsAsync(token, categoryName, parentID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Several of these calls can be pending at once. To match each reply to its request, give each
    ''' call a distinct userState and read it back from the completed event args.
    ''' </summary>
    Public Overloads Sub Catalog_Category_CategoryNameExistsAsync(ByVal token As AuthenticationToken, ByVal categoryName As String, ByVal parentID As String, ByVal userState As Object)
        ' The lazy assignment means the first call of this operation fixes the callback for the
        ' lifetime of the instance.
        If (Me.Catalog_Category_CategoryNameExistsOperationCompleted Is Nothing) Then
            Me.Catalog_Category_CategoryNameExistsOperationCompleted = AddressOf Me.OnCatalog_Category_CategoryNameExistsOperationCompleted
        End If
        ' The argument array mirrors the blocking call's array, so the service sees an identical
        ' request whichever style is used.
        Me.InvokeAsync("Catalog_Category_CategoryNameExists", New Object() {token, categoryName, parentID}, Me.Catalog_Category_CategoryNameExistsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Repackages the base class's completion data into this operation's own event args type.
    ''' </summary>
    Private Sub OnCatalog_Category_CategoryNameExistsOperationCompleted(ByVal arg As Object)
        ' Skips all work when nothing is subscribed, so starting the call without a handler
        ' discards both the answer and the new token.
        If (Not (Me.Catalog_Category_CategoryNameExistsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A faulted call still raises the event. Handlers should read invokeArgs.Error before
            ' trusting the results.
            RaiseEvent Catalog_Category_CategoryNameExistsCompleted(Me, New Catalog_Category_CategoryNameExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binding for the lookup by bvin; the action suffix must match the service's operation name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_GiftCertificate_F" & _
        "indByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_GiftCertificate_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As GiftCertificate
        ' bvin is sent exactly as given; the proxy applies no check for Nothing or an empty
        ' string.
        Dim results() As Object = Me.Invoke("Catalog_GiftCertificate_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The reply is deserialized into a GiftCertificate instance. CType of Nothing to a class
        ' type yields Nothing, so test the result before using it.
        Return CType(results(0),GiftCertificate)
    End Function
    
    ''' <summary>
    ''' Token is ByVal here; the refreshed token is only available from the End call.
    ''' </summary>
    Public Function BeginCatalog_GiftCertificate_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_GiftCertificate_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the same value and token the blocking form would, once the pending call finishes.
    ''' </summary>
    Public Function EndCatalog_GiftCertificate_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As GiftCertificate
        ' Any fault raised while the call ran is rethrown from this line.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),GiftCertificate)
    End Function
    
    ''' <summary>
    ''' Uses Nothing as userState.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_GiftCertificate_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' The certificate and token arrive only through the completed event; nothing is returned from
    ''' this method.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Each operation keeps its own delegate field, so completions of different operations
        ' never share a handler.
        If (Me.Catalog_GiftCertificate_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_GiftCertificate_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_GiftCertificate_FindByBvinOperationCompleted
        End If
        ' Posts completion back through the captured synchronization context.
        Me.InvokeAsync("Catalog_GiftCertificate_FindByBvin", New Object() {token, bvin}, Me.Catalog_GiftCertificate_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Invoked for success, fault and cancellation alike; the event args carry which of these
    ''' happened.
    ''' </summary>
    Private Sub OnCatalog_GiftCertificate_FindByBvinOperationCompleted(ByVal arg As Object)
        ' With no subscriber, the looked-up certificate is discarded.
        If (Not (Me.Catalog_GiftCertificate_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results index 0 holds the certificate, or Nothing if none was returned, and index 1
            ' holds the token.
            RaiseEvent Catalog_GiftCertificate_FindByBvinCompleted(Me, New Catalog_GiftCertificate_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binding for the lookup by certificate code.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_GiftCertificate_F" & _
        "indByCertificateCode", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_GiftCertificate_FindByCertificateCode(ByRef token As AuthenticationToken, ByVal code As String) As GiftCertificate
        ' The code is sent as given; any matching rules such as case or trimming are left to the
        ' service.
        Dim results() As Object = Me.Invoke("Catalog_GiftCertificate_FindByCertificateCode", New Object() {token, code})
        token = CType(results(1),AuthenticationToken)
        ' A reply without a certificate casts to Nothing rather than throwing.
        Return CType(results(0),GiftCertificate)
    End Function
    
    ''' <summary>
    ''' Same request as the blocking form, split so the caller can continue while it is in flight.
    ''' </summary>
    Public Function BeginCatalog_GiftCertificate_FindByCertificateCode(ByVal token As AuthenticationToken, ByVal code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_GiftCertificate_FindByCertificateCode", New Object() {token, code}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Hands back the certificate and overwrites the caller's token once the reply is in.
    ''' </summary>
    Public Function EndCatalog_GiftCertificate_FindByCertificateCode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As GiftCertificate
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),GiftCertificate)
    End Function
    
    ''' <summary>
    ''' Convenience overload with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_FindByCertificateCodeAsync(ByVal token As AuthenticationToken, ByVal code As String)
        Me.Catalog_GiftCertificate_FindByCertificateCodeAsync(token, code, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based start; the caller's token variable is not updated by this call.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_FindByCertificateCodeAsync(ByVal token As AuthenticationToken, ByVal code As String, ByVal userState As Object)
        ' The callback is created once per instance and reused for later calls.
        If (Me.Catalog_GiftCertificate_FindByCertificateCodeOperationCompleted Is Nothing) Then
            Me.Catalog_GiftCertificate_FindByCertificateCodeOperationCompleted = AddressOf Me.OnCatalog_GiftCertificate_FindByCertificateCodeOperationCompleted
        End If
        ' Returns immediately; errors show up later in the event args instead of being thrown
        ' here.
        Me.InvokeAsync("Catalog_GiftCertificate_FindByCertificateCode", New Object() {token, code}, Me.Catalog_GiftCertificate_FindByCertificateCodeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the base class's completion object into this operation's typed event args.
    ''' </summary>
    Private Sub OnCatalog_GiftCertificate_FindByCertificateCodeOperationCompleted(ByVal arg As Object)
        ' Nothing is raised, and no args object is created, when no handler is attached.
        If (Not (Me.Catalog_GiftCertificate_FindByCertificateCodeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState are forwarded unchanged from the base class.
            RaiseEvent Catalog_GiftCertificate_FindByCertificateCodeCompleted(Me, New Catalog_GiftCertificate_FindByCertificateCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binding for the lookup by line item; this operation returns an array instead of a single
    ''' certificate.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_GiftCertificate_F" & _
        "indByLineItem", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_GiftCertificate_FindByLineItem(ByRef token As AuthenticationToken, ByVal LineItemId As String) As GiftCertificate()
        ' LineItemId keeps its parameter name because, in wrapped style, that name becomes the
        ' element name in the request.
        Dim results() As Object = Me.Invoke("Catalog_GiftCertificate_FindByLineItem", New Object() {token, LineItemId})
        token = CType(results(1),AuthenticationToken)
        ' The result may be empty, and if the reply value is Nothing the cast also yields Nothing,
        ' so test for both before reading Length.
        Return CType(results(0),GiftCertificate())
    End Function
    
    ''' <summary>
    ''' The array result and refreshed token are both collected by the End call.
    ''' </summary>
    Public Function BeginCatalog_GiftCertificate_FindByLineItem(ByVal token As AuthenticationToken, ByVal LineItemId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_GiftCertificate_FindByLineItem", New Object() {token, LineItemId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Same two-slot reply as the blocking form: the array at 0 and the token at 1.
    ''' </summary>
    Public Function EndCatalog_GiftCertificate_FindByLineItem(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As GiftCertificate()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),GiftCertificate())
    End Function
    
    ''' <summary>
    ''' Delegates with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_FindByLineItemAsync(ByVal token As AuthenticationToken, ByVal LineItemId As String)
        Me.Catalog_GiftCertificate_FindByLineItemAsync(token, LineItemId, Nothing)
    End Sub
    
    ''' <summary>
    ''' The array reaches the caller only through the completed event's Results.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_FindByLineItemAsync(ByVal token As AuthenticationToken, ByVal LineItemId As String, ByVal userState As Object)
        If (Me.Catalog_GiftCertificate_FindByLineItemOperationCompleted Is Nothing) Then
            Me.Catalog_GiftCertificate_FindByLineItemOperationCompleted = AddressOf Me.OnCatalog_GiftCertificate_FindByLineItemOperationCompleted
        End If
        ' Shares the wire request with the blocking form, so both styles return the same items.
        Me.InvokeAsync("Catalog_GiftCertificate_FindByLineItem", New Object() {token, LineItemId}, Me.Catalog_GiftCertificate_FindByLineItemOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on the context captured when the call started.
    ''' </summary>
    Private Sub OnCatalog_GiftCertificate_FindByLineItemOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_GiftCertificate_FindByLineItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers receive the raw results array; the certificate array sits at index 0.
            RaiseEvent Catalog_GiftCertificate_FindByLineItemCompleted(Me, New Catalog_GiftCertificate_FindByLineItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binding for the unfiltered listing of certificates.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_GiftCertificate_F" & _
        "indAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_GiftCertificate_FindAll(ByRef token As AuthenticationToken) As GiftCertificate()
        ' Token is the only argument, so the request carries nothing that limits how many
        ' certificates come back; the paging call below exists for that.
        Dim results() As Object = Me.Invoke("Catalog_GiftCertificate_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing reply stays Nothing after the cast, so callers should not assume an empty
        ' array.
        Return CType(results(0),GiftCertificate())
    End Function
    
    ''' <summary>
    ''' Starts the full listing without blocking the caller.
    ''' </summary>
    Public Function BeginCatalog_GiftCertificate_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_GiftCertificate_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Blocks until the reply is in, then returns the array and replaces the caller's token.
    ''' </summary>
    Public Function EndCatalog_GiftCertificate_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As GiftCertificate()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),GiftCertificate())
    End Function
    
    ''' <summary>
    ''' Delegates with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_FindAllAsync(ByVal token As AuthenticationToken)
        Me.Catalog_GiftCertificate_FindAllAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based start for the full listing.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Catalog_GiftCertificate_FindAllOperationCompleted Is Nothing) Then
            Me.Catalog_GiftCertificate_FindAllOperationCompleted = AddressOf Me.OnCatalog_GiftCertificate_FindAllOperationCompleted
        End If
        ' The returned array and token arrive later through the completed event.
        Me.InvokeAsync("Catalog_GiftCertificate_FindAll", New Object() {token}, Me.Catalog_GiftCertificate_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raised for every completion, including failures and cancellations.
    ''' </summary>
    Private Sub OnCatalog_GiftCertificate_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_GiftCertificate_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Index 0 of Results holds the certificate array and index 1 the token.
            RaiseEvent Catalog_GiftCertificate_FindAllCompleted(Me, New Catalog_GiftCertificate_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paged listing. rowCount is ByRef: it is sent with the request and also overwritten from the
    ''' reply.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_GiftCertificate_F" & _
        "indAll_WithPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_GiftCertificate_FindAll_WithPaging(ByRef token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As GiftCertificate()
        ' rowCount is sent as the fourth value, so whatever the variable held before the call goes
        ' to the service as input.
        Dim results() As Object = Me.Invoke("Catalog_GiftCertificate_FindAll_WithPaging", New Object() {token, startRowIndex, maximumRows, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' The reply has three slots here, because rowCount is the second ByRef parameter. For a
        ' reply {certs, newToken, 57}, token becomes newToken, rowCount becomes 57, and certs is
        ' returned.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),GiftCertificate())
    End Function
    
    ''' <summary>
    ''' rowCount is ByVal here because its returned value can only be collected through the End
    ''' call.
    ''' </summary>
    Public Function BeginCatalog_GiftCertificate_FindAll_WithPaging(ByVal token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_GiftCertificate_FindAll_WithPaging", New Object() {token, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The End form takes rowCount ByRef so it can hand back the value from reply index 2.
    ''' </summary>
    Public Function EndCatalog_GiftCertificate_FindAll_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As GiftCertificate()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Reads the same reply slot as the blocking form; the order here must follow the method's
        ' ByRef parameters.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),GiftCertificate())
    End Function
    
    ''' <summary>
    ''' Delegates with a Nothing userState; rowCount is an input only in this form.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_FindAll_WithPagingAsync(ByVal token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        Me.Catalog_GiftCertificate_FindAll_WithPagingAsync(token, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    ''' <summary>
    ''' The updated row count never reaches this ByVal argument; it is found at Results index 2 in
    ''' the completed event.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_FindAll_WithPagingAsync(ByVal token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        If (Me.Catalog_GiftCertificate_FindAll_WithPagingOperationCompleted Is Nothing) Then
            Me.Catalog_GiftCertificate_FindAll_WithPagingOperationCompleted = AddressOf Me.OnCatalog_GiftCertificate_FindAll_WithPagingOperationCompleted
        End If
        ' Sends the same four values in the same order as the blocking form.
        Me.InvokeAsync("Catalog_GiftCertificate_FindAll_WithPaging", New Object() {token, startRowIndex, maximumRows, rowCount}, Me.Catalog_GiftCertificate_FindAll_WithPagingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Bridges the base class's completion to this operation's typed event.
    ''' </summary>
    Private Sub OnCatalog_GiftCertificate_FindAll_WithPagingOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_GiftCertificate_FindAll_WithPagingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results carries three entries here: the array, the token and the row count.
            RaiseEvent Catalog_GiftCertificate_FindAll_WithPagingCompleted(Me, New Catalog_GiftCertificate_FindAll_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike the paging call, rowCount is ByVal here. It is sent as input only, and the count
    ''' comes back as the return value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_GiftCertificate_G" & _
        "etRowCount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_GiftCertificate_GetRowCount(ByRef token As AuthenticationToken, ByVal rowCount As Integer) As Integer
        ' Because rowCount is ByVal, the reply array holds only the return value and the token.
        Dim results() As Object = Me.Invoke("Catalog_GiftCertificate_GetRowCount", New Object() {token, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' CType of Nothing to Integer yields 0, so an absent value would read as zero rows.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Same two inputs as the blocking call.
    ''' </summary>
    Public Function BeginCatalog_GiftCertificate_GetRowCount(ByVal token As AuthenticationToken, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_GiftCertificate_GetRowCount", New Object() {token, rowCount}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the integer from reply index 0 and writes the token from index 1.
    ''' </summary>
    Public Function EndCatalog_GiftCertificate_GetRowCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Delegates with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal rowCount As Integer)
        Me.Catalog_GiftCertificate_GetRowCountAsync(token, rowCount, Nothing)
    End Sub
    
    ''' <summary>
    ''' The integer result reaches the caller only through the completed event.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal rowCount As Integer, ByVal userState As Object)
        If (Me.Catalog_GiftCertificate_GetRowCountOperationCompleted Is Nothing) Then
            Me.Catalog_GiftCertificate_GetRowCountOperationCompleted = AddressOf Me.OnCatalog_GiftCertificate_GetRowCountOperationCompleted
        End If
        ' The callback chosen on first use is reused for later calls.
        Me.InvokeAsync("Catalog_GiftCertificate_GetRowCount", New Object() {token, rowCount}, Me.Catalog_GiftCertificate_GetRowCountOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raised for success, failure and cancellation alike.
    ''' </summary>
    Private Sub OnCatalog_GiftCertificate_GetRowCountOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_GiftCertificate_GetRowCountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results index 0 holds the count and index 1 the token; Error should be checked
            ' before reading either.
            RaiseEvent Catalog_GiftCertificate_GetRowCountCompleted(Me, New Catalog_GiftCertificate_GetRowCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
