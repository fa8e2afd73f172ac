Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BVC2004Services2

    ''' <summary>
    ''' The store operation OrderServices_OrderItems_Update, which BVC2004ServiceAccess.OrderItems_Update
    ''' calls, written like the other operations of this proxy.
    ''' </summary>
    Partial Public Class WebServices2

        ''' <summary>
        ''' Bare parameter style sends the token and the order item as separate body elements, in
        ''' this order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices" & _
            "_OrderItems_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function OrderServices_OrderItems_Update(ByRef token As AuthenticationToken, ByRef i As OrderItem) As Boolean
            ' The name string must equal this method's name. The results hold the return value at
            ' 0, then the token and the item at 1 and 2.
            Dim results() As Object = Me.Invoke("OrderServices_OrderItems_Update", New Object() {token, i})
            token = CType(results(1), AuthenticationToken)
            ' The caller's item is replaced by the server's copy even when the result is False.
            i = CType(results(2), OrderItem)
            ' A Nothing result converts to False.
            Return CType(results(0), Boolean)
        End Function

    End Class

End Namespace
