' Calls a remote SOAP service, through the inherited SoapHttpClientProtocol, for operations on
' order line items, line item inputs and adding items to orders. Every operation comes in three
' shapes that share one wire call: a blocking function, a Begin/End pair, and a pair of
' event-based Async overloads whose completion passes through a private handler that raises a
' Completed event. Each call puts the authentication token first in its argument array and reads
' it back from the second element of the result array. The blocking and End forms therefore
' overwrite the caller's ByRef token variable with whatever comes back. The Async forms create
' their completion delegate on first use and reuse it for later calls.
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
    ''' The attribute sets the SOAPAction, joined from two literals by the line-continued "&amp;",
    ''' and the request and response namespaces. Literal use with Wrapped style sends the parameters
    ''' as child elements of one element named after the operation, in the order the function
    ''' declares them.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItem_Custo"& _ 
        "mPropertiesToXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItem_CustomPropertiesToXml(ByRef token As AuthenticationToken, ByVal instance As LineItem) As String
        ' Invoke finds this function's metadata by the method name in the string, so the string
        ' must match the attributed function's name exactly. The array elements must follow the
        ' declared parameter order, token first, because the serializer maps them by position.
        Dim results() As Object = Me.Invoke("Orders_LineItem_CustomPropertiesToXml", New Object() {token, instance})
        ' The result array holds the return value at index 0, followed by the ByRef parameters in
        ' declaration order, so index 1 is the token. Assigning it back replaces the caller's
        ' token reference with what came back.
        token = CType(results(1),AuthenticationToken)
        ' A SOAP fault from the service surfaces as an exception from Invoke above, so this line
        ' runs only on a successful reply.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Token is ByVal here because Begin only sends the request. The token that comes back is read
    ''' by the matching End call, which must be given the IAsyncResult this function returns.
    ''' </summary>
    Public Function BeginOrders_LineItem_CustomPropertiesToXml(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_LineItem_CustomPropertiesToXml", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' End blocks until the reply arrives if it has not yet arrived, and it rethrows any fault
    ''' raised during the call. Its ByRef token receives the returned token just as the blocking
    ''' form does.
    ''' </summary>
    Public Function EndOrders_LineItem_CustomPropertiesToXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' EndInvoke returns the same layout as Invoke: the return value, then the out values.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so this call cannot be singled out later by CancelAsync, which
    ''' identifies pending calls by their userState.
    ''' </summary>
    Public Overloads Sub Orders_LineItem_CustomPropertiesToXmlAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem)
        Me.Orders_LineItem_CustomPropertiesToXmlAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form: it returns at once, and the result arrives through the Completed event
    ''' instead of a return value.
    ''' </summary>
    Public Overloads Sub Orders_LineItem_CustomPropertiesToXmlAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal userState As Object)
        ' The delegate is created only once and cached in the field, so repeated calls reuse one
        ' SendOrPostCallback instead of allocating a new one each time.
        If (Me.Orders_LineItem_CustomPropertiesToXmlOperationCompleted Is Nothing) Then
            Me.Orders_LineItem_CustomPropertiesToXmlOperationCompleted = AddressOf Me.OnOrders_LineItem_CustomPropertiesToXmlOperationCompleted
        End If
        ' InvokeAsync runs the call in the background and then invokes the cached callback with
        ' InvokeCompletedEventArgs holding Results, Error, Cancelled and the userState passed
        ' here.
        Me.InvokeAsync("Orders_LineItem_CustomPropertiesToXml", New Object() {token, instance}, Me.Orders_LineItem_CustomPropertiesToXmlOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the completion as a plain Object because SendOrPostCallback has that signature. The
    ''' cast below is valid because InvokeAsync always supplies InvokeCompletedEventArgs.
    ''' </summary>
    Private Sub OnOrders_LineItem_CustomPropertiesToXmlOperationCompleted(ByVal arg As Object)
        ' Reads the event's backing field, so nothing is built or raised when no handler is
        ' subscribed and the completion is silently dropped.
        If (Not (Me.Orders_LineItem_CustomPropertiesToXmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Repackages the base results into the operation-specific event args. A failed or
            ' cancelled call is reported through the Error and Cancelled values rather than as an
            ' exception thrown here.
            RaiseEvent Orders_LineItem_CustomPropertiesToXmlCompleted(Me, New Orders_LineItem_CustomPropertiesToXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same wrapped, literal binding as the serializing call above, but for the reverse direction,
    ''' which takes an XML string together with the line item.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItem_Custo"& _ 
        "mPropertiesFromXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItem_CustomPropertiesFromXml(ByRef token As AuthenticationToken, ByVal instance As LineItem, ByVal data As String) As Boolean
        ' The data string is the third positional argument, matching its place after instance in
        ' the signature.
        Dim results() As Object = Me.Invoke("Orders_LineItem_CustomPropertiesFromXml", New Object() {token, instance, data})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean at index 0 is the service's reported outcome. A fault never reaches this
        ' cast, because it throws earlier.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Carries data with the other arguments so the Begin request matches the blocking form's wire
    ''' call.
    ''' </summary>
    Public Function BeginOrders_LineItem_CustomPropertiesFromXml(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal data As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_LineItem_CustomPropertiesFromXml", New Object() {token, instance, data}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Completes a call started by BeginOrders_LineItem_CustomPropertiesFromXml. Passing an
    ''' IAsyncResult from another operation's Begin would deserialize the wrong reply shape.
    ''' </summary>
    Public Function EndOrders_LineItem_CustomPropertiesFromXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState; the four-argument overload does the work.
    ''' </summary>
    Public Overloads Sub Orders_LineItem_CustomPropertiesFromXmlAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal data As String)
        Me.Orders_LineItem_CustomPropertiesFromXmlAsync(token, instance, data, Nothing)
    End Sub
    
    ''' <summary>
    ''' Shares the lazy delegate setup used by every Async form, each with its own field.
    ''' </summary>
    Public Overloads Sub Orders_LineItem_CustomPropertiesFromXmlAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal data As String, ByVal userState As Object)
        If (Me.Orders_LineItem_CustomPropertiesFromXmlOperationCompleted Is Nothing) Then
            Me.Orders_LineItem_CustomPropertiesFromXmlOperationCompleted = AddressOf Me.OnOrders_LineItem_CustomPropertiesFromXmlOperationCompleted
        End If
        ' Passes the same positional array as the blocking call, so the Async form sends the same
        ' request.
        Me.InvokeAsync("Orders_LineItem_CustomPropertiesFromXml", New Object() {token, instance, data}, Me.Orders_LineItem_CustomPropertiesFromXmlOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Orders_LineItem_CustomPropertiesFromXmlCompleted; subscribers read the Boolean
    ''' outcome from the event args.
    ''' </summary>
    Private Sub OnOrders_LineItem_CustomPropertiesFromXmlOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_LineItem_CustomPropertiesFromXmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_LineItem_CustomPropertiesFromXmlCompleted(Me, New Orders_LineItem_CustomPropertiesFromXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Clone takes a LineItemInput and returns a LineItemInput. Both travel through XML
    ''' serialization, so the returned object is always a separate instance from the one passed in.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItemInput_Cl"& _ 
        "one", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItemInput_Clone(ByRef token As AuthenticationToken, ByVal instance As LineItemInput) As LineItemInput
        ' Sends the token and the instance to clone, in declaration order.
        Dim results() As Object = Me.Invoke("Orders_LineItemInput_Clone", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the deserialized copy, typed by the function's return type. The CType only
        ' narrows from Object.
        Return CType(results(0),LineItemInput)
    End Function
    
    ''' <summary>
    ''' Begin form of Clone; the copy is obtained from EndOrders_LineItemInput_Clone.
    ''' </summary>
    Public Function BeginOrders_LineItemInput_Clone(ByVal token As AuthenticationToken, ByVal instance As LineItemInput, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_LineItemInput_Clone", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the cloned LineItemInput and updates the token, using the same index layout as the
    ''' blocking form.
    ''' </summary>
    Public Function EndOrders_LineItemInput_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As LineItemInput
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),LineItemInput)
    End Function
    
    ''' <summary>
    ''' Shorthand overload that starts Clone with no userState.
    ''' </summary>
    Public Overloads Sub Orders_LineItemInput_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As LineItemInput)
        Me.Orders_LineItemInput_CloneAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts Clone without blocking. Subscribers to Orders_LineItemInput_CloneCompleted get the
    ''' copy through the event args built in the handler below.
    ''' </summary>
    Public Overloads Sub Orders_LineItemInput_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As LineItemInput, ByVal userState As Object)
        If (Me.Orders_LineItemInput_CloneOperationCompleted Is Nothing) Then
            Me.Orders_LineItemInput_CloneOperationCompleted = AddressOf Me.OnOrders_LineItemInput_CloneOperationCompleted
        End If
        ' The method name string ties this call to the attributed Orders_LineItemInput_Clone for
        ' its SOAP metadata.
        Me.InvokeAsync("Orders_LineItemInput_Clone", New Object() {token, instance}, Me.Orders_LineItemInput_CloneOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion path for Clone; it runs only because the cached delegate in the field points
    ''' here.
    ''' </summary>
    Private Sub OnOrders_LineItemInput_CloneOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_LineItemInput_CloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_LineItemInput_CloneCompleted(Me, New Orders_LineItemInput_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Insert sends a line item input under the parameter name li. That parameter name becomes the
    ''' element name in the wrapped request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItemInput_In"& _ 
        "sert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItemInput_Insert(ByRef token As AuthenticationToken, ByVal li As LineItemInput) As Boolean
        ' The argument array is token then li, matching the signature that the serializer reads.
        Dim results() As Object = Me.Invoke("Orders_LineItemInput_Insert", New Object() {token, li})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of Insert; the token in the reply is only available through the End call.
    ''' </summary>
    Public Function BeginOrders_LineItemInput_Insert(ByVal token As AuthenticationToken, ByVal li As LineItemInput, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_LineItemInput_Insert", New Object() {token, li}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The returned Boolean is the service's reported insert outcome, and the token is refreshed
    ''' from index 1.
    ''' </summary>
    Public Function EndOrders_LineItemInput_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Orders_LineItemInput_InsertAsync(ByVal token As AuthenticationToken, ByVal li As LineItemInput)
        Me.Orders_LineItemInput_InsertAsync(token, li, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based Insert. Failures arrive in the event args' Error value instead of being thrown
    ''' to this caller.
    ''' </summary>
    Public Overloads Sub Orders_LineItemInput_InsertAsync(ByVal token As AuthenticationToken, ByVal li As LineItemInput, ByVal userState As Object)
        If (Me.Orders_LineItemInput_InsertOperationCompleted Is Nothing) Then
            Me.Orders_LineItemInput_InsertOperationCompleted = AddressOf Me.OnOrders_LineItemInput_InsertOperationCompleted
        End If
        Me.InvokeAsync("Orders_LineItemInput_Insert", New Object() {token, li}, Me.Orders_LineItemInput_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Forwards the completed Insert to any subscribers of Orders_LineItemInput_InsertCompleted.
    ''' </summary>
    Private Sub OnOrders_LineItemInput_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_LineItemInput_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_LineItemInput_InsertCompleted(Me, New Orders_LineItemInput_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Update has the same wire shape as Insert, a token and li with a Boolean result; only the
    ''' operation name and SOAPAction differ.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItemInput_Up"& _ 
        "date", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItemInput_Update(ByRef token As AuthenticationToken, ByVal li As LineItemInput) As Boolean
        ' The operation name string selects the Update metadata, so copying Insert's string here
        ' would send the wrong SOAPAction.
        Dim results() As Object = Me.Invoke("Orders_LineItemInput_Update", New Object() {token, li})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of Update, paired with EndOrders_LineItemInput_Update.
    ''' </summary>
    Public Function BeginOrders_LineItemInput_Update(ByVal token As AuthenticationToken, ByVal li As LineItemInput, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_LineItemInput_Update", New Object() {token, li}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Finishes Update, returning its Boolean at index 0 and the token at index 1.
    ''' </summary>
    Public Function EndOrders_LineItemInput_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Orders_LineItemInput_UpdateAsync(ByVal token As AuthenticationToken, ByVal li As LineItemInput)
        Me.Orders_LineItemInput_UpdateAsync(token, li, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based Update, using its own cached delegate field separate from Insert's.
    ''' </summary>
    Public Overloads Sub Orders_LineItemInput_UpdateAsync(ByVal token As AuthenticationToken, ByVal li As LineItemInput, ByVal userState As Object)
        If (Me.Orders_LineItemInput_UpdateOperationCompleted Is Nothing) Then
            Me.Orders_LineItemInput_UpdateOperationCompleted = AddressOf Me.OnOrders_LineItemInput_UpdateOperationCompleted
        End If
        Me.InvokeAsync("Orders_LineItemInput_Update", New Object() {token, li}, Me.Orders_LineItemInput_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Orders_LineItemInput_UpdateCompleted only when it has a subscriber.
    ''' </summary>
    Private Sub OnOrders_LineItemInput_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_LineItemInput_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_LineItemInput_UpdateCompleted(Me, New Orders_LineItemInput_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The lookup takes a string key named bvin and returns an array of LineItemInput, which may
    ''' contain several inputs for one key.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItemInput_Fi"& _ 
        "ndByLineItemId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItemInput_FindByLineItemId(ByRef token As AuthenticationToken, ByVal bvin As String) As LineItemInput()
        ' Only the token and the key string are sent; no object graph goes out for this lookup.
        Dim results() As Object = Me.Invoke("Orders_LineItemInput_FindByLineItemId", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is cast to a LineItemInput array. When the service returns no elements, whether
        ' the result is empty or Nothing depends on the reply, so callers should handle both
        ' before indexing.
        Return CType(results(0),LineItemInput())
    End Function
    
    Public Function BeginOrders_LineItemInput_FindByLineItemId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_LineItemInput_FindByLineItemId", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Ends the lookup with the same array result and token handling as the blocking form.
    ''' </summary>
    Public Function EndOrders_LineItemInput_FindByLineItemId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As LineItemInput()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),LineItemInput())
    End Function
    
    Public Overloads Sub Orders_LineItemInput_FindByLineItemIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Orders_LineItemInput_FindByLineItemIdAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based lookup; the array reaches subscribers through the Completed event args.
    ''' </summary>
    Public Overloads Sub Orders_LineItemInput_FindByLineItemIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Orders_LineItemInput_FindByLineItemIdOperationCompleted Is Nothing) Then
            Me.Orders_LineItemInput_FindByLineItemIdOperationCompleted = AddressOf Me.OnOrders_LineItemInput_FindByLineItemIdOperationCompleted
        End If
        Me.InvokeAsync("Orders_LineItemInput_FindByLineItemId", New Object() {token, bvin}, Me.Orders_LineItemInput_FindByLineItemIdOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion for the lookup; the cast to InvokeCompletedEventArgs matches what InvokeAsync
    ''' supplies.
    ''' </summary>
    Private Sub OnOrders_LineItemInput_FindByLineItemIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_LineItemInput_FindByLineItemIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_LineItemInput_FindByLineItemIdCompleted(Me, New Orders_LineItemInput_FindByLineItemIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' AddItem sends a whole Order and a whole LineItem, and both are serialized in full into the
    ''' request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_AddItem", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_AddItem(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal item As LineItem) As Boolean
        ' Serialization copies instance and item into the request, so changes the service makes to
        ' them are not written back into these local objects. Only the token is refreshed.
        Dim results() As Object = Me.Invoke("Orders_Order_AddItem", New Object() {token, instance, item})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of AddItem; it sends the same three-element array as the blocking form.
    ''' </summary>
    Public Function BeginOrders_Order_AddItem(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal item As LineItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_AddItem", New Object() {token, instance, item}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Finishes AddItem with the Boolean outcome at index 0 and the token at index 1.
    ''' </summary>
    Public Function EndOrders_Order_AddItem(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState to the five-argument overload.
    ''' </summary>
    Public Overloads Sub Orders_Order_AddItemAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal item As LineItem)
        Me.Orders_Order_AddItemAsync(token, instance, item, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based AddItem, with its own lazily created completion delegate.
    ''' </summary>
    Public Overloads Sub Orders_Order_AddItemAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal item As LineItem, ByVal userState As Object)
        If (Me.Orders_Order_AddItemOperationCompleted Is Nothing) Then
            Me.Orders_Order_AddItemOperationCompleted = AddressOf Me.OnOrders_Order_AddItemOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_AddItem", New Object() {token, instance, item}, Me.Orders_Order_AddItemOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Orders_Order_AddItemCompleted; without a subscriber the outcome is dropped.
    ''' </summary>
    Private Sub OnOrders_Order_AddItemOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_AddItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_AddItemCompleted(Me, New Orders_Order_AddItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' This variant identifies the product by a string and a quantity instead of sending a LineItem
    ''' object.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_AddItem_By"& _ 
        "Bvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_AddItem_ByBvin(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal productId As String, ByVal quantity As Integer) As Boolean
        ' The quantity Integer is boxed into the Object array. Its position, fourth after
        ' productId, must match the parameter order of the attributed function.
        Dim results() As Object = Me.Invoke("Orders_Order_AddItem_ByBvin", New Object() {token, instance, productId, quantity})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the by-key add; its result is collected with EndOrders_Order_AddItem_ByBvin.
    ''' </summary>
    Public Function BeginOrders_Order_AddItem_ByBvin(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal productId As String, ByVal quantity As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_AddItem_ByBvin", New Object() {token, instance, productId, quantity}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the Boolean outcome and writes the returned token into the caller's variable.
    ''' </summary>
    Public Function EndOrders_Order_AddItem_ByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Shorthand overload that starts the by-key add with no userState.
    ''' </summary>
    Public Overloads Sub Orders_Order_AddItem_ByBvinAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal productId As String, ByVal quantity As Integer)
        Me.Orders_Order_AddItem_ByBvinAsync(token, instance, productId, quantity, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based by-key add. The userState comes back unchanged in the event args, which lets a
    ''' caller tell concurrent adds apart.
    ''' </summary>
    Public Overloads Sub Orders_Order_AddItem_ByBvinAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal productId As String, ByVal quantity As Integer, ByVal userState As Object)
        If (Me.Orders_Order_AddItem_ByBvinOperationCompleted Is Nothing) Then
            Me.Orders_Order_AddItem_ByBvinOperationCompleted = AddressOf Me.OnOrders_Order_AddItem_ByBvinOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_AddItem_ByBvin", New Object() {token, instance, productId, quantity}, Me.Orders_Order_AddItem_ByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Final completion handler; it works exactly like the others but builds
    ''' Orders_Order_AddItem_ByBvinCompletedEventArgs.
    ''' </summary>
    Private Sub OnOrders_Order_AddItem_ByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_AddItem_ByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_AddItem_ByBvinCompleted(Me, New Orders_Order_AddItem_ByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
