' Serves as a SOAP client proxy for the remote order service: each operation (checking order
' payment or completion state, searching order history, fetching orders by ID range, reading and
' writing order notes) is reached through a blocking method and a matching Begin/End pair. Every
' call sends the AuthenticationToken first, and the token the service returns is written back into
' the caller's variable, so a caller should keep passing the latest token into the next call.
' Replies come back as an object array whose first slot is the function result, with returned
' ByRef values after it in signature order. The End method of an operation must be given the
' IAsyncResult from that same operation's Begin method.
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
        ''' Finishes an asynchronous shipping-status check: EndInvoke waits for the call to complete
        ''' and rethrows any fault the service raised, so the token and result are only assigned on
        ''' success.
        ''' </summary>
        Public Overloads Function EndOrderServices_EvaluateOrderShippingStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' The reply array holds the Boolean result at index 0 and the returned token at index
            ' 1, the same layout the blocking methods unpack.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The caller's token variable is overwritten here, so the token passed to Begin is
            ' only refreshed once End has run.
            token = CType(results(1),AuthenticationToken)
            ' If slot 0 were ever Nothing, CType to Boolean under VB rules would give False rather
            ' than throw.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The attribute binds this method to its remote operation by action name, using literal
        ''' encoding with Bare parameters, so each argument is sent as its own element directly
        ''' under the SOAP body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_EvaluateOrderPaymentStatus", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_EvaluateOrderPaymentStatus(ByRef token As AuthenticationToken, ByVal orderID As Integer) As Boolean
            ' Invoke serializes token and orderID in the order of this array, posts the request
            ' and blocks until the reply is parsed; a service fault surfaces as a SoapException
            ' and skips the assignments below.
            Dim results() As Object = Me.Invoke("OrderServices_EvaluateOrderPaymentStatus", New Object() {token, orderID})
            ' For example, a reply of {True, newToken} leaves the caller holding newToken and
            ' returns True.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the same payment-status request without blocking. token is passed ByVal here, so
        ''' any refreshed token only comes back through the End method.
        ''' </summary>
        Public Function BeginOrderServices_EvaluateOrderPaymentStatus(ByVal token As AuthenticationToken, ByVal orderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' asyncState travels unchanged into the returned IAsyncResult, and callback is invoked
            ' when the reply arrives, where it should call the End method below.
            Return Me.BeginInvoke("OrderServices_EvaluateOrderPaymentStatus", New Object() {token, orderID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pairs only with the IAsyncResult returned by
        ''' BeginOrderServices_EvaluateOrderPaymentStatus, because the result layout is read as
        ''' Boolean plus token.
        ''' </summary>
        Public Overloads Function EndOrderServices_EvaluateOrderPaymentStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Blocks if the call has not finished yet, then returns the same {result, token} array
            ' that Invoke would produce.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same binding pattern as the payment check, aimed at the completion-status operation;
        ''' only the action name differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_EvaluateOrderCompleteStatus", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_EvaluateOrderCompleteStatus(ByRef token As AuthenticationToken, ByVal orderID As Integer) As Boolean
            ' Sends token and orderID; the Boolean verdict is computed by the service, not by this
            ' proxy.
            Dim results() As Object = Me.Invoke("OrderServices_EvaluateOrderCompleteStatus", New Object() {token, orderID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of the completion check; the caller must keep the IAsyncResult to
        ''' pass to the End method.
        ''' </summary>
        Public Function BeginOrderServices_EvaluateOrderCompleteStatus(ByVal token As AuthenticationToken, ByVal orderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_EvaluateOrderCompleteStatus", New Object() {token, orderID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks {result, token} just as the blocking method does, copying the token into the
        ''' caller's variable before returning the Boolean.
        ''' </summary>
        Public Overloads Function EndOrderServices_EvaluateOrderCompleteStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Bare binding: keyword, status, paymentStatus, startDate and endDate are each serialized
        ''' as separate body elements, so their order here must match the service's expected order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_OrderHistory_PowerSearch", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_OrderHistory_PowerSearch(ByRef token As AuthenticationToken, ByVal keyword As String, ByVal status As Integer, ByVal paymentStatus As Integer, ByVal startDate As Date, ByVal endDate As Date) As System.Data.DataSet
            ' The two Date values are serialized as XML date-time values; keyword, status and
            ' paymentStatus are sent as given, and this proxy applies no filtering itself.
            Dim results() As Object = Me.Invoke("OrderServices_OrderHistory_PowerSearch", New Object() {token, keyword, status, paymentStatus, startDate, endDate})
            token = CType(results(1),AuthenticationToken)
            ' The DataSet is rebuilt from the XML reply, so the caller receives its own in-memory
            ' copy of the rows.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same six search arguments as the blocking call, followed by callback and asyncState,
        ''' which the SOAP layer consumes and does not send to the service.
        ''' </summary>
        Public Function BeginOrderServices_OrderHistory_PowerSearch(ByVal token As AuthenticationToken, ByVal keyword As String, ByVal status As Integer, ByVal paymentStatus As Integer, ByVal startDate As Date, ByVal endDate As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_OrderHistory_PowerSearch", New Object() {token, keyword, status, paymentStatus, startDate, endDate}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Restores the token and returns the deserialized DataSet from a PowerSearch Begin call.
        ''' </summary>
        Public Overloads Function EndOrderServices_OrderHistory_PowerSearch(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' A Sub, so the reply has no function-result slot and the returned values start at index
        ''' 0, unlike every Function in this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_SetDateRangeFromCurrentTime", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Sub OrderServices_SetDateRangeFromCurrentTime(ByRef token As AuthenticationToken, ByRef startDate As Date, ByRef endDate As Date, ByVal d As OrderSearchDateRange)
            ' startDate and endDate are sent with their current values even though the service's
            ' returned values replace them below.
            Dim results() As Object = Me.Invoke("OrderServices_SetDateRangeFromCurrentTime", New Object() {token, startDate, endDate, d})
            ' The token sits at index 0 here; copying the index 1 pattern from the Function
            ' wrappers would read a Date into the token and fail the cast.
            token = CType(results(0),AuthenticationToken)
            ' For example, a reply of {newToken, d1, d2} sets token to newToken, startDate to d1
            ' and endDate to d2, so the range the caller ends up with is the one computed by the
            ' service from d.
            startDate = CType(results(1),Date)
            endDate = CType(results(2),Date)
        End Sub
        
        ''' <summary>
        ''' The date arguments are ByVal here, so the computed range is only available after
        ''' EndOrderServices_SetDateRangeFromCurrentTime runs.
        ''' </summary>
        Public Function BeginOrderServices_SetDateRangeFromCurrentTime(ByVal token As AuthenticationToken, ByVal startDate As Date, ByVal endDate As Date, ByVal d As OrderSearchDateRange, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_SetDateRangeFromCurrentTime", New Object() {token, startDate, endDate, d}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must use the same {token, startDate, endDate} layout as the blocking Sub; all three
        ''' caller variables are overwritten from the reply.
        ''' </summary>
        Public Overloads Sub EndOrderServices_SetDateRangeFromCurrentTime(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef startDate As Date, ByRef endDate As Date)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Index 0 is the token because the operation has no return value, matching the
            ' blocking version.
            token = CType(results(0),AuthenticationToken)
            startDate = CType(results(1),Date)
            endDate = CType(results(2),Date)
        End Sub
        
        ''' <summary>
        ''' Unlike the other operations shown, this binding uses Wrapped parameters, so token, m and
        ''' d are enclosed in one element named after the operation; changing the style would change
        ''' the XML the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_OrderManagerSearch2", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function OrderServices_OrderManagerSearch2(ByRef token As AuthenticationToken, ByVal m As OrderSearchMode, ByVal d As OrderSearchDateRange) As System.Data.DataSet
            ' m and d are enum values serialized by name through XML serialization, so the enum
            ' members must match what the service's schema accepts.
            Dim results() As Object = Me.Invoke("OrderServices_OrderManagerSearch2", New Object() {token, m, d})
            token = CType(results(1),AuthenticationToken)
            ' The reply layout is the usual {DataSet, token} even with Wrapped parameters.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of the Wrapped search; the XML shape follows the attribute on the
        ''' blocking method for the same operation name.
        ''' </summary>
        Public Function BeginOrderServices_OrderManagerSearch2(ByVal token As AuthenticationToken, ByVal m As OrderSearchMode, ByVal d As OrderSearchDateRange, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_OrderManagerSearch2", New Object() {token, m, d}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the DataSet and refreshes the token from a Begin call of the OrderManagerSearch2
        ''' operation.
        ''' </summary>
        Public Overloads Function EndOrderServices_OrderManagerSearch2(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes a single startDate; which orders fall in the day is decided by the service, the
        ''' proxy only forwards the value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_OrderHistory_FindOrdersForDay", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_OrderHistory_FindOrdersForDay(ByRef token As AuthenticationToken, ByVal startDate As Date) As System.Data.DataSet
            ' The Date is serialized with its time part, so callers should not assume the time of
            ' day is dropped before it reaches the service.
            Dim results() As Object = Me.Invoke("OrderServices_OrderHistory_FindOrdersForDay", New Object() {token, startDate})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of the single-day search, carrying token and startDate only.
        ''' </summary>
        Public Function BeginOrderServices_OrderHistory_FindOrdersForDay(ByVal token As AuthenticationToken, ByVal startDate As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_OrderHistory_FindOrdersForDay", New Object() {token, startDate}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Restores the token and returns the day's DataSet from the matching Begin call.
        ''' </summary>
        Public Overloads Function EndOrderServices_OrderHistory_FindOrdersForDay(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Searches by coupon code, sending sCouponCode as a plain string element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_OrderHistory_FindOrdersByCoupon", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_OrderHistory_FindOrdersByCoupon(ByRef token As AuthenticationToken, ByVal sCouponCode As String) As System.Data.DataSet
            ' sCouponCode is passed through unchanged; any trimming or case handling happens on
            ' the service side if at all.
            Dim results() As Object = Me.Invoke("OrderServices_OrderHistory_FindOrdersByCoupon", New Object() {token, sCouponCode})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of the coupon search; the End method below returns the DataSet and
        ''' refreshed token.
        ''' </summary>
        Public Function BeginOrderServices_OrderHistory_FindOrdersByCoupon(ByVal token As AuthenticationToken, ByVal sCouponCode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_OrderHistory_FindOrdersByCoupon", New Object() {token, sCouponCode}, callback, asyncState)
        End Function
        
        Public Overloads Function EndOrderServices_OrderHistory_FindOrdersByCoupon(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns a Double total rather than a DataSet, so the reply's first slot is a number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_OrderHistory_OrderTotalByCoupon", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_OrderHistory_OrderTotalByCoupon(ByRef token As AuthenticationToken, ByVal sCouponCode As String) As Double
            ' Same two arguments as the coupon search, but the service aggregates instead of
            ' returning rows.
            Dim results() As Object = Me.Invoke("OrderServices_OrderHistory_OrderTotalByCoupon", New Object() {token, sCouponCode})
            token = CType(results(1),AuthenticationToken)
            ' Under VB conversion rules a Nothing in slot 0 would become 0.0, so a zero total
            ' cannot be told apart from an empty reply here.
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginOrderServices_OrderHistory_OrderTotalByCoupon(ByVal token As AuthenticationToken, ByVal sCouponCode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_OrderHistory_OrderTotalByCoupon", New Object() {token, sCouponCode}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks {total, token}; the cast in this End method must stay Double to match the
        ''' blocking version.
        ''' </summary>
        Public Overloads Function EndOrderServices_OrderHistory_OrderTotalByCoupon(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Dates and the record count are typed as String here, unlike PowerSearch, so whatever
        ''' text the caller supplies is sent as-is and parsed, if at all, by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_OrderHistory_FindOrdersByAffiliate", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_OrderHistory_FindOrdersByAffiliate(ByRef token As AuthenticationToken, ByVal iAffiliateID As Integer, ByVal Records As String, ByVal StartDate As String, ByVal EndDate As String) As System.Data.DataSet
            ' Five arguments in this fixed order: token, iAffiliateID, Records, StartDate,
            ' EndDate; reordering the array would send values under the wrong elements with Bare
            ' binding.
            Dim results() As Object = Me.Invoke("OrderServices_OrderHistory_FindOrdersByAffiliate", New Object() {token, iAffiliateID, Records, StartDate, EndDate})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of the affiliate search, taking the same string-typed Records and date
        ''' arguments.
        ''' </summary>
        Public Function BeginOrderServices_OrderHistory_FindOrdersByAffiliate(ByVal token As AuthenticationToken, ByVal iAffiliateID As Integer, ByVal Records As String, ByVal StartDate As String, ByVal EndDate As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_OrderHistory_FindOrdersByAffiliate", New Object() {token, iAffiliateID, Records, StartDate, EndDate}, callback, asyncState)
        End Function
        
        Public Overloads Function EndOrderServices_OrderHistory_FindOrdersByAffiliate(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' sMonth and sYear are strings, so no range check happens in the proxy; a value such as
        ''' "13" is forwarded unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_OrderHistory_GetMonthlyOrders", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_OrderHistory_GetMonthlyOrders(ByRef token As AuthenticationToken, ByVal sMonth As String, ByVal sYear As String) As System.Data.DataSet
            ' The month and year are sent as two separate elements, month first.
            Dim results() As Object = Me.Invoke("OrderServices_OrderHistory_GetMonthlyOrders", New Object() {token, sMonth, sYear})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginOrderServices_OrderHistory_GetMonthlyOrders(ByVal token As AuthenticationToken, ByVal sMonth As String, ByVal sYear As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_OrderHistory_GetMonthlyOrders", New Object() {token, sMonth, sYear}, callback, asyncState)
        End Function
        
        Public Overloads Function EndOrderServices_OrderHistory_GetMonthlyOrders(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Fetches orders for one user by integer userID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_OrderHistory_GetOrdersForUser", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_OrderHistory_GetOrdersForUser(ByRef token As AuthenticationToken, ByVal userID As Integer) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("OrderServices_OrderHistory_GetOrdersForUser", New Object() {token, userID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of the per-user lookup; pair it with
        ''' EndOrderServices_OrderHistory_GetOrdersForUser.
        ''' </summary>
        Public Function BeginOrderServices_OrderHistory_GetOrdersForUser(ByVal token As AuthenticationToken, ByVal userID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_OrderHistory_GetOrdersForUser", New Object() {token, userID}, callback, asyncState)
        End Function
        
        Public Overloads Function EndOrderServices_OrderHistory_GetOrdersForUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' lastOrderID acts as a cursor: a caller can pass the highest ID seen so far to poll for
        ''' orders added after it, feeding each result back into the next call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_FindOrdersAfterID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_FindOrdersAfterID(ByRef token As AuthenticationToken, ByVal lastOrderID As Integer) As System.Data.DataSet
            ' Only token and lastOrderID are sent; how rows are filtered relative to the ID is up
            ' to the service.
            Dim results() As Object = Me.Invoke("OrderServices_FindOrdersAfterID", New Object() {token, lastOrderID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginOrderServices_FindOrdersAfterID(ByVal token As AuthenticationToken, ByVal lastOrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_FindOrdersAfterID", New Object() {token, lastOrderID}, callback, asyncState)
        End Function
        
        Public Overloads Function EndOrderServices_FindOrdersAfterID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Requests a block of orders bounded by two IDs, sent in start-then-end order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_FindOrderRange", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_FindOrderRange(ByRef token As AuthenticationToken, ByVal startOrderID As Integer, ByVal endOrderID As Integer) As System.Data.DataSet
            ' No check is made here that startOrderID is at most endOrderID; a reversed pair is
            ' forwarded unchanged.
            Dim results() As Object = Me.Invoke("OrderServices_FindOrderRange", New Object() {token, startOrderID, endOrderID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginOrderServices_FindOrderRange(ByVal token As AuthenticationToken, ByVal startOrderID As Integer, ByVal endOrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' asyncState and callback are not sent to the service; only token and the two IDs go
            ' into the request.
            Return Me.BeginInvoke("OrderServices_FindOrderRange", New Object() {token, startOrderID, endOrderID}, callback, asyncState)
        End Function
        
        Public Overloads Function EndOrderServices_FindOrderRange(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns a single OrderNote object instead of a DataSet; the note is deserialized from
        ''' the reply into a new instance.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_OrderNotes_GetNoteByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_OrderNotes_GetNoteByID(ByRef token As AuthenticationToken, ByVal noteID As Integer) As OrderNote
            Dim results() As Object = Me.Invoke("OrderServices_OrderNotes_GetNoteByID", New Object() {token, noteID})
            token = CType(results(1),AuthenticationToken)
            ' If the reply carries no note element, slot 0 would be Nothing and the caller
            ' receives Nothing rather than an exception.
            Return CType(results(0),OrderNote)
        End Function
        
        Public Function BeginOrderServices_OrderNotes_GetNoteByID(ByVal token As AuthenticationToken, ByVal noteID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_OrderNotes_GetNoteByID", New Object() {token, noteID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the note deserialized from a GetNoteByID Begin call and refreshes the token.
        ''' </summary>
        Public Overloads Function EndOrderServices_OrderNotes_GetNoteByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As OrderNote
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),OrderNote)
        End Function
        
        ''' <summary>
        ''' n is ByRef because the service sends the note back, so after the call the caller's
        ''' variable points to the returned object rather than the one it passed in.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_OrderNotes_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_OrderNotes_CreateNew(ByRef token As AuthenticationToken, ByRef n As OrderNote) As Boolean
            ' The outgoing array holds the caller's note; the reply brings three slots: the
            ' Boolean result, the token and the note.
            Dim results() As Object = Me.Invoke("OrderServices_OrderNotes_CreateNew", New Object() {token, n})
            token = CType(results(1),AuthenticationToken)
            ' For example, a reply of {True, newToken, savedNote} returns True and replaces n with
            ' savedNote, which may carry values set by the service.
            n = CType(results(2),OrderNote)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' n is ByVal here, so the note returned by the service is only handed back through the
        ''' ByRef n of the End method.
        ''' </summary>
        Public Function BeginOrderServices_OrderNotes_CreateNew(ByVal token As AuthenticationToken, ByVal n As OrderNote, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_OrderNotes_CreateNew", New Object() {token, n}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Needs both ByRef token and ByRef n to unpack the three-slot reply of the create
        ''' operation.
        ''' </summary>
        Public Overloads Function EndOrderServices_OrderNotes_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef n As OrderNote) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            n = CType(results(2),OrderNote)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same three-slot exchange as CreateNew: the service receives the edited note and returns
        ''' a Boolean plus its copy of the note.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _ 
            "_OrderNotes_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_OrderNotes_Update(ByRef token As AuthenticationToken, ByRef n As OrderNote) As Boolean
            Dim results() As Object = Me.Invoke("OrderServices_OrderNotes_Update", New Object() {token, n})
            token = CType(results(1),AuthenticationToken)
            ' The caller's n is replaced by the service's copy even when the result is False, so
            ' local edits held only in the old object are no longer reachable through n.
            n = CType(results(2),OrderNote)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of the note update, sending token and n by value.
        ''' </summary>
        Public Function BeginOrderServices_OrderNotes_Update(ByVal token As AuthenticationToken, ByVal n As OrderNote, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_OrderNotes_Update", New Object() {token, n}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks {result, token, note} from an update Begin call; index 2 must stay the note
        ''' because the reply lists ByRef values after the result in signature order.
        ''' </summary>
        Public Overloads Function EndOrderServices_OrderNotes_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef n As OrderNote) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Overwrites the caller's note with the returned copy before the Boolean result is
            ' handed back.
            n = CType(results(2),OrderNote)
            Return CType(results(0),Boolean)
        End Function
        
    End Class
    
End Namespace
