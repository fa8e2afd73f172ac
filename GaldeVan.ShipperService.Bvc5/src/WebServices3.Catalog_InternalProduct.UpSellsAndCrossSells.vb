' Client-side SOAP proxy operations for internal catalog products: choice-input deletion and
' removal, adding additional images, and reading choices, inputs, up-sells, up-sell and cross-sell
' counts, and cross-sells. Each operation is sent by name through the inherited
' SoapHttpClientProtocol. The argument array always starts with an AuthenticationToken, then the
' product instance, then any payload. Most operations come in three shapes that share one wire
' call: a blocking method, a Begin/End pair, and an event-based ...Async method. The ...Async
' completion passes through a lazily cached callback field into a private handler that raises a
' ...Completed event. The blocking and End forms write the token the server returns into the
' caller's ByRef variable, so callers should keep using the token they get back.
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
    Public Overloads Sub Catalog_InternalProduct_ChoiceInputDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceInputBase, ByVal args As ItemDeletedEventArgsOfProductChoiceInputBase, ByVal userState As Object)
        ' The completion delegate is created on first use and kept in the field, so later calls
        ' reuse the same SendOrPostCallback that InvokeAsync posts back when the response or
        ' failure arrives.
        If (Me.Catalog_InternalProduct_ChoiceInputDeletedOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_ChoiceInputDeletedOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_ChoiceInputDeletedOperationCompleted
        End If
        ' The token is passed by value here, so the caller's variable is not updated; any token
        ' the server returns is only reachable through the completed event's results. The base
        ' class tracks the pending call by userState, which is what CancelAsync matches on, so a
        ' state object still in use by a pending call should not be reused for a second concurrent
        ' one.
        Me.InvokeAsync("Catalog_InternalProduct_ChoiceInputDeleted", New Object() {token, instance, sender, args}, Me.Catalog_InternalProduct_ChoiceInputDeletedOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs through the callback that InvokeAsync received, so it executes on the synchronization
    ''' context captured when the call started; arg carries the InvokeCompletedEventArgs built by
    ''' the base class, hence the cast.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_ChoiceInputDeletedOperationCompleted(ByVal arg As Object)
        ' The hidden backing field of the event is Nothing when no handler is attached, so
        ' building the typed args object is skipped for calls nobody is observing.
        If (Not (Me.Catalog_InternalProduct_ChoiceInputDeletedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied into the operation's own args
            ' type; a fault or transport error is not thrown here but travels to handlers in
            ' Error.
            RaiseEvent Catalog_InternalProduct_ChoiceInputDeletedCompleted(Me, New Catalog_InternalProduct_ChoiceInputDeletedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_ChoiceInputRemoved", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_ChoiceInputRemoved(ByRef token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceInputBase, ByVal args As ItemRemovedEventArgsOfProductChoiceInputBase) As Boolean
        ' Invoke serializes the four arguments into a wrapped, literal SOAP request named after
        ' the operation, blocks until the response arrives, and throws on a SOAP fault or
        ' transport error. The returned array holds the return value first, then each ByRef
        ' parameter in declaration order, so index 0 is the Boolean and index 1 is the refreshed
        ' token.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_ChoiceInputRemoved", New Object() {token, instance, sender, args})
        ' Replaces the caller's token with the one the server sent back; without this line the
        ' caller would keep the token it passed in.
        token = CType(results(1),AuthenticationToken)
        ' In Visual Basic, CType of Nothing to Boolean yields False, so an empty result entry
        ' reads as a failed outcome rather than throwing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_ChoiceInputRemoved(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceInputBase, ByVal args As ItemRemovedEventArgsOfProductChoiceInputBase, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking and returns at once. The token goes by value,
        ' so the refreshed token only comes back through the End method; callback fires on
        ' completion, and asyncState is exposed on the returned IAsyncResult.
        Return Me.BeginInvoke("Catalog_InternalProduct_ChoiceInputRemoved", New Object() {token, instance, sender, args}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_ChoiceInputRemoved(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the call is still running and rethrows any fault; asyncResult must be
        ' the one returned by the matching Begin method.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same layout as the blocking form: index 1 holds the token, written back through the
        ' ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_ChoiceInputRemovedAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceInputBase, ByVal args As ItemRemovedEventArgsOfProductChoiceInputBase)
        ' Forwards with a Nothing userState; completion is still reported through the same
        ' Completed event as the five-argument overload.
        Me.Catalog_InternalProduct_ChoiceInputRemovedAsync(token, instance, sender, args, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_ChoiceInputRemovedAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceInputBase, ByVal args As ItemRemovedEventArgsOfProductChoiceInputBase, ByVal userState As Object)
        ' Same lazy caching as for the deleted case: the callback field is set once and reused for
        ' every later call of this operation.
        If (Me.Catalog_InternalProduct_ChoiceInputRemovedOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_ChoiceInputRemovedOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_ChoiceInputRemovedOperationCompleted
        End If
        ' The outcome, including the Boolean at Results index 0 and the token at index 1, is
        ' reported only through Catalog_InternalProduct_ChoiceInputRemovedCompleted.
        Me.InvokeAsync("Catalog_InternalProduct_ChoiceInputRemoved", New Object() {token, instance, sender, args}, Me.Catalog_InternalProduct_ChoiceInputRemovedOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Posted by the base class onto the context captured at InvokeAsync time; returns without
    ''' doing anything when no handler is attached.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_ChoiceInputRemovedOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_ChoiceInputRemovedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers get the raw Results array inside these args, with Error set instead when
            ' the call failed.
            RaiseEvent Catalog_InternalProduct_ChoiceInputRemovedCompleted(Me, New Catalog_InternalProduct_ChoiceInputRemovedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_AddAddit" & _ 
        "ionalImages", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_AddAdditionalImages(ByRef token As AuthenticationToken, ByVal instance As InternalProduct, ByVal list() As ProductImage) As Boolean
        ' Argument order must match what the operation expects: token, product instance, then the
        ' image array. Index 0 of the response is the Boolean outcome and index 1 the token.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_AddAdditionalImages", New Object() {token, instance, list})
        ' The token is refreshed before the result is returned, so even a False outcome leaves the
        ' caller holding the server's latest token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_AddAdditionalImages(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal list() As ProductImage, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of the image upload; the array reference is placed in the argument
        ' array, so it should not be modified until the call completes.
        Return Me.BeginInvoke("Catalog_InternalProduct_AddAdditionalImages", New Object() {token, instance, list}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_AddAdditionalImages(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Must receive the IAsyncResult from BeginCatalog_InternalProduct_AddAdditionalImages; a
        ' fault raised by the server surfaces here, not in Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_AddAdditionalImagesAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal list() As ProductImage)
        ' Convenience overload that supplies Nothing as userState.
        Me.Catalog_InternalProduct_AddAdditionalImagesAsync(token, instance, list, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_AddAdditionalImagesAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal list() As ProductImage, ByVal userState As Object)
        ' Callback field for the image operation, created on first use and then shared by every
        ' later call.
        If (Me.Catalog_InternalProduct_AddAdditionalImagesOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_AddAdditionalImagesOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_AddAdditionalImagesOperationCompleted
        End If
        ' The token, instance and image array are captured in a new argument array per call, so
        ' overlapping calls each send their own arguments.
        Me.InvokeAsync("Catalog_InternalProduct_AddAdditionalImages", New Object() {token, instance, list}, Me.Catalog_InternalProduct_AddAdditionalImagesOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_AddAdditionalImagesOperationCompleted(ByVal arg As Object)
        ' The typed args are only built when something subscribes to
        ' Catalog_InternalProduct_AddAdditionalImagesCompleted.
        If (Not (Me.Catalog_InternalProduct_AddAdditionalImagesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_AddAdditionalImagesCompleted(Me, New Catalog_InternalProduct_AddAdditionalImagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_GetCho" & _ 
        "ices", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_GetChoices(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As ProductChoice()
        ' Sends only the token and the product instance; the response's index 0 is an array of
        ' ProductChoice and index 1 the refreshed token.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_GetChoices", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' CType on a Nothing entry yields Nothing, not an empty array, so code that iterates the
        ' choices should check for it.
        Return CType(results(0),ProductChoice())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_GetChoices(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Asynchronous start of the choices read; the result array is only obtainable by passing
        ' the IAsyncResult to EndCatalog_InternalProduct_GetChoices.
        Return Me.BeginInvoke("Catalog_InternalProduct_GetChoices", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_GetChoices(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoice()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Writes the refreshed token back before the array is returned, exactly as the blocking
        ' form does.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoice())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetChoicesAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        ' Overload without userState; it forwards Nothing to the full overload.
        Me.Catalog_InternalProduct_GetChoicesAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetChoicesAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_GetChoicesOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_GetChoicesOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_GetChoicesOperationCompleted
        End If
        ' The choices array arrives to handlers through the Completed event's args; nothing is
        ' returned from this method.
        Me.InvokeAsync("Catalog_InternalProduct_GetChoices", New Object() {token, instance}, Me.Catalog_InternalProduct_GetChoicesOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_GetChoicesOperationCompleted(ByVal arg As Object)
        ' Skips building the args when Catalog_InternalProduct_GetChoicesCompleted has no handler.
        If (Not (Me.Catalog_InternalProduct_GetChoicesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_GetChoicesCompleted(Me, New Catalog_InternalProduct_GetChoicesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_GetInp" & _ 
        "uts", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_GetInputs(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As ProductInput()
        ' Same request shape as the choices read, but the response's index 0 is cast to an array
        ' of ProductInput.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_GetInputs", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' As with choices, a Nothing entry stays Nothing after the cast rather than becoming an
        ' empty array.
        Return CType(results(0),ProductInput())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_GetInputs(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form for inputs; the caller's token is not updated until the End method runs.
        Return Me.BeginInvoke("Catalog_InternalProduct_GetInputs", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_GetInputs(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductInput()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 is the token, returned through the ByRef parameter of the End method.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductInput())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetInputsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        Me.Catalog_InternalProduct_GetInputsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetInputsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_GetInputsOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_GetInputsOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_GetInputsOperationCompleted
        End If
        ' Separate callback field and event per operation, so completions of choice reads and
        ' input reads never reach each other's handlers.
        Me.InvokeAsync("Catalog_InternalProduct_GetInputs", New Object() {token, instance}, Me.Catalog_InternalProduct_GetInputsOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_GetInputsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_GetInputsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_GetInputsCompleted(Me, New Catalog_InternalProduct_GetInputsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_GetUpS" & _ 
        "ells", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_GetUpSells(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As Product()
        ' The up-sell list comes back typed as Product elements, not InternalProduct, even though
        ' the request is sent with an InternalProduct instance.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_GetUpSells", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' CType here only unboxes the deserialized array; it performs no element conversion.
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_GetUpSells(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of the up-sell list read, with callback and asyncState forwarded
        ' unchanged to BeginInvoke.
        Return Me.BeginInvoke("Catalog_InternalProduct_GetUpSells", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_GetUpSells(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token comes from index 1 of the same results array as the list.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetUpSellsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        Me.Catalog_InternalProduct_GetUpSellsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetUpSellsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_GetUpSellsOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_GetUpSellsOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_GetUpSellsOperationCompleted
        End If
        ' Outcome reaches subscribers of Catalog_InternalProduct_GetUpSellsCompleted on the
        ' captured context.
        Me.InvokeAsync("Catalog_InternalProduct_GetUpSells", New Object() {token, instance}, Me.Catalog_InternalProduct_GetUpSellsOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_GetUpSellsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_GetUpSellsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_GetUpSellsCompleted(Me, New Catalog_InternalProduct_GetUpSellsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_GetUpS" & _ 
        "ellCount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_GetUpSellCount(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As Integer
        ' Returns only the number of up-sells. This is its own round trip, so a count read and a
        ' later GetUpSells call can disagree if the product changes in between.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_GetUpSellCount", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' CType of Nothing to Integer yields 0, so an empty result entry reads as a zero count.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_GetUpSellCount(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the up-sell count; the Integer is only produced by the End method.
        Return Me.BeginInvoke("Catalog_InternalProduct_GetUpSellCount", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_GetUpSellCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Unboxes the count from index 0 after the token has been written back.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetUpSellCountAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        Me.Catalog_InternalProduct_GetUpSellCountAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetUpSellCountAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_GetUpSellCountOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_GetUpSellCountOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_GetUpSellCountOperationCompleted
        End If
        ' Count delivered through Catalog_InternalProduct_GetUpSellCountCompleted rather than
        ' returned.
        Me.InvokeAsync("Catalog_InternalProduct_GetUpSellCount", New Object() {token, instance}, Me.Catalog_InternalProduct_GetUpSellCountOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_GetUpSellCountOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_GetUpSellCountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_GetUpSellCountCompleted(Me, New Catalog_InternalProduct_GetUpSellCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_GetCro" & _ 
        "ssSellCount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_GetCrossSellCount(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As Integer
        ' Cross-sell counterpart of the up-sell count: same request of token plus instance, with
        ' an Integer at index 0.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_GetCrossSellCount", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' As with the up-sell count, a Nothing entry converts to 0.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_GetCrossSellCount(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the cross-sell count; token is sent by value and refreshed only through
        ' the End method.
        Return Me.BeginInvoke("Catalog_InternalProduct_GetCrossSellCount", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_GetCrossSellCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the count and index 1 the token, in the order the base class returns them.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetCrossSellCountAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        Me.Catalog_InternalProduct_GetCrossSellCountAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetCrossSellCountAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_GetCrossSellCountOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_GetCrossSellCountOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_GetCrossSellCountOperationCompleted
        End If
        ' Uses its own cached callback, so a cross-sell count completion raises only
        ' Catalog_InternalProduct_GetCrossSellCountCompleted.
        Me.InvokeAsync("Catalog_InternalProduct_GetCrossSellCount", New Object() {token, instance}, Me.Catalog_InternalProduct_GetCrossSellCountOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_GetCrossSellCountOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_GetCrossSellCountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_GetCrossSellCountCompleted(Me, New Catalog_InternalProduct_GetCrossSellCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_CrossSe" & _ 
        "lls", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_CrossSells(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As Product()
        ' Blocking read of the cross-sell list; the response's index 0 is an array of Product and
        ' index 1 the refreshed token.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_CrossSells", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing entry stays Nothing after the cast, so iterate only after checking for it.
        Return CType(results(0),Product())
    End Function
    
End Class
