' Client-side SOAP calls to a remote store service for discounts, coupons, sales, shipping
' discounts and user membership; each operation has a blocking form plus a Begin/End asynchronous
' pair. Every method hands its arguments to the inherited SoapHttpClientProtocol, which serializes
' them into a document/literal wrapped request, posts it, and returns the response as an object
' array: slot 0 holds the return value and the ByRef parameters follow in signature order. Every
' operation except MembershipServices_Login takes an AuthenticationToken and gets one back.
' Callers get the first token from MembershipServices_Login, pass it into later calls, and let
' each response overwrite their variable before the next call. A Begin method takes everything
' ByVal, and only the matching End method, given the same IAsyncResult, delivers the result and
' the refreshed token.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BVC2004Services2

    Partial Public Class WebServices2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The first argument is the SOAPAction header. The two namespaces set the XML namespace of
        ''' the request and response wrapper elements. Wrapped style sends the parameters as
        ''' children of one element named after the operation. If any of these differ from what the
        ''' service expects, the server will not match the request or the reply will not
        ''' deserialize. Every operation in this class repeats the same pattern.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_Sales_RemoveCategoryFromSale", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_Sales_RemoveCategoryFromSale(ByRef token As AuthenticationToken, ByVal categoryID As Integer, ByVal saleID As Integer) As Boolean
            ' Invoke finds this method's attribute and parameter metadata through the name string,
            ' so the string must equal the method name exactly. The argument array is serialized
            ' by position against the signature, so it must keep the order token, categoryID,
            ' saleID.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_RemoveCategoryFromSale", New Object() {token, categoryID, saleID})
            ' Slot 1 is the token because it is the first ByRef parameter. Assigning it overwrites
            ' the caller's variable with the copy the service sent back.
            token = CType(results(1), AuthenticationToken)
            ' Slot 0 is the boxed return value, and CType unboxes it to Boolean. For example, a
            ' response array {True, returnedToken} makes the call return True and leaves
            ' returnedToken in the caller's token variable.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The token is ByVal here, so starting the call cannot update the caller's token; the
        ''' refreshed token arrives only through the matching End method. The callback runs when the
        ''' response completes, and asyncState comes back unchanged through IAsyncResult.AsyncState.
        ''' </summary>
        Public Function BeginDiscountingServices_Sales_RemoveCategoryFromSale(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal saleID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' It passes the same operation name as the blocking method, so both forms share the
            ' attribute and parameter metadata declared there.
            Return Me.BeginInvoke("DiscountingServices_Sales_RemoveCategoryFromSale", New Object() {token, categoryID, saleID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This method must get the IAsyncResult returned by
        ''' BeginDiscountingServices_Sales_RemoveCategoryFromSale. EndInvoke blocks until the
        ''' response arrives, and it rethrows any failure from the call, such as a SOAP fault.
        ''' </summary>
        Public Function EndDiscountingServices_Sales_RemoveCategoryFromSale(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result layout matches the blocking call, with the Boolean in slot 0 and the
            ' token in slot 1. The caller's token changes only at this point.
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Despite the singular parameter name, categoryID is an array, and the whole array goes in
        ''' one request. Removing several categories therefore costs one round trip, where
        ''' RemoveCategoryFromSale would need one call per category.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_Sales_RemoveCategoriesFromSale", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_Sales_RemoveCategoriesFromSale(ByRef token As AuthenticationToken, ByVal categoryID As Integer(), ByVal saleID As Integer) As Boolean
            ' The Integer array is one element of the argument array, not spread into it, so it
            ' lines up with the single categoryID parameter in the signature.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_RemoveCategoriesFromSale", New Object() {token, categoryID, saleID})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This starts the array variant, and it pairs only with
        ''' EndDiscountingServices_Sales_RemoveCategoriesFromSale; the End method of the
        ''' single-category operation expects a different response shape.
        ''' </summary>
        Public Function BeginDiscountingServices_Sales_RemoveCategoriesFromSale(ByVal token As AuthenticationToken, ByVal categoryID As Integer(), ByVal saleID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DiscountingServices_Sales_RemoveCategoriesFromSale", New Object() {token, categoryID, saleID}, callback, asyncState)
        End Function

        Public Function EndDiscountingServices_Sales_RemoveCategoriesFromSale(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The token sent with the Begin call is replaced here once the asynchronous reply has
            ' been read.
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This looks up a Discount by its coupon code string. When the response carries no
        ''' Discount element, the deserialized slot is Nothing and so is the result, so callers
        ''' should check for Nothing before using it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_Discounts_GetDiscountForCoupon", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_Discounts_GetDiscountForCoupon(ByRef token As AuthenticationToken, ByVal couponCode As String) As Discount
            Dim results() As Object = Me.Invoke("DiscountingServices_Discounts_GetDiscountForCoupon", New Object() {token, couponCode})
            token = CType(results(1), AuthenticationToken)
            ' CType here is a reference cast, not a value conversion; it yields the Discount the
            ' deserializer built from the response.
            Return CType(results(0), Discount)
        End Function

        ''' <summary>
        ''' It sends only the token and the coupon code; the Discount is read later by
        ''' EndDiscountingServices_Discounts_GetDiscountForCoupon.
        ''' </summary>
        Public Function BeginDiscountingServices_Discounts_GetDiscountForCoupon(ByVal token As AuthenticationToken, ByVal couponCode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DiscountingServices_Discounts_GetDiscountForCoupon", New Object() {token, couponCode}, callback, asyncState)
        End Function

        Public Function EndDiscountingServices_Discounts_GetDiscountForCoupon(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Discount
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Discount)
        End Function

        ''' <summary>
        ''' This fetches a single Discount by its Integer id, using the same request and response
        ''' shape as the coupon lookup, with the Discount in slot 0 and the token in slot 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_Discounts_GetByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_Discounts_GetByID(ByRef token As AuthenticationToken, ByVal id As Integer) As Discount
            Dim results() As Object = Me.Invoke("DiscountingServices_Discounts_GetByID", New Object() {token, id})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Discount)
        End Function

        ''' <summary>
        ''' Like every Begin method, it returns immediately; the IAsyncResult it gives back is the
        ''' only handle for collecting the Discount.
        ''' </summary>
        Public Function BeginDiscountingServices_Discounts_GetByID(ByVal token As AuthenticationToken, ByVal id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DiscountingServices_Discounts_GetByID", New Object() {token, id}, callback, asyncState)
        End Function

        Public Function EndDiscountingServices_Discounts_GetByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Discount
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Discount)
        End Function

        ''' <summary>
        ''' Only the token is sent. Slot 0 deserializes as a Discount array, so the cast targets the
        ''' array type, not a single Discount.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_Discounts_ListDiscounts", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_Discounts_ListDiscounts(ByRef token As AuthenticationToken) As Discount()
            Dim results() As Object = Me.Invoke("DiscountingServices_Discounts_ListDiscounts", New Object() {token})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Discount())
        End Function

        ''' <summary>
        ''' This starts the list request asynchronously; the array and the new token are available
        ''' only from EndDiscountingServices_Discounts_ListDiscounts.
        ''' </summary>
        Public Function BeginDiscountingServices_Discounts_ListDiscounts(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DiscountingServices_Discounts_ListDiscounts", New Object() {token}, callback, asyncState)
        End Function

        Public Function EndDiscountingServices_Discounts_ListDiscounts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Discount()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Discount())
        End Function

        ''' <summary>
        ''' Despite the name, the operation returns a System.Data.DataSet, rebuilt from the schema
        ''' and data carried in the response; callers reach the rows through its Tables collection.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_Discounts_ToDataTable", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_Discounts_ToDataTable(ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("DiscountingServices_Discounts_ToDataTable", New Object() {token})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' The asynchronous form of the DataSet request; the result is cast in
        ''' EndDiscountingServices_Discounts_ToDataTable exactly as in the blocking call.
        ''' </summary>
        Public Function BeginDiscountingServices_Discounts_ToDataTable(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DiscountingServices_Discounts_ToDataTable", New Object() {token}, callback, asyncState)
        End Function

        Public Function EndDiscountingServices_Discounts_ToDataTable(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Because d is ByRef, the Discount the caller sends is replaced by the one the service
        ''' returns. Any values the service set on it become visible to the caller next to the
        ''' Boolean result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_Discounts_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_Discounts_CreateNew(ByRef token As AuthenticationToken, ByRef d As Discount) As Boolean
            Dim results() As Object = Me.Invoke("DiscountingServices_Discounts_CreateNew", New Object() {token, d})
            token = CType(results(1), AuthenticationToken)
            ' The ByRef outputs follow the return value in signature order, token in slot 1 and
            ' then d in slot 2. For example, {True, returnedToken, returnedDiscount} sets both
            ' variables and returns True. Reordering the ByRef parameters would shift these
            ' indexes.
            d = CType(results(2), Discount)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Here d goes out ByVal, so the caller's variable keeps the object it sent until the End
        ''' method assigns the returned copy.
        ''' </summary>
        Public Function BeginDiscountingServices_Discounts_CreateNew(ByVal token As AuthenticationToken, ByVal d As Discount, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DiscountingServices_Discounts_CreateNew", New Object() {token, d}, callback, asyncState)
        End Function

        Public Function EndDiscountingServices_Discounts_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef d As Discount) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            ' This is the point where the asynchronous form replaces the caller's Discount. It
            ' reads slot 2, the same index the blocking form uses.
            d = CType(results(2), Discount)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' It has the same round trip as CreateNew. After the call, the caller's Discount variable
        ''' holds the service's version rather than the object that was sent, and the Boolean
        ''' reports the outcome.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_Discounts_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_Discounts_Update(ByRef token As AuthenticationToken, ByRef d As Discount) As Boolean
            Dim results() As Object = Me.Invoke("DiscountingServices_Discounts_Update", New Object() {token, d})
            token = CType(results(1), AuthenticationToken)
            d = CType(results(2), Discount)
            ' The return value is read last, but its index is 0. The order of these three
            ' assignments does not matter, because each reads a fixed slot.
            Return CType(results(0), Boolean)
        End Function

        Public Function BeginDiscountingServices_Discounts_Update(ByVal token As AuthenticationToken, ByVal d As Discount, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DiscountingServices_Discounts_Update", New Object() {token, d}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Both the token and the Discount are ByRef here because they are the only values the
        ''' asynchronous request can hand back.
        ''' </summary>
        Public Function EndDiscountingServices_Discounts_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef d As Discount) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            d = CType(results(2), Discount)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This deletes by Integer discountID only, so no Discount object is sent or returned; the
        ''' response carries just the Boolean and the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_Discounts_Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_Discounts_Delete(ByRef token As AuthenticationToken, ByVal discountID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("DiscountingServices_Discounts_Delete", New Object() {token, discountID})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Boolean)
        End Function

        Public Function BeginDiscountingServices_Discounts_Delete(ByVal token As AuthenticationToken, ByVal discountID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DiscountingServices_Discounts_Delete", New Object() {token, discountID}, callback, asyncState)
        End Function

        Public Function EndDiscountingServices_Discounts_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This returns a DataSet of products linked to the given discountID, rather than typed
        ''' objects, so column names come from the service's schema, not from this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_Discounts_GetProductsForDiscount", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_Discounts_GetProductsForDiscount(ByRef token As AuthenticationToken, ByVal discountID As Integer) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("DiscountingServices_Discounts_GetProductsForDiscount", New Object() {token, discountID})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), System.Data.DataSet)
        End Function

        Public Function BeginDiscountingServices_Discounts_GetProductsForDiscount(ByVal token As AuthenticationToken, ByVal discountID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DiscountingServices_Discounts_GetProductsForDiscount", New Object() {token, discountID}, callback, asyncState)
        End Function

        Public Function EndDiscountingServices_Discounts_GetProductsForDiscount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' The parameter order is productID (a String) first, then discountID (an Integer).
        ''' Swapping the arguments in the array would put a String where an Integer is expected, and
        ''' serialization would fail.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_Discounts_AddProductToDiscount", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_Discounts_AddProductToDiscount(ByRef token As AuthenticationToken, ByVal productID As String, ByVal discountID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("DiscountingServices_Discounts_AddProductToDiscount", New Object() {token, productID, discountID})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Boolean)
        End Function

        Public Function BeginDiscountingServices_Discounts_AddProductToDiscount(ByVal token As AuthenticationToken, ByVal productID As String, ByVal discountID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DiscountingServices_Discounts_AddProductToDiscount", New Object() {token, productID, discountID}, callback, asyncState)
        End Function

        Public Function EndDiscountingServices_Discounts_AddProductToDiscount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This mirrors AddProductToDiscount with the same argument order and Boolean result. Only
        ''' the operation name and SOAPAction differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_Discounts_RemoveProductFromDiscount", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_Discounts_RemoveProductFromDiscount(ByRef token As AuthenticationToken, ByVal productID As String, ByVal discountID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("DiscountingServices_Discounts_RemoveProductFromDiscount", New Object() {token, productID, discountID})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Boolean)
        End Function

        Public Function BeginDiscountingServices_Discounts_RemoveProductFromDiscount(ByVal token As AuthenticationToken, ByVal productID As String, ByVal discountID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DiscountingServices_Discounts_RemoveProductFromDiscount", New Object() {token, productID, discountID}, callback, asyncState)
        End Function

        Public Function EndDiscountingServices_Discounts_RemoveProductFromDiscount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The operation name keeps its spelling because both the Invoke string and the SOAPAction
        ''' must match the service exactly. It takes a coupon code and a userID and returns an
        ''' Integer unboxed from slot 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_Discounts_GetUseageCountForCoupon", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_Discounts_GetUseageCountForCoupon(ByRef token As AuthenticationToken, ByVal couponCode As String, ByVal userID As Integer) As Integer
            Dim results() As Object = Me.Invoke("DiscountingServices_Discounts_GetUseageCountForCoupon", New Object() {token, couponCode, userID})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' The coupon code and userID go out ByVal; the Integer comes back only through
        ''' EndDiscountingServices_Discounts_GetUseageCountForCoupon.
        ''' </summary>
        Public Function BeginDiscountingServices_Discounts_GetUseageCountForCoupon(ByVal token As AuthenticationToken, ByVal couponCode As String, ByVal userID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DiscountingServices_Discounts_GetUseageCountForCoupon", New Object() {token, couponCode, userID}, callback, asyncState)
        End Function

        Public Function EndDiscountingServices_Discounts_GetUseageCountForCoupon(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' It sends the base shipping cost, the order and the shipping method ID and gets a Decimal
        ''' back. Only token and o are ByRef, so the response array is {Decimal, token, Order}, and
        ''' baseShipCost and shipMethodID never come back. After the call, the caller's Order
        ''' variable points to the returned object, not the one sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingServices_CalculateDiscountsForShipping", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DiscountingServices_CalculateDiscountsForShipping(ByRef token As AuthenticationToken, ByVal baseShipCost As Decimal, ByRef o As Order, ByVal shipMethodID As Integer) As Decimal
            Dim results() As Object = Me.Invoke("DiscountingServices_CalculateDiscountsForShipping", New Object() {token, baseShipCost, o, shipMethodID})
            token = CType(results(1), AuthenticationToken)
            ' Slot 2 is the Order because o is the second ByRef parameter; the ByVal baseShipCost
            ' ahead of it in the signature takes no slot.
            o = CType(results(2), Order)
            ' Decimal is unboxed directly, so the amount keeps the exact decimal value that was
            ' deserialized, with no trip through floating point.
            Return CType(results(0), Decimal)
        End Function

        Public Function BeginDiscountingServices_CalculateDiscountsForShipping(ByVal token As AuthenticationToken, ByVal baseShipCost As Decimal, ByVal o As Order, ByVal shipMethodID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DiscountingServices_CalculateDiscountsForShipping", New Object() {token, baseShipCost, o, shipMethodID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The End method takes o ByRef so the Order returned by the asynchronous call can replace
        ''' the caller's variable, as the blocking form does.
        ''' </summary>
        Public Function EndDiscountingServices_CalculateDiscountsForShipping(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef o As Order) As Decimal
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            o = CType(results(2), Order)
            Return CType(results(0), Decimal)
        End Function

        ''' <summary>
        ''' This is the only operation here that takes no token. The username and password go out as
        ''' plain body parameters, and the new AuthenticationToken comes back in slot 0 with no slot
        ''' 1 to read. Its result is the token every other operation takes ByRef.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipServices_Login", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MembershipServices_Login(ByVal username As String, ByVal password As String) As AuthenticationToken
            Dim results() As Object = Me.Invoke("MembershipServices_Login", New Object() {username, password})
            ' Reading slot 1 here would be out of range, because the operation has no ByRef
            ' parameters and the array holds only the return value.
            Return CType(results(0), AuthenticationToken)
        End Function

        Public Function BeginMembershipServices_Login(ByVal username As String, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MembershipServices_Login", New Object() {username, password}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The End method takes no token parameter because Login returns its token as the result
        ''' itself.
        ''' </summary>
        Public Function EndMembershipServices_Login(ByVal asyncResult As System.IAsyncResult) As AuthenticationToken
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), AuthenticationToken)
        End Function

        ''' <summary>
        ''' This creates an account from the given username and password and returns a UserAccount.
        ''' The token must come from an earlier login, and the reply replaces it as in the other
        ''' operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipServices_CreateUser", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MembershipServices_CreateUser(ByRef token As AuthenticationToken, ByVal username As String, ByVal password As String) As UserAccount
            Dim results() As Object = Me.Invoke("MembershipServices_CreateUser", New Object() {token, username, password})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), UserAccount)
        End Function

        Public Function BeginMembershipServices_CreateUser(ByVal token As AuthenticationToken, ByVal username As String, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MembershipServices_CreateUser", New Object() {token, username, password}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The UserAccount is read from slot 0 only after the token from slot 1 has been stored in
        ''' the caller's variable.
        ''' </summary>
        Public Function EndMembershipServices_CreateUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), UserAccount)
        End Function

        ''' <summary>
        ''' This is the extended account creation with six parameters. The request carries them in
        ''' signature order: token, username, password, email, firstName, lastName.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipServices_CreateUserWithName", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MembershipServices_CreateUserWithName(ByRef token As AuthenticationToken, ByVal username As String, ByVal password As String, ByVal email As String, ByVal firstName As String, ByVal lastName As String) As UserAccount
            Dim results() As Object = Me.Invoke("MembershipServices_CreateUserWithName", New Object() {token, username, password, email, firstName, lastName})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), UserAccount)
        End Function

        ''' <summary>
        ''' The argument array must follow the blocking method's signature exactly. BeginInvoke
        ''' serializes by position against that metadata, so reordering either place alone would put
        ''' values into the wrong elements.
        ''' </summary>
        Public Function BeginMembershipServices_CreateUserWithName(ByVal token As AuthenticationToken, ByVal username As String, ByVal password As String, ByVal email As String, ByVal firstName As String, ByVal lastName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MembershipServices_CreateUserWithName", New Object() {token, username, password, email, firstName, lastName}, callback, asyncState)
        End Function

    End Class

End Namespace
