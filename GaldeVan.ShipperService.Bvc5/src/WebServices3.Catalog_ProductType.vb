' Wraps the catalog product-type operations of a remote SOAP service, and offers each operation in
' four forms that share one wire description: a blocking call, a Begin/End pair, and an
' event-based Async call with its private completion handler. Every form sends the same object
' array in the same order, with the authentication token first. Every result array puts the return
' value at index 0 and the token sent back by the service at index 1. The Begin, End and Async
' methods pass only the operation name, so the framework finds the SOAP binding on the synchronous
' method of that name. Each Async path caches a completion delegate in a field and raises its
' per-operation event only when a handler is attached.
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
    ''' The action string and namespaces must match the service contract exactly. With Literal use
    ''' and Wrapped style, token and bvin are serialized inside one request element named for the
    ''' operation. Every Delete form that passes the name "Catalog_ProductType_Delete" relies on
    ''' this attribute, so renaming this function breaks its Begin, End and Async forms too.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType" & _ 
        "_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Blocks until the response arrives. A SOAP fault or transport error is thrown here,
        ' before the token is reassigned, so after a failed call the caller's token variable is
        ' left as it was.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_Delete", New Object() {token, bvin})
        ' Index 1 holds the ByRef token that the service sends back. Writing it into the caller's
        ' variable lets the next call reuse the refreshed token.
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the operation's return value. Under Option Strict Off this is a late-bound
        ' conversion, so a Nothing value becomes False rather than raising an error.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking. The token is passed ByVal here because the updated
    ''' token is only available from EndCatalog_ProductType_Delete, which must be called with the
    ''' IAsyncResult returned here.
    ''' </summary>
    Public Function BeginCatalog_ProductType_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductType_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductType_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the request started by the Begin call if it has not finished yet, and rethrows
        ' any error it hit. A failed call therefore also skips the token update below.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The result layout is the same as in the blocking call: the token is at index 1 and the
        ' return value at index 0.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes no user state. Completion events from several overlapping Delete calls on this
    ''' instance then carry no value that tells them apart.
    ''' </summary>
    Public Overloads Sub Catalog_ProductType_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_ProductType_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' A non-null userState is the key the framework uses to track this pending call. Reusing one
    ''' that is still pending on the same instance makes InvokeAsync throw.
    ''' </summary>
    Public Overloads Sub Catalog_ProductType_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate is created once and stored in a field. Later calls reuse the
        ' same delegate, and every Delete completion goes through the same handler.
        If (Me.Catalog_ProductType_DeleteOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_DeleteOperationCompleted = AddressOf Me.OnCatalog_ProductType_DeleteOperationCompleted
        End If
        ' Errors are not thrown here. They reach the handler in the Error property of its
        ' arguments, and the handler is posted through the synchronization context that was
        ' current when this call was made.
        Me.InvokeAsync("Catalog_ProductType_Delete", New Object() {token, bvin}, Me.Catalog_ProductType_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once for each finished, failed or cancelled Async call and turns the framework's
    ''' untyped argument into the typed Delete event.
    ''' </summary>
    Private Sub OnCatalog_ProductType_DeleteOperationCompleted(ByVal arg As Object)
        ' If nothing subscribes, the result is dropped without notice, together with any refreshed
        ' token or error.
        If (Not (Me.Catalog_ProductType_DeleteCompletedEvent) Is Nothing) Then
            ' The framework passes this callback an InvokeCompletedEventArgs. Its Results array
            ' has the same layout as the blocking call's result, with the return value first and
            ' the token second.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes Results, Error, Cancelled and UserState through unchanged, so a subscriber
            ' must check Error before it reads the results.
            RaiseEvent Catalog_ProductType_DeleteCompleted(Me, New Catalog_ProductType_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same SOAP binding scheme as Delete. Only the action suffix and the operation name differ,
    ''' and they must stay equal to the function name below.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType" & _ 
        "_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductType
        ' The array order token, bvin must match this function's parameter order, because the
        ' framework pairs the array elements with the declared parameters by position.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' A reference conversion: when index 0 is Nothing, the function returns Nothing instead of
        ' throwing, so callers must check for it before use.
        Return CType(results(0),ProductType)
    End Function
    
    ''' <summary>
    ''' Same Begin pattern as Delete. The caller must later pass the returned IAsyncResult to
    ''' EndCatalog_ProductType_FindByBvin to get the ProductType and the new token.
    ''' </summary>
    Public Function BeginCatalog_ProductType_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductType_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductType_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductType
        ' EndInvoke may be called only once for each IAsyncResult. It returns the same two-element
        ' array that the blocking call gets.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductType)
    End Function
    
    ''' <summary>
    ''' Overload without user state. It forwards Nothing as the tracking key.
    ''' </summary>
    Public Overloads Sub Catalog_ProductType_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_ProductType_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductType_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily creates the FindByBvin completion delegate on first use, so the handler is shared
        ' by all FindByBvin Async calls on this instance.
        If (Me.Catalog_ProductType_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductType_FindByBvinOperationCompleted
        End If
        ' Returns at once. The ProductType and the refreshed token arrive only in the event
        ' arguments' Results, at indexes 0 and 1.
        Me.InvokeAsync("Catalog_ProductType_FindByBvin", New Object() {token, bvin}, Me.Catalog_ProductType_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductType_FindByBvinOperationCompleted(ByVal arg As Object)
        ' A null event means no handler is attached. The finished lookup is then discarded.
        If (Not (Me.Catalog_ProductType_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductType_FindByBvinCompleted(Me, New Catalog_ProductType_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binds the available-properties lookup. Like the other lookups here, it sends a token and a
    ''' single bvin.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType" & _ 
        "_FindAvailablePropertiesForType", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_FindAvailablePropertiesForType(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductProperty()
        ' Sends token and bvin. The response is deserialized into an array of ProductProperty.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_FindAvailablePropertiesForType", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Casting index 0 to ProductProperty() is a reference conversion. It fails at run time if
        ' the deserialized value has any other type, and yields Nothing if index 0 is Nothing.
        Return CType(results(0),ProductProperty())
    End Function
    
    ''' <summary>
    ''' Non-blocking start. The matching End method below returns the property array and hands back
    ''' the token.
    ''' </summary>
    Public Function BeginCatalog_ProductType_FindAvailablePropertiesForType(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductType_FindAvailablePropertiesForType", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductType_FindAvailablePropertiesForType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductProperty()
        ' Rethrows any error from the request. The casts below therefore run only on a successful
        ' response.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductProperty())
    End Function
    
    ''' <summary>
    ''' Forwards to the overload below with Nothing as user state.
    ''' </summary>
    Public Overloads Sub Catalog_ProductType_FindAvailablePropertiesForTypeAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_ProductType_FindAvailablePropertiesForTypeAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductType_FindAvailablePropertiesForTypeAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Caches the completion delegate so it is built only once per instance.
        If (Me.Catalog_ProductType_FindAvailablePropertiesForTypeOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_FindAvailablePropertiesForTypeOperationCompleted = AddressOf Me.OnCatalog_ProductType_FindAvailablePropertiesForTypeOperationCompleted
        End If
        ' Uses the same operation name and argument order as the blocking call. If the three drift
        ' apart, the async form binds to a different signature.
        Me.InvokeAsync("Catalog_ProductType_FindAvailablePropertiesForType", New Object() {token, bvin}, Me.Catalog_ProductType_FindAvailablePropertiesForTypeOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductType_FindAvailablePropertiesForTypeOperationCompleted(ByVal arg As Object)
        ' Skips raising the event when no handler is attached.
        If (Not (Me.Catalog_ProductType_FindAvailablePropertiesForTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the framework arguments in the operation's typed event arguments. Results
            ' still holds the property array at index 0 and the token at index 1.
            RaiseEvent Catalog_ProductType_FindAvailablePropertiesForTypeCompleted(Me, New Catalog_ProductType_FindAvailablePropertiesForTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binds the lookup of properties already attached to a product type. It has the same parameter
    ''' shape as the available-properties lookup but a different action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType" & _ 
        "_FindPropertiesForType", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_FindPropertiesForType(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductProperty()
        ' Request body for the assigned-properties lookup: token, then the product type's bvin.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_FindPropertiesForType", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Returns the deserialized ProductProperty array. Nothing passes through the cast
        ' unchanged.
        Return CType(results(0),ProductProperty())
    End Function
    
    ''' <summary>
    ''' Begin form. The token passed here is not updated; only the End method writes the returned
    ''' token back.
    ''' </summary>
    Public Function BeginCatalog_ProductType_FindPropertiesForType(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductType_FindPropertiesForType", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductType_FindPropertiesForType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductProperty()
        ' Blocks if the request is still running, then returns the result array or rethrows the
        ' call's error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductProperty())
    End Function
    
    ''' <summary>
    ''' Overload without user state for the assigned-properties lookup.
    ''' </summary>
    Public Overloads Sub Catalog_ProductType_FindPropertiesForTypeAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_ProductType_FindPropertiesForTypeAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductType_FindPropertiesForTypeAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Creates the delegate on first use and keeps it for every later call on this instance.
        If (Me.Catalog_ProductType_FindPropertiesForTypeOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_FindPropertiesForTypeOperationCompleted = AddressOf Me.OnCatalog_ProductType_FindPropertiesForTypeOperationCompleted
        End If
        ' Queues the request with the shared completion delegate. userState becomes the event's
        ' UserState and distinguishes overlapping calls.
        Me.InvokeAsync("Catalog_ProductType_FindPropertiesForType", New Object() {token, bvin}, Me.Catalog_ProductType_FindPropertiesForTypeOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductType_FindPropertiesForTypeOperationCompleted(ByVal arg As Object)
        ' Nothing is done when no handler is attached.
        If (Not (Me.Catalog_ProductType_FindPropertiesForTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes cancellation and error details through unchanged, so a subscriber must check
            ' Error and Cancelled before it reads Results.
            RaiseEvent Catalog_ProductType_FindPropertiesForTypeCompleted(Me, New Catalog_ProductType_FindPropertiesForTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binds the listing of all product types. This is the only operation here whose request
    ''' carries nothing but the token.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType" & _ 
        "_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_FindAll(ByRef token As AuthenticationToken) As ProductType()
        ' The request array has one element. The token still comes back at index 1, because the
        ' return value always takes index 0 and the token is the only ByRef parameter.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' Returns every product type as an array, cast from the deserialized value.
        Return CType(results(0),ProductType())
    End Function
    
    ''' <summary>
    ''' Begin form with only the token plus the callback and state.
    ''' </summary>
    Public Function BeginCatalog_ProductType_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductType_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductType_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductType()
        ' Same result layout as the blocking FindAll call: index 0 is the ProductType array, index
        ' 1 the token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductType())
    End Function
    
    ''' <summary>
    ''' Forwards to the two-argument overload with Nothing as user state.
    ''' </summary>
    Public Overloads Sub Catalog_ProductType_FindAllAsync(ByVal token As AuthenticationToken)
        Me.Catalog_ProductType_FindAllAsync(token, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductType_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The FindAll completion delegate is built only once and then reused.
        If (Me.Catalog_ProductType_FindAllOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_FindAllOperationCompleted = AddressOf Me.OnCatalog_ProductType_FindAllOperationCompleted
        End If
        ' Sends the one-element argument array. The listing and the token are delivered through
        ' the FindAll completion event.
        Me.InvokeAsync("Catalog_ProductType_FindAll", New Object() {token}, Me.Catalog_ProductType_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductType_FindAllOperationCompleted(ByVal arg As Object)
        ' Skips the event when no subscriber is attached.
        If (Not (Me.Catalog_ProductType_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the typed FindAll event with the framework's results, error, cancel flag and
            ' user state.
            RaiseEvent Catalog_ProductType_FindAllCompleted(Me, New Catalog_ProductType_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binds the operation that links a property to a product type at a given sort position. It is
    ''' the only write operation here that takes two bvins and an integer besides the token.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType" & _ 
        "_AddProperty", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_AddProperty(ByRef token As AuthenticationToken, ByVal productTypeBvin As String, ByVal productPropertyBvin As String, ByVal sortOrder As Integer) As Boolean
        ' Elements are matched to parameters by position. For example, productTypeBvin "T",
        ' productPropertyBvin "P" and sortOrder 3 are sent as {token, "T", "P", 3}. Swapping the
        ' two strings would link the wrong records without any error at this level.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_AddProperty", New Object() {token, productTypeBvin, productPropertyBvin, sortOrder})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean comes from the service. A Nothing value converts to False here.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form with all four operation arguments, followed by callback and state.
    ''' </summary>
    Public Function BeginCatalog_ProductType_AddProperty(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal productPropertyBvin As String, ByVal sortOrder As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductType_AddProperty", New Object() {token, productTypeBvin, productPropertyBvin, sortOrder}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductType_AddProperty(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows a failed request before the token is written back.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload without user state. It forwards all four operation arguments unchanged.
    ''' </summary>
    Public Overloads Sub Catalog_ProductType_AddPropertyAsync(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal productPropertyBvin As String, ByVal sortOrder As Integer)
        Me.Catalog_ProductType_AddPropertyAsync(token, productTypeBvin, productPropertyBvin, sortOrder, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductType_AddPropertyAsync(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal productPropertyBvin As String, ByVal sortOrder As Integer, ByVal userState As Object)
        ' Caches the AddProperty completion delegate on first use.
        If (Me.Catalog_ProductType_AddPropertyOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_AddPropertyOperationCompleted = AddressOf Me.OnCatalog_ProductType_AddPropertyOperationCompleted
        End If
        ' Uses the same four-element order as the blocking call, so the sort order stays last.
        Me.InvokeAsync("Catalog_ProductType_AddProperty", New Object() {token, productTypeBvin, productPropertyBvin, sortOrder}, Me.Catalog_ProductType_AddPropertyOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductType_AddPropertyOperationCompleted(ByVal arg As Object)
        ' Without a handler the Boolean result of the link is lost.
        If (Not (Me.Catalog_ProductType_AddPropertyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands the typed AddProperty event the raw framework results, including any error.
            RaiseEvent Catalog_ProductType_AddPropertyCompleted(Me, New Catalog_ProductType_AddPropertyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binds the operation that unlinks a property from a product type.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType" & _ 
        "_RemoveProperty", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_RemoveProperty(ByRef token As AuthenticationToken, ByVal ProductTypeBvin As String, ByVal ProductPropertyBvin As String) As Boolean
        ' These capitalised parameter names become the element names in the wrapped request.
        ' Renaming them to match the lower-case names elsewhere would change what the service
        ' receives.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_RemoveProperty", New Object() {token, ProductTypeBvin, ProductPropertyBvin})
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the service's Boolean result for the removal. Nothing converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form for the removal. The parameter names here do not affect the wire format; the
    ''' blocking method's signature does.
    ''' </summary>
    Public Function BeginCatalog_ProductType_RemoveProperty(ByVal token As AuthenticationToken, ByVal ProductTypeBvin As String, ByVal ProductPropertyBvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductType_RemoveProperty", New Object() {token, ProductTypeBvin, ProductPropertyBvin}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductType_RemoveProperty(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Completes the removal request, or rethrows its error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards to the overload below with Nothing as user state.
    ''' </summary>
    Public Overloads Sub Catalog_ProductType_RemovePropertyAsync(ByVal token As AuthenticationToken, ByVal ProductTypeBvin As String, ByVal ProductPropertyBvin As String)
        Me.Catalog_ProductType_RemovePropertyAsync(token, ProductTypeBvin, ProductPropertyBvin, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductType_RemovePropertyAsync(ByVal token As AuthenticationToken, ByVal ProductTypeBvin As String, ByVal ProductPropertyBvin As String, ByVal userState As Object)
        ' Creates the RemoveProperty completion delegate once per instance.
        If (Me.Catalog_ProductType_RemovePropertyOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_RemovePropertyOperationCompleted = AddressOf Me.OnCatalog_ProductType_RemovePropertyOperationCompleted
        End If
        ' Starts the removal request without blocking. Its Boolean result and refreshed token
        ' reach subscribers only through the RemoveProperty event.
        Me.InvokeAsync("Catalog_ProductType_RemoveProperty", New Object() {token, ProductTypeBvin, ProductPropertyBvin}, Me.Catalog_ProductType_RemovePropertyOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductType_RemovePropertyOperationCompleted(ByVal arg As Object)
        ' The event is raised only if a handler is attached.
        If (Not (Me.Catalog_ProductType_RemovePropertyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the typed RemoveProperty event with the framework's results, error, cancel
            ' flag and user state.
            RaiseEvent Catalog_ProductType_RemovePropertyCompleted(Me, New Catalog_ProductType_RemovePropertyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binds the operation that changes where an already-linked property sorts. Its parameter shape
    ''' is the same as AddProperty's.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType" & _ 
        "_UpdatePropertySortOrder", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_UpdatePropertySortOrder(ByRef token As AuthenticationToken, ByVal productTypeBvin As String, ByVal productPropertyBvin As String, ByVal sortOrder As Integer) As Boolean
        ' Request body is token, productTypeBvin, productPropertyBvin, then the new sortOrder. For
        ' example, moving property "P" of type "T" to position 1 sends {token, "T", "P", 1}.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_UpdatePropertySortOrder", New Object() {token, productTypeBvin, productPropertyBvin, sortOrder})
        token = CType(results(1),AuthenticationToken)
        ' Returns the service's Boolean result for the update. Nothing converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form for the sort-order update. The new token comes only from the matching End method.
    ''' </summary>
    Public Function BeginCatalog_ProductType_UpdatePropertySortOrder(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal productPropertyBvin As String, ByVal sortOrder As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductType_UpdatePropertySortOrder", New Object() {token, productTypeBvin, productPropertyBvin, sortOrder}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductType_UpdatePropertySortOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Completes the update and returns the two-element result array, or rethrows the request's
        ' error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload without user state. It forwards all four arguments and Nothing.
    ''' </summary>
    Public Overloads Sub Catalog_ProductType_UpdatePropertySortOrderAsync(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal productPropertyBvin As String, ByVal sortOrder As Integer)
        Me.Catalog_ProductType_UpdatePropertySortOrderAsync(token, productTypeBvin, productPropertyBvin, sortOrder, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductType_UpdatePropertySortOrderAsync(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal productPropertyBvin As String, ByVal sortOrder As Integer, ByVal userState As Object)
        ' Creates the sort-order completion delegate once and keeps it for reuse.
        If (Me.Catalog_ProductType_UpdatePropertySortOrderOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_UpdatePropertySortOrderOperationCompleted = AddressOf Me.OnCatalog_ProductType_UpdatePropertySortOrderOperationCompleted
        End If
        ' Starts the update without blocking. The result and token arrive through the sort-order
        ' completion event.
        Me.InvokeAsync("Catalog_ProductType_UpdatePropertySortOrder", New Object() {token, productTypeBvin, productPropertyBvin, sortOrder}, Me.Catalog_ProductType_UpdatePropertySortOrderOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductType_UpdatePropertySortOrderOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when no handler is attached.
        If (Not (Me.Catalog_ProductType_UpdatePropertySortOrderCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the typed sort-order event. Subscribers read the Boolean at Results index 0
            ' and the token at index 1, after checking Error.
            RaiseEvent Catalog_ProductType_UpdatePropertySortOrderCompleted(Me, New Catalog_ProductType_UpdatePropertySortOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
