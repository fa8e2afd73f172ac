' Client-side proxy calls for one group of remote SOAP operations. Each operation is offered in
' three styles over the base web-service client: a blocking call, a Begin/End pair, and an
' event-based call that reports back through a completion event. Every operation sends an
' AuthenticationToken. The blocking and End calls write the token found in the reply back into the
' caller's variable, so the caller keeps working with the server's latest token. The event-based
' style builds one callback delegate per operation on first use and hands it to the base class;
' that callback wraps the base result in an operation-specific event-args object. Most operations
' take only the token and return a string array, while the three preview-image operations also
' send a template name and a physical path and return one string.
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
    ''' The action value, the request and response namespaces, literal use and wrapped style
    ''' together fix the exact XML the server expects: the token becomes a child of a wrapper
    ''' element named after the operation. The base class finds this attribute by reflection from
    ''' the method name passed to Invoke. The Begin and event-based variants pass that same name, so
    ''' they depend on this attribute too, and changing a value here changes the message for all
    ''' three styles.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindProductTaskEditor", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindProductTaskEditor(ByRef token As AuthenticationToken) As String()
        ' Invoke serializes the object array in the order of this method's declared parameters and
        ' blocks until the reply arrives. The returned array holds the return value first, then
        ' each ByRef parameter in declaration order, which is why the token is at index 1. A fault
        ' or transport error is thrown here, before the token line runs, so on failure the
        ' caller's token keeps its previous value.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindProductTaskEditor", New Object() {token})
        ' Because token is ByRef, the reply's token replaces the caller's variable; any other copy
        ' of the old token held elsewhere is not updated.
        token = CType(results(1),AuthenticationToken)
        ' CType on a Nothing element yields Nothing rather than throwing, so a missing array in
        ' the reply reaches the caller as Nothing, which is distinct from an empty array.
        Return CType(results(0),String())
    End Function
    
    ''' <summary>
    ''' Starts the same request and returns at once. Token is ByVal here because the reply token can
    ''' only be read later, through the matching End call. The callback runs when the reply arrives,
    ''' and asyncState travels unchanged on the returned IAsyncResult.
    ''' </summary>
    Public Function BeginContent_ModuleController_FindProductTaskEditor(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ModuleController_FindProductTaskEditor", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must be given the IAsyncResult from the matching Begin call. EndInvoke waits if the call has
    ''' not finished, rethrows any error it raised, and otherwise returns the same array layout as
    ''' the blocking call: return value first, then the token.
    ''' </summary>
    Public Function EndContent_ModuleController_FindProductTaskEditor(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    ''' <summary>
    ''' Passing Nothing as user state leaves the call without a value that could later identify it
    ''' in the completed event or cancel it.
    ''' </summary>
    Public Overloads Sub Content_ModuleController_FindProductTaskEditorAsync(ByVal token As AuthenticationToken)
        Me.Content_ModuleController_FindProductTaskEditorAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' The completion delegate is created on first use and stored in an instance field, so later
    ''' calls reuse one delegate. InvokeAsync captures the caller's synchronization context, so the
    ''' completion handler runs there, for example on the UI thread when started from one. The base
    ''' class tracks pending calls by userState, and CancelAsync takes that value to cancel a call.
    ''' </summary>
    Public Overloads Sub Content_ModuleController_FindProductTaskEditorAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Content_ModuleController_FindProductTaskEditorOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindProductTaskEditorOperationCompleted = AddressOf Me.OnContent_ModuleController_FindProductTaskEditorOperationCompleted
        End If
        ' The class writes the reply token back to no variable here; the whole results array,
        ' token included, goes to the event arguments.
        Me.InvokeAsync("Content_ModuleController_FindProductTaskEditor", New Object() {token}, Me.Content_ModuleController_FindProductTaskEditorOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per finished event-based call, with an InvokeCompletedEventArgs passed as Object.
    ''' Checking the event's hidden backing field first means no event arguments are built when
    ''' nobody has subscribed.
    ''' </summary>
    Private Sub OnContent_ModuleController_FindProductTaskEditorOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ModuleController_FindProductTaskEditorCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass through unchanged, so subscribers
            ' should check Error and Cancelled before reading any result.
            RaiseEvent Content_ModuleController_FindProductTaskEditorCompleted(Me, New Content_ModuleController_FindProductTaskEditorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same message shape as the task-editor lookup above, differing only in operation name and
    ''' action. This name must match the server operation and the string given to Invoke,
    ''' BeginInvoke and InvokeAsync below, or the base class cannot locate this metadata.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindOrderTaskEditor", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindOrderTaskEditor(ByRef token As AuthenticationToken) As String()
        ' As an example, a reply carrying two names and a refreshed token comes back as a
        ' two-element Object array: index 0 holds the String() of two names and index 1 holds the
        ' token.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindOrderTaskEditor", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    ''' <summary>
    ''' Each Begin call needs one End call with its IAsyncResult; without it, any error from the
    ''' call is never raised to the caller and the reply token is never read.
    ''' </summary>
    Public Function BeginContent_ModuleController_FindOrderTaskEditor(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ModuleController_FindOrderTaskEditor", New Object() {token}, callback, asyncState)
    End Function
    
    Public Function EndContent_ModuleController_FindOrderTaskEditor(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        ' The same unpacking as the blocking call; CType throws InvalidCastException only if an
        ' element is not of the expected type.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    Public Overloads Sub Content_ModuleController_FindOrderTaskEditorAsync(ByVal token As AuthenticationToken)
        Me.Content_ModuleController_FindOrderTaskEditorAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Several order-editor calls may be pending at once, and giving each its own userState lets
    ''' the handler's event arguments be matched to the call that produced them.
    ''' </summary>
    Public Overloads Sub Content_ModuleController_FindOrderTaskEditorAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Content_ModuleController_FindOrderTaskEditorOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindOrderTaskEditorOperationCompleted = AddressOf Me.OnContent_ModuleController_FindOrderTaskEditorOperationCompleted
        End If
        Me.InvokeAsync("Content_ModuleController_FindOrderTaskEditor", New Object() {token}, Me.Content_ModuleController_FindOrderTaskEditorOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raised on the context captured when InvokeAsync was called, so a handler can touch UI
    ''' directly only if the call was started from the UI thread.
    ''' </summary>
    Private Sub OnContent_ModuleController_FindOrderTaskEditorOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ModuleController_FindOrderTaskEditorCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ModuleController_FindOrderTaskEditorCompleted(Me, New Content_ModuleController_FindOrderTaskEditorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Token-only request with a string-array reply, like the two editor lookups above; the three
    ''' differ only in operation name and action header.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindOffers", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindOffers(ByRef token As AuthenticationToken) As String()
        ' A fault reply from the server surfaces here as a SoapException carrying the fault
        ' details, and the token line below is skipped.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindOffers", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    ''' <summary>
    ''' The returned IAsyncResult lets a caller wait on its AsyncWaitHandle or poll IsCompleted
    ''' instead of supplying a callback.
    ''' </summary>
    Public Function BeginContent_ModuleController_FindOffers(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ModuleController_FindOffers", New Object() {token}, callback, asyncState)
    End Function
    
    Public Function EndContent_ModuleController_FindOffers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    Public Overloads Sub Content_ModuleController_FindOffersAsync(ByVal token As AuthenticationToken)
        Me.Content_ModuleController_FindOffersAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Server and transport errors don't throw from this method; they reach the subscriber only
    ''' through the completed event's Error.
    ''' </summary>
    Public Overloads Sub Content_ModuleController_FindOffersAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Content_ModuleController_FindOffersOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindOffersOperationCompleted = AddressOf Me.OnContent_ModuleController_FindOffersOperationCompleted
        End If
        Me.InvokeAsync("Content_ModuleController_FindOffers", New Object() {token}, Me.Content_ModuleController_FindOffersOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The cast relies on the base class handing this delegate an InvokeCompletedEventArgs, as it
    ''' does for callbacks registered through InvokeAsync.
    ''' </summary>
    Private Sub OnContent_ModuleController_FindOffersOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ModuleController_FindOffersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ModuleController_FindOffersCompleted(Me, New Content_ModuleController_FindOffersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike the lookups above, this operation sends two strings after the token and returns a
    ''' single String. With wrapped style they travel as sibling elements named templateName and
    ''' physicalPath, so renaming these parameters changes the element names the server sees.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindCategoryTemplatePreviewImage", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindCategoryTemplatePreviewImage(ByRef token As AuthenticationToken, ByVal templateName As String, ByVal physicalPath As String) As String
        ' The array order token, templateName, physicalPath must follow the declared parameter
        ' order; swapping the two strings would compile but send each value under the other's
        ' element name.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindCategoryTemplatePreviewImage", New Object() {token, templateName, physicalPath})
        ' Only token is ByRef, so the reply array has two elements although three values were
        ' sent: index 0 holds the string result and index 1 holds the token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' The callback and asyncState are used only by the base class and are not sent to the server.
    ''' </summary>
    Public Function BeginContent_ModuleController_FindCategoryTemplatePreviewImage(ByVal token As AuthenticationToken, ByVal templateName As String, ByVal physicalPath As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ModuleController_FindCategoryTemplatePreviewImage", New Object() {token, templateName, physicalPath}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The template arguments are not needed here because Begin already sent them; only the reply's
    ''' string and token are read.
    ''' </summary>
    Public Function EndContent_ModuleController_FindCategoryTemplatePreviewImage(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub Content_ModuleController_FindCategoryTemplatePreviewImageAsync(ByVal token As AuthenticationToken, ByVal templateName As String, ByVal physicalPath As String)
        Me.Content_ModuleController_FindCategoryTemplatePreviewImageAsync(token, templateName, physicalPath, Nothing)
    End Sub
    
    ''' <summary>
    ''' The three request values are fixed in the array when this method runs, and the same
    ''' cached-delegate pattern as the other event-based calls applies.
    ''' </summary>
    Public Overloads Sub Content_ModuleController_FindCategoryTemplatePreviewImageAsync(ByVal token As AuthenticationToken, ByVal templateName As String, ByVal physicalPath As String, ByVal userState As Object)
        If (Me.Content_ModuleController_FindCategoryTemplatePreviewImageOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindCategoryTemplatePreviewImageOperationCompleted = AddressOf Me.OnContent_ModuleController_FindCategoryTemplatePreviewImageOperationCompleted
        End If
        Me.InvokeAsync("Content_ModuleController_FindCategoryTemplatePreviewImage", New Object() {token, templateName, physicalPath}, Me.Content_ModuleController_FindCategoryTemplatePreviewImageOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Subscribers get the single-string result through this operation's own event-args type rather
    ''' than a string array.
    ''' </summary>
    Private Sub OnContent_ModuleController_FindCategoryTemplatePreviewImageOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ModuleController_FindCategoryTemplatePreviewImageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ModuleController_FindCategoryTemplatePreviewImageCompleted(Me, New Content_ModuleController_FindCategoryTemplatePreviewImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same request and reply shape as the category preview call, differing only in operation name
    ''' and action header.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindProductTemplatePreviewImage", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindProductTemplatePreviewImage(ByRef token As AuthenticationToken, ByVal templateName As String, ByVal physicalPath As String) As String
        ' As an example, with both strings supplied the request carries three elements and the
        ' reply two, giving back one String and a replacement token.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindProductTemplatePreviewImage", New Object() {token, templateName, physicalPath})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    Public Function BeginContent_ModuleController_FindProductTemplatePreviewImage(ByVal token As AuthenticationToken, ByVal templateName As String, ByVal physicalPath As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ModuleController_FindProductTemplatePreviewImage", New Object() {token, templateName, physicalPath}, callback, asyncState)
    End Function
    
    Public Function EndContent_ModuleController_FindProductTemplatePreviewImage(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards Nothing as user state, so two such calls started together cannot be told apart by
    ''' UserState in the completed handler.
    ''' </summary>
    Public Overloads Sub Content_ModuleController_FindProductTemplatePreviewImageAsync(ByVal token As AuthenticationToken, ByVal templateName As String, ByVal physicalPath As String)
        Me.Content_ModuleController_FindProductTemplatePreviewImageAsync(token, templateName, physicalPath, Nothing)
    End Sub
    
    Public Overloads Sub Content_ModuleController_FindProductTemplatePreviewImageAsync(ByVal token As AuthenticationToken, ByVal templateName As String, ByVal physicalPath As String, ByVal userState As Object)
        If (Me.Content_ModuleController_FindProductTemplatePreviewImageOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindProductTemplatePreviewImageOperationCompleted = AddressOf Me.OnContent_ModuleController_FindProductTemplatePreviewImageOperationCompleted
        End If
        Me.InvokeAsync("Content_ModuleController_FindProductTemplatePreviewImage", New Object() {token, templateName, physicalPath}, Me.Content_ModuleController_FindProductTemplatePreviewImageOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Guard-then-raise as in the other handlers, with this operation's own event-args type
    ''' wrapping the same four base values.
    ''' </summary>
    Private Sub OnContent_ModuleController_FindProductTemplatePreviewImageOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ModuleController_FindProductTemplatePreviewImageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ModuleController_FindProductTemplatePreviewImageCompleted(Me, New Content_ModuleController_FindProductTemplatePreviewImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes the same templateName and physicalPath parameters as the two template previews; this
    ''' client only passes them through, and their meaning is decided by the server.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindThemePreviewImage", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindThemePreviewImage(ByRef token As AuthenticationToken, ByVal templateName As String, ByVal physicalPath As String) As String
        ' Blocking round trip; the string result and the replaced token are read from the reply in
        ' the same layout as the other preview calls.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindThemePreviewImage", New Object() {token, templateName, physicalPath})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    Public Function BeginContent_ModuleController_FindThemePreviewImage(ByVal token As AuthenticationToken, ByVal templateName As String, ByVal physicalPath As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ModuleController_FindThemePreviewImage", New Object() {token, templateName, physicalPath}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Finishes a theme preview started by the matching Begin call and rethrows any error that call
    ''' raised.
    ''' </summary>
    Public Function EndContent_ModuleController_FindThemePreviewImage(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub Content_ModuleController_FindThemePreviewImageAsync(ByVal token As AuthenticationToken, ByVal templateName As String, ByVal physicalPath As String)
        Me.Content_ModuleController_FindThemePreviewImageAsync(token, templateName, physicalPath, Nothing)
    End Sub
    
    Public Overloads Sub Content_ModuleController_FindThemePreviewImageAsync(ByVal token As AuthenticationToken, ByVal templateName As String, ByVal physicalPath As String, ByVal userState As Object)
        If (Me.Content_ModuleController_FindThemePreviewImageOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindThemePreviewImageOperationCompleted = AddressOf Me.OnContent_ModuleController_FindThemePreviewImageOperationCompleted
        End If
        ' The completion delegate passed here is the one cached for this operation, so its
        ' completed event and not another operation's is raised.
        Me.InvokeAsync("Content_ModuleController_FindThemePreviewImage", New Object() {token, templateName, physicalPath}, Me.Content_ModuleController_FindThemePreviewImageOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ModuleController_FindThemePreviewImageOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ModuleController_FindThemePreviewImageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ModuleController_FindThemePreviewImageCompleted(Me, New Content_ModuleController_FindThemePreviewImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Token-only request again, with a string-array reply like the first lookups.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindProductChoices", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindProductChoices(ByRef token As AuthenticationToken) As String()
        ' Blocks for the whole round trip; on success the reply's token replaces the caller's
        ' before the array is returned.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindProductChoices", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    Public Function BeginContent_ModuleController_FindProductChoices(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ModuleController_FindProductChoices", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the same return-value-then-token layout as the blocking call.
    ''' </summary>
    Public Function EndContent_ModuleController_FindProductChoices(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    Public Overloads Sub Content_ModuleController_FindProductChoicesAsync(ByVal token As AuthenticationToken)
        Me.Content_ModuleController_FindProductChoicesAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Builds the completion delegate once per proxy instance, then starts the call and returns.
    ''' </summary>
    Public Overloads Sub Content_ModuleController_FindProductChoicesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Content_ModuleController_FindProductChoicesOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindProductChoicesOperationCompleted = AddressOf Me.OnContent_ModuleController_FindProductChoicesOperationCompleted
        End If
        Me.InvokeAsync("Content_ModuleController_FindProductChoices", New Object() {token}, Me.Content_ModuleController_FindProductChoicesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Skips building event arguments when nothing is subscribed to this operation's completed
    ''' event.
    ''' </summary>
    Private Sub OnContent_ModuleController_FindProductChoicesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ModuleController_FindProductChoicesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ModuleController_FindProductChoicesCompleted(Me, New Content_ModuleController_FindProductChoicesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Token-only request with a string-array reply, matched to the server by the operation name
    ''' and action header.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindProductInputs", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindProductInputs(ByRef token As AuthenticationToken) As String()
        ' Any fault thrown by Invoke leaves the caller's token unchanged, because the next line is
        ' never reached.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindProductInputs", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    Public Function BeginContent_ModuleController_FindProductInputs(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ModuleController_FindProductInputs", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must receive the IAsyncResult from the matching Begin call; errors from that call are
    ''' rethrown here.
    ''' </summary>
    Public Function EndContent_ModuleController_FindProductInputs(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    Public Overloads Sub Content_ModuleController_FindProductInputsAsync(ByVal token As AuthenticationToken)
        Me.Content_ModuleController_FindProductInputsAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Server errors arrive through the completed event's Error rather than as exceptions from this
    ''' method.
    ''' </summary>
    Public Overloads Sub Content_ModuleController_FindProductInputsAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Content_ModuleController_FindProductInputsOperationCompleted Is Nothing) Then
            Me.Content_ModuleController_FindProductInputsOperationCompleted = AddressOf Me.OnContent_ModuleController_FindProductInputsOperationCompleted
        End If
        Me.InvokeAsync("Content_ModuleController_FindProductInputs", New Object() {token}, Me.Content_ModuleController_FindProductInputsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The event arguments carry this call's UserState, letting a subscriber match the result to
    ''' its request.
    ''' </summary>
    Private Sub OnContent_ModuleController_FindProductInputsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ModuleController_FindProductInputsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ModuleController_FindProductInputsCompleted(Me, New Content_ModuleController_FindProductInputsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Blocking call with the same token-only request and string-array reply as the lookups above.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ModuleContr"& _ 
        "oller_FindCheckouts", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ModuleController_FindCheckouts(ByRef token As AuthenticationToken) As String()
        ' Like the other blocking calls in this class, the thread waits for the full round trip,
        ' bounded by the base class Timeout property.
        Dim results() As Object = Me.Invoke("Content_ModuleController_FindCheckouts", New Object() {token})
        ' The reply's token overwrites the caller's variable, so later calls send the server's
        ' latest token.
        token = CType(results(1),AuthenticationToken)
        ' A missing array element converts to Nothing here rather than to an empty array.
        Return CType(results(0),String())
    End Function
    
End Class
