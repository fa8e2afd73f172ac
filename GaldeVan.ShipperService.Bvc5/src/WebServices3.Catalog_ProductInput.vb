' Client-side SOAP proxy methods for product-input catalog operations on a remote web service.
' Each operation is offered three ways: a blocking call, a Begin/End pair, and an event-based
' Async overload set. Every request puts an AuthenticationToken first in its argument array. Each
' response carries a possibly updated token in its second slot, and the synchronous and End forms
' copy it back into the caller's variable. The event-based path creates a completion delegate once
' and caches it in a per-operation field, then passes it to InvokeAsync. When the call finishes,
' that delegate wraps the generic completion data in an operation-specific args type and raises
' the matching event.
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
    ''' Completion callback for the event-based GetProductInputTypes call. InvokeAsync hands it an
    ''' InvokeCompletedEventArgs typed as Object, so the cast below is needed before its fields can
    ''' be read.
    ''' </summary>
    Private Sub OnCatalog_ProductInput_GetProductInputTypesOperationCompleted(ByVal arg As Object)
        ' The event is raised only when at least one handler is attached. With no subscribers, the
        ' outcome, including any error, is dropped without being thrown.
        If (Not (Me.Catalog_ProductInput_GetProductInputTypesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass through unchanged. A subscriber must
            ' check Error and Cancelled before reading the typed result. The userState given to
            ' the Async overload arrives here, which is the only way to tell overlapping calls
            ' apart.
            RaiseEvent Catalog_ProductInput_GetProductInputTypesCompleted(Me, New Catalog_ProductInput_GetProductInputTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The attribute fixes the SOAP action and the request and response namespaces, with literal
    ''' use and wrapped parameters. The operation name and parameter names must therefore match the
    ''' service contract for the server to accept the message.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInput_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInput_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductInput
        ' Invoke serialises the array by position, so token must stay first and bvin second. The
        ' array it returns holds the return value at index 0, followed by the ByRef parameters.
        Dim results() As Object = Me.Invoke("Catalog_ProductInput_FindByBvin", New Object() {token, bvin})
        ' Because token is ByRef, the token the service sends back replaces the caller's variable.
        ' Reusing an older token object after this call would discard whatever the server
        ' returned.
        token = CType(results(1),AuthenticationToken)
        ' If the response holds no product input, CType of Nothing to a class type yields Nothing,
        ' so callers should test the result before using it.
        Return CType(results(0),ProductInput)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInput_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking. The token is ByVal here because its updated
        ' value can only be read back through EndCatalog_ProductInput_FindByBvin.
        Return Me.BeginInvoke("Catalog_ProductInput_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInput_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductInput
        ' EndInvoke waits for the request to finish and surfaces any failure at this point. The
        ' returned array has the same layout as in the synchronous call: return value at 0, token
        ' at 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductInput)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passes Nothing as userState, so completions of overlapping calls made through this
        ' overload cannot be told apart in the event handler.
        Me.Catalog_ProductInput_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate is created only on first use and kept in its field, so later
        ' calls reuse the same callback.
        If (Me.Catalog_ProductInput_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInput_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductInput_FindByBvinOperationCompleted
        End If
        ' Unlike the synchronous form, nothing writes the updated token back to a caller variable
        ' here. It reaches the caller only inside the Results array delivered with the completed
        ' event.
        Me.InvokeAsync("Catalog_ProductInput_FindByBvin", New Object() {token, bvin}, Me.Catalog_ProductInput_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Same unwrap-and-raise steps as the other completion callbacks, producing the
    ''' FindByBvin-specific args built from Results.
    ''' </summary>
    Private Sub OnCatalog_ProductInput_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInput_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductInput_FindByBvinCompleted(Me, New Catalog_ProductInput_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The only argument is the token, so the request carries no selector and the set of shared
    ''' product inputs returned is decided entirely by the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInput_GetSharedProductInputs", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInput_GetSharedProductInputs(ByRef token As AuthenticationToken) As ProductInput()
        ' The argument array has a single element, but the response still has two slots, because
        ' the ByRef token is echoed back after the return value.
        Dim results() As Object = Me.Invoke("Catalog_ProductInput_GetSharedProductInputs", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The cast targets a ProductInput array to match the declared return type. The token still
        ' sits at index 1, just as it does for single-object results.
        Return CType(results(0),ProductInput())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInput_GetSharedProductInputs(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The argument array must match the synchronous call exactly; the callback and asyncState
        ' are not part of the SOAP message.
        Return Me.BeginInvoke("Catalog_ProductInput_GetSharedProductInputs", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInput_GetSharedProductInputs(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductInput()
        ' Reads the finished result. The layout is the same as for Invoke: the array of inputs at
        ' 0, the token at 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductInput())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_GetSharedProductInputsAsync(ByVal token As AuthenticationToken)
        ' Forwards with a Nothing userState to the full overload, which does the actual dispatch.
        Me.Catalog_ProductInput_GetSharedProductInputsAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_GetSharedProductInputsAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Lazily creates this operation's completion delegate. Each operation keeps its own field,
        ' so a completion is routed only to its own event.
        If (Me.Catalog_ProductInput_GetSharedProductInputsOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInput_GetSharedProductInputsOperationCompleted = AddressOf Me.OnCatalog_ProductInput_GetSharedProductInputsOperationCompleted
        End If
        ' Starts the request on the event-based path; this method returns before the service
        ' answers.
        Me.InvokeAsync("Catalog_ProductInput_GetSharedProductInputs", New Object() {token}, Me.Catalog_ProductInput_GetSharedProductInputsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetSharedProductInputsCompleted only when a handler is attached, wrapping Results so
    ''' that subscribers can read a typed array.
    ''' </summary>
    Private Sub OnCatalog_ProductInput_GetSharedProductInputsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInput_GetSharedProductInputsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductInput_GetSharedProductInputsCompleted(Me, New Catalog_ProductInput_GetSharedProductInputsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' RemoveFromProduct sends a ProductInput instance and a bvin string together. The three values
    ''' must keep this order in every variant below, because the proxy maps array positions to
    ''' parameters.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInput_RemoveFromProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInput_RemoveFromProduct(ByRef token As AuthenticationToken, ByVal instance As ProductInput, ByVal bvin As String) As Boolean
        ' Both the instance and the bvin go into one request, and the server's Boolean answer
        ' comes back at index 0.
        Dim results() As Object = Me.Invoke("Catalog_ProductInput_RemoveFromProduct", New Object() {token, instance, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If the response held no value, CType of Nothing to Boolean yields False, which looks the
        ' same as a refusal from the service.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInput_RemoveFromProduct(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same three-element argument array as the synchronous form; only the callback and state
        ' are added.
        Return Me.BeginInvoke("Catalog_ProductInput_RemoveFromProduct", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInput_RemoveFromProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Completes the asynchronous removal. The Boolean is at 0 and the refreshed token at 1,
        ' exactly as in the blocking call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_RemoveFromProductAsync(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal bvin As String)
        ' Forwards to the userState overload with Nothing.
        Me.Catalog_ProductInput_RemoveFromProductAsync(token, instance, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_RemoveFromProductAsync(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal bvin As String, ByVal userState As Object)
        ' Caches the completion delegate on first use, as the other Async methods do.
        If (Me.Catalog_ProductInput_RemoveFromProductOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInput_RemoveFromProductOperationCompleted = AddressOf Me.OnCatalog_ProductInput_RemoveFromProductOperationCompleted
        End If
        ' Hands the arguments and the cached delegate to InvokeAsync. The outcome arrives through
        ' RemoveFromProductCompleted, not as a return value.
        Me.InvokeAsync("Catalog_ProductInput_RemoveFromProduct", New Object() {token, instance, bvin}, Me.Catalog_ProductInput_RemoveFromProductOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the generic completion data in RemoveFromProduct-specific args, and only when a
    ''' handler is subscribed.
    ''' </summary>
    Private Sub OnCatalog_ProductInput_RemoveFromProductOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInput_RemoveFromProductCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductInput_RemoveFromProductCompleted(Me, New Catalog_ProductInput_RemoveFromProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Clone returns ProductChoiceInputBase rather than ProductInput. Callers therefore receive the
    ''' base type and must cast further to reach members defined only on a derived type.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInput_Clone", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInput_Clone(ByRef token As AuthenticationToken, ByVal instance As ProductInput) As ProductChoiceInputBase
        ' Only the token and the instance to copy are sent; the copy itself is produced by the
        ' service and returned in index 0.
        Dim results() As Object = Me.Invoke("Catalog_ProductInput_Clone", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' The cast here and in EndCatalog_ProductInput_Clone must stay in step with the declared
        ' return type, or reading index 0 will fail at run time.
        Return CType(results(0),ProductChoiceInputBase)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInput_Clone(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the clone request without blocking. Its arguments match the synchronous call.
        Return Me.BeginInvoke("Catalog_ProductInput_Clone", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInput_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoiceInputBase
        ' Reads the cloned object at 0 and the token at 1 once the asynchronous call has
        ' completed.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceInputBase)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ProductInput)
        ' Passes Nothing as userState.
        Me.Catalog_ProductInput_CloneAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal userState As Object)
        ' Creates the clone completion delegate once and reuses it afterwards.
        If (Me.Catalog_ProductInput_CloneOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInput_CloneOperationCompleted = AddressOf Me.OnCatalog_ProductInput_CloneOperationCompleted
        End If
        ' The result is delivered later through CloneCompleted.
        Me.InvokeAsync("Catalog_ProductInput_Clone", New Object() {token, instance}, Me.Catalog_ProductInput_CloneOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises CloneCompleted only when a handler is attached; otherwise the result is discarded.
    ''' </summary>
    Private Sub OnCatalog_ProductInput_CloneOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInput_CloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductInput_CloneCompleted(Me, New Catalog_ProductInput_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Commit sends the whole ProductInput instance and returns a Boolean flag from the service.
    ''' The wrapped, literal binding means the instance is serialised as a child element named after
    ''' the parameter.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInput_Commit", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInput_Commit(ByRef token As AuthenticationToken, ByVal instance As ProductInput) As Boolean
        ' The array holds the token and the instance in that order, matching the parameter order
        ' in the signature.
        Dim results() As Object = Me.Invoke("Catalog_ProductInput_Commit", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' As with the other Boolean operations, a missing value in the response casts to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInput_Commit(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of Commit; the updated token is read back through
        ' EndCatalog_ProductInput_Commit.
        Return Me.BeginInvoke("Catalog_ProductInput_Commit", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInput_Commit(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Returns the Boolean at index 0 and writes the token from index 1 into the caller's
        ' variable.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As ProductInput)
        ' Delegates to the full overload with a Nothing userState.
        Me.Catalog_ProductInput_CommitAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal userState As Object)
        ' Lazily creates the Commit completion delegate.
        If (Me.Catalog_ProductInput_CommitOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInput_CommitOperationCompleted = AddressOf Me.OnCatalog_ProductInput_CommitOperationCompleted
        End If
        ' Queues the Commit request; CommitCompleted reports the outcome.
        Me.InvokeAsync("Catalog_ProductInput_Commit", New Object() {token, instance}, Me.Catalog_ProductInput_CommitOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the completion data to Commit-specific args, and only when the event has
    ''' subscribers.
    ''' </summary>
    Private Sub OnCatalog_ProductInput_CommitOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInput_CommitCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductInput_CommitCompleted(Me, New Catalog_ProductInput_CommitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' MarkAsDeleted has the same shape as Commit: a token and an instance in, a Boolean out. Only
    ''' the operation name in the attribute and in the Invoke calls tells the two apart.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInput_MarkAsDeleted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInput_MarkAsDeleted(ByRef token As AuthenticationToken, ByVal instance As ProductInput) As Boolean
        ' The string passed to Invoke must equal the proxy method's operation name, or the proxy
        ' cannot find the method's metadata.
        Dim results() As Object = Me.Invoke("Catalog_ProductInput_MarkAsDeleted", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' A Boolean result from the service, with False also standing for an absent value.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInput_MarkAsDeleted(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts MarkAsDeleted asynchronously with the same two arguments.
        Return Me.BeginInvoke("Catalog_ProductInput_MarkAsDeleted", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInput_MarkAsDeleted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Completes the call, reading the result at 0 and the token at 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductInput)
        ' Forwards to the userState overload with Nothing.
        Me.Catalog_ProductInput_MarkAsDeletedAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal userState As Object)
        ' Creates the MarkAsDeleted completion delegate only on first use.
        If (Me.Catalog_ProductInput_MarkAsDeletedOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInput_MarkAsDeletedOperationCompleted = AddressOf Me.OnCatalog_ProductInput_MarkAsDeletedOperationCompleted
        End If
        ' The outcome is reported through MarkAsDeletedCompleted.
        Me.InvokeAsync("Catalog_ProductInput_MarkAsDeleted", New Object() {token, instance}, Me.Catalog_ProductInput_MarkAsDeletedOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises MarkAsDeletedCompleted only when a handler is subscribed.
    ''' </summary>
    Private Sub OnCatalog_ProductInput_MarkAsDeletedOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInput_MarkAsDeletedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductInput_MarkAsDeletedCompleted(Me, New Catalog_ProductInput_MarkAsDeletedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' ImportHtmlArea sends the instance plus two plain strings, html and propertyName. Both
    ''' strings travel unchanged and are interpreted only by the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInput_ImportHtmlArea", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInput_ImportHtmlArea(ByRef token As AuthenticationToken, ByVal instance As ProductInput, ByVal html As String, ByVal propertyName As String) As Boolean
        ' The four arguments must stay in signature order: token, instance, html, propertyName.
        Dim results() As Object = Me.Invoke("Catalog_ProductInput_ImportHtmlArea", New Object() {token, instance, html, propertyName})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean result comes from the service; an absent value casts to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInput_ImportHtmlArea(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal html As String, ByVal propertyName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Asynchronous start with the same four-element array.
        Return Me.BeginInvoke("Catalog_ProductInput_ImportHtmlArea", New Object() {token, instance, html, propertyName}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInput_ImportHtmlArea(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Reads the Boolean and the refreshed token after completion.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_ImportHtmlAreaAsync(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal html As String, ByVal propertyName As String)
        ' Passes Nothing as userState.
        Me.Catalog_ProductInput_ImportHtmlAreaAsync(token, instance, html, propertyName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_ImportHtmlAreaAsync(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal html As String, ByVal propertyName As String, ByVal userState As Object)
        ' Caches the ImportHtmlArea completion delegate on first call.
        If (Me.Catalog_ProductInput_ImportHtmlAreaOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInput_ImportHtmlAreaOperationCompleted = AddressOf Me.OnCatalog_ProductInput_ImportHtmlAreaOperationCompleted
        End If
        ' Queues the request; ImportHtmlAreaCompleted reports the result.
        Me.InvokeAsync("Catalog_ProductInput_ImportHtmlArea", New Object() {token, instance, html, propertyName}, Me.Catalog_ProductInput_ImportHtmlAreaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the completion data for ImportHtmlArea subscribers, and only when at least one exists.
    ''' </summary>
    Private Sub OnCatalog_ProductInput_ImportHtmlAreaOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInput_ImportHtmlAreaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are passed through, so a subscriber must check them before
            ' trusting the typed Boolean result.
            RaiseEvent Catalog_ProductInput_ImportHtmlAreaCompleted(Me, New Catalog_ProductInput_ImportHtmlAreaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' ImportTextInput takes seven arguments: the token, the instance, displayName, two Booleans
    ''' and two Integers. Swapping required and wrap, or rows and columns, would still serialise but
    ''' send the values under the wrong parameter names.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInput_ImportTextInput", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInput_ImportTextInput(ByRef token As AuthenticationToken, ByVal instance As ProductInput, ByVal displayName As String, ByVal required As Boolean, ByVal wrap As Boolean, ByVal rows As Integer, ByVal columns As Integer) As Boolean
        ' The argument array mirrors the signature position by position, and the service reads
        ' each value by its position-derived parameter name.
        Dim results() As Object = Me.Invoke("Catalog_ProductInput_ImportTextInput", New Object() {token, instance, displayName, required, wrap, rows, columns})
        token = CType(results(1),AuthenticationToken)
        ' Returns the service's Boolean, with False also standing for an absent value.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInput_ImportTextInput(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal displayName As String, ByVal required As Boolean, ByVal wrap As Boolean, ByVal rows As Integer, ByVal columns As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Asynchronous start. The seven values must stay in the same order as in the synchronous
        ' call.
        Return Me.BeginInvoke("Catalog_ProductInput_ImportTextInput", New Object() {token, instance, displayName, required, wrap, rows, columns}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInput_ImportTextInput(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Completes the call, copying the token from index 1 and returning the Boolean from index
        ' 0.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_ImportTextInputAsync(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal displayName As String, ByVal required As Boolean, ByVal wrap As Boolean, ByVal rows As Integer, ByVal columns As Integer)
        ' Forwards all six operation arguments plus a Nothing userState.
        Me.Catalog_ProductInput_ImportTextInputAsync(token, instance, displayName, required, wrap, rows, columns, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_ImportTextInputAsync(ByVal token As AuthenticationToken, ByVal instance As ProductInput, ByVal displayName As String, ByVal required As Boolean, ByVal wrap As Boolean, ByVal rows As Integer, ByVal columns As Integer, ByVal userState As Object)
        ' Creates the ImportTextInput completion delegate once and keeps it for later calls.
        If (Me.Catalog_ProductInput_ImportTextInputOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInput_ImportTextInputOperationCompleted = AddressOf Me.OnCatalog_ProductInput_ImportTextInputOperationCompleted
        End If
        ' Passes the cached delegate to InvokeAsync, which calls it when the request finishes.
        Me.InvokeAsync("Catalog_ProductInput_ImportTextInput", New Object() {token, instance, displayName, required, wrap, rows, columns}, Me.Catalog_ProductInput_ImportTextInputOperationCompleted, userState)
    End Sub
    
End Class
