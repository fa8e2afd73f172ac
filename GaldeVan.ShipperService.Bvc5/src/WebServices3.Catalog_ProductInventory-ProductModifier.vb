' Client calls for a remote SOAP web service covering product inventory (reserve, unreserve, ship
' and unship a quantity, set stock for a variant chosen by keys), product modifier item
' notifications and a lookup of modifier type names. Each remote operation comes in three call
' styles: a blocking call through Invoke, a Begin/End pair built on IAsyncResult, and an
' event-based Async method whose completion goes through a private handler that raises a Completed
' event. Every call sends the AuthenticationToken first, and the reply carries a token back that
' overwrites the caller's ByRef variable, so later calls should use the returned token. A Begin
' call yields nothing until its IAsyncResult is passed to the matching End method. Each
' operation's completion delegate field is created on first use and shared by all later async
' calls of that operation on the same instance.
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
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInvento"& _ 
        "ry_ReserveQuantity", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInventory_ReserveQuantity(ByRef token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal) As Decimal
        ' Invoke finds the SOAP metadata by this name string, so it must match the public method's
        ' name. The argument array is serialized by position, so its order must match this
        ' method's parameter order.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_ReserveQuantity", New Object() {token, productBvin, quantity})
        ' Invoke returns the method's return value first, then each ByRef parameter in declaration
        ' order. Here that is {reserved Decimal, token}, so the refreshed token sits at index 1
        ' and replaces the caller's variable.
        token = CType(results(1),AuthenticationToken)
        ' The Decimal is whatever the service reported. Nothing here compares it with the
        ' requested quantity, so a caller must check it to learn how much was actually reserved.
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInventory_ReserveQuantity(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token is passed ByVal because the returned token can only be delivered by the End
        ' method. The IAsyncResult handed back must be given to
        ' EndCatalog_ProductInventory_ReserveQuantity to obtain both the result and the new token.
        Return Me.BeginInvoke("Catalog_ProductInventory_ReserveQuantity", New Object() {token, productBvin, quantity}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInventory_ReserveQuantity(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        ' EndInvoke blocks until the call finishes if it has not already done so. It rethrows any
        ' failure from the call, so a SOAP fault surfaces here and not in the Begin method.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The result array has the same layout as in the blocking call, so index 1 again holds the
        ' token sent back by the service.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_ReserveQuantityAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal)
        ' Passes Nothing as userState, so a Completed handler cannot tell apart several concurrent
        ' reserve calls made through this shorthand.
        Me.Catalog_ProductInventory_ReserveQuantityAsync(token, productBvin, quantity, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_ReserveQuantityAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal, ByVal userState As Object)
        ' The callback delegate is built only once per instance, so every later ReserveQuantity
        ' async call reuses the same one.
        If (Me.Catalog_ProductInventory_ReserveQuantityOperationCompleted Is Nothing) Then
            ' Points the delegate at the private handler below; that handler is the only route
            ' from the base class's completion to the public event.
            Me.Catalog_ProductInventory_ReserveQuantityOperationCompleted = AddressOf Me.OnCatalog_ProductInventory_ReserveQuantityOperationCompleted
        End If
        ' InvokeAsync returns at once. When the reply or an error arrives, the base class calls
        ' the delegate with InvokeCompletedEventArgs that carry the userState given here.
        Me.InvokeAsync("Catalog_ProductInventory_ReserveQuantity", New Object() {token, productBvin, quantity}, Me.Catalog_ProductInventory_ReserveQuantityOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the base class's untyped completion argument into the operation-specific event
    ''' arguments.
    ''' </summary>
    Private Sub OnCatalog_ProductInventory_ReserveQuantityOperationCompleted(ByVal arg As Object)
        ' The VB backing field of the event is Nothing while no handler is attached. In that case
        ' the result, token and any error are dropped without notice.
        If (Not (Me.Catalog_ProductInventory_ReserveQuantityCompletedEvent) Is Nothing) Then
            ' InvokeAsync delivers InvokeCompletedEventArgs to this callback, so the direct cast
            ' holds for every call routed here.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole results array {Decimal, token} is forwarded together with Error, Cancelled
            ' and UserState, so a subscriber should check Error before reading the result.
            RaiseEvent Catalog_ProductInventory_ReserveQuantityCompleted(Me, New Catalog_ProductInventory_ReserveQuantityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInvento"& _ 
        "ry_UnreserveQuantity", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInventory_UnreserveQuantity(ByRef token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal) As Boolean
        ' Same request shape as ReserveQuantity, with product id and Decimal quantity in that
        ' order, but the service answers with a Boolean.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_UnreserveQuantity", New Object() {token, productBvin, quantity})
        ' The reply is laid out as {Boolean, token}, so the token is read from index 1.
        token = CType(results(1),AuthenticationToken)
        ' A SOAP fault throws inside Invoke before this line, so a returned False comes only from
        ' the service's own reply.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInventory_UnreserveQuantity(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The three arguments must stay in the same order as in the blocking call, because the
        ' service maps them by position.
        Return Me.BeginInvoke("Catalog_ProductInventory_UnreserveQuantity", New Object() {token, productBvin, quantity}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInventory_UnreserveQuantity(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Any fault from the unreserve request is rethrown here, so the token is refreshed only
        ' when the call succeeded.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' This Boolean has the same meaning as the one returned by the blocking call.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_UnreserveQuantityAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal)
        ' Convenience overload that passes no userState.
        Me.Catalog_ProductInventory_UnreserveQuantityAsync(token, productBvin, quantity, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_UnreserveQuantityAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal, ByVal userState As Object)
        ' The unreserve delegate is separate from the reserve one, so completions of the two
        ' operations never reach each other's events.
        If (Me.Catalog_ProductInventory_UnreserveQuantityOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInventory_UnreserveQuantityOperationCompleted = AddressOf Me.OnCatalog_ProductInventory_UnreserveQuantityOperationCompleted
        End If
        ' The completion is posted back through the base class's async operation, which runs it on
        ' the caller's synchronization context when one exists.
        Me.InvokeAsync("Catalog_ProductInventory_UnreserveQuantity", New Object() {token, productBvin, quantity}, Me.Catalog_ProductInventory_UnreserveQuantityOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductInventory_UnreserveQuantityOperationCompleted(ByVal arg As Object)
        ' With no subscriber, a failed unreserve goes unnoticed, because its error travels only
        ' inside the event arguments.
        If (Not (Me.Catalog_ProductInventory_UnreserveQuantityCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results keep the {Boolean, token} layout, so the token is at index 1 of the
            ' forwarded array.
            RaiseEvent Catalog_ProductInventory_UnreserveQuantityCompleted(Me, New Catalog_ProductInventory_UnreserveQuantityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInvento"& _ 
        "ry_ShipQuantity", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInventory_ShipQuantity(ByRef token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal) As Boolean
        ' Ship takes the same product id and Decimal quantity as the reservation calls. Whether it
        ' draws on reserved stock depends on the service.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_ShipQuantity", New Object() {token, productBvin, quantity})
        ' Index 0 holds the Boolean outcome and index 1 the token, following Invoke's order of
        ' return value then ByRef parameters.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInventory_ShipQuantity(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The product id and quantity are captured in the array now, so changing the caller's
        ' variables afterwards does not affect this request.
        Return Me.BeginInvoke("Catalog_ProductInventory_ShipQuantity", New Object() {token, productBvin, quantity}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInventory_ShipQuantity(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Calling this a second time with the same IAsyncResult is not supported by the base
        ' class, so call it once per Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_ShipQuantityAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal)
        ' Delegates to the full overload with a Nothing userState.
        Me.Catalog_ProductInventory_ShipQuantityAsync(token, productBvin, quantity, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_ShipQuantityAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal, ByVal userState As Object)
        ' Lazily creates the ship completion delegate, which every later ShipQuantityAsync call on
        ' this instance reuses.
        If (Me.Catalog_ProductInventory_ShipQuantityOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInventory_ShipQuantityOperationCompleted = AddressOf Me.OnCatalog_ProductInventory_ShipQuantityOperationCompleted
        End If
        ' Each call sends its own argument array, so overlapping ship calls do not share data.
        ' Their completions are distinguished only by userState.
        Me.InvokeAsync("Catalog_ProductInventory_ShipQuantity", New Object() {token, productBvin, quantity}, Me.Catalog_ProductInventory_ShipQuantityOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductInventory_ShipQuantityOperationCompleted(ByVal arg As Object)
        ' Raising is skipped when no handler is attached, so results are lost unless a subscriber
        ' exists before completion.
        If (Not (Me.Catalog_ProductInventory_ShipQuantityCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are passed on unchanged from the base class's completion
            ' arguments.
            RaiseEvent Catalog_ProductInventory_ShipQuantityCompleted(Me, New Catalog_ProductInventory_ShipQuantityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInvento"& _ 
        "ry_UnshipQuantity", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInventory_UnshipQuantity(ByRef token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal) As Boolean
        ' Unship mirrors ShipQuantity with the same argument layout. The parameter order must not
        ' change, because the service maps the values by position.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_UnshipQuantity", New Object() {token, productBvin, quantity})
        ' As with the other Boolean operations, the reply is {Boolean, token}.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInventory_UnshipQuantity(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the unship request without waiting. The outcome is available only through
        ' EndCatalog_ProductInventory_UnshipQuantity.
        Return Me.BeginInvoke("Catalog_ProductInventory_UnshipQuantity", New Object() {token, productBvin, quantity}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInventory_UnshipQuantity(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the reply and rethrows a fault from the service before any result is read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_UnshipQuantityAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal)
        ' Leaves userState as Nothing.
        Me.Catalog_ProductInventory_UnshipQuantityAsync(token, productBvin, quantity, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_UnshipQuantityAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal quantity As Decimal, ByVal userState As Object)
        ' The unship delegate field is checked and filled independently of the ship one.
        If (Me.Catalog_ProductInventory_UnshipQuantityOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInventory_UnshipQuantityOperationCompleted = AddressOf Me.OnCatalog_ProductInventory_UnshipQuantityOperationCompleted
        End If
        ' The token goes out first in the array. The token the service returns reaches the
        ' subscriber only inside the event's results.
        Me.InvokeAsync("Catalog_ProductInventory_UnshipQuantity", New Object() {token, productBvin, quantity}, Me.Catalog_ProductInventory_UnshipQuantityOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductInventory_UnshipQuantityOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when no handler is attached to the UnshipQuantity completion event.
        If (Not (Me.Catalog_ProductInventory_UnshipQuantityCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw results {Boolean, token} along with error state and userState for the
            ' subscriber.
            RaiseEvent Catalog_ProductInventory_UnshipQuantityCompleted(Me, New Catalog_ProductInventory_UnshipQuantityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInvento"& _ 
        "ry_SetForVariantByKeys", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInventory_SetForVariantByKeys(ByRef token As AuthenticationToken, ByVal baseProductBvin As String, ByVal keys() As String, ByVal qty As Decimal) As Boolean
        ' The keys array travels as one element of the argument array, not spread out, so the
        ' service receives base product id, key list and quantity as exactly four values after the
        ' token.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_SetForVariantByKeys", New Object() {token, baseProductBvin, keys, qty})
        ' The reply is {Boolean, token}, so the token again comes from index 1.
        token = CType(results(1),AuthenticationToken)
        ' A False here reflects the service's answer, since transport and SOAP faults are thrown
        ' by Invoke.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInventory_SetForVariantByKeys(ByVal token As AuthenticationToken, ByVal baseProductBvin As String, ByVal keys() As String, ByVal qty As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The keys array is referenced by the argument array, so it should not be modified until
        ' the request has been sent.
        Return Me.BeginInvoke("Catalog_ProductInventory_SetForVariantByKeys", New Object() {token, baseProductBvin, keys, qty}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInventory_SetForVariantByKeys(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any error raised while setting variant stock.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_SetForVariantByKeysAsync(ByVal token As AuthenticationToken, ByVal baseProductBvin As String, ByVal keys() As String, ByVal qty As Decimal)
        ' Forwards with a Nothing userState to the full overload.
        Me.Catalog_ProductInventory_SetForVariantByKeysAsync(token, baseProductBvin, keys, qty, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInventory_SetForVariantByKeysAsync(ByVal token As AuthenticationToken, ByVal baseProductBvin As String, ByVal keys() As String, ByVal qty As Decimal, ByVal userState As Object)
        ' Created on first use. This delegate serves only SetForVariantByKeys completions.
        If (Me.Catalog_ProductInventory_SetForVariantByKeysOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInventory_SetForVariantByKeysOperationCompleted = AddressOf Me.OnCatalog_ProductInventory_SetForVariantByKeysOperationCompleted
        End If
        ' The argument order must match the blocking call: token, base product id, keys, quantity.
        Me.InvokeAsync("Catalog_ProductInventory_SetForVariantByKeys", New Object() {token, baseProductBvin, keys, qty}, Me.Catalog_ProductInventory_SetForVariantByKeysOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductInventory_SetForVariantByKeysOperationCompleted(ByVal arg As Object)
        ' With no subscriber, the outcome of a variant stock update is discarded.
        If (Not (Me.Catalog_ProductInventory_SetForVariantByKeysCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards the {Boolean, token} results and the error state to the typed event
            ' arguments.
            RaiseEvent Catalog_ProductInventory_SetForVariantByKeysCompleted(Me, New Catalog_ProductInventory_SetForVariantByKeysCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductModifie"& _ 
        "r_ItemInserted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub Catalog_ProductModifier_ItemInserted(ByRef token As AuthenticationToken, ByVal sender() As ProductModifierOption, ByVal args As ItemInsertedEventArgsOfProductModifierOption, ByVal instance As ProductModifier)
        ' The sender is a whole array of ProductModifierOption plus the insert event args and the
        ' owning modifier. All four values are serialized in this order.
        Dim results() As Object = Me.Invoke("Catalog_ProductModifier_ItemInserted", New Object() {token, sender, args, instance})
        ' This operation has no return value, so the only result element is the ByRef token, at
        ' index 0 instead of 1.
        token = CType(results(0),AuthenticationToken)
    End Sub
    
    '''<remarks/>
    Public Function BeginCatalog_ProductModifier_ItemInserted(ByVal token As AuthenticationToken, ByVal sender() As ProductModifierOption, ByVal args As ItemInsertedEventArgsOfProductModifierOption, ByVal instance As ProductModifier, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The sender array, event args and modifier objects are serialized when the request is
        ' sent.
        Return Me.BeginInvoke("Catalog_ProductModifier_ItemInserted", New Object() {token, sender, args, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Sub EndCatalog_ProductModifier_ItemInserted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken)
        ' There is no return value, so this End call only waits, surfaces any fault and refreshes
        ' the token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 0 holds the token, because a Sub's result array starts with its ByRef parameters.
        token = CType(results(0),AuthenticationToken)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_ItemInsertedAsync(ByVal token As AuthenticationToken, ByVal sender() As ProductModifierOption, ByVal args As ItemInsertedEventArgsOfProductModifierOption, ByVal instance As ProductModifier)
        ' Uses a Nothing userState.
        Me.Catalog_ProductModifier_ItemInsertedAsync(token, sender, args, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_ItemInsertedAsync(ByVal token As AuthenticationToken, ByVal sender() As ProductModifierOption, ByVal args As ItemInsertedEventArgsOfProductModifierOption, ByVal instance As ProductModifier, ByVal userState As Object)
        ' Lazily builds the ItemInserted completion delegate, which is shared by later calls.
        If (Me.Catalog_ProductModifier_ItemInsertedOperationCompleted Is Nothing) Then
            Me.Catalog_ProductModifier_ItemInsertedOperationCompleted = AddressOf Me.OnCatalog_ProductModifier_ItemInsertedOperationCompleted
        End If
        ' Four values follow in the same order as the blocking call, so the service can match them
        ' by position.
        Me.InvokeAsync("Catalog_ProductModifier_ItemInserted", New Object() {token, sender, args, instance}, Me.Catalog_ProductModifier_ItemInsertedOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductModifier_ItemInsertedOperationCompleted(ByVal arg As Object)
        ' With no subscriber, nothing reports whether the insert notification succeeded.
        If (Not (Me.Catalog_ProductModifier_ItemInsertedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The forwarded results hold only the token, at index 0, since the operation returns
            ' nothing.
            RaiseEvent Catalog_ProductModifier_ItemInsertedCompleted(Me, New Catalog_ProductModifier_ItemInsertedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductModifie"& _ 
        "r_ItemDeleted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub Catalog_ProductModifier_ItemDeleted(ByRef token As AuthenticationToken, ByVal sender() As ProductModifierOption, ByVal args As ItemDeletedEventArgsOfProductModifierOption, ByVal instance As ProductModifier)
        ' Same shape as ItemInserted but uses the deleted-item event args type. The service
        ' receives token, sender array, args and modifier in that order.
        Dim results() As Object = Me.Invoke("Catalog_ProductModifier_ItemDeleted", New Object() {token, sender, args, instance})
        ' The token is at index 0, because there is no return value ahead of it.
        token = CType(results(0),AuthenticationToken)
    End Sub
    
    '''<remarks/>
    Public Function BeginCatalog_ProductModifier_ItemDeleted(ByVal token As AuthenticationToken, ByVal sender() As ProductModifierOption, ByVal args As ItemDeletedEventArgsOfProductModifierOption, ByVal instance As ProductModifier, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the delete notification. Pair it with EndCatalog_ProductModifier_ItemDeleted to
        ' receive the token.
        Return Me.BeginInvoke("Catalog_ProductModifier_ItemDeleted", New Object() {token, sender, args, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Sub EndCatalog_ProductModifier_ItemDeleted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken)
        ' Any fault from the delete notification is rethrown here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Only the token comes back, at index 0.
        token = CType(results(0),AuthenticationToken)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_ItemDeletedAsync(ByVal token As AuthenticationToken, ByVal sender() As ProductModifierOption, ByVal args As ItemDeletedEventArgsOfProductModifierOption, ByVal instance As ProductModifier)
        ' Calls the full overload with no userState.
        Me.Catalog_ProductModifier_ItemDeletedAsync(token, sender, args, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_ItemDeletedAsync(ByVal token As AuthenticationToken, ByVal sender() As ProductModifierOption, ByVal args As ItemDeletedEventArgsOfProductModifierOption, ByVal instance As ProductModifier, ByVal userState As Object)
        ' This delegate field is separate from the ItemInserted one, so each notification raises
        ' its own Completed event.
        If (Me.Catalog_ProductModifier_ItemDeletedOperationCompleted Is Nothing) Then
            Me.Catalog_ProductModifier_ItemDeletedOperationCompleted = AddressOf Me.OnCatalog_ProductModifier_ItemDeletedOperationCompleted
        End If
        ' The completion arrives through the private handler, which packs the token-only results
        ' into the typed event.
        Me.InvokeAsync("Catalog_ProductModifier_ItemDeleted", New Object() {token, sender, args, instance}, Me.Catalog_ProductModifier_ItemDeletedOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductModifier_ItemDeletedOperationCompleted(ByVal arg As Object)
        ' The event is raised only when at least one handler is attached.
        If (Not (Me.Catalog_ProductModifier_ItemDeletedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The results array contains just the refreshed token.
            RaiseEvent Catalog_ProductModifier_ItemDeletedCompleted(Me, New Catalog_ProductModifier_ItemDeletedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductModifie"& _ 
        "r_GetProductModifierTypes", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductModifier_GetProductModifierTypes(ByRef token As AuthenticationToken) As String()
        ' Sends only the token. The service answers with a list of type names and a fresh token.
        Dim results() As Object = Me.Invoke("Catalog_ProductModifier_GetProductModifierTypes", New Object() {token})
        ' The reply is {String array, token}, so the token is at index 1 even though nothing else
        ' was sent.
        token = CType(results(1),AuthenticationToken)
        ' Casts the first result to a String array, which is the list of modifier type names as
        ' the service returned it.
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductModifier_GetProductModifierTypes(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only the token is captured in the argument array for this request.
        Return Me.BeginInvoke("Catalog_ProductModifier_GetProductModifierTypes", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductModifier_GetProductModifierTypes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        ' Waits for the type list and rethrows any service fault before the cast below.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the same String array a blocking call would produce.
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductModifier_GetProductModifierTypesAsync(ByVal token As AuthenticationToken)
        ' Supplies Nothing as userState to the two-argument overload.
        Me.Catalog_ProductModifier_GetProductModifierTypesAsync(token, Nothing)
    End Sub
    
End Class
