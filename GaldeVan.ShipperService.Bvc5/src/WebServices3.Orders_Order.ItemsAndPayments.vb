' Client-side SOAP calls that let a program remove or re-quantify an order's line items, look up
' the product behind a line item, recompute the subtotal, add notes, add or remove payments, and
' add or check coupon codes on a remote service. Most operations come in three forms: a blocking
' call through Invoke, a Begin/End pair built on IAsyncResult, and an event-based Async method
' whose completion callback raises a matching Completed event. Each shown call sends an
' authentication token with the order. The blocking and End forms read back two values, the
' operation's result and a replacement token, and write the token into the caller's ByRef
' variable. The event-based form creates its callback delegate on first use and keeps it in a
' per-operation field, so later calls reuse it.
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
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_RemoveItem", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_RemoveItem(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal itemId As String) As Boolean
        ' Invoke serializes this array by position, so the elements must stay in this method's
        ' parameter order. The name string must equal this method's own name, because the SOAP
        ' action and namespaces are read from its attribute. In the reply, element 0 is the return
        ' value and element 1 is the token sent back for the ByRef parameter.
        Dim results() As Object = Me.Invoke("Orders_Order_RemoveItem", New Object() {token, instance, itemId})
        ' The caller's token is overwritten only after Invoke returns. If the call throws, for
        ' example on a SOAP fault, the caller keeps its old token.
        token = CType(results(1),AuthenticationToken)
        ' CType from Object to Boolean goes through the Visual Basic conversion routine, so a
        ' Nothing value comes back as False instead of raising an error.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_RemoveItem(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal itemId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin takes the token ByVal. The refreshed token can only be recovered by passing a
        ' ByRef variable to the End method. The name string refers to the synchronous method,
        ' whose attribute supplies the SOAP metadata.
        Return Me.BeginInvoke("Orders_Order_RemoveItem", New Object() {token, instance, itemId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_RemoveItem(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits for the call if it is still running and rethrows any failure here. The
        ' result array has the same layout as in the blocking call, so the same two indexes apply.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_RemoveItemAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal itemId As String)
        ' Passing Nothing as userState leaves the completion event with no value to tell this call
        ' apart from others started the same way.
        Me.Orders_Order_RemoveItemAsync(token, instance, itemId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_RemoveItemAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal itemId As String, ByVal userState As Object)
        ' The delegate is built once and stored, so repeated calls hand InvokeAsync the same
        ' callback instead of creating a new one each time.
        If (Me.Orders_Order_RemoveItemOperationCompleted Is Nothing) Then
            Me.Orders_Order_RemoveItemOperationCompleted = AddressOf Me.OnOrders_Order_RemoveItemOperationCompleted
        End If
        ' InvokeAsync returns at once and later delivers the reply to the completion method below.
        ' A non-null userState is used to track the pending call, so it has to differ between
        ' calls that are outstanding at the same time.
        Me.InvokeAsync("Orders_Order_RemoveItem", New Object() {token, instance, itemId}, Me.Orders_Order_RemoveItemOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the InvokeCompletedEventArgs produced by InvokeAsync and repackages it as this
    ''' operation's own event arguments.
    ''' </summary>
    Private Sub OnOrders_Order_RemoveItemOperationCompleted(ByVal arg As Object)
        ' Checks the event's hidden backing field first. With no subscriber, no arguments are
        ' built and the reply is dropped.
        If (Not (Me.Orders_Order_RemoveItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Errors and cancellation arrive in the arguments instead of being thrown. Handlers
            ' need to look at Error and Cancelled before reading the results, which include the
            ' returned token.
            RaiseEvent Orders_Order_RemoveItemCompleted(Me, New Orders_Order_RemoveItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_UpdateItemQuantity", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_UpdateItemQuantity(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal itemId As String, ByVal quantity As Decimal) As Boolean
        ' Quantity is sent as a Decimal with no range check on this side. Zero, negative or
        ' fractional values reach the service exactly as given.
        Dim results() As Object = Me.Invoke("Orders_Order_UpdateItemQuantity", New Object() {token, instance, itemId, quantity})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_UpdateItemQuantity(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal itemId As String, ByVal quantity As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' This array must match the synchronous call's order, token, instance, itemId and
        ' quantity, because the request is built from the synchronous method's parameter list.
        Return Me.BeginInvoke("Orders_Order_UpdateItemQuantity", New Object() {token, instance, itemId, quantity}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_UpdateItemQuantity(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The Boolean is the service's answer. A False here is not turned into an exception, so
        ' the caller must test it.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_UpdateItemQuantityAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal itemId As String, ByVal quantity As Decimal)
        Me.Orders_Order_UpdateItemQuantityAsync(token, instance, itemId, quantity, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_UpdateItemQuantityAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal itemId As String, ByVal quantity As Decimal, ByVal userState As Object)
        If (Me.Orders_Order_UpdateItemQuantityOperationCompleted Is Nothing) Then
            Me.Orders_Order_UpdateItemQuantityOperationCompleted = AddressOf Me.OnOrders_Order_UpdateItemQuantityOperationCompleted
        End If
        ' The quantity is boxed into the array here. Changes the caller makes to its variables
        ' after this call do not affect the request already queued.
        Me.InvokeAsync("Orders_Order_UpdateItemQuantity", New Object() {token, instance, itemId, quantity}, Me.Orders_Order_UpdateItemQuantityOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_UpdateItemQuantityOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_UpdateItemQuantityCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_UpdateItemQuantityCompleted(Me, New Orders_Order_UpdateItemQuantityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_AssociatedProductFo"& _ 
        "rItem", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_AssociatedProductForItem(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal item As LineItem) As Product
        ' This sends the whole LineItem object, while RemoveItem and UpdateItemQuantity send only
        ' an itemId string.
        Dim results() As Object = Me.Invoke("Orders_Order_AssociatedProductForItem", New Object() {token, instance, item})
        token = CType(results(1),AuthenticationToken)
        ' CType to a class type passes Nothing through. A reply without a product therefore yields
        ' Nothing rather than an exception, and callers should check for it before use.
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_AssociatedProductForItem(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal item As LineItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_AssociatedProductForItem", New Object() {token, instance, item}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_AssociatedProductForItem(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same conversion as the blocking form: a missing product comes back as Nothing once the
        ' asynchronous call has finished.
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_AssociatedProductForItemAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal item As LineItem)
        Me.Orders_Order_AssociatedProductForItemAsync(token, instance, item, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_AssociatedProductForItemAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal item As LineItem, ByVal userState As Object)
        If (Me.Orders_Order_AssociatedProductForItemOperationCompleted Is Nothing) Then
            Me.Orders_Order_AssociatedProductForItemOperationCompleted = AddressOf Me.OnOrders_Order_AssociatedProductForItemOperationCompleted
        End If
        ' The LineItem goes into the request array by reference, but it is serialized when the
        ' request is built. Later edits to it may or may not be sent depending on timing, so it
        ' should not be changed until completion.
        Me.InvokeAsync("Orders_Order_AssociatedProductForItem", New Object() {token, instance, item}, Me.Orders_Order_AssociatedProductForItemOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_AssociatedProductForItemOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_AssociatedProductForItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_AssociatedProductForItemCompleted(Me, New Orders_Order_AssociatedProductForItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_UpdateSubTotal", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_UpdateSubTotal(ByRef token As AuthenticationToken, ByVal instance As Order) As Boolean
        ' Only the token and order are sent. Only elements 0 and 1 of the reply are read, so any
        ' subtotal the service computes is not copied into the caller's Order object by this
        ' method.
        Dim results() As Object = Me.Invoke("Orders_Order_UpdateSubTotal", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_UpdateSubTotal(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Two arguments only. There is no extra parameter to keep in step with the synchronous
        ' signature.
        Return Me.BeginInvoke("Orders_Order_UpdateSubTotal", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_UpdateSubTotal(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_UpdateSubTotalAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        Me.Orders_Order_UpdateSubTotalAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_UpdateSubTotalAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        If (Me.Orders_Order_UpdateSubTotalOperationCompleted Is Nothing) Then
            Me.Orders_Order_UpdateSubTotalOperationCompleted = AddressOf Me.OnOrders_Order_UpdateSubTotalOperationCompleted
        End If
        ' Uses the same cached-delegate step as the other Async methods. The field is per
        ' operation, so the first call to each operation creates its own delegate.
        Me.InvokeAsync("Orders_Order_UpdateSubTotal", New Object() {token, instance}, Me.Orders_Order_UpdateSubTotalOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_UpdateSubTotalOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_UpdateSubTotalCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean result sits in element 0 of the Results array carried by the new
            ' arguments.
            RaiseEvent Orders_Order_UpdateSubTotalCompleted(Me, New Orders_Order_UpdateSubTotalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_AddNote", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_AddNote(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal n As OrderNote) As Boolean
        ' The note object is serialized whole into the request. The returned Boolean only reports
        ' the service's outcome, and the note object itself is not updated from the reply.
        Dim results() As Object = Me.Invoke("Orders_Order_AddNote", New Object() {token, instance, n})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_AddNote(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal n As OrderNote, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_AddNote", New Object() {token, instance, n}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_AddNote(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_AddNoteAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal n As OrderNote)
        Me.Orders_Order_AddNoteAsync(token, instance, n, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_AddNoteAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal n As OrderNote, ByVal userState As Object)
        If (Me.Orders_Order_AddNoteOperationCompleted Is Nothing) Then
            Me.Orders_Order_AddNoteOperationCompleted = AddressOf Me.OnOrders_Order_AddNoteOperationCompleted
        End If
        ' The note is captured in the request array now, and its result is reported through the
        ' AddNote completed event.
        Me.InvokeAsync("Orders_Order_AddNote", New Object() {token, instance, n}, Me.Orders_Order_AddNoteOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_AddNoteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_AddNoteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_AddNoteCompleted(Me, New Orders_Order_AddNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_AddPayment", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_AddPayment(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal op As OrderPayment) As Boolean
        ' The payment object is sent whole. As with notes, the caller's OrderPayment and Order are
        ' not refreshed from the reply, only the token and the Boolean.
        Dim results() As Object = Me.Invoke("Orders_Order_AddPayment", New Object() {token, instance, op})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_AddPayment(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal op As OrderPayment, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_AddPayment", New Object() {token, instance, op}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_AddPayment(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' A False result from the service is returned as-is, and failures in transport or on the
        ' server surface as exceptions from EndInvoke above.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_AddPaymentAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal op As OrderPayment)
        Me.Orders_Order_AddPaymentAsync(token, instance, op, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_AddPaymentAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal op As OrderPayment, ByVal userState As Object)
        If (Me.Orders_Order_AddPaymentOperationCompleted Is Nothing) Then
            Me.Orders_Order_AddPaymentOperationCompleted = AddressOf Me.OnOrders_Order_AddPaymentOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_AddPayment", New Object() {token, instance, op}, Me.Orders_Order_AddPaymentOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_AddPaymentOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_AddPaymentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised on the completion callback InvokeAsync uses. The arguments keep the caller's
            ' userState so handlers can match the reply to a specific payment.
            RaiseEvent Orders_Order_AddPaymentCompleted(Me, New Orders_Order_AddPaymentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_RemovePayment", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_RemovePayment(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal PaymentId As String) As Boolean
        ' Payments are removed by their string id, while additions send the full OrderPayment
        ' object.
        Dim results() As Object = Me.Invoke("Orders_Order_RemovePayment", New Object() {token, instance, PaymentId})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_RemovePayment(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal PaymentId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_RemovePayment", New Object() {token, instance, PaymentId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_RemovePayment(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_RemovePaymentAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal PaymentId As String)
        Me.Orders_Order_RemovePaymentAsync(token, instance, PaymentId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_RemovePaymentAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal PaymentId As String, ByVal userState As Object)
        If (Me.Orders_Order_RemovePaymentOperationCompleted Is Nothing) Then
            Me.Orders_Order_RemovePaymentOperationCompleted = AddressOf Me.OnOrders_Order_RemovePaymentOperationCompleted
        End If
        ' The id string is placed into the request array unchanged. Nothing or empty values are
        ' not filtered on this side.
        Me.InvokeAsync("Orders_Order_RemovePayment", New Object() {token, instance, PaymentId}, Me.Orders_Order_RemovePaymentOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_RemovePaymentOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_RemovePaymentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_RemovePaymentCompleted(Me, New Orders_Order_RemovePaymentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_AddCouponCode", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_AddCouponCode(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal code As String, ByVal validate As Boolean) As BVOperationResult
        ' The validate flag is forwarded unchanged to the service. This side does no coupon
        ' checking of its own.
        Dim results() As Object = Me.Invoke("Orders_Order_AddCouponCode", New Object() {token, instance, code, validate})
        token = CType(results(1),AuthenticationToken)
        ' The result is a BVOperationResult object rather than a Boolean, so CType passes Nothing
        ' through if the reply carries no result.
        Return CType(results(0),BVOperationResult)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_Order_AddCouponCode(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal code As String, ByVal validate As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_AddCouponCode", New Object() {token, instance, code, validate}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_Order_AddCouponCode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As BVOperationResult
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The asynchronous form returns the same BVOperationResult type, taken from element 0
        ' after EndInvoke.
        Return CType(results(0),BVOperationResult)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_AddCouponCodeAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal code As String, ByVal validate As Boolean)
        Me.Orders_Order_AddCouponCodeAsync(token, instance, code, validate, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_Order_AddCouponCodeAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal code As String, ByVal validate As Boolean, ByVal userState As Object)
        If (Me.Orders_Order_AddCouponCodeOperationCompleted Is Nothing) Then
            Me.Orders_Order_AddCouponCodeOperationCompleted = AddressOf Me.OnOrders_Order_AddCouponCodeOperationCompleted
        End If
        ' Four arguments, in the order token, instance, code and validate, matching the
        ' synchronous signature that drives serialization.
        Me.InvokeAsync("Orders_Order_AddCouponCode", New Object() {token, instance, code, validate}, Me.Orders_Order_AddCouponCodeOperationCompleted, userState)
    End Sub
    
    Private Sub OnOrders_Order_AddCouponCodeOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_AddCouponCodeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers get the BVOperationResult through the event arguments built from Results,
            ' after checking Error and Cancelled.
            RaiseEvent Orders_Order_AddCouponCodeCompleted(Me, New Orders_Order_AddCouponCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_ValidateCouponCo"& _ 
        "de", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_ValidateCouponCode(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal code As String) As BVOperationResult
        ' Sends the code without a validate flag and blocks the calling thread until the reply
        ' arrives. The token is refreshed afterwards in the same way as the other calls.
        Dim results() As Object = Me.Invoke("Orders_Order_ValidateCouponCode", New Object() {token, instance, code})
        token = CType(results(1),AuthenticationToken)
        ' As with AddCouponCode, the outcome is a BVOperationResult object. A Nothing reply passes
        ' through the conversion unchanged.
        Return CType(results(0),BVOperationResult)
    End Function
    
End Class
