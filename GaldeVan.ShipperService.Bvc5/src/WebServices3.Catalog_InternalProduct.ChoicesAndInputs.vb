' Sends product choice, input and modifier requests and choice-combination and choice-input
' notifications to a remote SOAP service, offering each operation in three calling styles that
' share one argument layout. The blocking form calls Invoke and copies the returned authentication
' token back into the caller's ByRef variable before returning the Boolean result. The Begin/End
' pair splits that same work, so the token is only refreshed when End is called. The event-based
' form lazily stores a completion callback in a per-operation field and passes it to InvokeAsync;
' that callback then raises the matching Completed event with the results, error, cancellation
' flag and user state. Every form builds its object array in the order of the web method's
' parameters, because the base protocol serializes them by position.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Runs as the InvokeAsync completion callback for the Html variant of adding a product input.
    ''' The base protocol hands it an InvokeCompletedEventArgs boxed as Object, and the cast below
    ''' throws InvalidCastException if it is given any other type.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_AddProductInput_HtmlOperationCompleted(ByVal arg As Object)
        ' In VB the hidden field named after the event plus "Event" holds the delegate behind it
        ' and is Nothing while no handler is attached. Checking it first skips the cast and the
        ' event-args allocation when nobody is listening.
        If (Not (Me.Catalog_InternalProduct_AddProductInput_HtmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass through unchanged. A failed call
            ' therefore reaches handlers as a non-null Error rather than as a thrown exception,
            ' and UserState is whatever object the caller gave to the Async overload.
            RaiseEvent Catalog_InternalProduct_AddProductInput_HtmlCompleted(Me, New Catalog_InternalProduct_AddProductInput_HtmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action string and the Wrapped/Literal style make the base protocol send one request
    ''' element named after the operation, with each parameter as a child element named after that
    ''' parameter, in declaration order. The operation name also appears in every Invoke,
    ''' BeginInvoke and InvokeAsync string below, and Invoke finds this attribute's method by that
    ''' name, so a rename must change all of them together.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct" & _ 
        "_AddProductInput_TextArea", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_AddProductInput_TextArea(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal newInput As ProductInput, ByVal displayName As String, ByVal required As Boolean, ByVal wrap As Boolean, ByVal rows As Integer, ByVal columns As Integer) As Boolean
        ' Blocks until the response arrives. The eight values follow this method's parameter
        ' order. For example, swapping rows and columns in the array would still compile but would
        ' send each value under the other's element.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_AddProductInput_TextArea", New Object() {token, bvin, newInput, displayName, required, wrap, rows, columns})
        ' Invoke returns the method's return value first and ByRef parameters after it, so
        ' results(1) is the token the service sent back. If Invoke throws on a SOAP fault or a
        ' transport failure, this line never runs and the caller keeps its old token. Sending
        ' token T and receiving True with token T2 leaves the caller holding T2 and returns True.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The token is taken ByVal because no reply exists yet. The refreshed token can only be
    ''' obtained by passing the IAsyncResult returned here to the End method. The callback runs when
    ''' the response arrives, and asyncState comes back through IAsyncResult.AsyncState.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_AddProductInput_TextArea(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newInput As ProductInput, ByVal displayName As String, ByVal required As Boolean, ByVal wrap As Boolean, ByVal rows As Integer, ByVal columns As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_AddProductInput_TextArea", New Object() {token, bvin, newInput, displayName, required, wrap, rows, columns}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' EndInvoke waits if the call is still running and rethrows any failure of the request. The
    ''' caller's token is overwritten only after EndInvoke returns normally.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_AddProductInput_TextArea(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards Nothing as the user state, so calls made through this overload reach the Completed
    ''' event with a UserState of Nothing.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_AddProductInput_TextAreaAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newInput As ProductInput, ByVal displayName As String, ByVal required As Boolean, ByVal wrap As Boolean, ByVal rows As Integer, ByVal columns As Integer)
        Me.Catalog_InternalProduct_AddProductInput_TextAreaAsync(token, bvin, newInput, displayName, required, wrap, rows, columns, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_InternalProduct_AddProductInput_TextAreaAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newInput As ProductInput, ByVal displayName As String, ByVal required As Boolean, ByVal wrap As Boolean, ByVal rows As Integer, ByVal columns As Integer, ByVal userState As Object)
        ' The callback delegate is created on first use and kept in the field, so later calls
        ' reuse the same delegate instance instead of allocating a new one each time.
        If (Me.Catalog_InternalProduct_AddProductInput_TextAreaOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_AddProductInput_TextAreaOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_AddProductInput_TextAreaOperationCompleted
        End If
        ' Returns at once and does not write the token back. The response values, including the
        ' refreshed token at index 1, travel only in the Results array given to the completion
        ' handler, and the base protocol posts that handler through the synchronization context
        ' captured when this call starts.
        Me.InvokeAsync("Catalog_InternalProduct_AddProductInput_TextArea", New Object() {token, bvin, newInput, displayName, required, wrap, rows, columns}, Me.Catalog_InternalProduct_AddProductInput_TextAreaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the text-area variant, stored in the delegate field by the Async
    ''' overload above. It follows the same null-check, cast and raise steps as the Html handler.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_AddProductInput_TextAreaOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_AddProductInput_TextAreaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_AddProductInput_TextAreaCompleted(Me, New Catalog_InternalProduct_AddProductInput_TextAreaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Declares the plain add-input operation with the same wrapped literal contract as the
    ''' text-area variant. Its request carries only three child elements: the token, the product
    ''' identifier bvin and the input object.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct" & _ 
        "_AddProductInput", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_AddProductInput(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal newInput As ProductInput) As Boolean
        ' bvin and newInput are serialized exactly as given, and no Nothing or empty value is
        ' checked before the request is sent.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_AddProductInput", New Object() {token, bvin, newInput})
        ' The result layout matches the other operations. Index 0 holds the Boolean and index 1
        ' the token, because token is the only ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The array built here must match the one in the blocking call and the Async overload, since
    ''' all three name the same web method.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_AddProductInput(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newInput As ProductInput, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_AddProductInput", New Object() {token, bvin, newInput}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Takes the IAsyncResult returned by the matching Begin method and unpacks it with the same
    ''' index rule as the blocking call.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_AddProductInput(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards Nothing as the user state to the four-argument overload.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_AddProductInputAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newInput As ProductInput)
        Me.Catalog_InternalProduct_AddProductInputAsync(token, bvin, newInput, Nothing)
    End Sub
    
    ''' <summary>
    ''' Concurrent calls share the one stored delegate, and their completions can only be told apart
    ''' by the userState each call supplied.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_AddProductInputAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newInput As ProductInput, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_AddProductInputOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_AddProductInputOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_AddProductInputOperationCompleted
        End If
        ' The operation name passed here selects the same method metadata that the blocking call
        ' uses.
        Me.InvokeAsync("Catalog_InternalProduct_AddProductInput", New Object() {token, bvin, newInput}, Me.Catalog_InternalProduct_AddProductInputOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the add-input Completed event once the response is in, or when the call has failed or
    ''' been cancelled.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_AddProductInputOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_AddProductInputCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_AddProductInputCompleted(Me, New Catalog_InternalProduct_AddProductInputCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Declares the choice-adding operation, which has the same three-parameter shape as the input
    ''' one but carries a ProductChoice as its third element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct" & _ 
        "_AddProductChoice", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_AddProductChoice(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal newChoice As ProductChoice) As Boolean
        ' Whatever Boolean the service returns, a normal reply still reassigns the caller's token.
        ' A False result with an unchanged token therefore writes that same token back.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_AddProductChoice", New Object() {token, bvin, newChoice})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The token passed here is a copy for the request only. Call the End method to receive the
    ''' service's reply token.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_AddProductChoice(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newChoice As ProductChoice, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_AddProductChoice", New Object() {token, bvin, newChoice}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Rethrows a fault raised during the asynchronous request before either result is read.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_AddProductChoice(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards Nothing as the user state.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_AddProductChoiceAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newChoice As ProductChoice)
        Me.Catalog_InternalProduct_AddProductChoiceAsync(token, bvin, newChoice, Nothing)
    End Sub
    
    ''' <summary>
    ''' The completion delegate field is private to this operation, so the choice, input and
    ''' modifier calls never share a callback.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_AddProductChoiceAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newChoice As ProductChoice, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_AddProductChoiceOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_AddProductChoiceOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_AddProductChoiceOperationCompleted
        End If
        ' The array order must match the parameter order of the blocking method: token, bvin,
        ' newChoice.
        Me.InvokeAsync("Catalog_InternalProduct_AddProductChoice", New Object() {token, bvin, newChoice}, Me.Catalog_InternalProduct_AddProductChoiceOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Translates the protocol's completion data into this operation's own event-args type before
    ''' raising the event.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_AddProductChoiceOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_AddProductChoiceCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_AddProductChoiceCompleted(Me, New Catalog_InternalProduct_AddProductChoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Declares the modifier-adding operation, which has the same three-parameter shape and carries
    ''' a ProductModifier as its third element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct" & _ 
        "_AddProductModifier", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_AddProductModifier(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal newModifier As ProductModifier) As Boolean
        ' Blocks the calling thread for the full round trip.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_AddProductModifier", New Object() {token, bvin, newModifier})
        ' Copies the service's token into the caller's ByRef variable, as the other blocking calls
        ' do.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The Begin half of the modifier operation. It sends the same three values as the blocking
    ''' call, plus the callback and state for completion.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_AddProductModifier(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newModifier As ProductModifier, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_AddProductModifier", New Object() {token, bvin, newModifier}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the reply with index 0 as the Boolean and index 1 as the token.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_AddProductModifier(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards Nothing as the user state.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_AddProductModifierAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newModifier As ProductModifier)
        Me.Catalog_InternalProduct_AddProductModifierAsync(token, bvin, newModifier, Nothing)
    End Sub
    
    ''' <summary>
    ''' Creates the modifier completion delegate on first use, as the other Async overloads do.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_AddProductModifierAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newModifier As ProductModifier, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_AddProductModifierOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_AddProductModifierOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_AddProductModifierOperationCompleted
        End If
        Me.InvokeAsync("Catalog_InternalProduct_AddProductModifier", New Object() {token, bvin, newModifier}, Me.Catalog_InternalProduct_AddProductModifierOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the modifier Completed event only when at least one handler is attached.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_AddProductModifierOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_AddProductModifierCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_AddProductModifierCompleted(Me, New Catalog_InternalProduct_AddProductModifierCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Declares a notification operation with a different shape. It sends the whole InternalProduct
    ''' instance, an array of ProductChoiceCombination named sender, and an inserted-item event-data
    ''' object, and each becomes a child element named after its parameter.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct" & _ 
        "_ChoiceCombinationInserted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_ChoiceCombinationInserted(ByRef token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceCombination, ByVal EventArgs As ItemInsertedEventArgsOfProductChoiceCombination) As Boolean
        ' Inside these methods the name EventArgs refers to the parameter, not to the
        ' System.EventArgs type. Every element of the sender array is serialized into the request.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_ChoiceCombinationInserted", New Object() {token, instance, sender, EventArgs})
        ' The token is still at index 1, because the array-valued and object-valued parameters are
        ' ByVal and add no entries to the results.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The instance, sender array and event data are captured in the array when this method is
    ''' called.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_ChoiceCombinationInserted(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceCombination, ByVal EventArgs As ItemInsertedEventArgsOfProductChoiceCombination, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_ChoiceCombinationInserted", New Object() {token, instance, sender, EventArgs}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The token is assigned only after EndInvoke returns normally, which matches the blocking
    ''' version's behaviour on failure.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_ChoiceCombinationInserted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards Nothing as the user state.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_ChoiceCombinationInsertedAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceCombination, ByVal EventArgs As ItemInsertedEventArgsOfProductChoiceCombination)
        Me.Catalog_InternalProduct_ChoiceCombinationInsertedAsync(token, instance, sender, EventArgs, Nothing)
    End Sub
    
    ''' <summary>
    ''' Stores the completion delegate for the combination-inserted operation on first use and then
    ''' starts the call.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_ChoiceCombinationInsertedAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceCombination, ByVal EventArgs As ItemInsertedEventArgsOfProductChoiceCombination, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_ChoiceCombinationInsertedOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_ChoiceCombinationInsertedOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_ChoiceCombinationInsertedOperationCompleted
        End If
        ' Returns without waiting. The Boolean result and the token reach handlers through the
        ' Results array.
        Me.InvokeAsync("Catalog_InternalProduct_ChoiceCombinationInserted", New Object() {token, instance, sender, EventArgs}, Me.Catalog_InternalProduct_ChoiceCombinationInsertedOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the combination-inserted Completed event with the protocol's results, error,
    ''' cancellation flag and user state.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_ChoiceCombinationInsertedOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_ChoiceCombinationInsertedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_ChoiceCombinationInsertedCompleted(Me, New Catalog_InternalProduct_ChoiceCombinationInsertedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Declares the notification for an inserted choice input. It has the same four-part shape as
    ''' the combination notification, but the sender elements are ProductChoiceInputBase values.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct" & _ 
        "_ChoiceInputInserted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_ChoiceInputInserted(ByRef token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceInputBase, ByVal EventArgs As ItemInsertedEventArgsOfProductChoiceInputBase) As Boolean
        ' Passes the instance, the sender array and the event data in declaration order.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_ChoiceInputInserted", New Object() {token, instance, sender, EventArgs})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The Begin half of the input-inserted notification. Its End counterpart below must be called
    ''' to collect the result and the token.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_ChoiceInputInserted(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceInputBase, ByVal EventArgs As ItemInsertedEventArgsOfProductChoiceInputBase, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_ChoiceInputInserted", New Object() {token, instance, sender, EventArgs}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Uses the same result layout as every other operation here.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_ChoiceInputInserted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards Nothing as the user state.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_ChoiceInputInsertedAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceInputBase, ByVal EventArgs As ItemInsertedEventArgsOfProductChoiceInputBase)
        Me.Catalog_InternalProduct_ChoiceInputInsertedAsync(token, instance, sender, EventArgs, Nothing)
    End Sub
    
    ''' <summary>
    ''' The delegate field is assigned once and reused by later calls.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_ChoiceInputInsertedAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceInputBase, ByVal EventArgs As ItemInsertedEventArgsOfProductChoiceInputBase, ByVal userState As Object)
        If (Me.Catalog_InternalProduct_ChoiceInputInsertedOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_ChoiceInputInsertedOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_ChoiceInputInsertedOperationCompleted
        End If
        ' Uses the same operation name and argument order as the blocking input-inserted call.
        Me.InvokeAsync("Catalog_InternalProduct_ChoiceInputInserted", New Object() {token, instance, sender, EventArgs}, Me.Catalog_InternalProduct_ChoiceInputInsertedOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the input-inserted Completed event with the protocol's completion data.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_ChoiceInputInsertedOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_ChoiceInputInsertedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_ChoiceInputInsertedCompleted(Me, New Catalog_InternalProduct_ChoiceInputInsertedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Declares the deletion counterpart of the input-inserted notification. Its event-data
    ''' parameter is named args, so the request element for it is named args rather than EventArgs.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct" & _ 
        "_ChoiceInputDeleted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_ChoiceInputDeleted(ByRef token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceInputBase, ByVal args As ItemDeletedEventArgsOfProductChoiceInputBase) As Boolean
        ' Sends token, instance, sender and args in that order.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_ChoiceInputDeleted", New Object() {token, instance, sender, args})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the deletion notification without blocking. The callback fires when the reply is in.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_ChoiceInputDeleted(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceInputBase, ByVal args As ItemDeletedEventArgsOfProductChoiceInputBase, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_ChoiceInputDeleted", New Object() {token, instance, sender, args}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the service's Boolean and refreshes the caller's token from the completed call.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_ChoiceInputDeleted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards Nothing as the user state to the five-argument overload.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_ChoiceInputDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal sender() As ProductChoiceInputBase, ByVal args As ItemDeletedEventArgsOfProductChoiceInputBase)
        Me.Catalog_InternalProduct_ChoiceInputDeletedAsync(token, instance, sender, args, Nothing)
    End Sub
    
End Class
