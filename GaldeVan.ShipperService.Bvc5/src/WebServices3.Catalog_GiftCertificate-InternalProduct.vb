' Client-side SOAP calls for gift certificate operations (insert, update, delete, decrease and
' increase amount, replacement tags) and two product operations, all on one partial proxy class.
' Each operation is offered four ways: a blocking call, a Begin/End pair, and an event-based Async
' call. Each call sends an authentication token with its arguments, and the reply returns a token
' as the second element of the response array, which the blocking and End methods write back to
' the caller. On the Async path, each operation lazily builds one completion delegate and hands it
' to InvokeAsync; for the operations whose handlers appear here, that handler wraps the raw
' completion data in a typed event-args object and raises the matching Completed event.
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
    ''' The first string is the SOAP action, split across two lines and joined with &amp;, so the
    ''' joined text must match the service's action exactly. Literal use with Wrapped style means
    ''' the arguments travel inside a single element named after the operation in the request
    ''' namespace, and the reply is read from the response namespace.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_GiftCertificate" & _
        "_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_GiftCertificate_Insert(ByRef token As AuthenticationToken, ByVal item As GiftCertificate) As Boolean
        ' Invoke finds this method by the name string and reads its attribute and parameter list,
        ' so the string must stay identical to the method name and the array order must follow the
        ' declared parameters. A SOAP fault from the service is thrown here as an exception, and
        ' the token is then left unchanged.
        Dim results() As Object = Me.Invoke("Catalog_GiftCertificate_Insert", New Object() {token, item})
        ' The response array holds the return value at index 0, then the ByRef values in
        ' declaration order, so index 1 is the returned token. Assigning it replaces the caller's
        ' token, even with Nothing if the reply carried none.
        token = CType(results(1),AuthenticationToken)
        ' If the reply has no return element, CType turns the Nothing into False, which looks the
        ' same as an explicit False from the service.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking. The token is passed ByVal here, so the returned
    ''' token is only available from the matching End method.
    ''' </summary>
    Public Function BeginCatalog_GiftCertificate_Insert(ByVal token As AuthenticationToken, ByVal item As GiftCertificate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The blocking method's name is passed so the same attribute and parameter metadata are
        ' used. The callback runs when the reply arrives, and asyncState comes back on the
        ' IAsyncResult.
        Return Me.BeginInvoke("Catalog_GiftCertificate_Insert", New Object() {token, item}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must receive the IAsyncResult returned by BeginCatalog_GiftCertificate_Insert. EndInvoke
    ''' waits if the call is still running and rethrows any error raised during the request.
    ''' </summary>
    Public Function EndCatalog_GiftCertificate_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Uses the same index layout as the blocking call: index 1 is the token and index 0 is the
        ' Boolean.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload with no user state, so handlers of the Completed event see Nothing in UserState.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_InsertAsync(ByVal token As AuthenticationToken, ByVal item As GiftCertificate)
        Me.Catalog_GiftCertificate_InsertAsync(token, item, Nothing)
    End Sub
    
    ''' <summary>
    ''' The outcome arrives through the Completed event, not a return value. Giving each call a
    ''' distinct userState lets one handler tell overlapping calls apart.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_InsertAsync(ByVal token As AuthenticationToken, ByVal item As GiftCertificate, ByVal userState As Object)
        ' The delegate is created on first use and then reused by every later Insert call on this
        ' instance.
        If (Me.Catalog_GiftCertificate_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_GiftCertificate_InsertOperationCompleted = AddressOf Me.OnCatalog_GiftCertificate_InsertOperationCompleted
        End If
        ' InvokeAsync returns at once. When the reply arrives, it calls the stored delegate with
        ' an InvokeCompletedEventArgs, posted through the synchronization context captured at the
        ' start, so UI handlers run on the thread that started the call.
        Me.InvokeAsync("Catalog_GiftCertificate_Insert", New Object() {token, item}, Me.Catalog_GiftCertificate_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the InvokeCompletedEventArgs that InvokeAsync supplies when the Insert request
    ''' finishes, fails or is cancelled.
    ''' </summary>
    Private Sub OnCatalog_GiftCertificate_InsertOperationCompleted(ByVal arg As Object)
        ' The Event suffix refers to the backing field Visual Basic creates for the event. When no
        ' handler is attached it is Nothing, and the result, including any error, is silently
        ' dropped.
        If (Not (Me.Catalog_GiftCertificate_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed on unchanged. Handlers should
            ' check Error and Cancelled before trusting the results.
            RaiseEvent Catalog_GiftCertificate_InsertCompleted(Me, New Catalog_GiftCertificate_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same binding as Insert. Only the action suffix differs, and it must stay in step with the
    ''' method name and the Invoke string when renaming.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_GiftCertificate" & _
        "_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_GiftCertificate_Update(ByRef token As AuthenticationToken, ByVal item As GiftCertificate) As Boolean
        ' Sends the token and the whole certificate object. The Boolean at index 0 is whatever the
        ' service reports for the update.
        Dim results() As Object = Me.Invoke("Catalog_GiftCertificate_Update", New Object() {token, item})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The token goes out ByVal. Read the returned token from EndCatalog_GiftCertificate_Update.
    ''' </summary>
    Public Function BeginCatalog_GiftCertificate_Update(ByVal token As AuthenticationToken, ByVal item As GiftCertificate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_GiftCertificate_Update", New Object() {token, item}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pair only with the IAsyncResult from BeginCatalog_GiftCertificate_Update, because the
    ''' results are read with that operation's layout.
    ''' </summary>
    Public Function EndCatalog_GiftCertificate_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As GiftCertificate)
        Me.Catalog_GiftCertificate_UpdateAsync(token, item, Nothing)
    End Sub
    
    ''' <summary>
    ''' Each operation keeps its own delegate field and event, so Update completions never reach the
    ''' Insert handlers, even when both calls run at the same time.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As GiftCertificate, ByVal userState As Object)
        If (Me.Catalog_GiftCertificate_UpdateOperationCompleted Is Nothing) Then
            Me.Catalog_GiftCertificate_UpdateOperationCompleted = AddressOf Me.OnCatalog_GiftCertificate_UpdateOperationCompleted
        End If
        ' The argument array must match the order used by the blocking Update method: token first,
        ' then the certificate.
        Me.InvokeAsync("Catalog_GiftCertificate_Update", New Object() {token, item}, Me.Catalog_GiftCertificate_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for Update; it follows the same pattern as Insert.
    ''' </summary>
    Private Sub OnCatalog_GiftCertificate_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_GiftCertificate_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the completion data in the Update-specific args type so subscribers can read
            ' the typed result.
            RaiseEvent Catalog_GiftCertificate_UpdateCompleted(Me, New Catalog_GiftCertificate_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Action for Delete. Like Insert and Update, it carries a certificate object rather than a
    ''' bare identifier.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_GiftCertificate" & _
        "_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_GiftCertificate_Delete(ByRef token As AuthenticationToken, ByVal item As GiftCertificate) As Boolean
        ' The full certificate is serialized into the request, not just an identifier.
        Dim results() As Object = Me.Invoke("Catalog_GiftCertificate_Delete", New Object() {token, item})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking Delete. Call EndCatalog_GiftCertificate_Delete to get the Boolean and the
    ''' returned token.
    ''' </summary>
    Public Function BeginCatalog_GiftCertificate_Delete(ByVal token As AuthenticationToken, ByVal item As GiftCertificate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_GiftCertificate_Delete", New Object() {token, item}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' EndInvoke rethrows a SOAP fault or transport error here, so the caller's token is replaced
    ''' only on success.
    ''' </summary>
    Public Function EndCatalog_GiftCertificate_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_DeleteAsync(ByVal token As AuthenticationToken, ByVal item As GiftCertificate)
        Me.Catalog_GiftCertificate_DeleteAsync(token, item, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based Delete, reported through Catalog_GiftCertificate_DeleteCompleted.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_DeleteAsync(ByVal token As AuthenticationToken, ByVal item As GiftCertificate, ByVal userState As Object)
        If (Me.Catalog_GiftCertificate_DeleteOperationCompleted Is Nothing) Then
            Me.Catalog_GiftCertificate_DeleteOperationCompleted = AddressOf Me.OnCatalog_GiftCertificate_DeleteOperationCompleted
        End If
        ' Reuses the delegate stored in the check above.
        Me.InvokeAsync("Catalog_GiftCertificate_Delete", New Object() {token, item}, Me.Catalog_GiftCertificate_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for Delete; it does nothing if no handler is attached.
    ''' </summary>
    Private Sub OnCatalog_GiftCertificate_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_GiftCertificate_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_GiftCertificate_DeleteCompleted(Me, New Catalog_GiftCertificate_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Action for DecreaseAmount, which sends an extra Decimal argument alongside the certificate.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_GiftCertificate" & _
        "_DecreaseAmount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_GiftCertificate_DecreaseAmount(ByRef token As AuthenticationToken, ByVal instance As GiftCertificate, ByVal amount As Decimal) As Boolean
        ' Three values go out: token, certificate and amount. A Decimal is written as exact
        ' decimal text, so an amount such as 12.35 reaches the service without floating-point
        ' rounding.
        Dim results() As Object = Me.Invoke("Catalog_GiftCertificate_DecreaseAmount", New Object() {token, instance, amount})
        ' The token is replaced from index 1, even if the service returns False at index 0.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The amount is boxed into the argument array when Begin is called, so later changes to the
    ''' caller's variable do not affect this request.
    ''' </summary>
    Public Function BeginCatalog_GiftCertificate_DecreaseAmount(ByVal token As AuthenticationToken, ByVal instance As GiftCertificate, ByVal amount As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_GiftCertificate_DecreaseAmount", New Object() {token, instance, amount}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the service's Boolean and writes the returned token to the ByRef parameter.
    ''' </summary>
    Public Function EndCatalog_GiftCertificate_DecreaseAmount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_DecreaseAmountAsync(ByVal token As AuthenticationToken, ByVal instance As GiftCertificate, ByVal amount As Decimal)
        Me.Catalog_GiftCertificate_DecreaseAmountAsync(token, instance, amount, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based DecreaseAmount. The amount travels in the third slot of the argument array.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_DecreaseAmountAsync(ByVal token As AuthenticationToken, ByVal instance As GiftCertificate, ByVal amount As Decimal, ByVal userState As Object)
        If (Me.Catalog_GiftCertificate_DecreaseAmountOperationCompleted Is Nothing) Then
            Me.Catalog_GiftCertificate_DecreaseAmountOperationCompleted = AddressOf Me.OnCatalog_GiftCertificate_DecreaseAmountOperationCompleted
        End If
        ' The argument order is token, instance, amount, matching the blocking method's
        ' parameters.
        Me.InvokeAsync("Catalog_GiftCertificate_DecreaseAmount", New Object() {token, instance, amount}, Me.Catalog_GiftCertificate_DecreaseAmountOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_GiftCertificate_DecreaseAmountOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the completion result is discarded.
        If (Not (Me.Catalog_GiftCertificate_DecreaseAmountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the args type specific to DecreaseAmount.
            RaiseEvent Catalog_GiftCertificate_DecreaseAmountCompleted(Me, New Catalog_GiftCertificate_DecreaseAmountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Action for IncreaseAmount. It has the same shape as DecreaseAmount and differs only in the
    ''' operation name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_GiftCertificate" & _
        "_IncreaseAmount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_GiftCertificate_IncreaseAmount(ByRef token As AuthenticationToken, ByVal instance As GiftCertificate, ByVal amount As Decimal) As Boolean
        ' Same three-argument layout as DecreaseAmount. The client does not check the amount's
        ' sign, so any Decimal value is sent as given.
        Dim results() As Object = Me.Invoke("Catalog_GiftCertificate_IncreaseAmount", New Object() {token, instance, amount})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking IncreaseAmount. The returned token is only available through the End method.
    ''' </summary>
    Public Function BeginCatalog_GiftCertificate_IncreaseAmount(ByVal token As AuthenticationToken, ByVal instance As GiftCertificate, ByVal amount As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_GiftCertificate_IncreaseAmount", New Object() {token, instance, amount}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' EndInvoke blocks until the reply arrives if the call is still running.
    ''' </summary>
    Public Function EndCatalog_GiftCertificate_IncreaseAmount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_IncreaseAmountAsync(ByVal token As AuthenticationToken, ByVal instance As GiftCertificate, ByVal amount As Decimal)
        Me.Catalog_GiftCertificate_IncreaseAmountAsync(token, instance, amount, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based IncreaseAmount, reported through
    ''' Catalog_GiftCertificate_IncreaseAmountCompleted.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_IncreaseAmountAsync(ByVal token As AuthenticationToken, ByVal instance As GiftCertificate, ByVal amount As Decimal, ByVal userState As Object)
        If (Me.Catalog_GiftCertificate_IncreaseAmountOperationCompleted Is Nothing) Then
            Me.Catalog_GiftCertificate_IncreaseAmountOperationCompleted = AddressOf Me.OnCatalog_GiftCertificate_IncreaseAmountOperationCompleted
        End If
        ' Uses the same argument order as the blocking call so the shared metadata lines up.
        Me.InvokeAsync("Catalog_GiftCertificate_IncreaseAmount", New Object() {token, instance, amount}, Me.Catalog_GiftCertificate_IncreaseAmountOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_GiftCertificate_IncreaseAmountOperationCompleted(ByVal arg As Object)
        ' The event's backing field is Nothing when no handler is attached.
        If (Not (Me.Catalog_GiftCertificate_IncreaseAmountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the args type specific to IncreaseAmount.
            RaiseEvent Catalog_GiftCertificate_IncreaseAmountCompleted(Me, New Catalog_GiftCertificate_IncreaseAmountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Action for ReplacementTags, the only operation here that returns an array instead of a
    ''' Boolean.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_GiftCertificate" & _
        "_ReplacementTags", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_GiftCertificate_ReplacementTags(ByRef token As AuthenticationToken, ByVal instance As GiftCertificate) As EmailTemplateTag()
        ' Sends only the token and the certificate.
        Dim results() As Object = Me.Invoke("Catalog_GiftCertificate_ReplacementTags", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' If the reply holds no array, CType yields Nothing, so callers should handle Nothing as
        ' well as an empty array before looping.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    ''' <summary>
    ''' Non-blocking ReplacementTags. The array and token come back from the End method.
    ''' </summary>
    Public Function BeginCatalog_GiftCertificate_ReplacementTags(ByVal token As AuthenticationToken, ByVal instance As GiftCertificate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_GiftCertificate_ReplacementTags", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The return type is EmailTemplateTag(), so index 0 is cast to an array here rather than to a
    ''' Boolean.
    ''' </summary>
    Public Function EndCatalog_GiftCertificate_ReplacementTags(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EmailTemplateTag()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As GiftCertificate)
        Me.Catalog_GiftCertificate_ReplacementTagsAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based ReplacementTags. The tag array reaches subscribers through the typed event args.
    ''' </summary>
    Public Overloads Sub Catalog_GiftCertificate_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As GiftCertificate, ByVal userState As Object)
        If (Me.Catalog_GiftCertificate_ReplacementTagsOperationCompleted Is Nothing) Then
            Me.Catalog_GiftCertificate_ReplacementTagsOperationCompleted = AddressOf Me.OnCatalog_GiftCertificate_ReplacementTagsOperationCompleted
        End If
        ' The argument array holds two entries, the same as the blocking call.
        Me.InvokeAsync("Catalog_GiftCertificate_ReplacementTags", New Object() {token, instance}, Me.Catalog_GiftCertificate_ReplacementTagsOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_GiftCertificate_ReplacementTagsOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the returned tags are dropped.
        If (Not (Me.Catalog_GiftCertificate_ReplacementTagsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the args type specific to ReplacementTags from the raw results.
            RaiseEvent Catalog_GiftCertificate_ReplacementTagsCompleted(Me, New Catalog_GiftCertificate_ReplacementTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action text is split mid-word across the two lines. Joined, it ends in
    ''' Catalog_InternalProduct_Equals1, the same name passed to Invoke below.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_Equa" & _
        "ls1", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_Equals1(ByRef token As AuthenticationToken, ByVal instance As InternalProduct, ByVal other As InternalProduct) As Boolean
        ' Both products are serialized and sent. The Boolean is computed by the service, not by
        ' this client.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_Equals1", New Object() {token, instance, other})
        token = CType(results(1),AuthenticationToken)
        ' Same index layout as the other operations: index 0 is the result and index 1 is the
        ' token.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking Equals1. The order of the two products in the array follows the parameter
    ''' order.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_Equals1(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal other As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_Equals1", New Object() {token, instance, other}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the service's Boolean and writes the returned token to the ByRef parameter.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_Equals1(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_Equals1Async(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal other As InternalProduct)
        Me.Catalog_InternalProduct_Equals1Async(token, instance, other, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based Equals1, reported through Catalog_InternalProduct_Equals1Completed.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_Equals1Async(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal other As InternalProduct, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_Equals1OperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_Equals1OperationCompleted = AddressOf Me.OnCatalog_InternalProduct_Equals1OperationCompleted
        End If
        ' Argument order is token, instance, other. Swapping the two products would still compile,
        ' since both have the same type.
        Me.InvokeAsync("Catalog_InternalProduct_Equals1", New Object() {token, instance, other}, Me.Catalog_InternalProduct_Equals1OperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_Equals1OperationCompleted(ByVal arg As Object)
        ' Skips all work when nothing is subscribed.
        If (Not (Me.Catalog_InternalProduct_Equals1CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the args type specific to Equals1.
            RaiseEvent Catalog_InternalProduct_Equals1Completed(Me, New Catalog_InternalProduct_Equals1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Action for AddProductInput_Html, the operation with the most arguments in this class.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_AddP" & _
        "roductInput_Html", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_AddProductInput_Html(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal newInput As ProductInput, ByVal html As String, ByVal propertyName As String) As Boolean
        ' Arguments go out in the order token, bvin, newInput, html, propertyName. Swapping two of
        ' the three String arguments would compile and send without error, so keep this array
        ' aligned with the parameter list.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_AddProductInput_Html", New Object() {token, bvin, newInput, html, propertyName})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean at index 0 is the service's reply. The token was already replaced on the
        ' line above.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking form. All five arguments are captured in the array when Begin is called.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_AddProductInput_Html(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newInput As ProductInput, ByVal html As String, ByVal propertyName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_AddProductInput_Html", New Object() {token, bvin, newInput, html, propertyName}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pair only with the IAsyncResult from the matching Begin call.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_AddProductInput_Html(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_AddProductInput_HtmlAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newInput As ProductInput, ByVal html As String, ByVal propertyName As String)
        Me.Catalog_InternalProduct_AddProductInput_HtmlAsync(token, bvin, newInput, html, propertyName, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form. The outcome is delivered through the stored completion delegate rather
    ''' than a return value.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_AddProductInput_HtmlAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newInput As ProductInput, ByVal html As String, ByVal propertyName As String, ByVal userState As Object)
        ' The delegate is created once per instance and reused by every later call.
        If (Me.Catalog_InternalProduct_AddProductInput_HtmlOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_AddProductInput_HtmlOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_AddProductInput_HtmlOperationCompleted
        End If
        ' userState travels with the request unchanged and comes back in the completion data, so
        ' overlapping calls can be matched to their replies.
        Me.InvokeAsync("Catalog_InternalProduct_AddProductInput_Html", New Object() {token, bvin, newInput, html, propertyName}, Me.Catalog_InternalProduct_AddProductInput_HtmlOperationCompleted, userState)
    End Sub
    
End Class
