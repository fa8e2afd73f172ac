' Client-side SOAP calls for email-template deletion, email-template listing, tag replacement in
' email text, and lists of category templates, category template editors, content blocks, reports,
' product templates and themes. Most operations appear in three shapes: a blocking call, a
' Begin/End pair built on IAsyncResult, and an event-based Async call that reports through a
' Completed event. Every shape sends an AuthenticationToken with the request, and the blocking and
' End forms copy the token the server returns back into the caller's ByRef variable. The Async
' shapes build their completion delegate the first time they are used and keep it in a
' per-operation field. They raise the matching event only when something has subscribed to it.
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
    Public Overloads Function EndContent_EmailTemplate_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke blocks until the request started by the matching Begin call finishes, and it
        ' rethrows any SOAP fault or transport error from that request, so the lines below run
        ' only on success; asyncResult must be the object that Begin call returned.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The result array holds the operation's return value at index 0 and the token sent back
        ' for the ByRef parameter at index 1; assigning index 1 replaces the caller's token
        ' variable, so later calls should use this returned token.
        token = CType(results(1),AuthenticationToken)
        ' CType to Boolean turns a Nothing element into False instead of throwing, so a response
        ' without a value reads the same as a negative answer.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passing Nothing as userState leaves the completed event args without any state, so a
        ' handler cannot tell this call apart from other pending Delete calls.
        Me.Content_EmailTemplate_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delegate is built once per client instance and kept in the field, so repeated Async
        ' calls reuse one callback instead of allocating a new delegate each time.
        If (Me.Content_EmailTemplate_DeleteOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_DeleteOperationCompleted = AddressOf Me.OnContent_EmailTemplate_DeleteOperationCompleted
        End If
        ' InvokeAsync returns at once. When the request finishes, fails or is cancelled, the
        ' cached callback receives InvokeCompletedEventArgs, with userState handed back unchanged.
        Me.InvokeAsync("Content_EmailTemplate_Delete", New Object() {token, bvin}, Me.Content_EmailTemplate_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplate_DeleteOperationCompleted(ByVal arg As Object)
        ' This test reads the hidden backing field that VB creates for the event by adding "Event"
        ' to its name. When nothing has subscribed, the result of the call and any error are both
        ' discarded without notice.
        If (Not (Me.Content_EmailTemplate_DeleteCompletedEvent) Is Nothing) Then
            ' The callback signature types the argument as Object, so it is cast to reach the raw
            ' results array, error, cancel flag and user state.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw Results array, which still has the return value at index 0 and the token at
            ' index 1, is passed unchanged into the operation-specific event args together with
            ' the error, the cancel flag and the caller's state.
            RaiseEvent Content_EmailTemplate_DeleteCompleted(Me, New Content_EmailTemplate_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemp"& _ 
        "late_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplate_FindAll(ByRef token As AuthenticationToken) As EmailTemplate()
        ' Invoke looks up a method of this class by the name given in the string and reads its
        ' SOAP attribute, so the string must match this method's name exactly. The Begin and Async
        ' variants pass the same string and depend on the attribute placed above this method. The
        ' call blocks the current thread until the response arrives.
        Dim results() As Object = Me.Invoke("Content_EmailTemplate_FindAll", New Object() {token})
        ' The server's token replaces the caller's variable even when it differs from the one
        ' sent.
        token = CType(results(1),AuthenticationToken)
        ' CType on an array does no element conversion. It only checks that the object is an
        ' EmailTemplate array, so a Nothing result reaches the caller as Nothing.
        Return CType(results(0),EmailTemplate())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_EmailTemplate_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin returns without waiting. The callback runs when the response arrives, and
        ' asyncState can be read back through IAsyncResult.AsyncState. The token is ByVal here
        ' because the refreshed token comes back only through the End method.
        Return Me.BeginInvoke("Content_EmailTemplate_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_EmailTemplate_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EmailTemplate()
        ' This must receive the IAsyncResult from BeginContent_EmailTemplate_FindAll. Errors from
        ' the remote call surface here, not at Begin time.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Only the End call refreshes the caller's token, so code that begins a call but never
        ' ends it keeps the old token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),EmailTemplate())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_FindAllAsync(ByVal token As AuthenticationToken)
        ' Forwards with no user state; the completed event then carries Nothing in UserState.
        Me.Content_EmailTemplate_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplate_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The completion delegate is created lazily on the first Async call and then stays in the
        ' field for the life of the client.
        If (Me.Content_EmailTemplate_FindAllOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplate_FindAllOperationCompleted = AddressOf Me.OnContent_EmailTemplate_FindAllOperationCompleted
        End If
        ' The request carries only the token; the templates arrive later through the Completed
        ' event rather than as a return value.
        Me.InvokeAsync("Content_EmailTemplate_FindAll", New Object() {token}, Me.Content_EmailTemplate_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplate_FindAllOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when no handler is attached, so callers who use the Async form must
        ' subscribe before they start the call.
        If (Not (Me.Content_EmailTemplate_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The handler receives this client as sender, which lets one handler serve several
            ' client instances.
            RaiseEvent Content_EmailTemplate_FindAllCompleted(Me, New Content_EmailTemplate_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_EmailTemp"& _ 
        "lateTag_ReplaceTags", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_EmailTemplateTag_ReplaceTags(ByRef token As AuthenticationToken, ByVal input As String, ByVal tags() As EmailTemplateTag) As String
        ' With the wrapped literal style, input and tags become child elements of the request
        ' wrapper in the order of this object array. That order must follow the parameter order of
        ' this method, because the method's signature decides the element names. No tag work
        ' happens on the client; the string returned is whatever the server produced.
        Dim results() As Object = Me.Invoke("Content_EmailTemplateTag_ReplaceTags", New Object() {token, input, tags})
        ' As with the other operations, the token at index 1 overwrites the caller's variable.
        token = CType(results(1),AuthenticationToken)
        ' A Nothing element stays Nothing after CType to String, so callers receive Nothing, not
        ' an empty string, when the response has no value.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_EmailTemplateTag_ReplaceTags(ByVal token As AuthenticationToken, ByVal input As String, ByVal tags() As EmailTemplateTag, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The object array here must list the same three values in the same order as the blocking
        ' call, because Begin reuses that method's SOAP description.
        Return Me.BeginInvoke("Content_EmailTemplateTag_ReplaceTags", New Object() {token, input, tags}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_EmailTemplateTag_ReplaceTags(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Blocks until the replacement request completes and rethrows its failure, if any.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplateTag_ReplaceTagsAsync(ByVal token As AuthenticationToken, ByVal input As String, ByVal tags() As EmailTemplateTag)
        ' Shorthand for the overload below with no user state.
        Me.Content_EmailTemplateTag_ReplaceTagsAsync(token, input, tags, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_EmailTemplateTag_ReplaceTagsAsync(ByVal token As AuthenticationToken, ByVal input As String, ByVal tags() As EmailTemplateTag, ByVal userState As Object)
        ' Same lazy set-up of the delegate as the other Async operations; each operation keeps its
        ' own field, so their callbacks never mix.
        If (Me.Content_EmailTemplateTag_ReplaceTagsOperationCompleted Is Nothing) Then
            Me.Content_EmailTemplateTag_ReplaceTagsOperationCompleted = AddressOf Me.OnContent_EmailTemplateTag_ReplaceTagsOperationCompleted
        End If
        ' The input string and tag array are captured in the request array when the call starts,
        ' so replacing the caller's tags variable after this point does not change what is sent.
        Me.InvokeAsync("Content_EmailTemplateTag_ReplaceTags", New Object() {token, input, tags}, Me.Content_EmailTemplateTag_ReplaceTagsOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_EmailTemplateTag_ReplaceTagsOperationCompleted(ByVal arg As Object)
        ' With no subscriber, the replaced text is thrown away.
        If (Not (Me.Content_EmailTemplateTag_ReplaceTagsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw results go into the tag-replacement event args; the string result is still
            ' at index 0 of that array.
            RaiseEvent Content_EmailTemplateTag_ReplaceTagsCompleted(Me, New Content_EmailTemplateTag_ReplaceTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindCategoryTemplates", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindCategoryTemplates(ByRef token As AuthenticationToken) As String()
        ' The request holds only the token; the reply is an array of strings for category
        ' templates.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindCategoryTemplates", New Object() {token})
        ' The token comes from index 1, after the return value at index 0.
        token = CType(results(1),AuthenticationToken)
        ' The cast accepts only a String array or Nothing, and any other type in index 0 throws an
        ' InvalidCastException here.
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ModuleController_FindCategoryTemplates(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form for category templates; the token goes out ByVal, and the refreshed token is
        ' returned only by the End call.
        Return Me.BeginInvoke("Content_ModuleController_FindCategoryTemplates", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_ModuleController_FindCategoryTemplates(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        ' Waits for the pending request and rethrows its error. The asyncResult must come from
        ' BeginContent_ModuleController_FindCategoryTemplates.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindCategoryTemplatesAsync(ByVal token As AuthenticationToken)
        ' Forwards with userState set to Nothing.
        Me.Content_ModuleController_FindCategoryTemplatesAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindCategoryTemplatesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Caches this operation's completion delegate on the first call.
        If (Me.Content_ModuleController_FindCategoryTemplatesOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindCategoryTemplatesOperationCompleted = AddressOf Me.OnContent_ModuleController_FindCategoryTemplatesOperationCompleted
        End If
        ' The method name string must match the attribute-marked blocking method, or the call
        ' cannot find its SOAP description.
        Me.InvokeAsync("Content_ModuleController_FindCategoryTemplates", New Object() {token}, Me.Content_ModuleController_FindCategoryTemplatesOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ModuleController_FindCategoryTemplatesOperationCompleted(ByVal arg As Object)
        ' Results are dropped when no handler is attached to the category-template event.
        If (Not (Me.Content_ModuleController_FindCategoryTemplatesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ModuleController_FindCategoryTemplatesCompleted(Me, New Content_ModuleController_FindCategoryTemplatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindCategoryTemplateEditors", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindCategoryTemplateEditors(ByRef token As AuthenticationToken) As String()
        ' Same token-only request shape as the other lookups; only the operation name differs, and
        ' it selects the server method through the attribute above.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindCategoryTemplateEditors", New Object() {token})
        ' The returned token replaces the caller's one.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ModuleController_FindCategoryTemplateEditors(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form for category template editors; the callback and asyncState are passed through
        ' to the base class untouched.
        Return Me.BeginInvoke("Content_ModuleController_FindCategoryTemplateEditors", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_ModuleController_FindCategoryTemplateEditors(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        ' Pair this with the IAsyncResult from the Begin call above; any error from the call is
        ' raised here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindCategoryTemplateEditorsAsync(ByVal token As AuthenticationToken)
        ' Forwards with no user state.
        Me.Content_ModuleController_FindCategoryTemplateEditorsAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindCategoryTemplateEditorsAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Creates this operation's callback once and reuses it afterwards.
        If (Me.Content_ModuleController_FindCategoryTemplateEditorsOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindCategoryTemplateEditorsOperationCompleted = AddressOf Me.OnContent_ModuleController_FindCategoryTemplateEditorsOperationCompleted
        End If
        ' Returns immediately; the editor list arrives through the Completed event.
        Me.InvokeAsync("Content_ModuleController_FindCategoryTemplateEditors", New Object() {token}, Me.Content_ModuleController_FindCategoryTemplateEditorsOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ModuleController_FindCategoryTemplateEditorsOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the editor list is lost.
        If (Not (Me.Content_ModuleController_FindCategoryTemplateEditorsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ModuleController_FindCategoryTemplateEditorsCompleted(Me, New Content_ModuleController_FindCategoryTemplateEditorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindContentBlocks", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindContentBlocks(ByRef token As AuthenticationToken) As String()
        ' Blocking lookup of content blocks; the current thread waits until the server answers.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindContentBlocks", New Object() {token})
        ' The token is refreshed from index 1 of the response.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ModuleController_FindContentBlocks(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form. The result and the new token are only available after the End method is
        ' called.
        Return Me.BeginInvoke("Content_ModuleController_FindContentBlocks", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_ModuleController_FindContentBlocks(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        ' Blocks until the request finishes and rethrows any failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindContentBlocksAsync(ByVal token As AuthenticationToken)
        ' Forwards with userState Nothing.
        Me.Content_ModuleController_FindContentBlocksAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindContentBlocksAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Builds the content-block completion delegate only when the field is still empty.
        If (Me.Content_ModuleController_FindContentBlocksOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindContentBlocksOperationCompleted = AddressOf Me.OnContent_ModuleController_FindContentBlocksOperationCompleted
        End If
        ' The server's reply is delivered to the cached callback, not returned here.
        Me.InvokeAsync("Content_ModuleController_FindContentBlocks", New Object() {token}, Me.Content_ModuleController_FindContentBlocksOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ModuleController_FindContentBlocksOperationCompleted(ByVal arg As Object)
        ' Nothing happens on completion unless a handler is subscribed.
        If (Not (Me.Content_ModuleController_FindContentBlocksCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ModuleController_FindContentBlocksCompleted(Me, New Content_ModuleController_FindContentBlocksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindReports", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindReports(ByRef token As AuthenticationToken) As String()
        ' Blocking lookup of reports, using the same request and response layout as the other list
        ' operations.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindReports", New Object() {token})
        ' The caller's token is replaced by the server's.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ModuleController_FindReports(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the report request without waiting; asyncState is returned through
        ' IAsyncResult.AsyncState.
        Return Me.BeginInvoke("Content_ModuleController_FindReports", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_ModuleController_FindReports(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        ' This must receive the IAsyncResult from BeginContent_ModuleController_FindReports.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindReportsAsync(ByVal token As AuthenticationToken)
        ' Forwards with no user state.
        Me.Content_ModuleController_FindReportsAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindReportsAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Lazily creates and keeps the report completion delegate.
        If (Me.Content_ModuleController_FindReportsOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindReportsOperationCompleted = AddressOf Me.OnContent_ModuleController_FindReportsOperationCompleted
        End If
        ' The request carries the token only.
        Me.InvokeAsync("Content_ModuleController_FindReports", New Object() {token}, Me.Content_ModuleController_FindReportsOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ModuleController_FindReportsOperationCompleted(ByVal arg As Object)
        ' The report result is dropped when no handler is attached.
        If (Not (Me.Content_ModuleController_FindReportsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ModuleController_FindReportsCompleted(Me, New Content_ModuleController_FindReportsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindProductTemplates", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindProductTemplates(ByRef token As AuthenticationToken) As String()
        ' Blocking lookup of product templates; SOAP faults and HTTP errors come back to the
        ' caller as exceptions.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindProductTemplates", New Object() {token})
        ' The token from index 1 replaces the caller's variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ModuleController_FindProductTemplates(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form for product templates; the token is ByVal because the refreshed token arrives
        ' through End.
        Return Me.BeginInvoke("Content_ModuleController_FindProductTemplates", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_ModuleController_FindProductTemplates(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        ' Waits for completion and rethrows any failure from the request.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindProductTemplatesAsync(ByVal token As AuthenticationToken)
        ' Forwards with userState Nothing.
        Me.Content_ModuleController_FindProductTemplatesAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindProductTemplatesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Builds the callback once per client instance.
        If (Me.Content_ModuleController_FindProductTemplatesOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindProductTemplatesOperationCompleted = AddressOf Me.OnContent_ModuleController_FindProductTemplatesOperationCompleted
        End If
        ' The operation name string must match the blocking method above.
        Me.InvokeAsync("Content_ModuleController_FindProductTemplates", New Object() {token}, Me.Content_ModuleController_FindProductTemplatesOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ModuleController_FindProductTemplatesOperationCompleted(ByVal arg As Object)
        ' Completion is ignored when no handler has subscribed.
        If (Not (Me.Content_ModuleController_FindProductTemplatesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ModuleController_FindProductTemplatesCompleted(Me, New Content_ModuleController_FindProductTemplatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindThemes", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindThemes(ByRef token As AuthenticationToken) As String()
        ' Blocking lookup of themes, with the same token-only request as the other lookups.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindThemes", New Object() {token})
        ' The server's token overwrites the caller's.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ModuleController_FindThemes(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form for themes; the callback runs when the response arrives.
        Return Me.BeginInvoke("Content_ModuleController_FindThemes", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Overloads Function EndContent_ModuleController_FindThemes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        ' Use the IAsyncResult from BeginContent_ModuleController_FindThemes; errors are rethrown
        ' here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindThemesAsync(ByVal token As AuthenticationToken)
        ' Forwards with no user state.
        Me.Content_ModuleController_FindThemesAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ModuleController_FindThemesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Creates the theme completion delegate on first use and caches it.
        If (Me.Content_ModuleController_FindThemesOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindThemesOperationCompleted = AddressOf Me.OnContent_ModuleController_FindThemesOperationCompleted
        End If
        ' Returns at once; the theme list arrives through the Completed event.
        Me.InvokeAsync("Content_ModuleController_FindThemes", New Object() {token}, Me.Content_ModuleController_FindThemesOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ModuleController_FindThemesOperationCompleted(ByVal arg As Object)
        ' If no handler is subscribed, the theme result and any error are discarded.
        If (Not (Me.Content_ModuleController_FindThemesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ModuleController_FindThemesCompleted(Me, New Content_ModuleController_FindThemesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
