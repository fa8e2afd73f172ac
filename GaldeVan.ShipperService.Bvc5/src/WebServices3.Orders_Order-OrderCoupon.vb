' Client-side SOAP calls that read, remove, export and import an order's custom properties, and
' that find, insert and update order coupons. Each operation offers a blocking call, a Begin/End
' pair built on IAsyncResult, and an event-based Async method that passes a per-operation delegate
' to the base class. Every request array puts the authentication token first. Blocking and End
' methods read a response array whose slot 0 is the operation's result and slot 1 is the token
' sent back. The delegate fields used by the event-based path are filled on first use and then
' reused by every later call on the same instance.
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
    ''' Completion callback for the event-based custom-property-set call. The base class invokes it
    ''' on the context captured when InvokeAsync started, so handlers of the Completed event run
    ''' there as well.
    ''' </summary>
    Private Sub OnOrders_Order_CustomPropertySetOperationCompleted(ByVal arg As Object)
        ' The hidden backing field that VB creates for the event is Nothing while no handler is
        ' attached. Testing it first skips building the event args when nobody is listening.
        If (Not (Me.Orders_Order_CustomPropertySetCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array goes into the event args, so the returned token in slot 1
            ' travels with the result in slot 0. Error and Cancelled must be checked before
            ' reading either of them.
            RaiseEvent Orders_Order_CustomPropertySetCompleted(Me, New Orders_Order_CustomPropertySetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action string is split across two lines and concatenated into a single SOAP action
    ''' ending in the operation name. The break falls mid-word, so a rename must keep both halves in
    ''' step. Wrapped literal style serializes each parameter as a child element named after that
    ''' parameter, so renaming a parameter changes what goes over the wire.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_Cu"& _ 
        "stomPropertyGet", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_CustomPropertyGet(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal key As String) As String
        ' Invoke looks up this method by the name string to get its SOAP metadata, then serializes
        ' the array by position. The order token, instance, devId, key must match the declared
        ' parameter order exactly.
        Dim results() As Object = Me.Invoke("Orders_Order_CustomPropertyGet", New Object() {token, instance, devId, key})
        ' Because token is ByRef, the caller's variable is overwritten with whatever token the
        ' service returned. If none came back, the caller's variable becomes Nothing.
        token = CType(results(1),AuthenticationToken)
        ' A missing string in the response stays Nothing after the cast, so callers cannot assume
        ' an empty string.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' The token is passed ByVal here because no reply exists yet. The updated token is only
    ''' available from the matching End call.
    ''' </summary>
    Public Function BeginOrders_Order_CustomPropertyGet(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_CustomPropertyGet", New Object() {token, instance, devId, key}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pass the IAsyncResult returned by the matching Begin call. EndInvoke blocks until the reply
    ''' arrives and rethrows any fault or transport error at this point.
    ''' </summary>
    Public Function EndOrders_Order_CustomPropertyGet(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' As in the blocking call, slot 1 holds the token returned by the service, and it replaces
        ' the caller's variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState. With a Nothing userState, callers
    ''' cannot tell apart concurrent calls through the completion event.
    ''' </summary>
    Public Overloads Sub Orders_Order_CustomPropertyGetAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal key As String)
        Me.Orders_Order_CustomPropertyGetAsync(token, instance, devId, key, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState is handed back in the event args, which lets a caller match each completion to the
    ''' call that started it.
    ''' </summary>
    Public Overloads Sub Orders_Order_CustomPropertyGetAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal key As String, ByVal userState As Object)
        ' The delegate is created once per instance and cached in the field. Later calls reuse it
        ' instead of allocating a new one.
        If (Me.Orders_Order_CustomPropertyGetOperationCompleted Is Nothing) Then
            Me.Orders_Order_CustomPropertyGetOperationCompleted = AddressOf Me.OnOrders_Order_CustomPropertyGetOperationCompleted
        End If
        ' InvokeAsync returns right away. The cached delegate receives an InvokeCompletedEventArgs
        ' when the reply or an error arrives.
        Me.InvokeAsync("Orders_Order_CustomPropertyGet", New Object() {token, instance, devId, key}, Me.Orders_Order_CustomPropertyGetOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the base class's generic completion into the typed
    ''' Orders_Order_CustomPropertyGetCompleted event, as long as at least one handler is attached.
    ''' </summary>
    Private Sub OnOrders_Order_CustomPropertyGetOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_CustomPropertyGetCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_CustomPropertyGetCompleted(Me, New Orders_Order_CustomPropertyGetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same wrapped literal binding as the get call. The key parameter names the custom property on
    ''' the given order that is to be removed.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_Cu"& _ 
        "stomPropertyRemove", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_CustomPropertyRemove(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal key As String) As Boolean
        Dim results() As Object = Me.Invoke("Orders_Order_CustomPropertyRemove", New Object() {token, instance, devId, key})
        token = CType(results(1),AuthenticationToken)
        ' The cast turns a missing boolean in the response into False under VB conversion rules. A
        ' reply without a value is therefore indistinguishable from a failed removal.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The argument array must match the blocking method's parameter order, because the proxy
    ''' serializes by position using that method's metadata.
    ''' </summary>
    Public Function BeginOrders_Order_CustomPropertyRemove(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_CustomPropertyRemove", New Object() {token, instance, devId, key}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the same boolean as the blocking call and writes the returned token from slot 1 into
    ''' the caller's variable.
    ''' </summary>
    Public Function EndOrders_Order_CustomPropertyRemove(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so completions from overlapping remove calls cannot be told
    ''' apart in the event.
    ''' </summary>
    Public Overloads Sub Orders_Order_CustomPropertyRemoveAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal key As String)
        Me.Orders_Order_CustomPropertyRemoveAsync(token, instance, devId, key, Nothing)
    End Sub
    
    ''' <summary>
    ''' The first call on an instance builds the delegate, and every later call reuses it. The
    ''' wrapper then raises Orders_Order_CustomPropertyRemoveCompleted.
    ''' </summary>
    Public Overloads Sub Orders_Order_CustomPropertyRemoveAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal devId As String, ByVal key As String, ByVal userState As Object)
        If (Me.Orders_Order_CustomPropertyRemoveOperationCompleted Is Nothing) Then
            Me.Orders_Order_CustomPropertyRemoveOperationCompleted = AddressOf Me.OnOrders_Order_CustomPropertyRemoveOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_CustomPropertyRemove", New Object() {token, instance, devId, key}, Me.Orders_Order_CustomPropertyRemoveOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_CustomPropertyRemoveOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_CustomPropertyRemoveCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_CustomPropertyRemoveCompleted(Me, New Orders_Order_CustomPropertyRemoveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Only token and instance are sent. The whole custom-property set of the order comes back as
    ''' one string.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_Cu"& _ 
        "stomPropertiesToXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_CustomPropertiesToXml(ByRef token As AuthenticationToken, ByVal instance As Order) As String
        Dim results() As Object = Me.Invoke("Orders_Order_CustomPropertiesToXml", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' The string from slot 0 is returned as is, with no parsing. An absent value stays
        ' Nothing.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' The request array holds only token and instance, matching the two-parameter blocking
    ''' signature that supplies the SOAP metadata.
    ''' </summary>
    Public Function BeginOrders_Order_CustomPropertiesToXml(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_CustomPropertiesToXml", New Object() {token, instance}, callback, asyncState)
    End Function
    
    Public Function EndOrders_Order_CustomPropertiesToXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so the completion event carries no caller context.
    ''' </summary>
    Public Overloads Sub Orders_Order_CustomPropertiesToXmlAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        Me.Orders_Order_CustomPropertiesToXmlAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Orders_Order_CustomPropertiesToXmlAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        If (Me.Orders_Order_CustomPropertiesToXmlOperationCompleted Is Nothing) Then
            Me.Orders_Order_CustomPropertiesToXmlOperationCompleted = AddressOf Me.OnOrders_Order_CustomPropertiesToXmlOperationCompleted
        End If
        ' Uses the cached delegate that the preceding check guarantees is set. The operation name
        ' string must match the blocking method's name exactly.
        Me.InvokeAsync("Orders_Order_CustomPropertiesToXml", New Object() {token, instance}, Me.Orders_Order_CustomPropertiesToXmlOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_CustomPropertiesToXmlOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_CustomPropertiesToXmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_CustomPropertiesToXmlCompleted(Me, New Orders_Order_CustomPropertiesToXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The data string is sent back to the service as the order's custom properties. This is the
    ''' counterpart of the ToXml call, whose output has the same string form.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_Cu"& _ 
        "stomPropertiesFromXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_CustomPropertiesFromXml(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal data As String) As Boolean
        Dim results() As Object = Me.Invoke("Orders_Order_CustomPropertiesFromXml", New Object() {token, instance, data})
        token = CType(results(1),AuthenticationToken)
        ' False comes back both when the service reports failure and when the response has no
        ' value, because the cast maps Nothing to False.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The argument order token, instance, data must match the blocking method's parameter list.
    ''' </summary>
    Public Function BeginOrders_Order_CustomPropertiesFromXml(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal data As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_CustomPropertiesFromXml", New Object() {token, instance, data}, callback, asyncState)
    End Function
    
    Public Function EndOrders_Order_CustomPropertiesFromXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, leaving the completion event without caller context.
    ''' </summary>
    Public Overloads Sub Orders_Order_CustomPropertiesFromXmlAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal data As String)
        Me.Orders_Order_CustomPropertiesFromXmlAsync(token, instance, data, Nothing)
    End Sub
    
    Public Overloads Sub Orders_Order_CustomPropertiesFromXmlAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal data As String, ByVal userState As Object)
        If (Me.Orders_Order_CustomPropertiesFromXmlOperationCompleted Is Nothing) Then
            Me.Orders_Order_CustomPropertiesFromXmlOperationCompleted = AddressOf Me.OnOrders_Order_CustomPropertiesFromXmlOperationCompleted
        End If
        ' The delegate is assigned lazily above, so by this point it is never Nothing when handed
        ' to InvokeAsync.
        Me.InvokeAsync("Orders_Order_CustomPropertiesFromXml", New Object() {token, instance, data}, Me.Orders_Order_CustomPropertiesFromXmlOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_CustomPropertiesFromXmlOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_CustomPropertiesFromXmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_CustomPropertiesFromXmlCompleted(Me, New Orders_Order_CustomPropertiesFromXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up one order coupon by the identifier string passed in bvin and returns it as a
    ''' deserialized OrderCoupon.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderCoup"& _ 
        "on_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderCoupon_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As OrderCoupon
        Dim results() As Object = Me.Invoke("Orders_OrderCoupon_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If the response holds no coupon, the cast yields Nothing, so callers must check for
        ' Nothing before using the result.
        Return CType(results(0),OrderCoupon)
    End Function
    
    ''' <summary>
    ''' Only token and bvin are queued. The coupon is available from the matching End call.
    ''' </summary>
    Public Function BeginOrders_OrderCoupon_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_OrderCoupon_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the coupon, or Nothing when none came back, and writes the returned token into the
    ''' caller's variable.
    ''' </summary>
    Public Function EndOrders_OrderCoupon_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As OrderCoupon
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),OrderCoupon)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so overlapping lookups cannot be matched to their completions.
    ''' </summary>
    Public Overloads Sub Orders_OrderCoupon_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Orders_OrderCoupon_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Orders_OrderCoupon_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Orders_OrderCoupon_FindByBvinOperationCompleted Is Nothing) Then
            Me.Orders_OrderCoupon_FindByBvinOperationCompleted = AddressOf Me.OnOrders_OrderCoupon_FindByBvinOperationCompleted
        End If
        ' The completion wrapper raises Orders_OrderCoupon_FindByBvinCompleted with the full
        ' results array, coupon and token included.
        Me.InvokeAsync("Orders_OrderCoupon_FindByBvin", New Object() {token, bvin}, Me.Orders_OrderCoupon_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_OrderCoupon_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderCoupon_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderCoupon_FindByBvinCompleted(Me, New Orders_OrderCoupon_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Here bvin identifies the order rather than a coupon. The call returns every coupon linked to
    ''' that order as an array.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderCoup"& _ 
        "on_FindByOrderBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderCoupon_FindByOrderBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As OrderCoupon()
        Dim results() As Object = Me.Invoke("Orders_OrderCoupon_FindByOrderBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Casting a missing array gives Nothing rather than an empty array, so callers should
        ' handle both before iterating.
        Return CType(results(0),OrderCoupon())
    End Function
    
    ''' <summary>
    ''' Takes the same two arguments as the single-coupon lookup but targets the per-order operation
    ''' by name.
    ''' </summary>
    Public Function BeginOrders_OrderCoupon_FindByOrderBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_OrderCoupon_FindByOrderBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The End call returns the array, or Nothing, and updates the caller's token from slot 1.
    ''' </summary>
    Public Function EndOrders_OrderCoupon_FindByOrderBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As OrderCoupon()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),OrderCoupon())
    End Function
    
    Public Overloads Sub Orders_OrderCoupon_FindByOrderBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Orders_OrderCoupon_FindByOrderBvinAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the completion delegate on first use, then starts the per-order lookup with the
    ''' caller's userState.
    ''' </summary>
    Public Overloads Sub Orders_OrderCoupon_FindByOrderBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Orders_OrderCoupon_FindByOrderBvinOperationCompleted Is Nothing) Then
            Me.Orders_OrderCoupon_FindByOrderBvinOperationCompleted = AddressOf Me.OnOrders_OrderCoupon_FindByOrderBvinOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderCoupon_FindByOrderBvin", New Object() {token, bvin}, Me.Orders_OrderCoupon_FindByOrderBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_OrderCoupon_FindByOrderBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderCoupon_FindByOrderBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderCoupon_FindByOrderBvinCompleted(Me, New Orders_OrderCoupon_FindByOrderBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends the OrderCoupon object c, serialized by the XmlSerializer, as the second wrapped
    ''' element after the token.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderCoup"& _ 
        "on_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderCoupon_Insert(ByRef token As AuthenticationToken, ByVal c As OrderCoupon) As Boolean
        Dim results() As Object = Me.Invoke("Orders_OrderCoupon_Insert", New Object() {token, c})
        token = CType(results(1),AuthenticationToken)
        ' False results both from a reported failure and from a reply without a value, because
        ' Nothing casts to False.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Argument order token, c, which matches the blocking insert signature that supplies the SOAP
    ''' metadata.
    ''' </summary>
    Public Function BeginOrders_OrderCoupon_Insert(ByVal token As AuthenticationToken, ByVal c As OrderCoupon, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_OrderCoupon_Insert", New Object() {token, c}, callback, asyncState)
    End Function
    
    Public Function EndOrders_OrderCoupon_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Orders_OrderCoupon_InsertAsync(ByVal token As AuthenticationToken, ByVal c As OrderCoupon)
        Me.Orders_OrderCoupon_InsertAsync(token, c, Nothing)
    End Sub
    
    ''' <summary>
    ''' The lazily cached delegate routes the reply to the wrapper that raises
    ''' Orders_OrderCoupon_InsertCompleted.
    ''' </summary>
    Public Overloads Sub Orders_OrderCoupon_InsertAsync(ByVal token As AuthenticationToken, ByVal c As OrderCoupon, ByVal userState As Object)
        If (Me.Orders_OrderCoupon_InsertOperationCompleted Is Nothing) Then
            Me.Orders_OrderCoupon_InsertOperationCompleted = AddressOf Me.OnOrders_OrderCoupon_InsertOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderCoupon_Insert", New Object() {token, c}, Me.Orders_OrderCoupon_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_OrderCoupon_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderCoupon_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderCoupon_InsertCompleted(Me, New Orders_OrderCoupon_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same request shape as insert, token and then coupon c, but it targets the update operation
    ''' by name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderCoup"& _ 
        "on_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderCoupon_Update(ByRef token As AuthenticationToken, ByVal c As OrderCoupon) As Boolean
        Dim results() As Object = Me.Invoke("Orders_OrderCoupon_Update", New Object() {token, c})
        token = CType(results(1),AuthenticationToken)
        ' A missing boolean casts to False, so a reply without a value reads as an unsuccessful
        ' update.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Queues the update without waiting. The updated token and the boolean result are only
    ''' available through the matching End call.
    ''' </summary>
    Public Function BeginOrders_OrderCoupon_Update(ByVal token As AuthenticationToken, ByVal c As OrderCoupon, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_OrderCoupon_Update", New Object() {token, c}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Blocks until the reply arrives, rethrows any fault, and then copies the returned token into
    ''' the caller's variable.
    ''' </summary>
    Public Function EndOrders_OrderCoupon_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so the completion carries no caller context.
    ''' </summary>
    Public Overloads Sub Orders_OrderCoupon_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As OrderCoupon)
        Me.Orders_OrderCoupon_UpdateAsync(token, c, Nothing)
    End Sub
    
    ''' <summary>
    ''' Stores the delegate on first use and reuses it afterwards. The delegate points at
    ''' OnOrders_OrderCoupon_UpdateOperationCompleted.
    ''' </summary>
    Public Overloads Sub Orders_OrderCoupon_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As OrderCoupon, ByVal userState As Object)
        If (Me.Orders_OrderCoupon_UpdateOperationCompleted Is Nothing) Then
            Me.Orders_OrderCoupon_UpdateOperationCompleted = AddressOf Me.OnOrders_OrderCoupon_UpdateOperationCompleted
        End If
        ' Starts the update asynchronously with token and c in declared parameter order. The
        ' cached delegate receives the completion.
        Me.InvokeAsync("Orders_OrderCoupon_Update", New Object() {token, c}, Me.Orders_OrderCoupon_UpdateOperationCompleted, userState)
    End Sub
    
End Class
