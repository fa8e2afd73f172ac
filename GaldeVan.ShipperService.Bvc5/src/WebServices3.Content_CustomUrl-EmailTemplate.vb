' Calls remote SOAP operations over HTTP for custom URLs and email template text. Each operation
' is offered three ways, all built on the base SoapHttpClientProtocol: a blocking call, a
' Begin/End pair, and an event-based Async call. Every operation sends an AuthenticationToken with
' its inputs and gets a token back, which the blocking and End methods write into the caller's
' ByRef variable, so callers should keep using the returned token. The Async methods lazily cache
' one completion delegate per operation in a field, and that delegate turns the base class's
' completion data into the operation's own Completed event. The name string passed to Invoke,
' BeginInvoke and InvokeAsync must match the public method's name, because the base class looks up
' the SOAP action and namespaces from that method's attribute.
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
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomUrl_GetRowC"& _ 
        "ount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_CustomUrl_GetRowCount(ByRef token As AuthenticationToken, ByVal rowCount As Integer) As Integer
        ' Invoke blocks until the response arrives. The values in the array are matched by
        ' position to this method's declared parameters (token first, then rowCount), so the array
        ' order must follow the signature.
        Dim results() As Object = Me.Invoke("Content_CustomUrl_GetRowCount", New Object() {token, rowCount})
        ' In a wrapped response the return value comes first, followed by each ByRef parameter.
        ' Index 1 therefore holds the token sent back by the service, and assigning it here is
        ' what changes the caller's token variable after the call.
        token = CType(results(1),AuthenticationToken)
        ' CType unboxes the return value. If the response held Nothing here, Visual Basic converts
        ' it to 0 instead of failing.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_CustomUrl_GetRowCount(ByVal token As AuthenticationToken, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only starts the request and returns at once. The token is ByVal here because the
        ' refreshed token exists only after the response, which is why the matching End method
        ' carries the ByRef token instead.
        Return Me.BeginInvoke("Content_CustomUrl_GetRowCount", New Object() {token, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_CustomUrl_GetRowCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' EndInvoke waits for the request started by the Begin method if it is still running. It
        ' rethrows any transport or SOAP fault that occurred, so errors surface here and not in
        ' Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 0 is the row count and index 1 the refreshed token, the same layout as the
        ' blocking call. Skipping End leaves the caller with the old token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_CustomUrl_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal rowCount As Integer)
        ' Passes Nothing as userState. That value is what comes back in the Completed event args
        ' and what CancelAsync takes, so overlapping calls made through this overload cannot be
        ' told apart.
        Me.Content_CustomUrl_GetRowCountAsync(token, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_CustomUrl_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal rowCount As Integer, ByVal userState As Object)
        ' The delegate is created on first use and cached in the field, so later Async calls for
        ' this operation reuse one SendOrPostCallback instead of making a new one each time.
        If (Me.Content_CustomUrl_GetRowCountOperationCompleted Is Nothing) Then
            Me.Content_CustomUrl_GetRowCountOperationCompleted = AddressOf Me.OnContent_CustomUrl_GetRowCountOperationCompleted
        End If
        ' Returns immediately. When the response or an error arrives, the base class calls the
        ' cached delegate through the synchronization context captured at this call, so in a UI
        ' context the event is raised back on that thread.
        Me.InvokeAsync("Content_CustomUrl_GetRowCount", New Object() {token, rowCount}, Me.Content_CustomUrl_GetRowCountOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_CustomUrl_GetRowCountOperationCompleted(ByVal arg As Object)
        ' Checks the event's backing field. With no handler attached, the completion is dropped
        ' without building event args, and because failures travel in invokeArgs.Error and are not
        ' thrown, a caller without a handler never sees them.
        If (Not (Me.Content_CustomUrl_GetRowCountCompletedEvent) Is Nothing) Then
            ' The base class hands this callback an InvokeCompletedEventArgs boxed as Object, so
            ' the cast recovers the results, error, cancellation flag and userState.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the raw Results array, with the same layout as in the blocking call, into the
            ' operation's own event args type along with the error, cancellation flag and
            ' userState.
            RaiseEvent Content_CustomUrl_GetRowCountCompleted(Me, New Content_CustomUrl_GetRowCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomUrl_FindAllP"& _ 
        "ublic", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_CustomUrl_FindAllPublic(ByRef token As AuthenticationToken) As CustomUrl()
        ' Only the token is sent. The reply carries the array of custom URLs at index 0 and the
        ' refreshed token at index 1.
        Dim results() As Object = Me.Invoke("Content_CustomUrl_FindAllPublic", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' CType on an array reference converts the reference only. If the response carried no
        ' array, the result is Nothing rather than an empty array, so check it before looping.
        Return CType(results(0),CustomUrl())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_CustomUrl_FindAllPublic(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The callback runs when the request finishes, and asyncState comes back as
        ' IAsyncResult.AsyncState. The caller must still call the End method to get the URLs and
        ' the new token.
        Return Me.BeginInvoke("Content_CustomUrl_FindAllPublic", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_CustomUrl_FindAllPublic(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As CustomUrl()
        ' Blocks if the request has not finished yet, and rethrows any fault raised while it ran.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),CustomUrl())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_CustomUrl_FindAllPublicAsync(ByVal token As AuthenticationToken)
        ' Same shortcut as the row-count overload: userState is Nothing, so the Completed handler
        ' cannot separate concurrent calls.
        Me.Content_CustomUrl_FindAllPublicAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_CustomUrl_FindAllPublicAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Lazy, one-time creation of this operation's completion delegate. Each operation keeps
        ' its own field, so the handlers for different operations never mix.
        If (Me.Content_CustomUrl_FindAllPublicOperationCompleted Is Nothing) Then
            Me.Content_CustomUrl_FindAllPublicOperationCompleted = AddressOf Me.OnContent_CustomUrl_FindAllPublicOperationCompleted
        End If
        ' The parameter array here holds only the token, matching the single input of the public
        ' method named in the string.
        Me.InvokeAsync("Content_CustomUrl_FindAllPublic", New Object() {token}, Me.Content_CustomUrl_FindAllPublicOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_CustomUrl_FindAllPublicOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when no handler is subscribed, and any error in the arguments is then
        ' silently discarded.
        If (Not (Me.Content_CustomUrl_FindAllPublicCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_CustomUrl_FindAllPublicCompleted(Me, New Content_CustomUrl_FindAllPublicCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_Repl"& _ 
        "acementTags", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_ReplacementTags(ByRef token As AuthenticationToken, ByVal instance As EmailTemplate) As EmailTemplateTag()
        ' The EmailTemplate is serialized into the request by value. Only the tag array and the
        ' token come back, so changes the service makes to its copy of the template never reach
        ' this instance.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacementTags", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' Nothing instead of an empty array is possible if the response holds no tag list, so
        ' callers should test the result before iterating.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_EmailTemplate_ReplacementTags(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The instance is serialized when the request is built, so changing the template after
        ' this call does not change what the service receives.
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacementTags", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_EmailTemplate_ReplacementTags(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EmailTemplateTag()
        ' The response carries the same two values as the blocking version: tags at index 0 and
        ' the token at index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate)
        Me.Content_EmailTemplate_ReplacementTagsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal userState As Object)
        ' Same lazy caching as the other operations. The delegate is bound to this instance's
        ' handler, so events are raised from the object that started the call.
        If (Me.Content_EmailTemplate_ReplacementTagsOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_ReplacementTagsOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacementTagsOperationCompleted
        End If
        ' Token and template go in the array in signature order. A different order would bind
        ' values to the wrong parameters.
        Me.InvokeAsync("Content_EmailTemplate_ReplacementTags", New Object() {token, instance}, Me.Content_EmailTemplate_ReplacementTagsOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplate_ReplacementTagsOperationCompleted(ByVal arg As Object)
        ' The handler check keeps completions from allocating event args when nobody listens.
        If (Not (Me.Content_EmailTemplate_ReplacementTagsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_EmailTemplate_ReplacementTagsCompleted(Me, New Content_EmailTemplate_ReplacementTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_Repl"& _ 
        "acedSubject", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_ReplacedSubject(ByRef token As AuthenticationToken, ByVal instance As EmailTemplate) As String
        ' Sends the template and receives the finished subject text as a single string. The local
        ' template's subject is not changed by this call.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedSubject", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' The subject is returned as a string. A Nothing in the response stays Nothing after
        ' CType, so an empty or missing subject is not turned into a blank string.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_EmailTemplate_ReplacedSubject(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin variant of the plain subject call. The callback gets no result directly; the
        ' string is read by passing the IAsyncResult to the End method.
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedSubject", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_EmailTemplate_ReplacedSubject(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Must receive the IAsyncResult returned by the matching Begin method of this same
        ' operation, since the results are decoded against that operation's response.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubjectAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate)
        Me.Content_EmailTemplate_ReplacedSubjectAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubjectAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal userState As Object)
        ' Caches this operation's callback on first use, as in every Async pair here.
        If (Me.Content_EmailTemplate_ReplacedSubjectOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_ReplacedSubjectOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedSubjectOperationCompleted
        End If
        Me.InvokeAsync("Content_EmailTemplate_ReplacedSubject", New Object() {token, instance}, Me.Content_EmailTemplate_ReplacedSubjectOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplate_ReplacedSubjectOperationCompleted(ByVal arg As Object)
        ' When no handler is attached, errors from the request are not reported anywhere.
        If (Not (Me.Content_EmailTemplate_ReplacedSubjectCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_EmailTemplate_ReplacedSubjectCompleted(Me, New Content_EmailTemplate_ReplacedSubjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_Repl"& _ 
        "acedSubject_WithProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_ReplacedSubject_WithProduct(ByRef token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal p As Product) As String
        ' Same as the plain subject call, but a Product is added as the third array element so the
        ' service can use it. Array order follows the signature: token, template, product.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedSubject_WithProduct", New Object() {token, instance, p})
        token = CType(results(1),AuthenticationToken)
        ' Only the string and token are read back. The product is a ByVal input and is not
        ' returned.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_EmailTemplate_ReplacedSubject_WithProduct(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal p As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The product object is serialized as it is when Begin runs, not when End is called.
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedSubject_WithProduct", New Object() {token, instance, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_EmailTemplate_ReplacedSubject_WithProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Index 1 is the token even though this operation has more inputs, because only ByRef
        ' parameters appear after the return value in the response.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithProductAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal p As Product)
        Me.Content_EmailTemplate_ReplacedSubject_WithProductAsync(token, instance, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithProductAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal p As Product, ByVal userState As Object)
        ' Separate cached delegate for the product variant, so its completions raise only this
        ' variant's event.
        If (Me.Content_EmailTemplate_ReplacedSubject_WithProductOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_ReplacedSubject_WithProductOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedSubject_WithProductOperationCompleted
        End If
        ' Four elements go to InvokeAsync here: token, template, product and the handler.
        ' userState is passed separately and is not part of the SOAP message.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedSubject_WithProduct", New Object() {token, instance, p}, Me.Content_EmailTemplate_ReplacedSubject_WithProductOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplate_ReplacedSubject_WithProductOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_EmailTemplate_ReplacedSubject_WithProductCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_EmailTemplate_ReplacedSubject_WithProductCompleted(Me, New Content_EmailTemplate_ReplacedSubject_WithProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_Repl"& _ 
        "acedSubject_WithOrder", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_ReplacedSubject_WithOrder(ByRef token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal o As Order) As String
        ' Order variant of the subject call. The Order object is sent as the third parameter, and
        ' the reply again has the subject at index 0 and the token at index 1.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedSubject_WithOrder", New Object() {token, instance, o})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_EmailTemplate_ReplacedSubject_WithOrder(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The order is captured for serialization when the request is started.
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedSubject_WithOrder", New Object() {token, instance, o}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_EmailTemplate_ReplacedSubject_WithOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Rethrows any fault from the order request, then decodes the same two-slot result.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithOrderAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal o As Order)
        Me.Content_EmailTemplate_ReplacedSubject_WithOrderAsync(token, instance, o, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithOrderAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal o As Order, ByVal userState As Object)
        ' One-time creation of the order variant's completion delegate.
        If (Me.Content_EmailTemplate_ReplacedSubject_WithOrderOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_ReplacedSubject_WithOrderOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedSubject_WithOrderOperationCompleted
        End If
        Me.InvokeAsync("Content_EmailTemplate_ReplacedSubject_WithOrder", New Object() {token, instance, o}, Me.Content_EmailTemplate_ReplacedSubject_WithOrderOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplate_ReplacedSubject_WithOrderOperationCompleted(ByVal arg As Object)
        ' The backing-field check means an unsubscribed order variant drops its completion and any
        ' error without notice.
        If (Not (Me.Content_EmailTemplate_ReplacedSubject_WithOrderCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_EmailTemplate_ReplacedSubject_WithOrderCompleted(Me, New Content_EmailTemplate_ReplacedSubject_WithOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_Repl"& _ 
        "acedSubject_WithVendor", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_ReplacedSubject_WithVendor(ByRef token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal o As Order, ByVal m As VendorManufacturerBase) As String
        ' Sends both an Order and a VendorManufacturerBase after the template. Because the array
        ' is matched to parameters by position, swapping o and m would hand the service each
        ' object in the other's slot.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedSubject_WithVendor", New Object() {token, instance, o, m})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_EmailTemplate_ReplacedSubject_WithVendor(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal o As Order, ByVal m As VendorManufacturerBase, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Carries the same four inputs as the blocking call, in the same order, with callback and
        ' asyncState kept apart from the SOAP parameters.
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedSubject_WithVendor", New Object() {token, instance, o, m}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_EmailTemplate_ReplacedSubject_WithVendor(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Blocks until the vendor request finishes if it is still running, then returns the
        ' subject and updates the caller's token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithVendorAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal o As Order, ByVal m As VendorManufacturerBase)
        Me.Content_EmailTemplate_ReplacedSubject_WithVendorAsync(token, instance, o, m, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithVendorAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal o As Order, ByVal m As VendorManufacturerBase, ByVal userState As Object)
        ' Lazily binds this variant's completion handler the first time an Async call is made.
        If (Me.Content_EmailTemplate_ReplacedSubject_WithVendorOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_ReplacedSubject_WithVendorOperationCompleted = AddressOf Me.OnContent_EmailTemplate_ReplacedSubject_WithVendorOperationCompleted
        End If
        ' The input array must list token, template, order and vendor in signature order, like the
        ' synchronous version.
        Me.InvokeAsync("Content_EmailTemplate_ReplacedSubject_WithVendor", New Object() {token, instance, o, m}, Me.Content_EmailTemplate_ReplacedSubject_WithVendorOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplate_ReplacedSubject_WithVendorOperationCompleted(ByVal arg As Object)
        ' Completions with no subscriber are dropped, including any error they carry.
        If (Not (Me.Content_EmailTemplate_ReplacedSubject_WithVendorCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_EmailTemplate_ReplacedSubject_WithVendorCompleted(Me, New Content_EmailTemplate_ReplacedSubject_WithVendorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemplate_Repl"& _ 
        "acedSubject_WithUser", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_ReplacedSubject_WithUser(ByRef token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal u As UserAccount, ByVal newPassword As String) As String
        ' The user account and newPassword are sent together, with newPassword as an ordinary
        ' string element of the request. Only the subject and the token are read from the reply.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_ReplacedSubject_WithUser", New Object() {token, instance, u, newPassword})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_EmailTemplate_ReplacedSubject_WithUser(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal u As UserAccount, ByVal newPassword As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' All four inputs, the password included, are fixed into the request when Begin runs.
        Return Me.BeginInvoke("Content_EmailTemplate_ReplacedSubject_WithUser", New Object() {token, instance, u, newPassword}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_EmailTemplate_ReplacedSubject_WithUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Decodes the subject at index 0 and the updated token at index 1, and rethrows any fault
        ' raised during the user variant's request.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_ReplacedSubject_WithUserAsync(ByVal token As AuthenticationToken, ByVal instance As EmailTemplate, ByVal u As UserAccount, ByVal newPassword As String)
        ' Forwards to the userState overload with Nothing, following the same pattern as every
        ' other operation's Async shortcut.
        Me.Content_EmailTemplate_ReplacedSubject_WithUserAsync(token, instance, u, newPassword, Nothing)
    End Sub
    
End Class
