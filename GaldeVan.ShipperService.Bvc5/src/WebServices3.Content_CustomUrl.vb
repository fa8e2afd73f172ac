' Exposes remote SOAP operations on CustomUrl records as client methods of the partial
' WebServices3 proxy, each in four forms: a blocking call, a Begin/End pair built on IAsyncResult,
' and an event-based Async pair that ends by raising a completed event. Every request sends an
' AuthenticationToken as its first argument. The blocking and End methods read the operation's
' result from slot 0 of the response array and a refreshed token from slot 1, and write that token
' back through a ByRef parameter so the caller can carry it into the next call. The event-based
' path keeps one lazily created callback delegate per operation in a field. A private completion
' handler turns the protocol's InvokeCompletedEventArgs into an operation-specific args type
' before raising the event.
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
    ''' Runs as the InvokeAsync callback for the FindByBvin operation. The arg it receives is cast
    ''' to InvokeCompletedEventArgs, so anything else passed in raises InvalidCastException.
    ''' </summary>
    Private Sub OnContent_CustomUrl_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Testing the event's backing field first skips building an args object when no handler is
        ' attached. RaiseEvent alone would already do nothing in that case.
        If (Not (Me.Content_CustomUrl_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are handed on as received. A failed or
            ' cancelled call reaches subscribers through Error and Cancelled rather than as an
            ' exception thrown here.
            RaiseEvent Content_CustomUrl_FindByBvinCompleted(Me, New Content_CustomUrl_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action string is split only for line length. Its pieces are joined at compile time and
    ''' sent as the SOAP action, and the request and response elements are qualified by the given
    ''' namespace. With Literal use and Wrapped parameters, the arguments travel as child elements
    ''' of a single element named after the operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomUrl_FindByR"& _ 
        "equestedUrl", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_CustomUrl_FindByRequestedUrl(ByRef token As AuthenticationToken, ByVal requestedUrl As String) As CustomUrl
        ' Invoke finds this method by the name string to get its serialization settings, so the
        ' string must match the attributed method exactly and the array must follow its parameter
        ' order. The call blocks until a response arrives. A SOAP fault surfaces here as an
        ' exception, before token is touched.
        Dim results() As Object = Me.Invoke("Content_CustomUrl_FindByRequestedUrl", New Object() {token, requestedUrl})
        ' The token is echoed back in slot 1 because the parameter is ByRef. Assigning it here is
        ' how a refreshed token reaches the caller's variable, and a Nothing in that slot clears
        ' the caller's token.
        token = CType(results(1),AuthenticationToken)
        ' CType passes a Nothing result through unchanged, so callers must be ready for Nothing
        ' instead of a CustomUrl.
        Return CType(results(0),CustomUrl)
    End Function
    
    ''' <summary>
    ''' Token is taken ByVal here because a refreshed value exists only once the call finishes. The
    ''' matching End method returns it.
    ''' </summary>
    Public Function BeginContent_CustomUrl_FindByRequestedUrl(ByVal token As AuthenticationToken, ByVal requestedUrl As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_CustomUrl_FindByRequestedUrl", New Object() {token, requestedUrl}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Expects the IAsyncResult returned by BeginContent_CustomUrl_FindByRequestedUrl. EndInvoke
    ''' waits if the call is still running and rethrows any fault at this point.
    ''' </summary>
    Public Function EndContent_CustomUrl_FindByRequestedUrl(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As CustomUrl
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Unpacks the same slots as the blocking method, so both paths leave the caller holding
        ' the same token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),CustomUrl)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState. The completed event then reports Nothing as UserState, so
    ''' overlapping calls made through this overload cannot be told apart by their state.
    ''' </summary>
    Public Overloads Sub Content_CustomUrl_FindByRequestedUrlAsync(ByVal token As AuthenticationToken, ByVal requestedUrl As String)
        Me.Content_CustomUrl_FindByRequestedUrlAsync(token, requestedUrl, Nothing)
    End Sub
    
    Public Overloads Sub Content_CustomUrl_FindByRequestedUrlAsync(ByVal token As AuthenticationToken, ByVal requestedUrl As String, ByVal userState As Object)
        ' The callback delegate is created on first use and kept in the field, so later calls
        ' reuse the same instance instead of building a new one each time.
        If (Me.Content_CustomUrl_FindByRequestedUrlOperationCompleted Is Nothing) Then
            Me.Content_CustomUrl_FindByRequestedUrlOperationCompleted = AddressOf Me.OnContent_CustomUrl_FindByRequestedUrlOperationCompleted
        End If
        ' InvokeAsync returns at once. When the call completes, the protocol invokes the stored
        ' delegate with an InvokeCompletedEventArgs whose Results follow the same slot layout as
        ' the blocking call.
        Me.InvokeAsync("Content_CustomUrl_FindByRequestedUrl", New Object() {token, requestedUrl}, Me.Content_CustomUrl_FindByRequestedUrlOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_CustomUrl_FindByRequestedUrlOperationCompleted(ByVal arg As Object)
        ' The event is raised only when at least one handler is attached. A call made with no
        ' subscriber finishes silently, and its results are dropped.
        If (Not (Me.Content_CustomUrl_FindByRequestedUrlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_CustomUrl_FindByRequestedUrlCompleted(Me, New Content_CustomUrl_FindByRequestedUrlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same binding settings as the other operations; only the action text and the method name
    ''' differ.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomUrl_FindByR"& _ 
        "edirectToUrl", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_CustomUrl_FindByRedirectToUrl(ByRef token As AuthenticationToken, ByVal redirectToUrl As String) As CustomUrl()
        ' The argument array must follow the method's parameter order, with the token first and
        ' then redirectToUrl.
        Dim results() As Object = Me.Invoke("Content_CustomUrl_FindByRedirectToUrl", New Object() {token, redirectToUrl})
        token = CType(results(1),AuthenticationToken)
        ' Unlike the lookup by requested URL, this result is cast to a CustomUrl array. A Nothing
        ' array passes through unchanged, so loop over the result only after a null check.
        Return CType(results(0),CustomUrl())
    End Function
    
    Public Function BeginContent_CustomUrl_FindByRedirectToUrl(ByVal token As AuthenticationToken, ByVal redirectToUrl As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Uses the same argument array as the blocking call. The eventual result still comes back
        ' as an array through the End method.
        Return Me.BeginInvoke("Content_CustomUrl_FindByRedirectToUrl", New Object() {token, redirectToUrl}, callback, asyncState)
    End Function
    
    Public Function EndContent_CustomUrl_FindByRedirectToUrl(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As CustomUrl()
        ' EndInvoke rethrows a fault raised by the remote call. The token assignment below is then
        ' skipped, and the caller keeps its old token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),CustomUrl())
    End Function
    
    Public Overloads Sub Content_CustomUrl_FindByRedirectToUrlAsync(ByVal token As AuthenticationToken, ByVal redirectToUrl As String)
        Me.Content_CustomUrl_FindByRedirectToUrlAsync(token, redirectToUrl, Nothing)
    End Sub
    
    ''' <summary>
    ''' The method name string given to InvokeAsync must match the attributed blocking method,
    ''' because the protocol looks up serialization settings by that name.
    ''' </summary>
    Public Overloads Sub Content_CustomUrl_FindByRedirectToUrlAsync(ByVal token As AuthenticationToken, ByVal redirectToUrl As String, ByVal userState As Object)
        If (Me.Content_CustomUrl_FindByRedirectToUrlOperationCompleted Is Nothing) Then
            Me.Content_CustomUrl_FindByRedirectToUrlOperationCompleted = AddressOf Me.OnContent_CustomUrl_FindByRedirectToUrlOperationCompleted
        End If
        Me.InvokeAsync("Content_CustomUrl_FindByRedirectToUrl", New Object() {token, redirectToUrl}, Me.Content_CustomUrl_FindByRedirectToUrlOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_CustomUrl_FindByRedirectToUrlOperationCompleted(ByVal arg As Object)
        ' Skips allocating the args object when no handler is subscribed to the redirect lookup
        ' event.
        If (Not (Me.Content_CustomUrl_FindByRedirectToUrlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_CustomUrl_FindByRedirectToUrlCompleted(Me, New Content_CustomUrl_FindByRedirectToUrlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Document/literal wrapped binding, as used by every operation in this class.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomUrl_FindBySy"& _ 
        "stemData", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_CustomUrl_FindBySystemData(ByRef token As AuthenticationToken, ByVal systemData As String) As CustomUrl
        ' Sends systemData after the token and returns a single record in slot 0, in the same way
        ' as the lookup by requested URL.
        Dim results() As Object = Me.Invoke("Content_CustomUrl_FindBySystemData", New Object() {token, systemData})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing result is returned as Nothing, not as an empty CustomUrl.
        Return CType(results(0),CustomUrl)
    End Function
    
    Public Function BeginContent_CustomUrl_FindBySystemData(ByVal token As AuthenticationToken, ByVal systemData As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_CustomUrl_FindBySystemData", New Object() {token, systemData}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pair only with the IAsyncResult from BeginContent_CustomUrl_FindBySystemData. The slot
    ''' layout is the same as the blocking call.
    ''' </summary>
    Public Function EndContent_CustomUrl_FindBySystemData(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As CustomUrl
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),CustomUrl)
    End Function
    
    Public Overloads Sub Content_CustomUrl_FindBySystemDataAsync(ByVal token As AuthenticationToken, ByVal systemData As String)
        Me.Content_CustomUrl_FindBySystemDataAsync(token, systemData, Nothing)
    End Sub
    
    Public Overloads Sub Content_CustomUrl_FindBySystemDataAsync(ByVal token As AuthenticationToken, ByVal systemData As String, ByVal userState As Object)
        ' Builds the callback delegate once and then reuses it.
        If (Me.Content_CustomUrl_FindBySystemDataOperationCompleted Is Nothing) Then
            Me.Content_CustomUrl_FindBySystemDataOperationCompleted = AddressOf Me.OnContent_CustomUrl_FindBySystemDataOperationCompleted
        End If
        Me.InvokeAsync("Content_CustomUrl_FindBySystemData", New Object() {token, systemData}, Me.Content_CustomUrl_FindBySystemDataOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_CustomUrl_FindBySystemDataOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the completed system-data lookup is discarded here.
        If (Not (Me.Content_CustomUrl_FindBySystemDataCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_CustomUrl_FindBySystemDataCompleted(Me, New Content_CustomUrl_FindBySystemDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' This action string is a single literal, unlike the neighbouring operations whose action is
    ''' split across two lines.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomUrl_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_CustomUrl_Insert(ByRef token As AuthenticationToken, ByVal c As CustomUrl) As Boolean
        ' The CustomUrl c is serialized as the second argument of the wrapped request.
        Dim results() As Object = Me.Invoke("Content_CustomUrl_Insert", New Object() {token, c})
        token = CType(results(1),AuthenticationToken)
        ' The return is a Boolean. CType turns a Nothing in slot 0 into False, so an empty result
        ' reads the same as an explicit False.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContent_CustomUrl_Insert(ByVal token As AuthenticationToken, ByVal c As CustomUrl, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_CustomUrl_Insert", New Object() {token, c}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the same Boolean-and-token pair as the blocking insert.
    ''' </summary>
    Public Function EndContent_CustomUrl_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Content_CustomUrl_InsertAsync(ByVal token As AuthenticationToken, ByVal c As CustomUrl)
        Me.Content_CustomUrl_InsertAsync(token, c, Nothing)
    End Sub
    
    Public Overloads Sub Content_CustomUrl_InsertAsync(ByVal token As AuthenticationToken, ByVal c As CustomUrl, ByVal userState As Object)
        ' The delegate field is shared by every InsertAsync call on this proxy instance.
        If (Me.Content_CustomUrl_InsertOperationCompleted Is Nothing) Then
            Me.Content_CustomUrl_InsertOperationCompleted = AddressOf Me.OnContent_CustomUrl_InsertOperationCompleted
        End If
        Me.InvokeAsync("Content_CustomUrl_Insert", New Object() {token, c}, Me.Content_CustomUrl_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_CustomUrl_InsertOperationCompleted(ByVal arg As Object)
        ' Subscribers read the Boolean outcome and the token from the args' Results, because this
        ' path has no ByRef parameter.
        If (Not (Me.Content_CustomUrl_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_CustomUrl_InsertCompleted(Me, New Content_CustomUrl_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Appending an empty string leaves the action text unchanged; the split is layout only.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomUrl_Update"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_CustomUrl_Update(ByRef token As AuthenticationToken, ByVal c As CustomUrl) As Boolean
        ' Sends the token and c in parameter order. A fault throws before the token is replaced.
        Dim results() As Object = Me.Invoke("Content_CustomUrl_Update", New Object() {token, c})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing in slot 0 becomes False under CType.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContent_CustomUrl_Update(ByVal token As AuthenticationToken, ByVal c As CustomUrl, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_CustomUrl_Update", New Object() {token, c}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The matching End for BeginContent_CustomUrl_Update, with the same slot layout as the
    ''' blocking update.
    ''' </summary>
    Public Function EndContent_CustomUrl_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Content_CustomUrl_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As CustomUrl)
        Me.Content_CustomUrl_UpdateAsync(token, c, Nothing)
    End Sub
    
    Public Overloads Sub Content_CustomUrl_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As CustomUrl, ByVal userState As Object)
        If (Me.Content_CustomUrl_UpdateOperationCompleted Is Nothing) Then
            Me.Content_CustomUrl_UpdateOperationCompleted = AddressOf Me.OnContent_CustomUrl_UpdateOperationCompleted
        End If
        ' The update starts on the protocol's async machinery and reports back through
        ' OnContent_CustomUrl_UpdateOperationCompleted.
        Me.InvokeAsync("Content_CustomUrl_Update", New Object() {token, c}, Me.Content_CustomUrl_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_CustomUrl_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_CustomUrl_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_CustomUrl_UpdateCompleted(Me, New Content_CustomUrl_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' As with Update, the trailing empty string does not change the action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomUrl_Delete"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_CustomUrl_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' The record is identified only by the bvin string sent after the token.
        Dim results() As Object = Me.Invoke("Content_CustomUrl_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Boolean outcome. A Nothing in slot 0 converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContent_CustomUrl_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_CustomUrl_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Delete's End method; a remote fault is rethrown here rather than returned as False.
    ''' </summary>
    Public Function EndContent_CustomUrl_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Content_CustomUrl_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Content_CustomUrl_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Content_CustomUrl_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Content_CustomUrl_DeleteOperationCompleted Is Nothing) Then
            Me.Content_CustomUrl_DeleteOperationCompleted = AddressOf Me.OnContent_CustomUrl_DeleteOperationCompleted
        End If
        ' Reuses the cached delegate so that the completion goes to
        ' OnContent_CustomUrl_DeleteOperationCompleted.
        Me.InvokeAsync("Content_CustomUrl_Delete", New Object() {token, bvin}, Me.Content_CustomUrl_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_CustomUrl_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_CustomUrl_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_CustomUrl_DeleteCompleted(Me, New Content_CustomUrl_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The binding settings match the other operations.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomUrl_FindAll"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_CustomUrl_FindAll(ByRef token As AuthenticationToken) As CustomUrl()
        ' The request carries the token alone, with no filter argument, yet the response still
        ' uses slot 1 for the token.
        Dim results() As Object = Me.Invoke("Content_CustomUrl_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The full result comes back as one CustomUrl array. A Nothing array passes through, so
        ' check before looping.
        Return CType(results(0),CustomUrl())
    End Function
    
    Public Function BeginContent_CustomUrl_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The single-element argument array must stay in step with the blocking method's parameter
        ' list, which has only the token.
        Return Me.BeginInvoke("Content_CustomUrl_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    Public Function EndContent_CustomUrl_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As CustomUrl()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),CustomUrl())
    End Function
    
    Public Overloads Sub Content_CustomUrl_FindAllAsync(ByVal token As AuthenticationToken)
        ' Passes Nothing as userState, so the completed event's UserState is Nothing.
        Me.Content_CustomUrl_FindAllAsync(token, Nothing)
    End Sub
    
    Public Overloads Sub Content_CustomUrl_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Content_CustomUrl_FindAllOperationCompleted Is Nothing) Then
            Me.Content_CustomUrl_FindAllOperationCompleted = AddressOf Me.OnContent_CustomUrl_FindAllOperationCompleted
        End If
        Me.InvokeAsync("Content_CustomUrl_FindAll", New Object() {token}, Me.Content_CustomUrl_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_CustomUrl_FindAllOperationCompleted(ByVal arg As Object)
        ' When no handler is attached, the unpaged result set is dropped.
        If (Not (Me.Content_CustomUrl_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_CustomUrl_FindAllCompleted(Me, New Content_CustomUrl_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The paged variant of FindAll. Its action is joined from two literals like the others.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomUrl_FindAll"& _ 
        "_WithPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_CustomUrl_FindAll_WithPaging(ByRef token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As CustomUrl()
        ' rowCount goes out as the fourth argument as well as coming back, because ByRef
        ' parameters appear in both the wrapped request and the response. startRowIndex and
        ' maximumRows are sent as given, with no checks here.
        Dim results() As Object = Me.Invoke("Content_CustomUrl_FindAll_WithPaging", New Object() {token, startRowIndex, maximumRows, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' Slot 2 holds rowCount, and a Nothing there converts to 0 under CType. For a response of
        ' {array of 10 records, token, 57}, the caller gets the 10 records as the return value,
        ' the new token, and rowCount 57.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),CustomUrl())
    End Function
    
    ''' <summary>
    ''' rowCount is taken ByVal here. The count from the service is available only through the End
    ''' method's ByRef parameter.
    ''' </summary>
    Public Function BeginContent_CustomUrl_FindAll_WithPaging(ByVal token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_CustomUrl_FindAll_WithPaging", New Object() {token, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads slot 1 into token and slot 2 into rowCount, then returns slot 0, matching the blocking
    ''' paged call.
    ''' </summary>
    Public Function EndContent_CustomUrl_FindAll_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As CustomUrl()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        rowCount = CType(results(2),Integer)
        Return CType(results(0),CustomUrl())
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState and forwards the paging values unchanged.
    ''' </summary>
    Public Overloads Sub Content_CustomUrl_FindAll_WithPagingAsync(ByVal token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        Me.Content_CustomUrl_FindAll_WithPagingAsync(token, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    ''' <summary>
    ''' rowCount is ByVal in this path as well. The returned count reaches subscribers only inside
    ''' the completed args' Results.
    ''' </summary>
    Public Overloads Sub Content_CustomUrl_FindAll_WithPagingAsync(ByVal token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        If (Me.Content_CustomUrl_FindAll_WithPagingOperationCompleted Is Nothing) Then
            Me.Content_CustomUrl_FindAll_WithPagingOperationCompleted = AddressOf Me.OnContent_CustomUrl_FindAll_WithPagingOperationCompleted
        End If
        ' The four-element array keeps the blocking method's parameter order: token,
        ' startRowIndex, maximumRows, rowCount.
        Me.InvokeAsync("Content_CustomUrl_FindAll_WithPaging", New Object() {token, startRowIndex, maximumRows, rowCount}, Me.Content_CustomUrl_FindAll_WithPagingOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_CustomUrl_FindAll_WithPagingOperationCompleted(ByVal arg As Object)
        ' Raises the paged completed event only when a handler is attached.
        If (Not (Me.Content_CustomUrl_FindAll_WithPagingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The args type receives the full Results array, so it can expose both the records and
            ' the returned row count.
            RaiseEvent Content_CustomUrl_FindAll_WithPagingCompleted(Me, New Content_CustomUrl_FindAll_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
