' Client-side proxy members that call a remote SOAP service for tax amounts, order tax
' calculation, tax class lookup and maintenance, and inch/centimeter conversion. Most operations
' come in three call styles: synchronous, a Begin/End pair, and event-based Async overloads. The
' synchronous form sends its arguments through the base class Invoke and unpacks the returned
' object array. Element 0 of that array is the return value, and the following elements are the
' ByRef parameters in declaration order. The Begin/End pair splits the same exchange around an
' IAsyncResult. The Async overloads route completion through a cached delegate to a private
' handler that raises a typed Completed event. Every operation sends the authentication token and
' then holds, in the caller's variable or the results array, the token the service sent back.
Imports System
Imports GaldeVan
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    ''' <summary>
    ''' Sends the tax record, the taxable amount and the delivery address to the service and returns
    ''' the decimal tax it computes. Only the token is ByRef, so it is the only out value: instance
    ''' and deliveryAddress are sent but never refreshed from the response.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_Tax_TaxAmount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Taxes_Tax_TaxAmount(ByRef token As AuthenticationToken, ByVal instance As Tax, ByVal taxableAmount As Decimal, ByVal deliveryAddress As Address) As Decimal
        ' The argument array must follow the method's parameter order, because the base class maps
        ' these values by position onto the parameters of the method named here.
        Dim results() As Object = Me.Invoke("Taxes_Tax_TaxAmount", New Object() {token, instance, taxableAmount, deliveryAddress})
        ' Index 1 holds the first ByRef parameter as returned by the service, and assigning it
        ' replaces the caller's token variable.
        token = CType(results(1), AuthenticationToken)
        ' Converts the boxed return value at index 0 to Decimal.
        Return CType(results(0), Decimal)
    End Function

    ''' <summary>
    ''' Starts the same request without blocking. The token is ByVal here because the updated token
    ''' can only be read back later through EndTaxes_Tax_TaxAmount, which must receive the
    ''' IAsyncResult returned here.
    ''' </summary>
    Public Function BeginTaxes_Tax_TaxAmount(ByVal token As AuthenticationToken, ByVal instance As Tax, ByVal taxableAmount As Decimal, ByVal deliveryAddress As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Taxes_Tax_TaxAmount", New Object() {token, instance, taxableAmount, deliveryAddress}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Waits for the call started by BeginTaxes_Tax_TaxAmount to finish and unpacks the results
    ''' with the synchronous layout. A failure during the call surfaces from EndInvoke as an
    ''' exception here.
    ''' </summary>
    Public Function EndTaxes_Tax_TaxAmount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Decimal)
    End Function

    ''' <summary>
    ''' Passes Nothing as the user state, which leaves handlers of Taxes_Tax_TaxAmountCompleted no
    ''' per-call value to tell concurrent calls apart.
    ''' </summary>
    Public Overloads Sub Taxes_Tax_TaxAmountAsync(ByVal token As AuthenticationToken, ByVal instance As Tax, ByVal taxableAmount As Decimal, ByVal deliveryAddress As Address)
        Me.Taxes_Tax_TaxAmountAsync(token, instance, taxableAmount, deliveryAddress, Nothing)
    End Sub

    ''' <summary>
    ''' The request runs in the background, and its outcome arrives through
    ''' Taxes_Tax_TaxAmountCompleted instead of a return value. The full results array, including
    ''' the returned token, is handed to the event arguments.
    ''' </summary>
    Public Overloads Sub Taxes_Tax_TaxAmountAsync(ByVal token As AuthenticationToken, ByVal instance As Tax, ByVal taxableAmount As Decimal, ByVal deliveryAddress As Address, ByVal userState As Object)
        ' The completion delegate is created on first use and cached in a field, so later calls
        ' reuse one delegate instance.
        If (Me.Taxes_Tax_TaxAmountOperationCompleted Is Nothing) Then
            Me.Taxes_Tax_TaxAmountOperationCompleted = AddressOf Me.OnTaxes_Tax_TaxAmountOperationCompleted
        End If
        ' userState is handed to the base class and comes back unchanged in the completion
        ' arguments. The base class calls the cached delegate when the exchange ends.
        Me.InvokeAsync("Taxes_Tax_TaxAmount", New Object() {token, instance, taxableAmount, deliveryAddress}, Me.Taxes_Tax_TaxAmountOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' The base class invokes this handler with an InvokeCompletedEventArgs boxed as Object, and
    ''' the handler turns it into this operation's typed event arguments.
    ''' </summary>
    Private Sub OnTaxes_Tax_TaxAmountOperationCompleted(ByVal arg As Object)
        ' Taxes_Tax_TaxAmountCompletedEvent is the hidden delegate field VB keeps for the event.
        ' When no handler is attached it is Nothing, nothing is raised, and the call's result and
        ' any error go unobserved.
        If (Not (Me.Taxes_Tax_TaxAmountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results has the same layout the synchronous form reads: return value at 0, token at
            ' 1. Error and Cancelled are passed along so a handler can tell a failed or cancelled
            ' call from a successful one.
            RaiseEvent Taxes_Tax_TaxAmountCompleted(Me, New Taxes_Tax_TaxAmountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Asks the service to calculate tax for an order and returns its Boolean answer. Because o and
    ''' u are ByRef, on return both caller variables hold the objects deserialized from the
    ''' response, not the ones that were sent. Other references still held to the original objects
    ''' keep their pre-call state.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_Tax_CalculateTaxForOrder", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Taxes_Tax_CalculateTaxForOrder(ByRef token As AuthenticationToken, ByRef o As Order, ByRef u As UserAccount) As Boolean
        ' The array carries three values, token, order and user, in the declared parameter order.
        Dim results() As Object = Me.Invoke("Taxes_Tax_CalculateTaxForOrder", New Object() {token, o, u})
        token = CType(results(1), AuthenticationToken)
        ' Out values follow the ByRef order token, o, u at indexes 1, 2 and 3. For example, a
        ' response of {True, newToken, newOrder, newUser} leaves the caller holding those three
        ' objects and returns True. Reordering the parameters would misalign these casts.
        o = CType(results(2), Order)
        u = CType(results(3), UserAccount)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Order and user are ByVal here. Their replacements come back only through the ByRef
    ''' parameters of EndTaxes_Tax_CalculateTaxForOrder.
    ''' </summary>
    Public Function BeginTaxes_Tax_CalculateTaxForOrder(ByVal token As AuthenticationToken, ByVal o As Order, ByVal u As UserAccount, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Taxes_Tax_CalculateTaxForOrder", New Object() {token, o, u}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Needs the IAsyncResult from BeginTaxes_Tax_CalculateTaxForOrder and repeats the synchronous
    ''' index layout. The caller passes the variables that should receive the updated token, order
    ''' and user.
    ''' </summary>
    Public Function EndTaxes_Tax_CalculateTaxForOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef o As Order, ByRef u As UserAccount) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        o = CType(results(2), Order)
        u = CType(results(3), UserAccount)
        Return CType(results(0), Boolean)
    End Function

    Public Overloads Sub Taxes_Tax_CalculateTaxForOrderAsync(ByVal token As AuthenticationToken, ByVal o As Order, ByVal u As UserAccount)
        Me.Taxes_Tax_CalculateTaxForOrderAsync(token, o, u, Nothing)
    End Sub

    ''' <summary>
    ''' This form cannot hand back the replaced order and user through parameters. They stay in the
    ''' Results array given to the Completed event arguments, at indexes 2 and 3.
    ''' </summary>
    Public Overloads Sub Taxes_Tax_CalculateTaxForOrderAsync(ByVal token As AuthenticationToken, ByVal o As Order, ByVal u As UserAccount, ByVal userState As Object)
        If (Me.Taxes_Tax_CalculateTaxForOrderOperationCompleted Is Nothing) Then
            Me.Taxes_Tax_CalculateTaxForOrderOperationCompleted = AddressOf Me.OnTaxes_Tax_CalculateTaxForOrderOperationCompleted
        End If
        Me.InvokeAsync("Taxes_Tax_CalculateTaxForOrder", New Object() {token, o, u}, Me.Taxes_Tax_CalculateTaxForOrderOperationCompleted, userState)
    End Sub

    Private Sub OnTaxes_Tax_CalculateTaxForOrderOperationCompleted(ByVal arg As Object)
        ' Raised only when a handler is attached; otherwise the completed call's results,
        ' including the updated order and user, are discarded.
        If (Not (Me.Taxes_Tax_CalculateTaxForOrderCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Taxes_Tax_CalculateTaxForOrderCompleted(Me, New Taxes_Tax_CalculateTaxForOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Looks up one tax class by its bvin string and returns the deserialized TaxClass. bvin is
    ''' ByVal, so it is only sent and never read back.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_TaxClass_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Taxes_TaxClass_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As TaxClass
        ' A two-element argument array, token then bvin, matching the declared parameter order.
        Dim results() As Object = Me.Invoke("Taxes_TaxClass_FindByBvin", New Object() {token, bvin})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), TaxClass)
    End Function

    ''' <summary>
    ''' Non-blocking start of the lookup; the TaxClass and the refreshed token are only available
    ''' later from EndTaxes_TaxClass_FindByBvin.
    ''' </summary>
    Public Function BeginTaxes_TaxClass_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Taxes_TaxClass_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Unpacks the same two-element result layout as the synchronous lookup.
    ''' </summary>
    Public Function EndTaxes_TaxClass_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As TaxClass
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), TaxClass)
    End Function

    Public Overloads Sub Taxes_TaxClass_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Taxes_TaxClass_FindByBvinAsync(token, bvin, Nothing)
    End Sub

    ''' <summary>
    ''' One cached delegate per operation means completions of this operation always reach
    ''' OnTaxes_TaxClass_FindByBvinOperationCompleted, however many calls are pending.
    ''' </summary>
    Public Overloads Sub Taxes_TaxClass_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Taxes_TaxClass_FindByBvinOperationCompleted Is Nothing) Then
            Me.Taxes_TaxClass_FindByBvinOperationCompleted = AddressOf Me.OnTaxes_TaxClass_FindByBvinOperationCompleted
        End If
        Me.InvokeAsync("Taxes_TaxClass_FindByBvin", New Object() {token, bvin}, Me.Taxes_TaxClass_FindByBvinOperationCompleted, userState)
    End Sub

    Private Sub OnTaxes_TaxClass_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Taxes_TaxClass_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The TaxClass result stays at index 0 of Results, to be read through the typed event
            ' arguments.
            RaiseEvent Taxes_TaxClass_FindByBvinCompleted(Me, New Taxes_TaxClass_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Sends a tax class for insertion and returns the service's Boolean outcome. t is ByVal and
    ''' only indexes 0 and 1 are read, so nothing the service returns is copied into the caller's
    ''' object.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_TaxClass_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Taxes_TaxClass_Insert(ByRef token As AuthenticationToken, ByVal t As TaxClass) As Boolean
        ' The string passed to Invoke must equal this method's own name, because the base class
        ' finds the method's SOAP metadata by that name.
        Dim results() As Object = Me.Invoke("Taxes_TaxClass_Insert", New Object() {token, t})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    Public Function BeginTaxes_TaxClass_Insert(ByVal token As AuthenticationToken, ByVal t As TaxClass, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Taxes_TaxClass_Insert", New Object() {token, t}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Pairs with BeginTaxes_TaxClass_Insert; the insert outcome is read from index 0 only after
    ''' the call has completed.
    ''' </summary>
    Public Function EndTaxes_TaxClass_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    Public Overloads Sub Taxes_TaxClass_InsertAsync(ByVal token As AuthenticationToken, ByVal t As TaxClass)
        Me.Taxes_TaxClass_InsertAsync(token, t, Nothing)
    End Sub

    ''' <summary>
    ''' Same lazy delegate caching as the other Async overloads; the insert outcome reaches handlers
    ''' of Taxes_TaxClass_InsertCompleted.
    ''' </summary>
    Public Overloads Sub Taxes_TaxClass_InsertAsync(ByVal token As AuthenticationToken, ByVal t As TaxClass, ByVal userState As Object)
        If (Me.Taxes_TaxClass_InsertOperationCompleted Is Nothing) Then
            Me.Taxes_TaxClass_InsertOperationCompleted = AddressOf Me.OnTaxes_TaxClass_InsertOperationCompleted
        End If
        Me.InvokeAsync("Taxes_TaxClass_Insert", New Object() {token, t}, Me.Taxes_TaxClass_InsertOperationCompleted, userState)
    End Sub

    Private Sub OnTaxes_TaxClass_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Taxes_TaxClass_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Taxes_TaxClass_InsertCompleted(Me, New Taxes_TaxClass_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Same exchange shape as insert, differing only in the operation name used in the SOAP action
    ''' and in the Invoke call. The two must stay in step.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_TaxClass_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Taxes_TaxClass_Update(ByRef token As AuthenticationToken, ByVal t As TaxClass) As Boolean
        ' The tax class is serialized as sent. The returned Boolean is the only indication of the
        ' service's outcome, and t is not refreshed.
        Dim results() As Object = Me.Invoke("Taxes_TaxClass_Update", New Object() {token, t})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    Public Function BeginTaxes_TaxClass_Update(ByVal token As AuthenticationToken, ByVal t As TaxClass, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Taxes_TaxClass_Update", New Object() {token, t}, callback, asyncState)
    End Function

    Public Function EndTaxes_TaxClass_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    Public Overloads Sub Taxes_TaxClass_UpdateAsync(ByVal token As AuthenticationToken, ByVal t As TaxClass)
        Me.Taxes_TaxClass_UpdateAsync(token, t, Nothing)
    End Sub

    ''' <summary>
    ''' userState can be any object and is returned unchanged, so callers running several updates
    ''' can pass the TaxClass itself to match completions.
    ''' </summary>
    Public Overloads Sub Taxes_TaxClass_UpdateAsync(ByVal token As AuthenticationToken, ByVal t As TaxClass, ByVal userState As Object)
        If (Me.Taxes_TaxClass_UpdateOperationCompleted Is Nothing) Then
            Me.Taxes_TaxClass_UpdateOperationCompleted = AddressOf Me.OnTaxes_TaxClass_UpdateOperationCompleted
        End If
        Me.InvokeAsync("Taxes_TaxClass_Update", New Object() {token, t}, Me.Taxes_TaxClass_UpdateOperationCompleted, userState)
    End Sub

    Private Sub OnTaxes_TaxClass_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Taxes_TaxClass_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Taxes_TaxClass_UpdateCompleted(Me, New Taxes_TaxClass_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Deletes by bvin and returns the service's Boolean as is. No local check is made on bvin
    ''' before it is sent.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_TaxClass_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Taxes_TaxClass_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' The same two-element layout as FindByBvin, though the result at index 0 is a Boolean
        ' rather than a TaxClass.
        Dim results() As Object = Me.Invoke("Taxes_TaxClass_Delete", New Object() {token, bvin})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    Public Function BeginTaxes_TaxClass_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Taxes_TaxClass_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function

    Public Function EndTaxes_TaxClass_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    Public Overloads Sub Taxes_TaxClass_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Taxes_TaxClass_DeleteAsync(token, bvin, Nothing)
    End Sub

    ''' <summary>
    ''' Completion is reported through Taxes_TaxClass_DeleteCompleted; the Boolean outcome sits at
    ''' index 0 of the event's Results.
    ''' </summary>
    Public Overloads Sub Taxes_TaxClass_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Taxes_TaxClass_DeleteOperationCompleted Is Nothing) Then
            Me.Taxes_TaxClass_DeleteOperationCompleted = AddressOf Me.OnTaxes_TaxClass_DeleteOperationCompleted
        End If
        Me.InvokeAsync("Taxes_TaxClass_Delete", New Object() {token, bvin}, Me.Taxes_TaxClass_DeleteOperationCompleted, userState)
    End Sub

    Private Sub OnTaxes_TaxClass_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Taxes_TaxClass_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Taxes_TaxClass_DeleteCompleted(Me, New Taxes_TaxClass_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Takes only the token and returns the tax classes as an array converted from the response
    ''' element, so callers see whatever count the service sent.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_TaxClass_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Taxes_TaxClass_FindAll(ByRef token As AuthenticationToken) As TaxClass()
        ' A one-element argument array: even with no operation data, the token still travels in
        ' and back out.
        Dim results() As Object = Me.Invoke("Taxes_TaxClass_FindAll", New Object() {token})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), TaxClass())
    End Function

    ''' <summary>
    ''' The only inputs besides the callback and state are the token, which is ByVal here and
    ''' refreshed later through EndTaxes_Tax_ClassFindAll's counterpart EndTaxes_TaxClass_FindAll.
    ''' </summary>
    Public Function BeginTaxes_TaxClass_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Taxes_TaxClass_FindAll", New Object() {token}, callback, asyncState)
    End Function

    Public Function EndTaxes_TaxClass_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As TaxClass()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        ' Converts index 0 to a TaxClass array, the same conversion the synchronous form applies.
        Return CType(results(0), TaxClass())
    End Function

    Public Overloads Sub Taxes_TaxClass_FindAllAsync(ByVal token As AuthenticationToken)
        Me.Taxes_TaxClass_FindAllAsync(token, Nothing)
    End Sub

    ''' <summary>
    ''' Delivers the tax class array to Taxes_TaxClass_FindAllCompleted handlers through Results,
    ''' using the same cached-delegate pattern.
    ''' </summary>
    Public Overloads Sub Taxes_TaxClass_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Taxes_TaxClass_FindAllOperationCompleted Is Nothing) Then
            Me.Taxes_TaxClass_FindAllOperationCompleted = AddressOf Me.OnTaxes_TaxClass_FindAllOperationCompleted
        End If
        Me.InvokeAsync("Taxes_TaxClass_FindAll", New Object() {token}, Me.Taxes_TaxClass_FindAllOperationCompleted, userState)
    End Sub

    Private Sub OnTaxes_TaxClass_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Taxes_TaxClass_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Taxes_TaxClass_FindAllCompleted(Me, New Taxes_TaxClass_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The action string is split with &amp; only for line length. The concatenation is a
    ''' compile-time constant and must end with the same operation name that is passed to Invoke.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Conversions_Inches" & _
        "ToCentimeters", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Utilities_Conversions_InchesToCentimeters(ByRef token As AuthenticationToken, ByVal inches As Decimal) As Decimal
        ' Example: inches = 10 is boxed as Decimal 10 into {token, 10D}. The unit conversion
        ' itself happens on the service, and the converted value comes back at index 0.
        Dim results() As Object = Me.Invoke("Utilities_Conversions_InchesToCentimeters", New Object() {token, inches})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Decimal)
    End Function

    ''' <summary>
    ''' Starts the conversion request; the Decimal result is read later by
    ''' EndUtilities_Conversions_InchesToCentimeters.
    ''' </summary>
    Public Function BeginUtilities_Conversions_InchesToCentimeters(ByVal token As AuthenticationToken, ByVal inches As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_Conversions_InchesToCentimeters", New Object() {token, inches}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns the converted value from index 0 and writes the refreshed token from index 1 into
    ''' the caller's variable.
    ''' </summary>
    Public Function EndUtilities_Conversions_InchesToCentimeters(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Decimal)
    End Function

    Public Overloads Sub Utilities_Conversions_InchesToCentimetersAsync(ByVal token As AuthenticationToken, ByVal inches As Decimal)
        Me.Utilities_Conversions_InchesToCentimetersAsync(token, inches, Nothing)
    End Sub

    ''' <summary>
    ''' Each conversion requested this way arrives through
    ''' Utilities_Conversions_InchesToCentimetersCompleted, with userState identifying which request
    ''' it answers.
    ''' </summary>
    Public Overloads Sub Utilities_Conversions_InchesToCentimetersAsync(ByVal token As AuthenticationToken, ByVal inches As Decimal, ByVal userState As Object)
        If (Me.Utilities_Conversions_InchesToCentimetersOperationCompleted Is Nothing) Then
            Me.Utilities_Conversions_InchesToCentimetersOperationCompleted = AddressOf Me.OnUtilities_Conversions_InchesToCentimetersOperationCompleted
        End If
        Me.InvokeAsync("Utilities_Conversions_InchesToCentimeters", New Object() {token, inches}, Me.Utilities_Conversions_InchesToCentimetersOperationCompleted, userState)
    End Sub

    Private Sub OnUtilities_Conversions_InchesToCentimetersOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Conversions_InchesToCentimetersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The converted Decimal is at index 0 of the Results handed to the typed arguments.
            RaiseEvent Utilities_Conversions_InchesToCentimetersCompleted(Me, New Utilities_Conversions_InchesToCentimetersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Inverse of Utilities_Conversions_InchesToCentimeters: sends a centimeter value and returns
    ''' the service's inch value. Like every member here it is a remote call, so even this simple
    ''' conversion costs a network round trip.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Conversions_Centi" & _
        "metersToInches", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Utilities_Conversions_CentimetersToInches(ByRef token As AuthenticationToken, ByVal centimeters As Decimal) As Decimal
        ' Example: centimeters = 25 travels as {token, 25D}, and only the service decides the
        ' returned value.
        Dim results() As Object = Me.Invoke("Utilities_Conversions_CentimetersToInches", New Object() {token, centimeters})
        ' As with the other operations, the token echoed at index 1 replaces the caller's variable
        ' before the result is returned.
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Decimal)
    End Function

End Class
