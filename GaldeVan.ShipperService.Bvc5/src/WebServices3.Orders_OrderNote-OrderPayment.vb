' Acts as a client proxy that calls a store web service's order operations over SOAP. It covers
' order notes (insert, update, delete), order numbers (generating a number, loading and saving the
' seed), and order payments (finding a payment and its payment method). Each operation can be
' reached four ways that all end in the same wire call: blocking through Invoke, a Begin/End pair
' tied by an IAsyncResult, or an event-based Async overload whose private completion callback
' raises a Completed event. Every request carries the authentication token as its first parameter,
' and the blocking and End forms write the token from the response back over the caller's
' variable. A Begin call must be finished with the matching End call on the same IAsyncResult to
' get the result, the returned token, or any fault.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' The base class calls this when an Orders_OrderNote_Insert request started through
    ''' InvokeAsync finishes, whether it succeeded, failed or was cancelled. arg is the
    ''' InvokeCompletedEventArgs the base class builds for that request.
    ''' </summary>
    Private Sub OnOrders_OrderNote_InsertOperationCompleted(ByVal arg As Object)
        ' Orders_OrderNote_InsertCompletedEvent is the hidden delegate field Visual Basic
        ' generates for the event. When no handler is attached, the response is dropped silently,
        ' including any error.
        If (Not (Me.Orders_OrderNote_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array is passed on, so a handler finds the return value at index 0
            ' and the server's token at index 1. Error carries the exception when the call failed.
            ' Cancelled is set when the call was cancelled through its userState.
            RaiseEvent Orders_OrderNote_InsertCompleted(Me, New Orders_OrderNote_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderNote_Upda"& _ 
        "te", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderNote_Update(ByRef token As AuthenticationToken, ByVal n As OrderNote) As Boolean
        ' Invoke looks up the proxy method by this exact name to read its SOAP attribute, so the
        ' string must equal the method name. The array must follow the parameter order, token
        ' first. On a SOAP fault or transport failure Invoke throws, and the caller's token stays
        ' unchanged.
        Dim results() As Object = Me.Invoke("Orders_OrderNote_Update", New Object() {token, n})
        ' The base class puts the return value at index 0 and the ByRef parameters after it in
        ' declaration order, so index 1 is the token sent back in the response. Assigning it keeps
        ' the caller's token in step with the server.
        token = CType(results(1),AuthenticationToken)
        ' The service's Boolean is returned as is. A False answer raises no exception, so callers
        ' have to check it.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderNote_Update(ByVal token As AuthenticationToken, ByVal n As OrderNote, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking. token is ByVal here because no reply exists
        ' yet, and the token from the response comes back only through EndOrders_OrderNote_Update.
        ' callback runs when the response arrives, and asyncState is exposed as the IAsyncResult's
        ' AsyncState.
        Return Me.BeginInvoke("Orders_OrderNote_Update", New Object() {token, n}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderNote_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits for the request begun with this IAsyncResult and rethrows any fault it
        ' ended with. The array layout matches the blocking call: value at 0, token at 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNote_UpdateAsync(ByVal token As AuthenticationToken, ByVal n As OrderNote)
        ' Passing Nothing as userState means this call carries no state of its own into the
        ' Completed event.
        Me.Orders_OrderNote_UpdateAsync(token, n, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNote_UpdateAsync(ByVal token As AuthenticationToken, ByVal n As OrderNote, ByVal userState As Object)
        ' The delegate to the completion callback is created on first use and kept in the field,
        ' so later calls reuse it instead of allocating a new one.
        If (Me.Orders_OrderNote_UpdateOperationCompleted Is Nothing) Then
            Me.Orders_OrderNote_UpdateOperationCompleted = AddressOf Me.OnOrders_OrderNote_UpdateOperationCompleted
        End If
        ' InvokeAsync returns at once and later invokes the stored callback with the outcome.
        ' userState is used to track the outstanding call, so a non-Nothing state must not be
        ' reused while an earlier call with the same state is still running.
        Me.InvokeAsync("Orders_OrderNote_Update", New Object() {token, n}, Me.Orders_OrderNote_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the update request. It only turns the base class result into the
    ''' public event.
    ''' </summary>
    Private Sub OnOrders_OrderNote_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderNote_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A handler that needs the server's token must take it from Results(1), because the
            ' Async overloads received the token ByVal and cannot write it back.
            RaiseEvent Orders_OrderNote_UpdateCompleted(Me, New Orders_OrderNote_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderNote_Delet"& _ 
        "e", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderNote_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Only the bvin string is sent beside the token. Nothing here checks for a null or empty
        ' bvin; it is serialized and sent as given.
        Dim results() As Object = Me.Invoke("Orders_OrderNote_Delete", New Object() {token, bvin})
        ' A delete also answers with a token, and it overwrites the caller's copy as in every
        ' other operation here.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderNote_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The IAsyncResult returned here is the only handle for collecting the delete's outcome.
        ' If it is lost, the reply and its token are never read.
        Return Me.BeginInvoke("Orders_OrderNote_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderNote_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' A fault raised by the server during the delete surfaces here, not at
        ' BeginOrders_OrderNote_Delete.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNote_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Shorthand that forwards with Nothing as userState.
        Me.Orders_OrderNote_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNote_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Same lazy creation of the delete callback delegate, done once per proxy instance.
        If (Me.Orders_OrderNote_DeleteOperationCompleted Is Nothing) Then
            Me.Orders_OrderNote_DeleteOperationCompleted = AddressOf Me.OnOrders_OrderNote_DeleteOperationCompleted
        End If
        ' The callback stored in the field is handed to the base class, which calls it once the
        ' delete finishes.
        Me.InvokeAsync("Orders_OrderNote_Delete", New Object() {token, bvin}, Me.Orders_OrderNote_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the delete request, raising Orders_OrderNote_DeleteCompleted only
    ''' when a handler is attached.
    ''' </summary>
    Private Sub OnOrders_OrderNote_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderNote_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderNote_DeleteCompleted(Me, New Orders_OrderNote_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderNumberGener"& _ 
        "ator_GenerateNewOrderNumber", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderNumberGenerator_GenerateNewOrderNumber(ByRef token As AuthenticationToken) As Integer
        ' Only the token is sent, so the number is produced entirely by the service. Nothing is
        ' reserved or cached on this proxy between calls.
        Dim results() As Object = Me.Invoke("Orders_OrderNumberGenerator_GenerateNewOrderNumber", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' CType unboxes the returned Integer. The number is not validated or range-checked here.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderNumberGenerator_GenerateNewOrderNumber(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of number generation. The number itself arrives only through the
        ' matching End call.
        Return Me.BeginInvoke("Orders_OrderNumberGenerator_GenerateNewOrderNumber", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderNumberGenerator_GenerateNewOrderNumber(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' Completes the generation begun with asyncResult. The order number is at index 0 and the
        ' token at index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNumberGenerator_GenerateNewOrderNumberAsync(ByVal token As AuthenticationToken)
        ' Forwards with Nothing as userState.
        Me.Orders_OrderNumberGenerator_GenerateNewOrderNumberAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNumberGenerator_GenerateNewOrderNumberAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The number-generation callback delegate is created once and reused.
        If (Me.Orders_OrderNumberGenerator_GenerateNewOrderNumberOperationCompleted Is Nothing) Then
            Me.Orders_OrderNumberGenerator_GenerateNewOrderNumberOperationCompleted = AddressOf Me.OnOrders_OrderNumberGenerator_GenerateNewOrderNumberOperationCompleted
        End If
        ' A subscriber reads the generated number from Results(0) of the Completed event. The
        ' proxy keeps no copy of it.
        Me.InvokeAsync("Orders_OrderNumberGenerator_GenerateNewOrderNumber", New Object() {token}, Me.Orders_OrderNumberGenerator_GenerateNewOrderNumberOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for number generation, forwarding the base class result to the public
    ''' event.
    ''' </summary>
    Private Sub OnOrders_OrderNumberGenerator_GenerateNewOrderNumberOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderNumberGenerator_GenerateNewOrderNumberCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderNumberGenerator_GenerateNewOrderNumberCompleted(Me, New Orders_OrderNumberGenerator_GenerateNewOrderNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderNumberGener"& _ 
        "ator_LoadSeed", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderNumberGenerator_LoadSeed(ByRef token As AuthenticationToken) As Boolean
        ' LoadSeed sends only the token and returns only a Boolean. The seed value itself is not
        ' returned to this client.
        Dim results() As Object = Me.Invoke("Orders_OrderNumberGenerator_LoadSeed", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderNumberGenerator_LoadSeed(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking LoadSeed; its success flag and token come back through
        ' EndOrders_OrderNumberGenerator_LoadSeed.
        Return Me.BeginInvoke("Orders_OrderNumberGenerator_LoadSeed", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderNumberGenerator_LoadSeed(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the LoadSeed request and rethrows any fault it ended with.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNumberGenerator_LoadSeedAsync(ByVal token As AuthenticationToken)
        ' Forwards with Nothing as userState.
        Me.Orders_OrderNumberGenerator_LoadSeedAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNumberGenerator_LoadSeedAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The LoadSeed callback delegate is created on first use.
        If (Me.Orders_OrderNumberGenerator_LoadSeedOperationCompleted Is Nothing) Then
            Me.Orders_OrderNumberGenerator_LoadSeedOperationCompleted = AddressOf Me.OnOrders_OrderNumberGenerator_LoadSeedOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderNumberGenerator_LoadSeed", New Object() {token}, Me.Orders_OrderNumberGenerator_LoadSeedOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for LoadSeed. When no handler is attached, the outcome is discarded.
    ''' </summary>
    Private Sub OnOrders_OrderNumberGenerator_LoadSeedOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderNumberGenerator_LoadSeedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderNumberGenerator_LoadSeedCompleted(Me, New Orders_OrderNumberGenerator_LoadSeedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderNumberGener"& _ 
        "ator_SaveSeed", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderNumberGenerator_SaveSeed(ByRef token As AuthenticationToken) As Boolean
        ' Unlike SaveSeed_WithValue, this request carries no seed value, so what gets saved is
        ' decided by the service alone.
        Dim results() As Object = Me.Invoke("Orders_OrderNumberGenerator_SaveSeed", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderNumberGenerator_SaveSeed(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking SaveSeed; pair it with EndOrders_OrderNumberGenerator_SaveSeed on the same
        ' IAsyncResult.
        Return Me.BeginInvoke("Orders_OrderNumberGenerator_SaveSeed", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderNumberGenerator_SaveSeed(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Reads back the SaveSeed success flag and token once the request completes.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNumberGenerator_SaveSeedAsync(ByVal token As AuthenticationToken)
        ' Forwards with Nothing as userState.
        Me.Orders_OrderNumberGenerator_SaveSeedAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNumberGenerator_SaveSeedAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The SaveSeed callback delegate is created on first use.
        If (Me.Orders_OrderNumberGenerator_SaveSeedOperationCompleted Is Nothing) Then
            Me.Orders_OrderNumberGenerator_SaveSeedOperationCompleted = AddressOf Me.OnOrders_OrderNumberGenerator_SaveSeedOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderNumberGenerator_SaveSeed", New Object() {token}, Me.Orders_OrderNumberGenerator_SaveSeedOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for SaveSeed, raising its event only for attached handlers.
    ''' </summary>
    Private Sub OnOrders_OrderNumberGenerator_SaveSeedOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderNumberGenerator_SaveSeedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderNumberGenerator_SaveSeedCompleted(Me, New Orders_OrderNumberGenerator_SaveSeedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderNumberGener"& _ 
        "ator_SaveSeed_WithValue", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderNumberGenerator_SaveSeed_WithValue(ByRef token As AuthenticationToken, ByVal seed As Integer) As Boolean
        ' seed is boxed into the parameter array right after the token. Any Integer, zero and
        ' negatives included, is sent unchecked.
        Dim results() As Object = Me.Invoke("Orders_OrderNumberGenerator_SaveSeed_WithValue", New Object() {token, seed})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderNumberGenerator_SaveSeed_WithValue(ByVal token As AuthenticationToken, ByVal seed As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The seed is captured in the array now, so changing the caller's variable after this call
        ' does not change what is sent.
        Return Me.BeginInvoke("Orders_OrderNumberGenerator_SaveSeed_WithValue", New Object() {token, seed}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderNumberGenerator_SaveSeed_WithValue(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Returns the service's flag for the value-carrying save and copies back the token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNumberGenerator_SaveSeed_WithValueAsync(ByVal token As AuthenticationToken, ByVal seed As Integer)
        ' Forwards the seed with Nothing as userState.
        Me.Orders_OrderNumberGenerator_SaveSeed_WithValueAsync(token, seed, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderNumberGenerator_SaveSeed_WithValueAsync(ByVal token As AuthenticationToken, ByVal seed As Integer, ByVal userState As Object)
        ' This callback delegate is kept in a field separate from the plain SaveSeed one, so the
        ' two operations raise different events.
        If (Me.Orders_OrderNumberGenerator_SaveSeed_WithValueOperationCompleted Is Nothing) Then
            Me.Orders_OrderNumberGenerator_SaveSeed_WithValueOperationCompleted = AddressOf Me.OnOrders_OrderNumberGenerator_SaveSeed_WithValueOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderNumberGenerator_SaveSeed_WithValue", New Object() {token, seed}, Me.Orders_OrderNumberGenerator_SaveSeed_WithValueOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for SaveSeed_WithValue, forwarding the outcome to its own Completed
    ''' event.
    ''' </summary>
    Private Sub OnOrders_OrderNumberGenerator_SaveSeed_WithValueOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderNumberGenerator_SaveSeed_WithValueCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderNumberGenerator_SaveSeed_WithValueCompleted(Me, New Orders_OrderNumberGenerator_SaveSeed_WithValueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderPayment_Find"& _ 
        "Method", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderPayment_FindMethod(ByRef token As AuthenticationToken, ByVal instance As OrderPayment) As PaymentMethod
        ' The whole OrderPayment instance is serialized into the request, so all of its
        ' serializable properties travel to the service, not just an identifier.
        Dim results() As Object = Me.Invoke("Orders_OrderPayment_FindMethod", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing result passes through CType unchanged, so callers should allow for a payment
        ' with no method returned.
        Return CType(results(0),PaymentMethod)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderPayment_FindMethod(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking lookup of the payment method; the instance is serialized when the request
        ' is sent.
        Return Me.BeginInvoke("Orders_OrderPayment_FindMethod", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderPayment_FindMethod(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As PaymentMethod
        ' Returns the PaymentMethod from index 0, which may be Nothing, after the request begun
        ' with asyncResult completes.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),PaymentMethod)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_FindMethodAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment)
        ' Forwards with Nothing as userState.
        Me.Orders_OrderPayment_FindMethodAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_FindMethodAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal userState As Object)
        ' The FindMethod callback delegate is created on first use.
        If (Me.Orders_OrderPayment_FindMethodOperationCompleted Is Nothing) Then
            Me.Orders_OrderPayment_FindMethodOperationCompleted = AddressOf Me.OnOrders_OrderPayment_FindMethodOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderPayment_FindMethod", New Object() {token, instance}, Me.Orders_OrderPayment_FindMethodOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for FindMethod. Results(0) holds the PaymentMethod for the handler.
    ''' </summary>
    Private Sub OnOrders_OrderPayment_FindMethodOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderPayment_FindMethodCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderPayment_FindMethodCompleted(Me, New Orders_OrderPayment_FindMethodCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderPayment_Find"& _ 
        "ByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderPayment_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As OrderPayment
        ' Looks up a single payment by its bvin string. The string is sent unchecked, as in the
        ' note delete.
        Dim results() As Object = Me.Invoke("Orders_OrderPayment_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If the service returns no payment, the Nothing passes through the cast, so callers must
        ' test for it before use.
        Return CType(results(0),OrderPayment)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderPayment_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of the lookup by bvin.
        Return Me.BeginInvoke("Orders_OrderPayment_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderPayment_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As OrderPayment
        ' Gives back the OrderPayment, possibly Nothing, and the token once the lookup finishes.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),OrderPayment)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Orders_OrderPayment_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderPayment_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The FindByBvin callback delegate is created on first use.
        If (Me.Orders_OrderPayment_FindByBvinOperationCompleted Is Nothing) Then
            Me.Orders_OrderPayment_FindByBvinOperationCompleted = AddressOf Me.OnOrders_OrderPayment_FindByBvinOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderPayment_FindByBvin", New Object() {token, bvin}, Me.Orders_OrderPayment_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for FindByBvin. Like every callback here, it does nothing unless a
    ''' handler is attached to its event.
    ''' </summary>
    Private Sub OnOrders_OrderPayment_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderPayment_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderPayment_FindByBvinCompleted(Me, New Orders_OrderPayment_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
