' Client-side SOAP proxy calls for order-payment custom properties and order status codes. Each
' operation is offered in three calling styles, which end in the base protocol's Invoke,
' BeginInvoke/EndInvoke or InvokeAsync. Every call packs its arguments into an Object array whose
' order must match the remote method's parameters. Every reply comes back as an array with the
' return value at index 0 and the refreshed authentication token at index 1. The synchronous and
' End methods copy that token back through a ByRef parameter. The event-based variants cache one
' callback delegate per operation, and that callback turns the library's completion arguments into
' a typed event raised only when a handler is attached.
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
    ''' Runs when an InvokeAsync call for the custom-property get operation finishes. arg is the
    ''' library's InvokeCompletedEventArgs; its Results, Error, Cancelled and UserState are copied
    ''' into the typed event arguments. If no handler is attached, the outcome, including any error,
    ''' is dropped without notice.
    ''' </summary>
    Private Sub OnOrders_OrderPayment_CustomPropertyGetOperationCompleted(ByVal arg As Object)
        ' Orders_OrderPayment_CustomPropertyGetCompletedEvent is the backing field VB creates for
        ' the event. It is Nothing while no handler is attached, so this test skips the cast and
        ' the allocation when nobody listens.
        If (Not (Me.Orders_OrderPayment_CustomPropertyGetCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderPayment_CustomPropertyGetCompleted(Me, New Orders_OrderPayment_CustomPropertyGetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The SOAP action is built from two literals joined with &amp;, so renaming the operation
    ''' means editing both halves. Literal use with Wrapped style sends the parameters as child
    ''' elements of one request element named after the operation, so their names and order must
    ''' match the service contract.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderPayment" & _ 
        "_CustomPropertyRemove", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderPayment_CustomPropertyRemove(ByRef token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal key As String) As Boolean
        ' Blocks until the reply arrives. A SOAP fault or transport failure comes out of Invoke as
        ' an exception, and token is then left unchanged. The array order token, instance, devId,
        ' key is the order sent on the wire.
        Dim results() As Object = Me.Invoke("Orders_OrderPayment_CustomPropertyRemove", New Object() {token, instance, devId, key})
        ' results(1) is the token the service hands back as an in/out value. For example, a reply
        ' of {True, t2} makes this function return True and replaces the caller's token variable
        ' with t2.
        token = CType(results(1),AuthenticationToken)
        ' results(0) carries the service's return value. Option Strict is off, so this CType is
        ' what gives the value its static Boolean type.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking and returns the IAsyncResult that must later be
    ''' passed to EndOrders_OrderPayment_CustomPropertyRemove. token is ByVal here because the
    ''' refreshed token can only be read back through the End call.
    ''' </summary>
    Public Function BeginOrders_OrderPayment_CustomPropertyRemove(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_OrderPayment_CustomPropertyRemove", New Object() {token, instance, devId, key}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Waits for the matching Begin call if it has not finished, then unpacks the reply the same
    ''' way as the synchronous version. A server fault is rethrown here rather than from Begin.
    ''' </summary>
    Public Function EndOrders_OrderPayment_CustomPropertyRemove(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so completed-event handlers cannot use the state to tell this
    ''' call apart from other pending ones.
    ''' </summary>
    Public Overloads Sub Orders_OrderPayment_CustomPropertyRemoveAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal key As String)
        Me.Orders_OrderPayment_CustomPropertyRemoveAsync(token, instance, devId, key, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based variant that returns at once; completion is reported through
    ''' OnOrders_OrderPayment_CustomPropertyRemoveOperationCompleted and the matching event.
    ''' </summary>
    Public Overloads Sub Orders_OrderPayment_CustomPropertyRemoveAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal devId As String, ByVal key As String, ByVal userState As Object)
        ' The delegate is created on first use and cached in the field, so later calls reuse the
        ' same callback instead of building a new one each time.
        If (Me.Orders_OrderPayment_CustomPropertyRemoveOperationCompleted Is Nothing) Then
            Me.Orders_OrderPayment_CustomPropertyRemoveOperationCompleted = AddressOf Me.OnOrders_OrderPayment_CustomPropertyRemoveOperationCompleted
        End If
        ' userState travels with the request and comes back unchanged in the completed event args,
        ' which lets a single handler match replies to overlapping requests.
        Me.InvokeAsync("Orders_OrderPayment_CustomPropertyRemove", New Object() {token, instance, devId, key}, Me.Orders_OrderPayment_CustomPropertyRemoveOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' A failed or cancelled call does not throw here. Error and Cancelled carry that outcome into
    ''' the typed event arguments for the handler to inspect.
    ''' </summary>
    Private Sub OnOrders_OrderPayment_CustomPropertyRemoveOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderPayment_CustomPropertyRemoveCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderPayment_CustomPropertyRemoveCompleted(Me, New Orders_OrderPayment_CustomPropertyRemoveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same action-naming and wrapped literal rules as the removal call; only the operation name in
    ''' the second literal differs.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderPayment" & _ 
        "_CustomPropertiesToXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderPayment_CustomPropertiesToXml(ByRef token As AuthenticationToken, ByVal instance As OrderPayment) As String
        ' Sends only the token and the payment instance; the first reply element is the XML text,
        ' which is returned as received.
        Dim results() As Object = Me.Invoke("Orders_OrderPayment_CustomPropertiesToXml", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' CType to String keeps a Nothing result as Nothing rather than turning it into an empty
        ' string.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Begin half of the XML export; pair it with EndOrders_OrderPayment_CustomPropertiesToXml to
    ''' read both the string and the refreshed token.
    ''' </summary>
    Public Function BeginOrders_OrderPayment_CustomPropertiesToXml(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_OrderPayment_CustomPropertiesToXml", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The result is read only after EndInvoke completes, so the token from index 1 belongs to this
    ''' specific request.
    ''' </summary>
    Public Function EndOrders_OrderPayment_CustomPropertiesToXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Orders_OrderPayment_CustomPropertiesToXmlAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment)
        Me.Orders_OrderPayment_CustomPropertiesToXmlAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy delegate caching and InvokeAsync flow as the removal operation, carrying two
    ''' arguments instead of four.
    ''' </summary>
    Public Overloads Sub Orders_OrderPayment_CustomPropertiesToXmlAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal userState As Object)
        If (Me.Orders_OrderPayment_CustomPropertiesToXmlOperationCompleted Is Nothing) Then
            Me.Orders_OrderPayment_CustomPropertiesToXmlOperationCompleted = AddressOf Me.OnOrders_OrderPayment_CustomPropertiesToXmlOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderPayment_CustomPropertiesToXml", New Object() {token, instance}, Me.Orders_OrderPayment_CustomPropertiesToXmlOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the XML-export completed event with the library's results, error, cancellation flag
    ''' and state.
    ''' </summary>
    Private Sub OnOrders_OrderPayment_CustomPropertiesToXmlOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderPayment_CustomPropertiesToXmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderPayment_CustomPropertiesToXmlCompleted(Me, New Orders_OrderPayment_CustomPropertiesToXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderPayment" & _ 
        "_CustomPropertiesFromXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderPayment_CustomPropertiesFromXml(ByRef token As AuthenticationToken, ByVal instance As OrderPayment, ByVal data As String) As Boolean
        ' data is the XML string sent as the third wrapped parameter, after token and instance,
        ' matching the order the service expects.
        Dim results() As Object = Me.Invoke("Orders_OrderPayment_CustomPropertiesFromXml", New Object() {token, instance, data})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean at index 0 is the service's answer for loading the properties, and it is
        ' handed straight back to the caller.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin half of the XML import; the string in data is captured in the argument array at this
    ''' point.
    ''' </summary>
    Public Function BeginOrders_OrderPayment_CustomPropertiesFromXml(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal data As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_OrderPayment_CustomPropertiesFromXml", New Object() {token, instance, data}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the import's Boolean and refreshes the caller's token from the reply.
    ''' </summary>
    Public Function EndOrders_OrderPayment_CustomPropertiesFromXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Orders_OrderPayment_CustomPropertiesFromXmlAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal data As String)
        Me.Orders_OrderPayment_CustomPropertiesFromXmlAsync(token, instance, data, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based import; the three arguments are packed in the same order as the synchronous
    ''' call.
    ''' </summary>
    Public Overloads Sub Orders_OrderPayment_CustomPropertiesFromXmlAsync(ByVal token As AuthenticationToken, ByVal instance As OrderPayment, ByVal data As String, ByVal userState As Object)
        If (Me.Orders_OrderPayment_CustomPropertiesFromXmlOperationCompleted Is Nothing) Then
            Me.Orders_OrderPayment_CustomPropertiesFromXmlOperationCompleted = AddressOf Me.OnOrders_OrderPayment_CustomPropertiesFromXmlOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderPayment_CustomPropertiesFromXml", New Object() {token, instance, data}, Me.Orders_OrderPayment_CustomPropertiesFromXmlOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the import completed event only when a handler is attached.
    ''' </summary>
    Private Sub OnOrders_OrderPayment_CustomPropertiesFromXmlOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderPayment_CustomPropertiesFromXmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderPayment_CustomPropertiesFromXmlCompleted(Me, New Orders_OrderPayment_CustomPropertiesFromXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' MoveUp and MoveDown identify a status code only by its bvin string, so no OrderStatusCode
    ''' object is sent.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderStatusCo" & _ 
        "de_MoveUp", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderStatusCode_MoveUp(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Two-element argument array: the token first, then bvin.
        Dim results() As Object = Me.Invoke("Orders_OrderStatusCode_MoveUp", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Returns the service's Boolean answer for the move.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin half of MoveUp; the token it sends is the one held at this moment, and the refreshed
    ''' one arrives only through the End call.
    ''' </summary>
    Public Function BeginOrders_OrderStatusCode_MoveUp(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_OrderStatusCode_MoveUp", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the Boolean and the token the same way as the synchronous MoveUp.
    ''' </summary>
    Public Function EndOrders_OrderStatusCode_MoveUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Orders_OrderStatusCode_MoveUpAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Orders_OrderStatusCode_MoveUpAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the MoveUp completion delegate on first use, then starts the request without
    ''' blocking.
    ''' </summary>
    Public Overloads Sub Orders_OrderStatusCode_MoveUpAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Orders_OrderStatusCode_MoveUpOperationCompleted Is Nothing) Then
            Me.Orders_OrderStatusCode_MoveUpOperationCompleted = AddressOf Me.OnOrders_OrderStatusCode_MoveUpOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderStatusCode_MoveUp", New Object() {token, bvin}, Me.Orders_OrderStatusCode_MoveUpOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Copies the library's completion data into MoveUp's typed event arguments.
    ''' </summary>
    Private Sub OnOrders_OrderStatusCode_MoveUpOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderStatusCode_MoveUpCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderStatusCode_MoveUpCompleted(Me, New Orders_OrderStatusCode_MoveUpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same wrapped literal binding as MoveUp; only the operation name differs.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderStatusCo" & _ 
        "de_MoveDown", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderStatusCode_MoveDown(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Same argument order as MoveUp: the token first, then bvin.
        Dim results() As Object = Me.Invoke("Orders_OrderStatusCode_MoveDown", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin half of MoveDown; the result must be collected with
    ''' EndOrders_OrderStatusCode_MoveDown.
    ''' </summary>
    Public Function BeginOrders_OrderStatusCode_MoveDown(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_OrderStatusCode_MoveDown", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' A fault raised by the service is rethrown from EndInvoke here.
    ''' </summary>
    Public Function EndOrders_OrderStatusCode_MoveDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Orders_OrderStatusCode_MoveDownAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Orders_OrderStatusCode_MoveDownAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based MoveDown with lazy delegate caching.
    ''' </summary>
    Public Overloads Sub Orders_OrderStatusCode_MoveDownAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Orders_OrderStatusCode_MoveDownOperationCompleted Is Nothing) Then
            Me.Orders_OrderStatusCode_MoveDownOperationCompleted = AddressOf Me.OnOrders_OrderStatusCode_MoveDownOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderStatusCode_MoveDown", New Object() {token, bvin}, Me.Orders_OrderStatusCode_MoveDownOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the MoveDown completed event when a handler is attached.
    ''' </summary>
    Private Sub OnOrders_OrderStatusCode_MoveDownOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderStatusCode_MoveDownCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderStatusCode_MoveDownCompleted(Me, New Orders_OrderStatusCode_MoveDownCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up one status code by bvin; the reply element is deserialized into an OrderStatusCode
    ''' object.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderStatusCo" & _ 
        "de_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderStatusCode_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As OrderStatusCode
        Dim results() As Object = Me.Invoke("Orders_OrderStatusCode_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' CType keeps a Nothing result as Nothing, so a reply with no status code yields Nothing
        ' instead of an exception.
        Return CType(results(0),OrderStatusCode)
    End Function
    
    ''' <summary>
    ''' Begin half of the lookup by bvin.
    ''' </summary>
    Public Function BeginOrders_OrderStatusCode_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_OrderStatusCode_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Same unpacking as the synchronous lookup, including a possible Nothing result.
    ''' </summary>
    Public Function EndOrders_OrderStatusCode_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As OrderStatusCode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),OrderStatusCode)
    End Function
    
    Public Overloads Sub Orders_OrderStatusCode_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Orders_OrderStatusCode_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based lookup; its result reaches the caller through the FindByBvin completed event
    ''' args.
    ''' </summary>
    Public Overloads Sub Orders_OrderStatusCode_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Orders_OrderStatusCode_FindByBvinOperationCompleted Is Nothing) Then
            Me.Orders_OrderStatusCode_FindByBvinOperationCompleted = AddressOf Me.OnOrders_OrderStatusCode_FindByBvinOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderStatusCode_FindByBvin", New Object() {token, bvin}, Me.Orders_OrderStatusCode_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the lookup's completion data in its typed event arguments.
    ''' </summary>
    Private Sub OnOrders_OrderStatusCode_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderStatusCode_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderStatusCode_FindByBvinCompleted(Me, New Orders_OrderStatusCode_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderStatusCo" & _ 
        "de_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderStatusCode_FindAll(ByRef token As AuthenticationToken) As OrderStatusCode()
        ' Sends only the token, so the one-element array is the whole request.
        Dim results() As Object = Me.Invoke("Orders_OrderStatusCode_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The array is cast as a whole; a Nothing result stays Nothing through the cast, so check
        ' for it before iterating.
        Return CType(results(0),OrderStatusCode())
    End Function
    
    ''' <summary>
    ''' Begin half of FindAll; only the token is sent.
    ''' </summary>
    Public Function BeginOrders_OrderStatusCode_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_OrderStatusCode_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the deserialized array and the refreshed token.
    ''' </summary>
    Public Function EndOrders_OrderStatusCode_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As OrderStatusCode()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),OrderStatusCode())
    End Function
    
    Public Overloads Sub Orders_OrderStatusCode_FindAllAsync(ByVal token As AuthenticationToken)
        Me.Orders_OrderStatusCode_FindAllAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based FindAll with the same lazy delegate caching as the other operations.
    ''' </summary>
    Public Overloads Sub Orders_OrderStatusCode_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Orders_OrderStatusCode_FindAllOperationCompleted Is Nothing) Then
            Me.Orders_OrderStatusCode_FindAllOperationCompleted = AddressOf Me.OnOrders_OrderStatusCode_FindAllOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderStatusCode_FindAll", New Object() {token}, Me.Orders_OrderStatusCode_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the FindAll completed event when a handler is attached.
    ''' </summary>
    Private Sub OnOrders_OrderStatusCode_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderStatusCode_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderStatusCode_FindAllCompleted(Me, New Orders_OrderStatusCode_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderStatusCo" & _ 
        "de_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderStatusCode_Insert(ByRef token As AuthenticationToken, ByVal c As OrderStatusCode) As Boolean
        ' c is the whole OrderStatusCode, serialized into the request. Values the service assigns
        ' while inserting are not copied back into c, because only the Boolean and the token are
        ' read from the reply.
        Dim results() As Object = Me.Invoke("Orders_OrderStatusCode_Insert", New Object() {token, c})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin half of Insert; c is captured in the argument array when this call is made.
    ''' </summary>
    Public Function BeginOrders_OrderStatusCode_Insert(ByVal token As AuthenticationToken, ByVal c As OrderStatusCode, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_OrderStatusCode_Insert", New Object() {token, c}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the insert's Boolean and refreshes the caller's token.
    ''' </summary>
    Public Function EndOrders_OrderStatusCode_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Orders_OrderStatusCode_InsertAsync(ByVal token As AuthenticationToken, ByVal c As OrderStatusCode)
        Me.Orders_OrderStatusCode_InsertAsync(token, c, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based Insert; completion goes through
    ''' OnOrders_OrderStatusCode_InsertOperationCompleted, which is cached on first use.
    ''' </summary>
    Public Overloads Sub Orders_OrderStatusCode_InsertAsync(ByVal token As AuthenticationToken, ByVal c As OrderStatusCode, ByVal userState As Object)
        If (Me.Orders_OrderStatusCode_InsertOperationCompleted Is Nothing) Then
            Me.Orders_OrderStatusCode_InsertOperationCompleted = AddressOf Me.OnOrders_OrderStatusCode_InsertOperationCompleted
        End If
        ' The completed event reports only the service's reply; c itself is not updated by this
        ' call.
        Me.InvokeAsync("Orders_OrderStatusCode_Insert", New Object() {token, c}, Me.Orders_OrderStatusCode_InsertOperationCompleted, userState)
    End Sub
    
End Class
