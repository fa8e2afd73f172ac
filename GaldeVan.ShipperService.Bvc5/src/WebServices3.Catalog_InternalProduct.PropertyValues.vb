' Wraps a set of remote product-catalog operations as SOAP calls, each offered three ways: a
' blocking call, a Begin/End pair, and an event-based Async call with a completion handler. Every
' variant packs its arguments into an object array in signature order and hands it to the
' SoapHttpClientProtocol base class, which serializes the request and returns the response as an
' object array. In that array, index 0 holds the operation's return value and index 1 holds the
' authentication token echoed back by the service. The blocking and End methods copy that token
' into the caller's ByRef variable. For the event-based path, a completion delegate is created
' lazily and cached in a field, and the matching private handler turns the raw completion data
' into typed event arguments. An End method only works when given the IAsyncResult from the Begin
' method of the same operation.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion callback for the event-based SetPropertyValue call. InvokeAsync calls it once the
    ''' response or error is ready, and it converts the untyped argument into the typed event
    ''' arguments that subscribers receive.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_SetPropertyValueOperationCompleted(ByVal arg As Object)
        ' VB keeps a hidden backing field named after the event plus "Event", and it is Nothing
        ' while no handler is attached. When there are no subscribers, the completed result, error
        ' and cancellation flag are simply dropped and nothing is raised.
        If (Not (Me.Catalog_InternalProduct_SetPropertyValueCompletedEvent) Is Nothing) Then
            ' The cast holds because InvokeAsync passes an InvokeCompletedEventArgs to its
            ' callback. It carries the response array, any exception, the cancellation flag and
            ' the caller's user state.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' All four pieces are passed through unchanged, so the typed event arguments expose
            ' the same result array layout: return value first, token second.
            RaiseEvent Catalog_InternalProduct_SetPropertyValueCompleted(Me, New Catalog_InternalProduct_SetPropertyValueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Invoke finds the operation's serialization metadata through this attribute, so the SOAP
    ''' action and namespaces must match the service's contract exactly. Literal use with wrapped
    ''' parameters puts the arguments inside one element named after the operation, with child
    ''' elements named after the parameters. Renaming a parameter therefore changes the message sent
    ''' on the wire.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_ClearPropertyValues", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_ClearPropertyValues(ByRef token As AuthenticationToken, ByVal productID As String) As Boolean
        ' The string passed to Invoke must equal this method's own name, because the base class
        ' uses it to find the attribute and parameter metadata above. The array must list the
        ' arguments in declaration order, since they are matched to parameters by position.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_ClearPropertyValues", New Object() {token, productID})
        ' Out and ByRef values follow the return value in the response array, so the token is at
        ' index 1. Skipping this write-back would leave the caller holding the token it sent
        ' rather than the one the service returned.
        token = CType(results(1),AuthenticationToken)
        ' The return value is always at index 0. A failed call throws from Invoke before this line
        ' is reached, so no partial result is returned.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking. The token here is ByVal, so the returned token
    ''' only reaches the caller through the End method.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_ClearPropertyValues(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_ClearPropertyValues", New Object() {token, productID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' asyncResult must come from BeginCatalog_InternalProduct_ClearPropertyValues. EndInvoke waits
    ''' for completion if needed and rethrows any error from the call, then the same index 0 / index
    ''' 1 layout is unpacked as in the blocking call.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_ClearPropertyValues(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Convenience overload that starts the event-based call with Nothing as the user state. The
    ''' result arrives through the ClearPropertyValuesCompleted event.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_ClearPropertyValuesAsync(ByVal token As AuthenticationToken, ByVal productID As String)
        Me.Catalog_InternalProduct_ClearPropertyValuesAsync(token, productID, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState is returned unchanged in the completion event, so a caller can tell apart several
    ''' outstanding calls.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_ClearPropertyValuesAsync(ByVal token As AuthenticationToken, ByVal productID As String, ByVal userState As Object)
        ' The completion delegate is built on first use and then reused for every later call. Each
        ' async call on this instance therefore shares one delegate instance.
        If (Me.Catalog_InternalProduct_ClearPropertyValuesOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_ClearPropertyValuesOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_ClearPropertyValuesOperationCompleted
        End If
        ' Returns at once. The base class later calls the cached delegate through the
        ' synchronization context that was current when the call started, so UI subscribers can
        ' receive the event on their own thread.
        Me.InvokeAsync("Catalog_InternalProduct_ClearPropertyValues", New Object() {token, productID}, Me.Catalog_InternalProduct_ClearPropertyValuesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for ClearPropertyValues. It raises the typed event only when a
    ''' subscriber exists, using the same pattern as the other handlers here.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_ClearPropertyValuesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_ClearPropertyValuesCompletedEvent) Is Nothing) Then
            ' The argument from InvokeAsync is always an InvokeCompletedEventArgs, which holds the
            ' response array, error, cancellation flag and user state.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_ClearPropertyValuesCompleted(Me, New Catalog_InternalProduct_ClearPropertyValuesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Metadata for the single-value lookup. As with the other operations, the action and
    ''' namespaces must match the service contract or the request will not be routed.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_GetPropertyValue", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_GetPropertyValue(ByRef token As AuthenticationToken, ByVal productID As String, ByVal propertyID As String) As String
        ' Argument order is token, productID, propertyID and must follow the declared parameter
        ' order, because values are matched to parameters by position.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_GetPropertyValue", New Object() {token, productID, propertyID})
        token = CType(results(1),AuthenticationToken)
        ' The response value is cast to String. A nil element in the response deserializes to
        ' Nothing, and that Nothing is returned as is.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Asynchronous start of the lookup. The same three arguments go out in the same order as the
    ''' blocking call.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_GetPropertyValue(ByVal token As AuthenticationToken, ByVal productID As String, ByVal propertyID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_GetPropertyValue", New Object() {token, productID, propertyID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pairs with BeginCatalog_InternalProduct_GetPropertyValue. The returned token is available
    ''' only after this call completes.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_GetPropertyValue(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Starts the event-based lookup with no user state. The outcome is delivered through
    ''' GetPropertyValueCompleted.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_GetPropertyValueAsync(ByVal token As AuthenticationToken, ByVal productID As String, ByVal propertyID As String)
        Me.Catalog_InternalProduct_GetPropertyValueAsync(token, productID, propertyID, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_InternalProduct_GetPropertyValueAsync(ByVal token As AuthenticationToken, ByVal productID As String, ByVal propertyID As String, ByVal userState As Object)
        ' Lazily creates and caches the completion delegate, so repeated calls do not allocate a
        ' new one.
        If (Me.Catalog_InternalProduct_GetPropertyValueOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_GetPropertyValueOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_GetPropertyValueOperationCompleted
        End If
        ' Queues the request and returns at once. Errors are not thrown here; they appear in the
        ' completed event's Error property.
        Me.InvokeAsync("Catalog_InternalProduct_GetPropertyValue", New Object() {token, productID, propertyID}, Me.Catalog_InternalProduct_GetPropertyValueOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the raw completion data in GetPropertyValue-specific event arguments and raises the
    ''' event only when a handler is attached.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_GetPropertyValueOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_GetPropertyValueCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_GetPropertyValueCompleted(Me, New Catalog_InternalProduct_GetPropertyValueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action string is split across two source lines and joined with &amp;. The joined value
    ''' must still read exactly as the operation's SOAP action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_FindByAsso" & _ 
        "ciatedFile", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_FindByAssociatedFile(ByRef token As AuthenticationToken, ByVal bvin As String) As Product()
        ' Sends the token and one identifier. The operation name string must match this method's
        ' name for the metadata lookup to succeed.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindByAssociatedFile", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Index 0 holds the deserialized Product array, and the cast to Product() must match the
        ' return type declared above.
        Return CType(results(0),Product())
    End Function
    
    ''' <summary>
    ''' Non-blocking start of the same lookup by identifier.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_FindByAssociatedFile(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_FindByAssociatedFile", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The array and the updated token are read only here, after the operation started by the
    ''' matching Begin call has finished.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_FindByAssociatedFile(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product())
    End Function
    
    ''' <summary>
    ''' Starts the event-based lookup with Nothing as the user state.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_FindByAssociatedFileAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_InternalProduct_FindByAssociatedFileAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_InternalProduct_FindByAssociatedFileAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Builds the completion delegate only once per client instance.
        If (Me.Catalog_InternalProduct_FindByAssociatedFileOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindByAssociatedFileOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindByAssociatedFileOperationCompleted
        End If
        ' Completion is reported through
        ' OnCatalog_InternalProduct_FindByAssociatedFileOperationCompleted and then the typed
        ' event.
        Me.InvokeAsync("Catalog_InternalProduct_FindByAssociatedFile", New Object() {token, bvin}, Me.Catalog_InternalProduct_FindByAssociatedFileOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the completion data into FindByAssociatedFile event arguments. Without subscribers,
    ''' the Product array is discarded.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_FindByAssociatedFileOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_FindByAssociatedFileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_FindByAssociatedFileCompleted(Me, New Catalog_InternalProduct_FindByAssociatedFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action string is split by concatenation here too, and it must join into the exact SOAP
    ''' action for this operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_FindChil" & _ 
        "dren", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_FindChildren(ByRef token As AuthenticationToken, ByVal bvin As String) As Product()
        ' The arguments array must stay in the order token, bvin to match the declared parameters.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindChildren", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Casts index 0 to Product(). The token was already copied from index 1 on the previous
        ' line.
        Return CType(results(0),Product())
    End Function
    
    ''' <summary>
    ''' Starts the same request asynchronously. Call EndCatalog_InternalProduct_FindChildren with
    ''' the returned IAsyncResult to collect the result.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_FindChildren(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_FindChildren", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Blocks until the matching Begin call finishes, rethrows any error from the call, then
    ''' unpacks the array and the token.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_FindChildren(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product())
    End Function
    
    ''' <summary>
    ''' Starts the event-based call with Nothing as the user state, forwarding to the overload
    ''' below.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_FindChildrenAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_InternalProduct_FindChildrenAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_InternalProduct_FindChildrenAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazy, one-time creation of the cached completion delegate for this operation.
        If (Me.Catalog_InternalProduct_FindChildrenOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindChildrenOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindChildrenOperationCompleted
        End If
        ' Returns at once. The Product array arrives later through FindChildrenCompleted.
        Me.InvokeAsync("Catalog_InternalProduct_FindChildren", New Object() {token, bvin}, Me.Catalog_InternalProduct_FindChildrenOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FindChildrenCompleted with typed arguments built from the InvokeCompletedEventArgs,
    ''' but only when a handler is attached.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_FindChildrenOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_FindChildrenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_FindChildrenCompleted(Me, New Catalog_InternalProduct_FindChildrenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Metadata for the SKU check. The action is built from two string pieces that must join into
    ''' the exact operation name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_IsSkuUn" & _ 
        "ique", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_IsSkuUnique(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal sku As String) As Boolean
        ' Order token, bvin, sku matters, because the two strings are matched to parameters by
        ' position.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_IsSkuUnique", New Object() {token, bvin, sku})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean at index 0 is the service's answer. A SOAP fault throws from Invoke instead
        ' of returning False.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking version of the SKU check, with the same argument order.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_IsSkuUnique(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal sku As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_IsSkuUnique", New Object() {token, bvin, sku}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Collects the Boolean and the echoed token for a call started with
    ''' BeginCatalog_InternalProduct_IsSkuUnique.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_IsSkuUnique(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the event-based SKU check with Nothing as the user state.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_IsSkuUniqueAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal sku As String)
        Me.Catalog_InternalProduct_IsSkuUniqueAsync(token, bvin, sku, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_InternalProduct_IsSkuUniqueAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal sku As String, ByVal userState As Object)
        ' Creates the completion delegate on first use and reuses it afterwards.
        If (Me.Catalog_InternalProduct_IsSkuUniqueOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_IsSkuUniqueOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_IsSkuUniqueOperationCompleted
        End If
        ' The result is delivered through IsSkuUniqueCompleted, and errors appear in its Error
        ' property rather than being thrown here.
        Me.InvokeAsync("Catalog_InternalProduct_IsSkuUnique", New Object() {token, bvin, sku}, Me.Catalog_InternalProduct_IsSkuUniqueOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the completion data for the SKU check and raises the event only when it has
    ''' subscribers.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_IsSkuUniqueOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_IsSkuUniqueCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_IsSkuUniqueCompleted(Me, New Catalog_InternalProduct_IsSkuUniqueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Metadata for saving a product. The InternalProduct argument is serialized by XmlSerializer
    ''' using the namespaces declared here.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_Commit", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_Commit(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As Boolean
        ' The product goes second in the array, after the token, matching the parameter order.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_Commit", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean from index 0 is returned to the caller. The token has already been replaced
        ' with the one the service sent back.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the save without blocking. The instance is serialized when the request is sent.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_Commit(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_Commit", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Finishes a save begun with BeginCatalog_InternalProduct_Commit and rethrows any error from
    ''' it.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_Commit(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the event-based save with no user state.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        Me.Catalog_InternalProduct_CommitAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_InternalProduct_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        ' Builds the completion delegate once and keeps it for later saves.
        If (Me.Catalog_InternalProduct_CommitOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_CommitOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_CommitOperationCompleted
        End If
        ' Returns before the save completes. The result arrives through CommitCompleted.
        Me.InvokeAsync("Catalog_InternalProduct_Commit", New Object() {token, instance}, Me.Catalog_InternalProduct_CommitOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the completion data into Commit event arguments and raises the event only when a
    ''' handler is attached.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_CommitOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_CommitCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_CommitCompleted(Me, New Catalog_InternalProduct_CommitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Metadata for the delete-marking operation, with the action string joined from two pieces.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_MarkAs" & _ 
        "Deleted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_MarkAsDeleted(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As Boolean
        ' The arguments are ordered token, instance to match the declared parameters.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_MarkAsDeleted", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' The service's Boolean is returned as is. Faults throw from Invoke before this point.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Asynchronous start of the delete-marking call.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_MarkAsDeleted(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_MarkAsDeleted", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the Boolean and the token once the matching Begin call has completed.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_MarkAsDeleted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the event-based version with Nothing as the user state.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        Me.Catalog_InternalProduct_MarkAsDeletedAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_InternalProduct_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        ' The completion delegate is created lazily and cached, the same as for the other
        ' operations.
        If (Me.Catalog_InternalProduct_MarkAsDeletedOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_MarkAsDeletedOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_MarkAsDeletedOperationCompleted
        End If
        ' The outcome is reported later through MarkAsDeletedCompleted.
        Me.InvokeAsync("Catalog_InternalProduct_MarkAsDeleted", New Object() {token, instance}, Me.Catalog_InternalProduct_MarkAsDeletedOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises MarkAsDeletedCompleted with typed arguments, but only if something has subscribed.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_MarkAsDeletedOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_MarkAsDeletedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_MarkAsDeletedCompleted(Me, New Catalog_InternalProduct_MarkAsDeletedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Metadata for the variant SKU update. The action string is split and must join into the exact
    ''' operation name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_UpdateS" & _ 
        "kuForVariant", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_UpdateSkuForVariant(ByRef token As AuthenticationToken, ByVal baseBvin As String, ByVal keys() As String, ByVal newSku As String) As Boolean
        ' The array order token, baseBvin, keys, newSku must follow the declared parameters. keys
        ' is passed as a single element holding the whole array.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_UpdateSkuForVariant", New Object() {token, baseBvin, keys, newSku})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean at index 0 is the service's result, and the token has been refreshed from
        ' index 1.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the variant SKU update without blocking, with the same four arguments.
    ''' </summary>
    Public Function BeginCatalog_InternalProduct_UpdateSkuForVariant(ByVal token As AuthenticationToken, ByVal baseBvin As String, ByVal keys() As String, ByVal newSku As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_InternalProduct_UpdateSkuForVariant", New Object() {token, baseBvin, keys, newSku}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Completes a call started by BeginCatalog_InternalProduct_UpdateSkuForVariant and returns its
    ''' Boolean and token.
    ''' </summary>
    Public Function EndCatalog_InternalProduct_UpdateSkuForVariant(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the event-based variant SKU update with Nothing as the user state.
    ''' </summary>
    Public Overloads Sub Catalog_InternalProduct_UpdateSkuForVariantAsync(ByVal token As AuthenticationToken, ByVal baseBvin As String, ByVal keys() As String, ByVal newSku As String)
        Me.Catalog_InternalProduct_UpdateSkuForVariantAsync(token, baseBvin, keys, newSku, Nothing)
    End Sub
    
End Class
