' Client-side SOAP proxy methods that call remote catalog operations on product choice options and
' product cross-sells, with each operation offered in three calling styles over the inherited
' SoapHttpClientProtocol. The blocking form sends the token and arguments through Invoke and reads
' back a reply array: slot 0 holds the return value and slot 1 the token the server sends back,
' which replaces the caller's token. The Begin/End pair splits that same exchange around an
' IAsyncResult, and End does the unpacking and the token write-back. The event form stores a
' completion delegate in a per-operation field on first use and starts InvokeAsync. The matching
' private handler then raises the operation's Completed event with the results, error,
' cancellation flag and user state, but only if a handler is attached by the time the reply
' arrives.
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
    ''' Completion handler for the ProductChoiceCombination delete call. It receives the
    ''' InvokeCompletedEventArgs that InvokeAsync produces, as a plain Object, and turns them into
    ''' this operation's own typed event arguments.
    ''' </summary>
    Private Sub OnCatalog_ProductChoiceCombination_MarkAsDeletedOperationCompleted(ByVal arg As Object)
        ' The hidden ...CompletedEvent backing field stays Nothing until a handler is added. With
        ' no subscriber, the finished call's result and any error are dropped here and never
        ' raised.
        If (Not (Me.Catalog_ProductChoiceCombination_MarkAsDeletedCompletedEvent) Is Nothing) Then
            ' The cast assumes arg always comes from InvokeAsync. Any other object passed in would
            ' throw InvalidCastException.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is passed on as the raw reply array, with no unpacking here. Error,
            ' Cancelled and UserState are copied as they are, so a handler can tell a failure or
            ' cancellation from success and match the reply to the userState it supplied.
            RaiseEvent Catalog_ProductChoiceCombination_MarkAsDeletedCompleted(Me, New Catalog_ProductChoiceCombination_MarkAsDeletedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The SOAP action is the schema namespace followed by the operation name. Wrapped/Literal
    ''' means token and bvin travel as child elements of one element named after the operation.
    ''' These strings must stay in step with the service description, or the request will not match
    ''' the remote operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoiceOption" & _ 
        "_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoiceOption_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductChoiceOption
        ' Invoke blocks until the reply arrives. The framework maps the argument array onto this
        ' method's parameters by position, so the order token, bvin must match the signature.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoiceOption_FindByBvin", New Object() {token, bvin})
        ' Slot 1 is the token returned for the by-reference parameter. It overwrites the caller's
        ' token only after a successful reply; if Invoke throws, the caller keeps the token it
        ' passed in.
        token = CType(results(1),AuthenticationToken)
        ' This is a reference-type cast, so a reply with no option element gives Nothing here
        ' rather than an exception.
        Return CType(results(0),ProductChoiceOption)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking. The token is passed by value because the updated
    ''' token can only be read when EndCatalog_ProductChoiceOption_FindByBvin is called with the
    ''' returned IAsyncResult.
    ''' </summary>
    Public Function BeginCatalog_ProductChoiceOption_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoiceOption_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Needs the IAsyncResult from the matching Begin call. EndInvoke waits if the reply has not
    ''' arrived yet.
    ''' </summary>
    Public Function EndCatalog_ProductChoiceOption_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoiceOption
        ' Any fault from the exchange is thrown here, before the token is written, just as in the
        ' blocking form.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceOption)
    End Function
    
    ''' <summary>
    ''' Starts the event-based call with no userState, so the Completed event's UserState will be
    ''' Nothing.
    ''' </summary>
    Public Overloads Sub Catalog_ProductChoiceOption_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_ProductChoiceOption_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductChoiceOption_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate is created once per client instance and kept in this field, so
        ' later calls reuse it instead of binding a new one each time.
        If (Me.Catalog_ProductChoiceOption_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoiceOption_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductChoiceOption_FindByBvinOperationCompleted
        End If
        ' Returns at once. When the reply arrives, the framework calls the stored delegate, which
        ' runs OnCatalog_ProductChoiceOption_FindByBvinOperationCompleted and from there the
        ' FindByBvinCompleted event.
        Me.InvokeAsync("Catalog_ProductChoiceOption_FindByBvin", New Object() {token, bvin}, Me.Catalog_ProductChoiceOption_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductChoiceOption_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Checking the backing field first means no typed event args are built when nobody
        ' listens.
        If (Not (Me.Catalog_ProductChoiceOption_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Catalog_ProductChoiceOption_FindByBvinCompletedEventArgs type is specific to
            ' this operation, so a handler for FindByChoiceId cannot be attached to this event by
            ' mistake.
            RaiseEvent Catalog_ProductChoiceOption_FindByBvinCompleted(Me, New Catalog_ProductChoiceOption_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' In Wrapped style, parameter names become element names on the wire. Renaming the bvin
    ''' parameter of this method would therefore change the request the server receives, even though
    ''' the action names FindByChoiceId.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoiceOption" & _ 
        "_FindByChoiceId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoiceOption_FindByChoiceId(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductChoiceOption()
        ' Same positional argument array as FindByBvin: token first, then the string key.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoiceOption_FindByChoiceId", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The reply is cast straight to an array type. Depending on what the server sends, an
        ' empty result may come back as Nothing or as a zero-length array, so callers should
        ' handle both.
        Return CType(results(0),ProductChoiceOption())
    End Function
    
    ''' <summary>
    ''' The Begin form takes the same token and key, and passes callback and asyncState straight
    ''' through to BeginInvoke.
    ''' </summary>
    Public Function BeginCatalog_ProductChoiceOption_FindByChoiceId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoiceOption_FindByChoiceId", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks exactly as the blocking form does: slot 0 is the option array and slot 1 the
    ''' returned token.
    ''' </summary>
    Public Function EndCatalog_ProductChoiceOption_FindByChoiceId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoiceOption()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceOption())
    End Function
    
    ''' <summary>
    ''' Convenience overload that forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Catalog_ProductChoiceOption_FindByChoiceIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_ProductChoiceOption_FindByChoiceIdAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductChoiceOption_FindByChoiceIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The same lazy one-time delegate setup as the other event-based starters, kept in this
        ' operation's own field so that completions of different operations never share a handler.
        If (Me.Catalog_ProductChoiceOption_FindByChoiceIdOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoiceOption_FindByChoiceIdOperationCompleted = AddressOf Me.OnCatalog_ProductChoiceOption_FindByChoiceIdOperationCompleted
        End If
        ' The reply will reach OnCatalog_ProductChoiceOption_FindByChoiceIdOperationCompleted
        ' through the delegate stored just above.
        Me.InvokeAsync("Catalog_ProductChoiceOption_FindByChoiceId", New Object() {token, bvin}, Me.Catalog_ProductChoiceOption_FindByChoiceIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductChoiceOption_FindByChoiceIdOperationCompleted(ByVal arg As Object)
        ' No subscriber means the result array is discarded.
        If (Not (Me.Catalog_ProductChoiceOption_FindByChoiceIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoiceOption_FindByChoiceIdCompleted(Me, New Catalog_ProductChoiceOption_FindByChoiceIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Clone sends a whole ProductChoiceOption, which the XmlSerializer writes out member by
    ''' member. What comes back is a newly deserialized object, never the same reference the caller
    ''' passed in.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoiceOption" & _ 
        "_Clone", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoiceOption_Clone(ByRef token As AuthenticationToken, ByVal instance As ProductChoiceOption) As ProductChoiceOption
        ' The instance travels in the request body next to the token, in that order.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoiceOption_Clone", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' A reply with no element gives Nothing rather than an exception.
        Return CType(results(0),ProductChoiceOption)
    End Function
    
    ''' <summary>
    ''' The Begin form serializes the instance when the request is sent. Changes made to it
    ''' afterwards are not guaranteed to reach the server.
    ''' </summary>
    Public Function BeginCatalog_ProductChoiceOption_Clone(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceOption, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoiceOption_Clone", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' End returns the cloned option and replaces the token, in the same slot order as the blocking
    ''' call.
    ''' </summary>
    Public Function EndCatalog_ProductChoiceOption_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoiceOption
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceOption)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Catalog_ProductChoiceOption_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceOption)
        Me.Catalog_ProductChoiceOption_CloneAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductChoiceOption_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceOption, ByVal userState As Object)
        ' The delegate is created on first use and kept for every later Clone call on this client.
        If (Me.Catalog_ProductChoiceOption_CloneOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoiceOption_CloneOperationCompleted = AddressOf Me.OnCatalog_ProductChoiceOption_CloneOperationCompleted
        End If
        ' Starts the request and returns at once. The outcome arrives only through CloneCompleted.
        Me.InvokeAsync("Catalog_ProductChoiceOption_Clone", New Object() {token, instance}, Me.Catalog_ProductChoiceOption_CloneOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises CloneCompleted with the raw results, error, cancellation flag and user state.
    ''' </summary>
    Private Sub OnCatalog_ProductChoiceOption_CloneOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductChoiceOption_CloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoiceOption_CloneCompleted(Me, New Catalog_ProductChoiceOption_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Commit returns only a Boolean, so the caller learns success or failure but gets no updated
    ''' copy of the option back.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoiceOption" & _ 
        "_Commit", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoiceOption_Commit(ByRef token As AuthenticationToken, ByVal instance As ProductChoiceOption) As Boolean
        ' The whole option is sent. The remote side decides from its contents what to store.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoiceOption_Commit", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' In Visual Basic, CType of Nothing to Boolean gives False, so a reply without a value
        ' reads the same as a failed commit.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Same token-and-instance argument order as the blocking Commit.
    ''' </summary>
    Public Function BeginCatalog_ProductChoiceOption_Commit(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceOption, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoiceOption_Commit", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Throws here if the exchange failed, before the token is written back.
    ''' </summary>
    Public Function EndCatalog_ProductChoiceOption_Commit(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The same Nothing-to-False conversion applies to the asynchronous reply.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Catalog_ProductChoiceOption_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceOption)
        Me.Catalog_ProductChoiceOption_CommitAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductChoiceOption_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceOption, ByVal userState As Object)
        ' Stores the completion delegate once; later commits on this client reuse it.
        If (Me.Catalog_ProductChoiceOption_CommitOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoiceOption_CommitOperationCompleted = AddressOf Me.OnCatalog_ProductChoiceOption_CommitOperationCompleted
        End If
        ' Returns at once. The Boolean outcome is delivered only through the CommitCompleted
        ' event.
        Me.InvokeAsync("Catalog_ProductChoiceOption_Commit", New Object() {token, instance}, Me.Catalog_ProductChoiceOption_CommitOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' When no handler is attached, the commit's result and any error from it are lost.
    ''' </summary>
    Private Sub OnCatalog_ProductChoiceOption_CommitOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductChoiceOption_CommitCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoiceOption_CommitCompleted(Me, New Catalog_ProductChoiceOption_CommitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' MarkAsDeleted has the same shape as Commit: one instance in, a Boolean out.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoiceOption" & _ 
        "_MarkAsDeleted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoiceOption_MarkAsDeleted(ByRef token As AuthenticationToken, ByVal instance As ProductChoiceOption) As Boolean
        ' The full option instance is sent, not just its key.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoiceOption_MarkAsDeleted", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' A missing value again converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begins the delete request without waiting for the reply.
    ''' </summary>
    Public Function BeginCatalog_ProductChoiceOption_MarkAsDeleted(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceOption, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoiceOption_MarkAsDeleted", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the Boolean from slot 0 and the token from slot 1.
    ''' </summary>
    Public Function EndCatalog_ProductChoiceOption_MarkAsDeleted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Catalog_ProductChoiceOption_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceOption)
        Me.Catalog_ProductChoiceOption_MarkAsDeletedAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductChoiceOption_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceOption, ByVal userState As Object)
        ' The delegate is set only on first use. Its field is separate from the
        ' ProductChoiceCombination delete handler at the top, so the two events stay distinct.
        If (Me.Catalog_ProductChoiceOption_MarkAsDeletedOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoiceOption_MarkAsDeletedOperationCompleted = AddressOf Me.OnCatalog_ProductChoiceOption_MarkAsDeletedOperationCompleted
        End If
        ' Starts the call and returns. The result arrives through MarkAsDeletedCompleted.
        Me.InvokeAsync("Catalog_ProductChoiceOption_MarkAsDeleted", New Object() {token, instance}, Me.Catalog_ProductChoiceOption_MarkAsDeletedOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductChoiceOption_MarkAsDeletedOperationCompleted(ByVal arg As Object)
        ' This handler checks the ProductChoiceOption delete event, not the
        ' ProductChoiceCombination one handled earlier.
        If (Not (Me.Catalog_ProductChoiceOption_MarkAsDeletedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoiceOption_MarkAsDeletedCompleted(Me, New Catalog_ProductChoiceOption_MarkAsDeletedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action string is split mid-word across two literals. The joined text, not either piece,
    ''' is the SOAP action, so edit it as one value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductCrossSell_G" & _ 
        "etCrossSellProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductCrossSell_GetCrossSellProduct(ByRef token As AuthenticationToken, ByVal instance As ProductCrossSell) As Product
        ' The cross-sell record itself is sent rather than a key, and the related Product is
        ' returned.
        Dim results() As Object = Me.Invoke("Catalog_ProductCrossSell_GetCrossSellProduct", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' A reply with no product element gives Nothing.
        Return CType(results(0),Product)
    End Function
    
    ''' <summary>
    ''' Begins the lookup with the same token and cross-sell argument order.
    ''' </summary>
    Public Function BeginCatalog_ProductCrossSell_GetCrossSellProduct(ByVal token As AuthenticationToken, ByVal instance As ProductCrossSell, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductCrossSell_GetCrossSellProduct", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the Product from slot 0 after writing the returned token from slot 1.
    ''' </summary>
    Public Function EndCatalog_ProductCrossSell_GetCrossSellProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Catalog_ProductCrossSell_GetCrossSellProductAsync(ByVal token As AuthenticationToken, ByVal instance As ProductCrossSell)
        Me.Catalog_ProductCrossSell_GetCrossSellProductAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductCrossSell_GetCrossSellProductAsync(ByVal token As AuthenticationToken, ByVal instance As ProductCrossSell, ByVal userState As Object)
        ' Lazily stores the completion delegate for this operation only.
        If (Me.Catalog_ProductCrossSell_GetCrossSellProductOperationCompleted Is Nothing) Then
            Me.Catalog_ProductCrossSell_GetCrossSellProductOperationCompleted = AddressOf Me.OnCatalog_ProductCrossSell_GetCrossSellProductOperationCompleted
        End If
        ' The reply reaches OnCatalog_ProductCrossSell_GetCrossSellProductOperationCompleted
        ' through that stored delegate.
        Me.InvokeAsync("Catalog_ProductCrossSell_GetCrossSellProduct", New Object() {token, instance}, Me.Catalog_ProductCrossSell_GetCrossSellProductOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductCrossSell_GetCrossSellProductOperationCompleted(ByVal arg As Object)
        ' Nothing is raised unless GetCrossSellProductCompleted has a handler.
        If (Not (Me.Catalog_ProductCrossSell_GetCrossSellProductCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductCrossSell_GetCrossSellProductCompleted(Me, New Catalog_ProductCrossSell_GetCrossSellProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action text is split mid-word here too, so read the two literals together when checking
    ''' it against the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductCrossSell_F" & _ 
        "indByProductBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductCrossSell_FindByProductBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductCrossSell()
        ' Sends the token and the product key, in that order.
        Dim results() As Object = Me.Invoke("Catalog_ProductCrossSell_FindByProductBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Returns the cross-sell array as deserialized. It may be Nothing or empty when the server
        ' finds no records.
        Return CType(results(0),ProductCrossSell())
    End Function
    
    ''' <summary>
    ''' Begins the same lookup and passes callback and asyncState through unchanged.
    ''' </summary>
    Public Function BeginCatalog_ProductCrossSell_FindByProductBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductCrossSell_FindByProductBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks in the same slot order as the blocking call.
    ''' </summary>
    Public Function EndCatalog_ProductCrossSell_FindByProductBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductCrossSell()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductCrossSell())
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Catalog_ProductCrossSell_FindByProductBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_ProductCrossSell_FindByProductBvinAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductCrossSell_FindByProductBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Creates the completion delegate on first use only.
        If (Me.Catalog_ProductCrossSell_FindByProductBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductCrossSell_FindByProductBvinOperationCompleted = AddressOf Me.OnCatalog_ProductCrossSell_FindByProductBvinOperationCompleted
        End If
        ' Returns at once. The array arrives through FindByProductBvinCompleted.
        Me.InvokeAsync("Catalog_ProductCrossSell_FindByProductBvin", New Object() {token, bvin}, Me.Catalog_ProductCrossSell_FindByProductBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductCrossSell_FindByProductBvinOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the found records are discarded.
        If (Not (Me.Catalog_ProductCrossSell_FindByProductBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductCrossSell_FindByProductBvinCompleted(Me, New Catalog_ProductCrossSell_FindByProductBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' One request carries four arguments: token, productId, items and descriptionOverrides. The
    ''' code does not check that the two arrays have matching lengths, so how items pair with
    ''' overrides is left to the server.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductCrossSell_I" & _ 
        "nsert_Multiple", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductCrossSell_Insert_Multiple(ByRef token As AuthenticationToken, ByVal productId As String, ByVal items() As Product, ByVal descriptionOverrides() As String) As Boolean
        ' The argument array keeps the signature order. Swapping items and descriptionOverrides
        ' would send them under the wrong elements.
        Dim results() As Object = Me.Invoke("Catalog_ProductCrossSell_Insert_Multiple", New Object() {token, productId, items, descriptionOverrides})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean reports only overall success. A missing value converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin takes all four operation arguments before the callback and state.
    ''' </summary>
    Public Function BeginCatalog_ProductCrossSell_Insert_Multiple(ByVal token As AuthenticationToken, ByVal productId As String, ByVal items() As Product, ByVal descriptionOverrides() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductCrossSell_Insert_Multiple", New Object() {token, productId, items, descriptionOverrides}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the Boolean from slot 0 and writes the token from slot 1.
    ''' </summary>
    Public Function EndCatalog_ProductCrossSell_Insert_Multiple(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the insert in the event-based style with no userState.
    ''' </summary>
    Public Overloads Sub Catalog_ProductCrossSell_Insert_MultipleAsync(ByVal token As AuthenticationToken, ByVal productId As String, ByVal items() As Product, ByVal descriptionOverrides() As String)
        ' Forwards to the overload that also takes a userState, passing Nothing.
        Me.Catalog_ProductCrossSell_Insert_MultipleAsync(token, productId, items, descriptionOverrides, Nothing)
    End Sub
    
End Class
