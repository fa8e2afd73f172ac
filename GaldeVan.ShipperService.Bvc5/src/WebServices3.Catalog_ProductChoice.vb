' Client-side SOAP calls for product-choice catalog operations. Each remote operation comes in
' three forms: a blocking call, a Begin/End pair and an event-based Async overload set. All of
' them go through the inherited Invoke, BeginInvoke/EndInvoke and InvokeAsync of
' SoapHttpClientProtocol. Every request sends an AuthenticationToken first. Every reply holds the
' operation result at index 0 and a token at index 1, and the blocking and End methods write that
' token back into the caller's ByRef variable. The Async methods cache one completion delegate per
' operation in a field, and the matching private handler raises a typed event. The operation name
' strings must equal the name of the method in this class that carries the SoapDocumentMethod
' attribute, because the base class looks up the SOAP settings by that name.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_GetProductChoiceTypesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The completion delegate is built on the first call and reused by every later call of
        ' this operation on the same proxy instance. It is a SendOrPostCallback, so the base class
        ' runs it through the synchronization context captured when InvokeAsync was called.
        If (Me.Catalog_ProductChoice_GetProductChoiceTypesOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoice_GetProductChoiceTypesOperationCompleted = AddressOf Me.OnCatalog_ProductChoice_GetProductChoiceTypesOperationCompleted
        End If
        ' Only the token is sent. userState comes back unchanged in the completed event, so a
        ' caller with several calls in flight can tell them apart. A fault or cancellation does
        ' not throw here; it arrives later in the event arguments.
        Me.InvokeAsync("Catalog_ProductChoice_GetProductChoiceTypes", New Object() {token}, Me.Catalog_ProductChoice_GetProductChoiceTypesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The parameter is typed Object to fit the SendOrPostCallback signature. The base class passes
    ''' an InvokeCompletedEventArgs, which the cast below depends on.
    ''' </summary>
    Private Sub OnCatalog_ProductChoice_GetProductChoiceTypesOperationCompleted(ByVal arg As Object)
        ' The hidden CompletedEvent backing field stays Nothing until a handler is attached. With
        ' no subscriber the reply is dropped and no event arguments are built.
        If (Not (Me.Catalog_ProductChoice_GetProductChoiceTypesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array is passed on, so the typed arguments see the same layout as
            ' the blocking call: the return value at index 0 and the returned token at index 1.
            ' The token was passed ByVal, so the caller's own variable is not updated on this
            ' path.
            RaiseEvent Catalog_ProductChoice_GetProductChoiceTypesCompleted(Me, New Catalog_ProductChoice_GetProductChoiceTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoice" & _ 
        "_GetSharedProductChoices", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoice_GetSharedProductChoices(ByRef token As AuthenticationToken) As ProductChoice()
        ' Invoke blocks until the SOAP reply arrives and throws on a fault or transport error, so
        ' the token and the result below are assigned only on success. With the Wrapped style, the
        ' token is sent inside an element named after the operation.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoice_GetSharedProductChoices", New Object() {token})
        ' The token is in/out: the token from the reply replaces the one the caller passed. A
        ' caller that reuses one variable across calls therefore always sends the latest token.
        ' Index 1 holds it because the return value comes first in the results array.
        token = CType(results(1),AuthenticationToken)
        ' If the reply carried no array, the cast passes Nothing through to the caller rather than
        ' an empty array.
        Return CType(results(0),ProductChoice())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoice_GetSharedProductChoices(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' This starts the same request without blocking. The token is ByVal here because the
        ' refreshed token can only come back through the matching End call.
        Return Me.BeginInvoke("Catalog_ProductChoice_GetSharedProductChoices", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoice_GetSharedProductChoices(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoice()
        ' EndInvoke waits if the call is still running and rethrows any fault from it. asyncResult
        ' must be the value that BeginCatalog_ProductChoice_GetSharedProductChoices returned on
        ' this proxy.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The refreshed token is written back here, at End time, and not when the Begin call
        ' returned.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoice())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_GetSharedProductChoicesAsync(ByVal token As AuthenticationToken)
        ' With Nothing as userState, completions from overlapping calls of this operation cannot
        ' be told apart by their state.
        Me.Catalog_ProductChoice_GetSharedProductChoicesAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_GetSharedProductChoicesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Each operation has its own delegate field, so each one keeps its own completion handler
        ' and event.
        If (Me.Catalog_ProductChoice_GetSharedProductChoicesOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoice_GetSharedProductChoicesOperationCompleted = AddressOf Me.OnCatalog_ProductChoice_GetSharedProductChoicesOperationCompleted
        End If
        ' The request is queued and this method returns at once. The result comes back only
        ' through Catalog_ProductChoice_GetSharedProductChoicesCompleted.
        Me.InvokeAsync("Catalog_ProductChoice_GetSharedProductChoices", New Object() {token}, Me.Catalog_ProductChoice_GetSharedProductChoicesOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductChoice_GetSharedProductChoicesOperationCompleted(ByVal arg As Object)
        ' If no handler is attached, the finished call, including any error it carries, is dropped
        ' without notice.
        If (Not (Me.Catalog_ProductChoice_GetSharedProductChoicesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoice_GetSharedProductChoicesCompleted(Me, New Catalog_ProductChoice_GetSharedProductChoicesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoice" & _ 
        "_ConvertDataTable", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoice_ConvertDataTable(ByRef token As AuthenticationToken, ByVal table As System.Data.DataTable) As ProductChoice()
        ' The token and the DataTable are serialized in the order of the blocking method's
        ' parameters. Reordering this array would send each value under the wrong element name.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoice_ConvertDataTable", New Object() {token, table})
        ' As in the other operations, the refreshed token replaces the caller's variable before
        ' the converted choices are returned.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoice())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoice_ConvertDataTable(ByVal token As AuthenticationToken, ByVal table As System.Data.DataTable, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The parameter order must match the blocking method's parameter order, as in the
        ' synchronous call.
        Return Me.BeginInvoke("Catalog_ProductChoice_ConvertDataTable", New Object() {token, table}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoice_ConvertDataTable(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoice()
        ' This rethrows any fault raised while the table was being sent or the reply was being
        ' read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoice())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_ConvertDataTableAsync(ByVal token As AuthenticationToken, ByVal table As System.Data.DataTable)
        ' The table is forwarded as it is, with no userState.
        Me.Catalog_ProductChoice_ConvertDataTableAsync(token, table, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_ConvertDataTableAsync(ByVal token As AuthenticationToken, ByVal table As System.Data.DataTable, ByVal userState As Object)
        ' The delegate is cached lazily, like the one for every other operation here.
        If (Me.Catalog_ProductChoice_ConvertDataTableOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoice_ConvertDataTableOperationCompleted = AddressOf Me.OnCatalog_ProductChoice_ConvertDataTableOperationCompleted
        End If
        ' The table is serialized when the request is actually sent, not necessarily before this
        ' method returns. Changes to the table after this call could therefore race with its
        ' serialization.
        Me.InvokeAsync("Catalog_ProductChoice_ConvertDataTable", New Object() {token, table}, Me.Catalog_ProductChoice_ConvertDataTableOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductChoice_ConvertDataTableOperationCompleted(ByVal arg As Object)
        ' Only subscribers of Catalog_ProductChoice_ConvertDataTableCompleted are told about
        ' success, error or cancellation.
        If (Not (Me.Catalog_ProductChoice_ConvertDataTableCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoice_ConvertDataTableCompleted(Me, New Catalog_ProductChoice_ConvertDataTableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoice" & _ 
        "_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoice_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductChoice
        ' For example, a lookup with bvin "x" sends {token, "x"} and gets back a two-element
        ' array: {the found ProductChoice, the new token}.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoice_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' This returns a single ProductChoice rather than an array. It is Nothing when the reply
        ' element is empty.
        Return CType(results(0),ProductChoice)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoice_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token and the bvin travel in the same order as in the blocking call.
        Return Me.BeginInvoke("Catalog_ProductChoice_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoice_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoice
        ' The asyncResult passed here must come from BeginCatalog_ProductChoice_FindByBvin. A
        ' result from another operation's Begin would not carry this reply layout.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoice)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' This is a convenience overload that passes Nothing as userState.
        Me.Catalog_ProductChoice_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The handler field is set only once; later calls reuse the stored delegate.
        If (Me.Catalog_ProductChoice_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoice_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductChoice_FindByBvinOperationCompleted
        End If
        ' The bvin is sent as it is, with no check for Nothing or empty here.
        Me.InvokeAsync("Catalog_ProductChoice_FindByBvin", New Object() {token, bvin}, Me.Catalog_ProductChoice_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductChoice_FindByBvinOperationCompleted(ByVal arg As Object)
        ' The typed event is raised only when at least one handler is attached.
        If (Not (Me.Catalog_ProductChoice_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoice_FindByBvinCompleted(Me, New Catalog_ProductChoice_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoice" & _ 
        "_FindSharedByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoice_FindSharedByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductChoice()
        ' The request shape is the same as FindByBvin's, but the reply is read as an array of
        ' ProductChoice.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoice_FindSharedByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoice())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoice_FindSharedByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start of the shared lookup; the reply is read by
        ' EndCatalog_ProductChoice_FindSharedByBvin.
        Return Me.BeginInvoke("Catalog_ProductChoice_FindSharedByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoice_FindSharedByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoice()
        ' Results are unpacked the same way as in the blocking call: choices at 0, token at 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoice())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_FindSharedByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' No userState is attached to this call.
        Me.Catalog_ProductChoice_FindSharedByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_FindSharedByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delegate is created lazily and stored per operation.
        If (Me.Catalog_ProductChoice_FindSharedByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoice_FindSharedByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductChoice_FindSharedByBvinOperationCompleted
        End If
        ' The request is queued; completion arrives through the FindSharedByBvin completed event.
        Me.InvokeAsync("Catalog_ProductChoice_FindSharedByBvin", New Object() {token, bvin}, Me.Catalog_ProductChoice_FindSharedByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductChoice_FindSharedByBvinOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the reply is discarded.
        If (Not (Me.Catalog_ProductChoice_FindSharedByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoice_FindSharedByBvinCompleted(Me, New Catalog_ProductChoice_FindSharedByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoice" & _ 
        "_RemoveFromProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoice_RemoveFromProduct(ByRef token As AuthenticationToken, ByVal instance As ProductChoice, ByVal bvin As String) As Boolean
        ' The request sends three values in this order: token, instance, bvin. The Boolean reply
        ' is the server's answer, so a False result is not an exception and the caller has to
        ' check it.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoice_RemoveFromProduct", New Object() {token, instance, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The boxed reply value is converted to Boolean after the token has been refreshed.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoice_RemoveFromProduct(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The three values are sent in the same order as in the blocking call, followed by the
        ' callback and state used by the base class.
        Return Me.BeginInvoke("Catalog_ProductChoice_RemoveFromProduct", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoice_RemoveFromProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke rethrows any fault, so reaching the cast below means the server did reply.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_RemoveFromProductAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal bvin As String)
        ' The call is forwarded with Nothing as userState.
        Me.Catalog_ProductChoice_RemoveFromProductAsync(token, instance, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_RemoveFromProductAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate is created lazily and stored in this operation's own field.
        If (Me.Catalog_ProductChoice_RemoveFromProductOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoice_RemoveFromProductOperationCompleted = AddressOf Me.OnCatalog_ProductChoice_RemoveFromProductOperationCompleted
        End If
        ' The instance and the bvin are serialized when the queued request runs.
        Me.InvokeAsync("Catalog_ProductChoice_RemoveFromProduct", New Object() {token, instance, bvin}, Me.Catalog_ProductChoice_RemoveFromProductOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductChoice_RemoveFromProductOperationCompleted(ByVal arg As Object)
        ' The check skips building event arguments when nobody is listening.
        If (Not (Me.Catalog_ProductChoice_RemoveFromProductCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoice_RemoveFromProductCompleted(Me, New Catalog_ProductChoice_RemoveFromProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoice" & _ 
        "_RegenerateChoiceCombinationsForAffectedProducts", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProducts(ByRef token As AuthenticationToken, ByVal choice As ProductChoice) As Boolean
        ' Only the token and the choice are sent. The Boolean reply reports the server's outcome
        ' for the regeneration.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProducts", New Object() {token, choice})
        token = CType(results(1),AuthenticationToken)
        ' The result is a Boolean flag, not a list of the affected products.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProducts(ByVal token As AuthenticationToken, ByVal choice As ProductChoice, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' This can be used when the regeneration may take long enough that blocking the calling
        ' thread is unwanted.
        Return Me.BeginInvoke("Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProducts", New Object() {token, choice}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProducts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke blocks until the server has finished, if it has not yet.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsAsync(ByVal token As AuthenticationToken, ByVal choice As ProductChoice)
        ' The call is forwarded without a userState.
        Me.Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsAsync(token, choice, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsAsync(ByVal token As AuthenticationToken, ByVal choice As ProductChoice, ByVal userState As Object)
        ' The delegate is created lazily, once per proxy instance.
        If (Me.Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsOperationCompleted = AddressOf Me.OnCatalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsOperationCompleted
        End If
        ' The request is queued; the Boolean result arrives in the completed event's arguments.
        Me.InvokeAsync("Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProducts", New Object() {token, choice}, Me.Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsOperationCompleted(ByVal arg As Object)
        ' With no handler attached, a False result or a fault goes unnoticed.
        If (Not (Me.Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsCompleted(Me, New Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoice" & _ 
        "_MarkAsDeleted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoice_MarkAsDeleted(ByRef token As AuthenticationToken, ByVal instance As ProductChoice) As Boolean
        ' Sends the instance to be marked and returns the server's Boolean outcome together with
        ' the refreshed token.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoice_MarkAsDeleted", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoice_MarkAsDeleted(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start; the result is read through EndCatalog_ProductChoice_MarkAsDeleted.
        Return Me.BeginInvoke("Catalog_ProductChoice_MarkAsDeleted", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoice_MarkAsDeleted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The refreshed token is written back before the Boolean is returned.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoice)
        ' Forwards the call with Nothing as userState.
        Me.Catalog_ProductChoice_MarkAsDeletedAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal userState As Object)
        ' The delegate is cached the same way as for the other operations.
        If (Me.Catalog_ProductChoice_MarkAsDeletedOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoice_MarkAsDeletedOperationCompleted = AddressOf Me.OnCatalog_ProductChoice_MarkAsDeletedOperationCompleted
        End If
        ' The instance is serialized when the queued request is sent.
        Me.InvokeAsync("Catalog_ProductChoice_MarkAsDeleted", New Object() {token, instance}, Me.Catalog_ProductChoice_MarkAsDeletedOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductChoice_MarkAsDeletedOperationCompleted(ByVal arg As Object)
        ' The MarkAsDeleted completed event is raised only for attached handlers.
        If (Not (Me.Catalog_ProductChoice_MarkAsDeletedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoice_MarkAsDeletedCompleted(Me, New Catalog_ProductChoice_MarkAsDeletedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoice" & _ 
        "_Clone", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoice_Clone(ByRef token As AuthenticationToken, ByVal instance As ProductChoice) As ProductChoiceInputBase
        ' The reply is read as ProductChoiceInputBase, a different type from the ProductChoice
        ' passed in. The caller therefore receives the base type, not a ProductChoice.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoice_Clone", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' The token is refreshed first; then the clone at index 0 is cast and returned.
        Return CType(results(0),ProductChoiceInputBase)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoice_Clone(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the clone request without blocking. Its reply is read by passing the returned
        ' IAsyncResult to EndInvoke, where the clone sits at index 0 and the token at index 1.
        Return Me.BeginInvoke("Catalog_ProductChoice_Clone", New Object() {token, instance}, callback, asyncState)
    End Function
    
End Class
