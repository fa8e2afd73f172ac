' Sends order-related requests to a remote SOAP web service and turns its replies back into typed
' values for callers of the WebServices2 client. Every operation has a blocking method that goes
' through the base class Invoke, and a Begin method that starts the same request through
' BeginInvoke; the End methods unpack what EndInvoke hands back. An AuthenticationToken goes out
' with every request, and the token in the reply overwrites the caller's variable, so each call
' should be made with the token the previous call returned. Reply arrays hold the return value
' first and then the ByRef parameters in declaration order, so every index used here depends on
' that order.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BVC2004Services2
    
    Partial Public Class WebServices2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The attribute supplies the SOAPAction header and the namespaces of the request and
        ''' response wrapper elements. Invoke looks this metadata up by the method name passed as
        ''' its first string argument, so renaming the method without changing that string breaks
        ''' the call. Literal use with the Wrapped style sends the arguments as child elements of
        ''' one element named after the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_AddCoupon"& _ 
            "ToOrder", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_AddCouponToOrder(ByRef token As AuthenticationToken, ByVal couponCode As String, ByVal orderID As Integer) As Boolean
            ' The argument array must follow the parameter list of the attributed method position
            ' by position, because the serializer pairs array elements with parameters in that
            ' order.
            Dim results() As Object = Me.Invoke("OrderServices_AddCouponToOrder", New Object() {token, couponCode, orderID})
            ' Index 1 holds the token sent back by the service, since index 0 is reserved for the
            ' return value. If Invoke throws, for example on a SOAP fault, this line never runs
            ' and the caller keeps the token it passed in.
            token = CType(results(1),AuthenticationToken)
            ' The reply array has exactly two elements, the Boolean and the token; couponCode and
            ' orderID are ByVal, so nothing comes back for them.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The token is ByVal here because the reply arrives later; the updated token can only be
        ''' read through the matching End method. BeginInvoke reuses the metadata of the blocking
        ''' method named by the string, which is why this method carries no attribute. The callback
        ''' runs when the reply is in, and asyncState is handed back on the returned IAsyncResult.
        ''' </summary>
        Public Function BeginOrderServices_AddCouponToOrder(ByVal token As AuthenticationToken, ByVal couponCode As String, ByVal orderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_AddCouponToOrder", New Object() {token, couponCode, orderID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Needs the IAsyncResult from BeginOrderServices_AddCouponToOrder. EndInvoke blocks until
        ''' that request finishes and rethrows any error it hit, in which case the caller's token is
        ''' left unchanged.
        ''' </summary>
        Public Function EndOrderServices_AddCouponToOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' The array has the same layout as in the blocking call, so the indexes below mirror
            ' it exactly.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Remove"& _ 
            "CouponFromOrder", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_RemoveCouponFromOrder(ByRef token As AuthenticationToken, ByVal couponCode As String, ByVal orderID As Integer) As Boolean
            ' Same reply shape as adding a coupon: the Boolean at index 0 and the token at index
            ' 1, with couponCode and orderID not returned.
            Dim results() As Object = Me.Invoke("OrderServices_RemoveCouponFromOrder", New Object() {token, couponCode, orderID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the request without waiting; the reply, including the new token, must be
        ''' collected with EndOrderServices_RemoveCouponFromOrder.
        ''' </summary>
        Public Function BeginOrderServices_RemoveCouponFromOrder(ByVal token As AuthenticationToken, ByVal couponCode As String, ByVal orderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_RemoveCouponFromOrder", New Object() {token, couponCode, orderID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the request started by the matching Begin call completes, then unpacks it
        ''' like the blocking form.
        ''' </summary>
        Public Function EndOrderServices_RemoveCouponFromOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Three ByRef parameters mean the reply carries four values. The caller's op and o are
        ''' replaced with objects built from the reply, so any other variable still pointing at the
        ''' old OrderPayment or Order does not see what the service sent back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_SetSin"& _ 
            "glePaymentMethodForOrder", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_SetSinglePaymentMethodForOrder(ByRef token As AuthenticationToken, ByRef op As OrderPayment, ByRef o As Order) As Boolean
            ' For this call results is {Boolean, token, op, o}, four elements at indexes 0 through
            ' 3.
            Dim results() As Object = Me.Invoke("OrderServices_SetSinglePaymentMethodForOrder", New Object() {token, op, o})
            token = CType(results(1),AuthenticationToken)
            ' OrderPayment sits at index 2 because op is the second ByRef parameter after token;
            ' reordering the parameters would shift these indexes and make the casts fail.
            op = CType(results(2),OrderPayment)
            ' The Order is cast last from index 3; a reply that does not hold an Order there
            ' raises InvalidCastException after token and op have already been overwritten.
            o = CType(results(3),Order)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' In the asynchronous form op and o are ByVal; the instances returned by the service are
        ''' only reachable through the ByRef arguments of the End method.
        ''' </summary>
        Public Function BeginOrderServices_SetSinglePaymentMethodForOrder(ByVal token As AuthenticationToken, ByVal op As OrderPayment, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_SetSinglePaymentMethodForOrder", New Object() {token, op, o}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Mirrors the blocking unpacking: token, payment and order are reassigned in that order
        ''' from indexes 1, 2 and 3 before the Boolean is returned.
        ''' </summary>
        Public Function EndOrderServices_SetSinglePaymentMethodForOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef op As OrderPayment, ByRef o As Order) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            op = CType(results(2),OrderPayment)
            o = CType(results(3),Order)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The Order is ByRef, so besides the Boolean the reply carries a fresh Order that replaces
        ''' the caller's reference.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Gene"& _ 
            "rateDownloadKeysForOrder", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_GenerateDownloadKeysForOrder(ByRef token As AuthenticationToken, ByRef o As Order) As Boolean
            ' results comes back as {Boolean, token, o}, three elements.
            Dim results() As Object = Me.Invoke("OrderServices_GenerateDownloadKeysForOrder", New Object() {token, o})
            token = CType(results(1),AuthenticationToken)
            ' The replaced Order is a new object deserialized from the reply, not the instance
            ' that was sent.
            o = CType(results(2),Order)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The Order passed here is only serialized into the request; changes from the service
        ''' arrive through EndOrderServices_GenerateDownloadKeysForOrder.
        ''' </summary>
        Public Function BeginOrderServices_GenerateDownloadKeysForOrder(ByVal token As AuthenticationToken, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_GenerateDownloadKeysForOrder", New Object() {token, o}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks indexes 1 and 2 into token and o before returning the Boolean at index 0.
        ''' </summary>
        Public Function EndOrderServices_GenerateDownloadKeysForOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef o As Order) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            o = CType(results(2),Order)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Only the token is sent, so the reply is the DataSet at index 0 and the token at index 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Find"& _ 
            "UnpaidOrders", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_FindUnpaidOrders(ByRef token As AuthenticationToken) As System.Data.DataSet
            ' The single-element argument array still has to be an array, because Invoke always
            ' takes the parameters as Object().
            Dim results() As Object = Me.Invoke("OrderServices_FindUnpaidOrders", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            ' The DataSet is rebuilt on the client from the reply, so changes made to it stay
            ' local. If the reply holds no DataSet, CType yields Nothing and callers must check
            ' before reading its tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Begin form of the same request; the DataSet is only obtainable from
        ''' EndOrderServices_FindUnpaidOrders.
        ''' </summary>
        Public Function BeginOrderServices_FindUnpaidOrders(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_FindUnpaidOrders", New Object() {token}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Same layout as the blocking call: DataSet at 0, token at 1.
        ''' </summary>
        Public Function EndOrderServices_FindUnpaidOrders(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Shape is identical to FindUnpaidOrders: token in, DataSet and token out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Find"& _ 
            "UnshippedOrders", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_FindUnshippedOrders(ByRef token As AuthenticationToken) As System.Data.DataSet
            ' results is {DataSet, token}; the casts below depend on that order.
            Dim results() As Object = Me.Invoke("OrderServices_FindUnshippedOrders", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the request; the callback fires when the reply is ready and the result is read
        ''' through the End method.
        ''' </summary>
        Public Function BeginOrderServices_FindUnshippedOrders(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_FindUnshippedOrders", New Object() {token}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns Nothing as the DataSet when the reply carries none, just like the blocking form.
        ''' </summary>
        Public Function EndOrderServices_FindUnshippedOrders(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' A Sub has no return value, so the reply array starts directly with the ByRef parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Merge"& _ 
            "Carts", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub OrderServices_MergeCarts(ByRef token As AuthenticationToken, ByVal username As String, ByVal toOrderID As Integer)
            ' With token, username and toOrderID sent, the reply is just {token}, because only
            ' token is ByRef.
            Dim results() As Object = Me.Invoke("OrderServices_MergeCarts", New Object() {token, username, toOrderID})
            ' The token is at index 0 here, unlike in the Functions where it sits at index 1;
            ' copying an index from a Function would cast the wrong element.
            token = CType(results(0),AuthenticationToken)
        End Sub
        
        ''' <summary>
        ''' Begin form of the Sub; even without a return value the End method must still be called
        ''' to obtain the new token.
        ''' </summary>
        Public Function BeginOrderServices_MergeCarts(ByVal token As AuthenticationToken, ByVal username As String, ByVal toOrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_MergeCarts", New Object() {token, username, toOrderID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Reads the token from index 0, matching the layout of the blocking Sub.
        ''' </summary>
        Public Sub EndOrderServices_MergeCarts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(0),AuthenticationToken)
        End Sub
        
        ''' <summary>
        ''' Returns an Integer while also sending back the Order, so the caller's Order reference is
        ''' replaced even though the result is a number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Find"& _ 
            "PaymentMethodIndex", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_FindPaymentMethodIndex(ByRef token As AuthenticationToken, ByRef o As Order) As Integer
            ' results is {Integer, token, o}.
            Dim results() As Object = Me.Invoke("OrderServices_FindPaymentMethodIndex", New Object() {token, o})
            token = CType(results(1),AuthenticationToken)
            o = CType(results(2),Order)
            ' The Integer is unboxed from the reply element; its meaning as an index is defined by
            ' the service, not by this client.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The Order is ByVal in the Begin form; the replacement Order comes back only through the
        ''' End method.
        ''' </summary>
        Public Function BeginOrderServices_FindPaymentMethodIndex(ByVal token As AuthenticationToken, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_FindPaymentMethodIndex", New Object() {token, o}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks token and Order from indexes 1 and 2 before returning the Integer at index 0.
        ''' </summary>
        Public Function EndOrderServices_FindPaymentMethodIndex(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef o As Order) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            o = CType(results(2),Order)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The OrderStatusCode argument is serialized by its member name, so client and service
        ''' enums must agree by name; a value with no named member cannot be serialized and the call
        ''' fails before anything is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Trans"& _ 
            "lateStatusCodeToString", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_TranslateStatusCodeToString(ByRef token As AuthenticationToken, ByVal s As OrderStatusCode) As String
            ' results is {String, token}; a reply with no string yields Nothing after the cast.
            Dim results() As Object = Me.Invoke("OrderServices_TranslateStatusCodeToString", New Object() {token, s})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Begin form; the translated string is read through
        ''' EndOrderServices_TranslateStatusCodeToString.
        ''' </summary>
        Public Function BeginOrderServices_TranslateStatusCodeToString(ByVal token As AuthenticationToken, ByVal s As OrderStatusCode, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_TranslateStatusCodeToString", New Object() {token, s}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Same layout as the blocking call: String at 0, token at 1.
        ''' </summary>
        Public Function EndOrderServices_TranslateStatusCodeToString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes an OrderPaymentStatus1 value, subject to the same name-based enum serialization as
        ''' the order status translation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Trans"& _ 
            "latePaymentStatusCodeToString", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_TranslatePaymentStatusCodeToString(ByRef token As AuthenticationToken, ByVal p As OrderPaymentStatus1) As String
            ' Only the token is ByRef, so the reply holds just the string and the token.
            Dim results() As Object = Me.Invoke("OrderServices_TranslatePaymentStatusCodeToString", New Object() {token, p})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the translation without blocking; the callback receives the IAsyncResult to pass
        ''' to the End method.
        ''' </summary>
        Public Function BeginOrderServices_TranslatePaymentStatusCodeToString(ByVal token As AuthenticationToken, ByVal p As OrderPaymentStatus1, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_TranslatePaymentStatusCodeToString", New Object() {token, p}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the string at index 0 after storing the token from index 1.
        ''' </summary>
        Public Function EndOrderServices_TranslatePaymentStatusCodeToString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes a PaymentMethod1 value; like the other enum arguments it travels as a member name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Trans"& _ 
            "latePaymentMethodCodeToString", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_TranslatePaymentMethodCodeToString(ByRef token As AuthenticationToken, ByVal pm As PaymentMethod1) As String
            ' results is {String, token}.
            Dim results() As Object = Me.Invoke("OrderServices_TranslatePaymentMethodCodeToString", New Object() {token, pm})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Begin form; pm is only serialized into the request.
        ''' </summary>
        Public Function BeginOrderServices_TranslatePaymentMethodCodeToString(ByVal token As AuthenticationToken, ByVal pm As PaymentMethod1, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_TranslatePaymentMethodCodeToString", New Object() {token, pm}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the reply exactly as the blocking form does.
        ''' </summary>
        Public Function EndOrderServices_TranslatePaymentMethodCodeToString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' A Sub with two ByRef parameters, so the reply has no return value and holds the token
        ''' and the Order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Merge"& _ 
            "IdenticalItems", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub OrderServices_MergeIdenticalItems(ByRef token As AuthenticationToken, ByRef o As Order)
            ' results is {token, o}; there is no return value at index 0.
            Dim results() As Object = Me.Invoke("OrderServices_MergeIdenticalItems", New Object() {token, o})
            token = CType(results(0),AuthenticationToken)
            ' The Order is at index 1 because the Sub has no return slot, one position lower than
            ' in the Function forms that also return an Order.
            o = CType(results(1),Order)
        End Sub
        
        ''' <summary>
        ''' Begin form; the returned Order reaches the caller only through
        ''' EndOrderServices_MergeIdenticalItems.
        ''' </summary>
        Public Function BeginOrderServices_MergeIdenticalItems(ByVal token As AuthenticationToken, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_MergeIdenticalItems", New Object() {token, o}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Uses the Sub layout: token at 0, Order at 1.
        ''' </summary>
        Public Sub EndOrderServices_MergeIdenticalItems(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef o As Order)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(0),AuthenticationToken)
            o = CType(results(1),Order)
        End Sub
        
        ''' <summary>
        ''' orderID and status are ByVal, so the reply carries only the Boolean and the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Upda"& _ 
            "teOrderStatus", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_UpdateOrderStatus(ByRef token As AuthenticationToken, ByVal orderID As Integer, ByVal status As OrderStatusCode) As Boolean
            ' The status enum is serialized by name like the other enum arguments.
            Dim results() As Object = Me.Invoke("OrderServices_UpdateOrderStatus", New Object() {token, orderID, status})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form; the Boolean outcome is read through the End method.
        ''' </summary>
        Public Function BeginOrderServices_UpdateOrderStatus(ByVal token As AuthenticationToken, ByVal orderID As Integer, ByVal status As OrderStatusCode, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_UpdateOrderStatus", New Object() {token, orderID, status}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Boolean at index 0, token at index 1.
        ''' </summary>
        Public Function EndOrderServices_UpdateOrderStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same shape as UpdateOrderStatus, with an OrderPaymentStatus1 value in place of the order
        ''' status.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Upda"& _ 
            "teOrderPaymentStatus", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_UpdateOrderPaymentStatus(ByRef token As AuthenticationToken, ByVal orderID As Integer, ByVal paymentStatus As OrderPaymentStatus1) As Boolean
            ' results is {Boolean, token}.
            Dim results() As Object = Me.Invoke("OrderServices_UpdateOrderPaymentStatus", New Object() {token, orderID, paymentStatus})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the update without waiting for the reply.
        ''' </summary>
        Public Function BeginOrderServices_UpdateOrderPaymentStatus(ByVal token As AuthenticationToken, ByVal orderID As Integer, ByVal paymentStatus As OrderPaymentStatus1, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_UpdateOrderPaymentStatus", New Object() {token, orderID, paymentStatus}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the reply as in the blocking form.
        ''' </summary>
        Public Function EndOrderServices_UpdateOrderPaymentStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same shape as the other status updates, with an OrderShippingStatus1 value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Upda"& _ 
            "teOrderShippingStatus", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_UpdateOrderShippingStatus(ByRef token As AuthenticationToken, ByVal orderID As Integer, ByVal shippingStatus As OrderShippingStatus1) As Boolean
            ' results is {Boolean, token}.
            Dim results() As Object = Me.Invoke("OrderServices_UpdateOrderShippingStatus", New Object() {token, orderID, shippingStatus})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form; the reply is collected through EndOrderServices_UpdateOrderShippingStatus.
        ''' </summary>
        Public Function BeginOrderServices_UpdateOrderShippingStatus(ByVal token As AuthenticationToken, ByVal orderID As Integer, ByVal shippingStatus As OrderShippingStatus1, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_UpdateOrderShippingStatus", New Object() {token, orderID, shippingStatus}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Boolean at index 0, token at index 1.
        ''' </summary>
        Public Function EndOrderServices_UpdateOrderShippingStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The return type is Object, so results(0) is passed through uncast; its runtime type is
        ''' whatever the serializer produced for that element, and callers must test it before use.
        ''' The OrderPayment is ByRef and comes back replaced.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Upda"& _ 
            "teMasterPaymentAuthorization", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_UpdateMasterPaymentAuthorization(ByRef token As AuthenticationToken, ByRef p As OrderPayment) As Object
            ' results is {Object, token, p}.
            Dim results() As Object = Me.Invoke("OrderServices_UpdateMasterPaymentAuthorization", New Object() {token, p})
            token = CType(results(1),AuthenticationToken)
            p = CType(results(2),OrderPayment)
            ' No CType here, so a reply of an unexpected type does not fail in this method but is
            ' handed on to the caller as is.
            Return results(0)
        End Function
        
        ''' <summary>
        ''' p is ByVal in the Begin form; the replacement OrderPayment comes back only through the
        ''' End method.
        ''' </summary>
        Public Function BeginOrderServices_UpdateMasterPaymentAuthorization(ByVal token As AuthenticationToken, ByVal p As OrderPayment, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_UpdateMasterPaymentAuthorization", New Object() {token, p}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Token from index 1 and OrderPayment from index 2 are stored before the uncast value at
        ''' index 0 is returned.
        ''' </summary>
        Public Function EndOrderServices_UpdateMasterPaymentAuthorization(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef p As OrderPayment) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            p = CType(results(2),OrderPayment)
            Return results(0)
        End Function
        
        ''' <summary>
        ''' Only orderID is sent besides the token, so the reply holds the Boolean and the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_Eval"& _ 
            "uateOrderShippingStatus", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_EvaluateOrderShippingStatus(ByRef token As AuthenticationToken, ByVal orderID As Integer) As Boolean
            ' results is {Boolean, token}; if Invoke throws, the caller's token stays as passed.
            Dim results() As Object = Me.Invoke("OrderServices_EvaluateOrderShippingStatus", New Object() {token, orderID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the same request through BeginInvoke; the callback fires on completion and
        ''' asyncState is carried on the returned IAsyncResult.
        ''' </summary>
        Public Function BeginOrderServices_EvaluateOrderShippingStatus(ByVal token As AuthenticationToken, ByVal orderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_EvaluateOrderShippingStatus", New Object() {token, orderID}, callback, asyncState)
        End Function
        
    End Class
    
End Namespace
