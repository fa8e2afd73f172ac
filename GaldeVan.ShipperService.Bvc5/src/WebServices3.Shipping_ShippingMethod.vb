' Exposes the shipping-method operations of a remote SOAP web service as client calls on a
' SoapHttpClientProtocol proxy: insert, update, delete, list all, and check, set, get or remove
' custom properties. Each operation comes as a blocking call through Invoke, a Begin/End pair
' using the IAsyncResult pattern, or an event-based form through InvokeAsync, though Insert
' appears only in the Begin/End and event-based forms. In every form the AuthenticationToken goes
' first in the argument array. The blocking and End forms read a response array whose element 0 is
' the return value and whose element 1 is the token the service sent back, which they write into
' the caller's ByRef variable. The event-based forms keep one completion delegate field per
' operation, created on first use, and a private handler that raises the matching Completed event.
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
    Public Function BeginShipping_ShippingMethod_Insert(ByVal token As AuthenticationToken, ByVal m As ShippingMethod, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' BeginInvoke returns at once. The call is finished by passing the returned IAsyncResult
        ' to EndShipping_ShippingMethod_Insert, and callback, if not Nothing, runs when the
        ' response arrives. The base class reads the request's element names and SOAP action from
        ' the metadata of the class method named by this string. The array order must therefore
        ' match that method's parameter order.
        Return Me.BeginInvoke("Shipping_ShippingMethod_Insert", New Object() {token, m}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingMethod_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the call has not finished yet. It rethrows any exception raised
        ' during the call, such as a SOAP fault, so the two lines after it run only on success.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Element 1 holds the token as the service returned it. The Begin method took the token by
        ' value, so this ByRef assignment is the only way the caller's variable receives the
        ' refreshed token for its next call.
        token = CType(results(1),AuthenticationToken)
        ' Element 0 is the operation's Boolean result. For example, a response of {True, t2}
        ' returns True and leaves the caller's token set to t2. Under Option Strict Off, CType of
        ' a Nothing element gives False instead of throwing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_InsertAsync(ByVal token As AuthenticationToken, ByVal m As ShippingMethod)
        ' Passes Nothing as userState, so the completion event carries no caller-supplied object.
        ' That leaves handlers no way to tell overlapping Insert calls apart and gives no distinct
        ' key to pass to CancelAsync.
        Me.Shipping_ShippingMethod_InsertAsync(token, m, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_InsertAsync(ByVal token As AuthenticationToken, ByVal m As ShippingMethod, ByVal userState As Object)
        ' The delegate is created on the first event-based Insert call and stored in the class
        ' field. Later calls reuse that same delegate instead of allocating a new one each time.
        If (Me.Shipping_ShippingMethod_InsertOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingMethod_InsertOperationCompleted = AddressOf Me.OnShipping_ShippingMethod_InsertOperationCompleted
        End If
        ' InvokeAsync returns immediately. When the response arrives, the base class calls the
        ' stored delegate with an InvokeCompletedEventArgs and posts it through the
        ' synchronization context captured here, so a call started on a UI thread completes on
        ' that thread.
        Me.InvokeAsync("Shipping_ShippingMethod_Insert", New Object() {token, m}, Me.Shipping_ShippingMethod_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingMethod_InsertOperationCompleted(ByVal arg As Object)
        ' InsertCompletedEvent is the hidden backing field Visual Basic creates for the
        ' Shipping_ShippingMethod_InsertCompleted event, and it is Nothing while no handler is
        ' attached. In that case nothing is raised, and the response, including any error, goes
        ' unreported.
        If (Not (Me.Shipping_ShippingMethod_InsertCompletedEvent) Is Nothing) Then
            ' The cast exposes Results, Error, Cancelled and UserState from the untyped argument
            ' the base class passes to the completion delegate.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is forwarded whole, with the return value at index 0 and the token at index
            ' 1. Handlers should check Error and Cancelled first, because after a failed or
            ' cancelled call Results may not hold a response.
            RaiseEvent Shipping_ShippingMethod_InsertCompleted(Me, New Shipping_ShippingMethod_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingMet"& _ 
        "hod_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingMethod_Update(ByRef token As AuthenticationToken, ByVal m As ShippingMethod) As Boolean
        ' Invoke blocks the calling thread until the service answers and throws on a SOAP fault or
        ' transport failure. If it throws, the assignment below never runs and the caller's ByRef
        ' token keeps its old value.
        Dim results() As Object = Me.Invoke("Shipping_ShippingMethod_Update", New Object() {token, m})
        ' Copies the token the service returned for this update back through ByRef, so the
        ' caller's next request carries it.
        token = CType(results(1),AuthenticationToken)
        ' A False here is the service's own answer for the update and is distinct from the
        ' exception thrown on a fault.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_ShippingMethod_Update(ByVal token As AuthenticationToken, ByVal m As ShippingMethod, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Unlike the blocking form, token goes in by value. The updated token and any exception
        ' become available only when EndShipping_ShippingMethod_Update is called with this
        ' IAsyncResult, so each Begin call needs a matching End call.
        Return Me.BeginInvoke("Shipping_ShippingMethod_Update", New Object() {token, m}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingMethod_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Uses the same layout as the blocking form: index 1 is the token and index 0 the Boolean
        ' result.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_UpdateAsync(ByVal token As AuthenticationToken, ByVal m As ShippingMethod)
        Me.Shipping_ShippingMethod_UpdateAsync(token, m, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_UpdateAsync(ByVal token As AuthenticationToken, ByVal m As ShippingMethod, ByVal userState As Object)
        ' Each operation keeps its own delegate field, so completions of different operations are
        ' routed to their own Completed events and never cross.
        If (Me.Shipping_ShippingMethod_UpdateOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingMethod_UpdateOperationCompleted = AddressOf Me.OnShipping_ShippingMethod_UpdateOperationCompleted
        End If
        ' Update's arguments are packed in the same order as in the blocking and Begin forms.
        ' Changing the order in only one form would send mismatched elements from that form alone.
        Me.InvokeAsync("Shipping_ShippingMethod_Update", New Object() {token, m}, Me.Shipping_ShippingMethod_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingMethod_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Shipping_ShippingMethod_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' UserState is the object given to the three-argument UpdateAsync, returned unchanged
            ' so the handler can match this completion to its request.
            RaiseEvent Shipping_ShippingMethod_UpdateCompleted(Me, New Shipping_ShippingMethod_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingMet"& _ 
        "hod_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingMethod_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Delete identifies the shipping method by its bvin string rather than a whole
        ' ShippingMethod, so the request carries only the token and that identifier.
        Dim results() As Object = Me.Invoke("Shipping_ShippingMethod_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' As with the other Boolean operations, a Nothing element converts to False here instead
        ' of throwing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_ShippingMethod_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The callback for BeginInvoke is not marshalled to the caller's synchronization context.
        ' Code that touches UI state from it must marshal back itself.
        Return Me.BeginInvoke("Shipping_ShippingMethod_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingMethod_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Returns the token from index 1 through ByRef, exactly as the blocking Delete does.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Shipping_ShippingMethod_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Shipping_ShippingMethod_DeleteOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingMethod_DeleteOperationCompleted = AddressOf Me.OnShipping_ShippingMethod_DeleteOperationCompleted
        End If
        ' bvin is the second array element, matching the parameter order of the Delete operation.
        Me.InvokeAsync("Shipping_ShippingMethod_Delete", New Object() {token, bvin}, Me.Shipping_ShippingMethod_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingMethod_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Shipping_ShippingMethod_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The handler runs on the context captured by DeleteAsync and receives the
            ' Delete-specific event-args type built from the same four values.
            RaiseEvent Shipping_ShippingMethod_DeleteCompleted(Me, New Shipping_ShippingMethod_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingMet"& _ 
        "hod_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingMethod_FindAll(ByRef token As AuthenticationToken) As ShippingMethod()
        ' FindAll sends only the token and no filter, so every shipping method the service chooses
        ' to return arrives in one response.
        Dim results() As Object = Me.Invoke("Shipping_ShippingMethod_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' If the service returned no array, CType yields Nothing rather than an empty array.
        ' Callers should check for Nothing before iterating.
        Return CType(results(0),ShippingMethod())
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_ShippingMethod_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The argument array has a single element, since FindAll takes no parameter besides the
        ' token.
        Return Me.BeginInvoke("Shipping_ShippingMethod_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingMethod_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingMethod()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The same Nothing-versus-empty rule as in the blocking form applies to this array.
        Return CType(results(0),ShippingMethod())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_FindAllAsync(ByVal token As AuthenticationToken)
        Me.Shipping_ShippingMethod_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Shipping_ShippingMethod_FindAllOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingMethod_FindAllOperationCompleted = AddressOf Me.OnShipping_ShippingMethod_FindAllOperationCompleted
        End If
        ' The single-element array must match the one used by the blocking and Begin forms.
        Me.InvokeAsync("Shipping_ShippingMethod_FindAll", New Object() {token}, Me.Shipping_ShippingMethod_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingMethod_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Shipping_ShippingMethod_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw Results array is forwarded, so the ShippingMethod array still sits untyped
            ' at index 0 and has not been cast here.
            RaiseEvent Shipping_ShippingMethod_FindAllCompleted(Me, New Shipping_ShippingMethod_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingMet"& _ 
        "hod_CustomPropertyExists", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingMethod_CustomPropertyExists(ByRef token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal propertyKey As String) As Boolean
        ' Sends the ShippingMethod instance itself, then devId and propertyKey, so the whole
        ' object is serialized into the request rather than an identifier as in Delete. The
        ' Boolean answer comes back at index 0.
        Dim results() As Object = Me.Invoke("Shipping_ShippingMethod_CustomPropertyExists", New Object() {token, instance, devId, propertyKey})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_ShippingMethod_CustomPropertyExists(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal propertyKey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only the four operation arguments go into the request array. Callback and asyncState
        ' stay on the client and are never sent to the service.
        Return Me.BeginInvoke("Shipping_ShippingMethod_CustomPropertyExists", New Object() {token, instance, devId, propertyKey}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingMethod_CustomPropertyExists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Hands back the token returned with the existence check, as the blocking form does.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_CustomPropertyExistsAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal propertyKey As String)
        Me.Shipping_ShippingMethod_CustomPropertyExistsAsync(token, instance, devId, propertyKey, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_CustomPropertyExistsAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal propertyKey As String, ByVal userState As Object)
        If (Me.Shipping_ShippingMethod_CustomPropertyExistsOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingMethod_CustomPropertyExistsOperationCompleted = AddressOf Me.OnShipping_ShippingMethod_CustomPropertyExistsOperationCompleted
        End If
        ' userState plays the same role as asyncState in the Begin form: it is returned untouched
        ' on completion and never sent to the service.
        Me.InvokeAsync("Shipping_ShippingMethod_CustomPropertyExists", New Object() {token, instance, devId, propertyKey}, Me.Shipping_ShippingMethod_CustomPropertyExistsOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingMethod_CustomPropertyExistsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Shipping_ShippingMethod_CustomPropertyExistsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the CustomPropertyExists event with the unconverted results, error,
            ' cancellation flag and user state.
            RaiseEvent Shipping_ShippingMethod_CustomPropertyExistsCompleted(Me, New Shipping_ShippingMethod_CustomPropertyExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingMet"& _ 
        "hod_CustomPropertySet", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingMethod_CustomPropertySet(ByRef token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal key As String, ByVal value As String) As Boolean
        ' Five values go out, in this order: token, instance, devId, key and value. The base class
        ' matches elements to the operation's parameters by position, so reordering them sends key
        ' and value into each other's slots.
        Dim results() As Object = Me.Invoke("Shipping_ShippingMethod_CustomPropertySet", New Object() {token, instance, devId, key, value})
        token = CType(results(1),AuthenticationToken)
        ' Returns the Boolean outcome of the set as the service reports it, after the token has
        ' been copied back.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_ShippingMethod_CustomPropertySet(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal key As String, ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of CustomPropertySet, carrying the same five-element array.
        Return Me.BeginInvoke("Shipping_ShippingMethod_CustomPropertySet", New Object() {token, instance, devId, key, value}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingMethod_CustomPropertySet(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 is still the token, even though this operation has more arguments than the
        ' others.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_CustomPropertySetAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal key As String, ByVal value As String)
        Me.Shipping_ShippingMethod_CustomPropertySetAsync(token, instance, devId, key, value, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_CustomPropertySetAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal key As String, ByVal value As String, ByVal userState As Object)
        If (Me.Shipping_ShippingMethod_CustomPropertySetOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingMethod_CustomPropertySetOperationCompleted = AddressOf Me.OnShipping_ShippingMethod_CustomPropertySetOperationCompleted
        End If
        ' The argument order here must stay identical to the blocking and Begin forms of
        ' CustomPropertySet.
        Me.InvokeAsync("Shipping_ShippingMethod_CustomPropertySet", New Object() {token, instance, devId, key, value}, Me.Shipping_ShippingMethod_CustomPropertySetOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingMethod_CustomPropertySetOperationCompleted(ByVal arg As Object)
        If (Not (Me.Shipping_ShippingMethod_CustomPropertySetCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards the CustomPropertySet completion only when a handler is attached.
            RaiseEvent Shipping_ShippingMethod_CustomPropertySetCompleted(Me, New Shipping_ShippingMethod_CustomPropertySetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingMet"& _ 
        "hod_CustomPropertyGet", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingMethod_CustomPropertyGet(ByRef token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal key As String) As String
        ' The request has the same shape as CustomPropertyExists, with token, instance, devId and
        ' key. The reply at index 0 is a String rather than a Boolean.
        Dim results() As Object = Me.Invoke("Shipping_ShippingMethod_CustomPropertyGet", New Object() {token, instance, devId, key})
        token = CType(results(1),AuthenticationToken)
        ' CType of a Nothing element to String yields Nothing, so an absent value comes back as
        ' Nothing rather than an empty string.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_ShippingMethod_CustomPropertyGet(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of CustomPropertyGet. The String result is collected by
        ' EndShipping_ShippingMethod_CustomPropertyGet.
        Return Me.BeginInvoke("Shipping_ShippingMethod_CustomPropertyGet", New Object() {token, instance, devId, key}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingMethod_CustomPropertyGet(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The same Nothing rule as the blocking form applies to this String result.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_CustomPropertyGetAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal key As String)
        Me.Shipping_ShippingMethod_CustomPropertyGetAsync(token, instance, devId, key, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_CustomPropertyGetAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal key As String, ByVal userState As Object)
        If (Me.Shipping_ShippingMethod_CustomPropertyGetOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingMethod_CustomPropertyGetOperationCompleted = AddressOf Me.OnShipping_ShippingMethod_CustomPropertyGetOperationCompleted
        End If
        ' The four-element array matches the blocking form. The String result reaches handlers
        ' inside Results, not as a typed value.
        Me.InvokeAsync("Shipping_ShippingMethod_CustomPropertyGet", New Object() {token, instance, devId, key}, Me.Shipping_ShippingMethod_CustomPropertyGetOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingMethod_CustomPropertyGetOperationCompleted(ByVal arg As Object)
        If (Not (Me.Shipping_ShippingMethod_CustomPropertyGetCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the CustomPropertyGet event with the forwarded completion values.
            RaiseEvent Shipping_ShippingMethod_CustomPropertyGetCompleted(Me, New Shipping_ShippingMethod_CustomPropertyGetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingMet"& _ 
        "hod_CustomPropertyRemove", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingMethod_CustomPropertyRemove(ByRef token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal key As String) As Boolean
        ' Remove sends the same four values as Get, in the same order, and the service answers
        ' with a Boolean at index 0.
        Dim results() As Object = Me.Invoke("Shipping_ShippingMethod_CustomPropertyRemove", New Object() {token, instance, devId, key})
        token = CType(results(1),AuthenticationToken)
        ' As elsewhere, a Nothing element converts to False rather than throwing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_ShippingMethod_CustomPropertyRemove(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of CustomPropertyRemove. Only the four operation arguments go on the wire.
        Return Me.BeginInvoke("Shipping_ShippingMethod_CustomPropertyRemove", New Object() {token, instance, devId, key}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingMethod_CustomPropertyRemove(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the Boolean result of the remove after the token has been copied back through
        ' ByRef.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_CustomPropertyRemoveAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal key As String)
        Me.Shipping_ShippingMethod_CustomPropertyRemoveAsync(token, instance, devId, key, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_CustomPropertyRemoveAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal devId As String, ByVal key As String, ByVal userState As Object)
        If (Me.Shipping_ShippingMethod_CustomPropertyRemoveOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingMethod_CustomPropertyRemoveOperationCompleted = AddressOf Me.OnShipping_ShippingMethod_CustomPropertyRemoveOperationCompleted
        End If
        ' Starts the event-based remove using the delegate cached in the field above.
        Me.InvokeAsync("Shipping_ShippingMethod_CustomPropertyRemove", New Object() {token, instance, devId, key}, Me.Shipping_ShippingMethod_CustomPropertyRemoveOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingMethod_CustomPropertyRemoveOperationCompleted(ByVal arg As Object)
        If (Not (Me.Shipping_ShippingMethod_CustomPropertyRemoveCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the CustomPropertyRemove event. As with every handler in this class, a call
            ' with no subscriber produces no notification at all.
            RaiseEvent Shipping_ShippingMethod_CustomPropertyRemoveCompleted(Me, New Shipping_ShippingMethod_CustomPropertyRemoveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
