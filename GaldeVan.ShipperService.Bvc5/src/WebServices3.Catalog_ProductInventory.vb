' Client-side SOAP calls that read and change product inventory records on a remote web service,
' plus the completion handler for a text-import call. Each inventory operation comes in three
' calling styles, and all of them go through the base SoapHttpClientProtocol: a blocking call
' through Invoke, a Begin/End pair through BeginInvoke and EndInvoke, and an event-based Async
' pair through InvokeAsync. The Async pair's completion goes to a private handler that raises a
' Completed event. Every request sends an AuthenticationToken first, and the blocking and End
' forms read a reply array whose element 0 is the return value and element 1 is the token sent
' back, which overwrites the caller's ByRef token. The Async forms create one completion delegate
' per operation on first use and reuse it for every later call of that operation.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    ''' <summary>
    ''' Runs when an ImportTextInput InvokeAsync call finishes, and is posted through the
    ''' synchronization context captured when that call started, so handlers run on that context.
    ''' </summary>
    Private Sub OnCatalog_ProductInput_ImportTextInputOperationCompleted(ByVal arg As Object)
        ' The ...Event field is the hidden delegate VB keeps for the event. It is Nothing while no
        ' handler is attached, so this test skips the cast and the event-args allocation when
        ' nobody is listening.
        If (Not (Me.Catalog_ProductInput_ImportTextInputCompletedEvent) Is Nothing) Then
            ' The base class hands over its completion data boxed as Object, so this cast recovers
            ' Results, Error, Cancelled and UserState.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is passed on unchanged even when Error is set or the call was cancelled, so
            ' handlers must check those two before trusting any result.
            RaiseEvent Catalog_ProductInput_ImportTextInputCompleted(Me, New Catalog_ProductInput_ImportTextInputCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub


    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInventory_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductInventory_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductInventory
        ' Invoke finds this method by the string, reads its SoapDocumentMethod attribute for the
        ' action and namespaces, and serializes the array in parameter order. The string must
        ' therefore equal the method name and the array must follow the declaration order, and
        ' each parameter's name becomes its request element name.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_FindByBvin", New Object() {token, bvin})
        ' With the Wrapped style the reply array holds the return value first and then each ByRef
        ' parameter in order, so index 1 is the token the service returned. Writing it back means
        ' the caller's variable afterwards holds the service's copy, not the one passed in.
        token = CType(results(1), AuthenticationToken)
        ' If the service returns no inventory record, results(0) is Nothing and CType passes
        ' Nothing through, so callers must allow for a missing record.
        Return CType(results(0), ProductInventory)
    End Function

    '''<remarks/>
    Public Function BeginCatalog_ProductInventory_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the request without blocking. The token is ByVal here because the refreshed token
        ' only becomes available from EndCatalog_ProductInventory_FindByBvin, called with the
        ' IAsyncResult returned here.
        Return Me.BeginInvoke("Catalog_ProductInventory_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndCatalog_ProductInventory_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductInventory
        ' EndInvoke waits for the request started by the matching Begin call and throws whatever
        ' error that request hit. The asyncResult must therefore come from
        ' BeginCatalog_ProductInventory_FindByBvin, or the casts below would meet a reply of
        ' another shape.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The reply has the same layout as in the blocking form: index 1 is the returned token,
        ' written back through ByRef.
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), ProductInventory)
    End Function

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passes Nothing as user state, so handlers cannot tell overlapping FindByBvin calls
        ' apart. Use the three-argument overload when several may be in flight.
        Me.Catalog_ProductInventory_FindByBvinAsync(token, bvin, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The callback field is filled on the first Async call and then reused. It points at the
        ' private handler below, which turns the base class's completion into the public Completed
        ' event.
        If (Me.Catalog_ProductInventory_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInventory_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductInventory_FindByBvinOperationCompleted
        End If
        ' Returns at once. The refreshed token comes back only inside the Results given to the
        ' Completed event, never to this caller's variable.
        Me.InvokeAsync("Catalog_ProductInventory_FindByBvin", New Object() {token, bvin}, Me.Catalog_ProductInventory_FindByBvinOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Called by the base class when a FindByBvin Async call ends, whether it succeeded, failed or
    ''' was cancelled.
    ''' </summary>
    Private Sub OnCatalog_ProductInventory_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Skips all work when no handler is attached to FindByBvinCompleted.
        If (Not (Me.Catalog_ProductInventory_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results keeps the blocking layout, with element 0 holding the inventory and element
            ' 1 the token, so anything reading it must use those indexes.
            RaiseEvent Catalog_ProductInventory_FindByBvinCompleted(Me, New Catalog_ProductInventory_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInventory_FindByProductId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductInventory_FindByProductId(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductInventory
        ' The id is sent in an element named after the parameter, bvin, so renaming the parameter
        ' changes the request the service receives.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_FindByProductId", New Object() {token, bvin})
        ' Index 1 again holds the token the service returned.
        token = CType(results(1), AuthenticationToken)
        ' A lookup that matches nothing arrives as Nothing, not as an exception.
        Return CType(results(0), ProductInventory)
    End Function

    '''<remarks/>
    Public Function BeginCatalog_ProductInventory_FindByProductId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only the operation name differs from BeginCatalog_ProductInventory_FindByBvin, and the
        ' argument array has the same two entries.
        Return Me.BeginInvoke("Catalog_ProductInventory_FindByProductId", New Object() {token, bvin}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndCatalog_ProductInventory_FindByProductId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductInventory
        ' Pair this only with an IAsyncResult from BeginCatalog_ProductInventory_FindByProductId.
        ' Any request error is thrown here rather than in the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), ProductInventory)
    End Function

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_FindByProductIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Delegates with no user state.
        Me.Catalog_ProductInventory_FindByProductIdAsync(token, bvin, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_FindByProductIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delegate is created once per proxy instance and then kept for later FindByProductId
        ' calls.
        If (Me.Catalog_ProductInventory_FindByProductIdOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInventory_FindByProductIdOperationCompleted = AddressOf Me.OnCatalog_ProductInventory_FindByProductIdOperationCompleted
        End If
        ' Token and id are placed in the request array now. Later changes to the caller's token
        ' variable do not reach this request.
        Me.InvokeAsync("Catalog_ProductInventory_FindByProductId", New Object() {token, bvin}, Me.Catalog_ProductInventory_FindByProductIdOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Completion handler for FindByProductId Async calls.
    ''' </summary>
    Private Sub OnCatalog_ProductInventory_FindByProductIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInventory_FindByProductIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args receive the raw reply array, holding the inventory at 0 and the token
            ' at 1, together with any error or cancel flag.
            RaiseEvent Catalog_ProductInventory_FindByProductIdCompleted(Me, New Catalog_ProductInventory_FindByProductIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInventory_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductInventory_Insert(ByRef token As AuthenticationToken, ByVal p As ProductInventory) As Boolean
        ' Sends the whole ProductInventory object, which XmlSerializer writes out from its public
        ' fields and read/write properties. Members it cannot serialize never reach the service.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_Insert", New Object() {token, p})
        ' The token is refreshed even though the result is only a flag.
        token = CType(results(1), AuthenticationToken)
        ' CType unboxes the Boolean reply. A False return and a thrown exception from Invoke, such
        ' as a SOAP fault, are the two ways a failed insert reaches the caller.
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Function BeginCatalog_ProductInventory_Insert(ByVal token As AuthenticationToken, ByVal p As ProductInventory, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The ProductInventory is captured in the array now but is serialized only when the
        ' request is sent.
        Return Me.BeginInvoke("Catalog_ProductInventory_Insert", New Object() {token, p}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndCatalog_ProductInventory_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the Insert request and throws its error, if any, here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        ' Same Boolean unboxing as the blocking Insert.
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_InsertAsync(ByVal token As AuthenticationToken, ByVal p As ProductInventory)
        ' Delegates with no user state.
        Me.Catalog_ProductInventory_InsertAsync(token, p, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_InsertAsync(ByVal token As AuthenticationToken, ByVal p As ProductInventory, ByVal userState As Object)
        ' Reuses the Insert completion delegate after the first call.
        If (Me.Catalog_ProductInventory_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInventory_InsertOperationCompleted = AddressOf Me.OnCatalog_ProductInventory_InsertOperationCompleted
        End If
        ' The Boolean outcome and refreshed token reach only InsertCompleted handlers.
        Me.InvokeAsync("Catalog_ProductInventory_Insert", New Object() {token, p}, Me.Catalog_ProductInventory_InsertOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Runs when an Insert Async call completes or fails.
    ''' </summary>
    Private Sub OnCatalog_ProductInventory_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInventory_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled must be checked before reading the Boolean at Results index 0.
            RaiseEvent Catalog_ProductInventory_InsertCompleted(Me, New Catalog_ProductInventory_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInventory_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductInventory_Update(ByRef token As AuthenticationToken, ByVal p As ProductInventory) As Boolean
        ' Update has the same argument array and Boolean reply as Insert. The operation name
        ' Invoke resolves is the only thing that tells the service which one to perform.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_Update", New Object() {token, p})
        ' Index 1 holds the returned token.
        token = CType(results(1), AuthenticationToken)
        ' Unboxes the service's Boolean answer.
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Function BeginCatalog_ProductInventory_Update(ByVal token As AuthenticationToken, ByVal p As ProductInventory, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of Update. The token is read from the caller here but refreshed only
        ' by EndCatalog_ProductInventory_Update.
        Return Me.BeginInvoke("Catalog_ProductInventory_Update", New Object() {token, p}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndCatalog_ProductInventory_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the matching Update request finishes.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As ProductInventory)
        ' Delegates with no user state.
        Me.Catalog_ProductInventory_UpdateAsync(token, p, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As ProductInventory, ByVal userState As Object)
        ' Lazily creates the Update completion delegate and keeps it.
        If (Me.Catalog_ProductInventory_UpdateOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInventory_UpdateOperationCompleted = AddressOf Me.OnCatalog_ProductInventory_UpdateOperationCompleted
        End If
        ' Returns immediately, and the outcome arrives through UpdateCompleted.
        Me.InvokeAsync("Catalog_ProductInventory_Update", New Object() {token, p}, Me.Catalog_ProductInventory_UpdateOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Completion handler for Update Async calls.
    ''' </summary>
    Private Sub OnCatalog_ProductInventory_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInventory_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw completion data in Update-specific event args for subscribers.
            RaiseEvent Catalog_ProductInventory_UpdateCompleted(Me, New Catalog_ProductInventory_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInventory_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductInventory_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Delete sends only the key string and the token, not the object.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_Delete", New Object() {token, bvin})
        ' The token is written back before the result is returned, so it is refreshed even when
        ' the service answers False.
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Function BeginCatalog_ProductInventory_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts a Delete without blocking.
        Return Me.BeginInvoke("Catalog_ProductInventory_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndCatalog_ProductInventory_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Throws here if the Delete request failed.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Delegates with no user state.
        Me.Catalog_ProductInventory_DeleteAsync(token, bvin, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The Delete completion delegate is created on first use.
        If (Me.Catalog_ProductInventory_DeleteOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInventory_DeleteOperationCompleted = AddressOf Me.OnCatalog_ProductInventory_DeleteOperationCompleted
        End If
        ' The key and token are fixed into the request array at this call.
        Me.InvokeAsync("Catalog_ProductInventory_Delete", New Object() {token, bvin}, Me.Catalog_ProductInventory_DeleteOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Runs when a Delete Async call ends.
    ''' </summary>
    Private Sub OnCatalog_ProductInventory_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInventory_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers get the Boolean outcome at Results index 0 and the token at index 1.
            RaiseEvent Catalog_ProductInventory_DeleteCompleted(Me, New Catalog_ProductInventory_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInventory_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductInventory_FindAll(ByRef token As AuthenticationToken) As ProductInventory()
        ' FindAll sends only the token, so the request array has one element, yet the reply still
        ' has two entries because the token is ByRef.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_FindAll", New Object() {token})
        token = CType(results(1), AuthenticationToken)
        ' The reply element is cast to ProductInventory(). A reply with no records may come back
        ' as an empty array or as Nothing, so callers should handle both.
        Return CType(results(0), ProductInventory())
    End Function

    '''<remarks/>
    Public Function BeginCatalog_ProductInventory_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The request array has only the token, matching the blocking FindAll.
        Return Me.BeginInvoke("Catalog_ProductInventory_FindAll", New Object() {token}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndCatalog_ProductInventory_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductInventory()
        ' Waits for the matching FindAll request.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        ' Same array cast, and the same empty-or-Nothing case, as the blocking form.
        Return CType(results(0), ProductInventory())
    End Function

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_FindAllAsync(ByVal token As AuthenticationToken)
        ' Delegates with no user state.
        Me.Catalog_ProductInventory_FindAllAsync(token, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Reuses the FindAll completion delegate after the first call.
        If (Me.Catalog_ProductInventory_FindAllOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInventory_FindAllOperationCompleted = AddressOf Me.OnCatalog_ProductInventory_FindAllOperationCompleted
        End If
        ' The record array arrives only through FindAllCompleted.
        Me.InvokeAsync("Catalog_ProductInventory_FindAll", New Object() {token}, Me.Catalog_ProductInventory_FindAllOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Completion handler for FindAll Async calls.
    ''' </summary>
    Private Sub OnCatalog_ProductInventory_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInventory_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results index 0 holds the record array, or Nothing, and index 1 holds the token.
            RaiseEvent Catalog_ProductInventory_FindAllCompleted(Me, New Catalog_ProductInventory_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInventory_AdjustAvailab" & _
        "leQuantity", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductInventory_AdjustAvailableQuantity(ByRef token As AuthenticationToken, ByVal productBvin As String, ByVal adjustment As Decimal) As Boolean
        ' The Decimal adjustment is the third array element, matching its declaration order.
        ' Decimal keeps fractional values exact, so an adjustment of -1.5 is sent as -1.5 with no
        ' binary rounding.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_AdjustAvailableQuantity", New Object() {token, productBvin, adjustment})
        ' The returned token replaces the caller's.
        token = CType(results(1), AuthenticationToken)
        ' Unboxes the Boolean reply.
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Function BeginCatalog_ProductInventory_AdjustAvailableQuantity(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal adjustment As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same three-value request array as the blocking AdjustAvailableQuantity.
        Return Me.BeginInvoke("Catalog_ProductInventory_AdjustAvailableQuantity", New Object() {token, productBvin, adjustment}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndCatalog_ProductInventory_AdjustAvailableQuantity(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the matching request completes and throws its error here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_AdjustAvailableQuantityAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal adjustment As Decimal)
        ' Delegates with no user state.
        Me.Catalog_ProductInventory_AdjustAvailableQuantityAsync(token, productBvin, adjustment, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_AdjustAvailableQuantityAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal adjustment As Decimal, ByVal userState As Object)
        ' Creates the completion delegate once and keeps it for later calls.
        If (Me.Catalog_ProductInventory_AdjustAvailableQuantityOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInventory_AdjustAvailableQuantityOperationCompleted = AddressOf Me.OnCatalog_ProductInventory_AdjustAvailableQuantityOperationCompleted
        End If
        ' The adjustment is boxed into the array now, so later changes to the caller's variable do
        ' not affect this request.
        Me.InvokeAsync("Catalog_ProductInventory_AdjustAvailableQuantity", New Object() {token, productBvin, adjustment}, Me.Catalog_ProductInventory_AdjustAvailableQuantityOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Runs when an AdjustAvailableQuantity Async call ends.
    ''' </summary>
    Private Sub OnCatalog_ProductInventory_AdjustAvailableQuantityOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInventory_AdjustAvailableQuantityCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards the raw completion data to AdjustAvailableQuantityCompleted subscribers.
            RaiseEvent Catalog_ProductInventory_AdjustAvailableQuantityCompleted(Me, New Catalog_ProductInventory_AdjustAvailableQuantityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInventory_SetAvailabl" & _
        "eQuantity", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductInventory_SetAvailableQuantity(ByRef token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal) As Boolean
        ' The request has the same shape as AdjustAvailableQuantity: token, product key, then a
        ' Decimal. Only the operation name tells the service how to treat the number, so mixing up
        ' the two calls would still compile.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_SetAvailableQuantity", New Object() {token, productBvin, quantity})
        ' Index 1 is the returned token.
        token = CType(results(1), AuthenticationToken)
        ' Unboxes the Boolean reply.
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Function BeginCatalog_ProductInventory_SetAvailableQuantity(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form, with the same three-value array.
        Return Me.BeginInvoke("Catalog_ProductInventory_SetAvailableQuantity", New Object() {token, productBvin, quantity}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndCatalog_ProductInventory_SetAvailableQuantity(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the matching SetAvailableQuantity request.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_SetAvailableQuantityAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal)
        ' Delegates with no user state.
        Me.Catalog_ProductInventory_SetAvailableQuantityAsync(token, productBvin, quantity, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_SetAvailableQuantityAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal, ByVal userState As Object)
        ' Creates the completion delegate only once.
        If (Me.Catalog_ProductInventory_SetAvailableQuantityOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInventory_SetAvailableQuantityOperationCompleted = AddressOf Me.OnCatalog_ProductInventory_SetAvailableQuantityOperationCompleted
        End If
        ' The outcome arrives through SetAvailableQuantityCompleted.
        Me.InvokeAsync("Catalog_ProductInventory_SetAvailableQuantity", New Object() {token, productBvin, quantity}, Me.Catalog_ProductInventory_SetAvailableQuantityOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Completion handler for SetAvailableQuantity Async calls.
    ''' </summary>
    Private Sub OnCatalog_ProductInventory_SetAvailableQuantityOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductInventory_SetAvailableQuantityCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers should check Error before reading the Boolean at Results index 0.
            RaiseEvent Catalog_ProductInventory_SetAvailableQuantityCompleted(Me, New Catalog_ProductInventory_SetAvailableQuantityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

End Class
