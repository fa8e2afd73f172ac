' Client-side SOAP proxy methods for catalog product operations on a remote web service. Each
' operation is exposed as a blocking call plus a Begin/End pair for asynchronous use. Every call
' packs its arguments into an object array in the order the service expects and sends them through
' the inherited SoapHttpClientProtocol machinery. It then unpacks a results array whose element 0
' is the return value and whose later elements are the ByRef parameters sent back. The
' authentication token goes out on every request and the caller's variable is overwritten with the
' one the server returns, so that returned token is what the next call should carry.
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
    ''' Starts the operation without blocking. BeginInvoke resolves the SOAP metadata from the
    ''' operation name string, so that string must exactly match the name of a proxy method carrying
    ''' SoapDocumentMethodAttribute. The token is sent by value here, and the refreshed token
    ''' arrives only through the matching End call.
    ''' </summary>
    Public Function BeginCatalog_ProductTypes_MovePropertyDown(ByVal token As AuthenticationToken, ByVal productTypeID As Integer, ByVal propertyID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The array order of token, productTypeID and propertyID is the order the parameters are
        ' serialized in. The callback runs when the reply arrives, and asyncState is handed back
        ' unchanged through the returned IAsyncResult.
        Return Me.BeginInvoke("Catalog_ProductTypes_MovePropertyDown", New Object() {token, productTypeID, propertyID}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Must receive the IAsyncResult from the matching Begin call. EndInvoke waits if the reply has
    ''' not arrived yet, and it rethrows any SOAP fault or transport error raised during the call,
    ''' in which case the token is left unchanged.
    ''' </summary>
    Public Function EndCatalog_ProductTypes_MovePropertyDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Element 1 is the first ByRef parameter as echoed by the server, which is the token.
        ' Writing it back keeps the caller's token in step with what the server issued.
        token = CType(results(1),AuthenticationToken)
        ' Element 0 is the operation's return value. If the reply carried no value, CType turns
        ' Nothing into False rather than throwing.
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Blocking call that returns the whole product list as a DataSet. The action URI, request and
    ''' response namespaces, Literal use and Wrapped style in this attribute fix the SOAP envelope
    ''' shape, so changing any of them produces requests the service will not match. Begin/End calls
    ''' with the same name string also depend on this attribute.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_ListAllProducts", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_ListAllProducts(ByRef token As AuthenticationToken) As System.Data.DataSet
        ' Only the token is sent; the server's reply may carry a different token, which is written
        ' back on the next line before the result is read.
        Dim results() As Object = Me.Invoke("Catalog_Products_ListAllProducts", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The DataSet is whatever the serializer rebuilt from the reply. If the service returned
        ' nothing, this is Nothing, so callers should check it before touching its tables.
        Return CType(results(0),DataSet)
    End Function

    ''' <summary>
    ''' Asynchronous form of the full product listing. The refreshed token and the DataSet are both
    ''' delivered by EndCatalog_Products_ListAllProducts.
    ''' </summary>
    Public Function BeginCatalog_Products_ListAllProducts(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_ListAllProducts", New Object() {token}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Unpacks the same results layout as the blocking call: token at index 1, DataSet at index 0.
    ''' </summary>
    Public Function EndCatalog_Products_ListAllProducts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataSet)
    End Function

    ''' <summary>
    ''' Creates a product from a type ID and a product ID string, and returns the Product the server
    ''' built. Unlike CreateNewProduct, no Product instance is sent, so any field values come only
    ''' from the returned object.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_CreateNewProductByFields", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_CreateNewProductByFields(ByRef token As AuthenticationToken, ByVal newTypeID As Integer, ByVal productID As String) As Product
        ' The three inputs are serialized in declaration order: token, newTypeID, productID.
        ' Reordering the array without changing the signature would send values under the wrong
        ' parameter names.
        Dim results() As Object = Me.Invoke("Catalog_Products_CreateNewProductByFields", New Object() {token, newTypeID, productID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' The token goes by value; pick up the new token from the End call before issuing further
    ''' requests.
    ''' </summary>
    Public Function BeginCatalog_Products_CreateNewProductByFields(ByVal token As AuthenticationToken, ByVal newTypeID As Integer, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_CreateNewProductByFields", New Object() {token, newTypeID, productID}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns the created Product and writes the server's token into the caller's variable.
    ''' </summary>
    Public Function EndCatalog_Products_CreateNewProductByFields(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' Sends a full Product and gets two products back: the return value and p. Because p is ByRef,
    ''' the server echoes it, and both are read so the caller's object reflects what the server
    ''' changed.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_CreateNewProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_CreateNewProduct(ByRef token As AuthenticationToken, ByRef p As Product) As Product
        Dim results() As Object = Me.Invoke("Catalog_Products_CreateNewProduct", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' Index 2 follows the token because p is the second ByRef parameter. The wrapped reply
        ' lists the return value first, then the ByRef parameters in declaration order. Example:
        ' results = {created, token, p}, so results(2) is p's echoed copy.
        p = CType(results(2),Product)
        ' The returned Product and the echoed p are separate deserialized objects even if they
        ' hold the same data.
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' p is passed by value here. The server-modified copy reaches the caller only through the p
    ''' argument of EndCatalog_Products_CreateNewProduct.
    ''' </summary>
    Public Function BeginCatalog_Products_CreateNewProduct(ByVal token As AuthenticationToken, ByVal p As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_CreateNewProduct", New Object() {token, p}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Mirrors the blocking unpacking: index 1 goes to token, index 2 replaces p, and index 0 is
    ''' returned.
    ''' </summary>
    Public Function EndCatalog_Products_CreateNewProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef p As Product) As Product
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        p = CType(results(2),Product)
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' Fetches one product by its ID string. ignoreCache is forwarded to the server unchanged, so
    ''' whether any cache is bypassed is decided entirely on the server.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_GetProductHeavy", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_GetProductHeavy(ByRef token As AuthenticationToken, ByVal productID As String, ByVal ignoreCache As Boolean) As Product
        ' The argument order is token, productID, ignoreCache. The Boolean is serialized as an XML
        ' boolean value.
        Dim results() As Object = Me.Invoke("Catalog_Products_GetProductHeavy", New Object() {token, productID, ignoreCache})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' Non-blocking form. The token and flag are captured at call time, and later changes to the
    ''' caller's variables do not affect the request.
    ''' </summary>
    Public Function BeginCatalog_Products_GetProductHeavy(ByVal token As AuthenticationToken, ByVal productID As String, ByVal ignoreCache As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_GetProductHeavy", New Object() {token, productID, ignoreCache}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns the Product from index 0; a product the server did not find comes back as whatever
    ''' the reply holds, possibly Nothing.
    ''' </summary>
    Public Function EndCatalog_Products_GetProductHeavy(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' Same argument list and return type as GetProductHeavy, but it uses a separate SOAP action
    ''' and operation name, so the server routes it to a different operation even though the client
    ''' code is identical.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_GetProductWithCacheOption", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_GetProductWithCacheOption(ByRef token As AuthenticationToken, ByVal productID As String, ByVal ignoreCache As Boolean) As Product
        ' Sends the token, product ID and cache flag in the same order as the heavy variant.
        Dim results() As Object = Me.Invoke("Catalog_Products_GetProductWithCacheOption", New Object() {token, productID, ignoreCache})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' Begin half of the cache-option fetch; pair it only with
    ''' EndCatalog_Products_GetProductWithCacheOption.
    ''' </summary>
    Public Function BeginCatalog_Products_GetProductWithCacheOption(ByVal token As AuthenticationToken, ByVal productID As String, ByVal ignoreCache As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_GetProductWithCacheOption", New Object() {token, productID, ignoreCache}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Writes back the token and returns the Product from index 0.
    ''' </summary>
    Public Function EndCatalog_Products_GetProductWithCacheOption(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' Two-argument product fetch with no cache flag, so any caching choice is left to the server's
    ''' default.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_GetProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_GetProduct(ByRef token As AuthenticationToken, ByVal productID As String) As Product
        ' Only the token and product ID are serialized.
        Dim results() As Object = Me.Invoke("Catalog_Products_GetProduct", New Object() {token, productID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' Asynchronous fetch by product ID; the callback fires when the reply arrives or the call
    ''' fails.
    ''' </summary>
    Public Function BeginCatalog_Products_GetProduct(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_GetProduct", New Object() {token, productID}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Any failure during the call surfaces here as an exception from EndInvoke rather than in the
    ''' callback itself.
    ''' </summary>
    Public Function EndCatalog_Products_GetProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' Clones by identifier: only the source ID and the new ID are sent, and the new Product comes
    ''' back as the return value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_CloneByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_CloneByID(ByRef token As AuthenticationToken, ByVal id As String, ByVal newID As String) As Product
        ' The id and newID strings are sent as given; nothing is checked or trimmed on this side.
        Dim results() As Object = Me.Invoke("Catalog_Products_CloneByID", New Object() {token, id, newID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' Asynchronous clone by ID; the cloned Product is available only from the End call.
    ''' </summary>
    Public Function BeginCatalog_Products_CloneByID(ByVal token As AuthenticationToken, ByVal id As String, ByVal newID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_CloneByID", New Object() {token, id, newID}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns the clone from index 0 and refreshes the token from index 1.
    ''' </summary>
    Public Function EndCatalog_Products_CloneByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' Sends a whole source Product instead of an ID. sourceProduct is ByVal, so unlike Update the
    ''' caller's instance is not replaced, and the copy exists only as the return value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_Clone", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_Clone(ByRef token As AuthenticationToken, ByVal sourceProduct As Product, ByVal newID As String) As Product
        ' The full source Product is serialized into the request alongside the token and the new
        ' ID.
        Dim results() As Object = Me.Invoke("Catalog_Products_Clone", New Object() {token, sourceProduct, newID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' The source Product is serialized when the request is sent, so it should not be modified
    ''' while the request is still being built.
    ''' </summary>
    Public Function BeginCatalog_Products_Clone(ByVal token As AuthenticationToken, ByVal sourceProduct As Product, ByVal newID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_Clone", New Object() {token, sourceProduct, newID}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Only the token is echoed here, so the results array has no index 2.
    ''' </summary>
    Public Function EndCatalog_Products_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function

    ''' <summary>
    ''' Returns a Boolean success flag and also replaces p with the server's echoed copy. After the
    ''' call, p may refer to a different instance than the one passed in, and other references to
    ''' the old object are not updated.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_Update(ByRef token As AuthenticationToken, ByRef p As Product) As Boolean
        ' Sends the token and the Product to update.
        Dim results() As Object = Me.Invoke("Catalog_Products_Update", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' Index 2 is the echoed Product. Reading it keeps the caller's copy in line with any
        ' values the server set during the update.
        p = CType(results(2),Product)
        ' A missing return value converts to False, which reads the same as a reported failure.
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' p is passed by value. The updated copy arrives only through the ByRef p of
    ''' EndCatalog_Products_Update.
    ''' </summary>
    Public Function BeginCatalog_Products_Update(ByVal token As AuthenticationToken, ByVal p As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_Update", New Object() {token, p}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Unpacks the token from index 1, p from index 2 and the Boolean from index 0, the same layout
    ''' as the blocking update.
    ''' </summary>
    Public Function EndCatalog_Products_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef p As Product) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        p = CType(results(2),Product)
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Deletes a product by ID and returns the server's Boolean result; no Product object is
    ''' exchanged.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_Delete(ByRef token As AuthenticationToken, ByVal productID As String) As Boolean
        ' Sends only the token and the ID string.
        Dim results() As Object = Me.Invoke("Catalog_Products_Delete", New Object() {token, productID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Asynchronous delete; the outcome is known only after EndCatalog_Products_Delete returns.
    ''' </summary>
    Public Function BeginCatalog_Products_Delete(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_Delete", New Object() {token, productID}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns the delete result, with a missing value converting to False.
    ''' </summary>
    Public Function EndCatalog_Products_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Returns the categories linked to the given product as a DataSet.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_GetCategories", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_GetCategories(ByRef token As AuthenticationToken, ByVal productID As String) As System.Data.DataSet
        ' Request carries the token and the product ID.
        Dim results() As Object = Me.Invoke("Catalog_Products_GetCategories", New Object() {token, productID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataSet)
    End Function

    ''' <summary>
    ''' Begin half of the category lookup; the DataSet comes from the End call.
    ''' </summary>
    Public Function BeginCatalog_Products_GetCategories(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_GetCategories", New Object() {token, productID}, callback, asyncState)
    End Function

    ''' <summary>
    ''' The DataSet at index 0 may be Nothing if the reply carried none.
    ''' </summary>
    Public Function EndCatalog_Products_GetCategories(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataSet)
    End Function

    ''' <summary>
    ''' Same signature as GetCategories but a separate action. Which categories appear in the
    ''' DataSet is determined by the server, not by any filtering here.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_GetNOTCategories", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_GetNOTCategories(ByRef token As AuthenticationToken, ByVal productID As String) As System.Data.DataSet
        ' Sends the token and the product ID, in that order.
        Dim results() As Object = Me.Invoke("Catalog_Products_GetNOTCategories", New Object() {token, productID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataSet)
    End Function

    ''' <summary>
    ''' Asynchronous form of the complementary category lookup.
    ''' </summary>
    Public Function BeginCatalog_Products_GetNOTCategories(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_GetNOTCategories", New Object() {token, productID}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Unpacks the token and the DataSet exactly as the blocking form does.
    ''' </summary>
    Public Function EndCatalog_Products_GetNOTCategories(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataSet)
    End Function

    ''' <summary>
    ''' Links a category to a product by their ID strings and returns the server's Boolean result.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_AddCategoryToProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_AddCategoryToProduct(ByRef token As AuthenticationToken, ByVal productID As String, ByVal categoryID As String) As Boolean
        ' The product ID precedes the category ID in the array; swapping them would send each
        ' value under the other parameter name.
        Dim results() As Object = Me.Invoke("Catalog_Products_AddCategoryToProduct", New Object() {token, productID, categoryID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Asynchronous link; the Boolean result and the refreshed token are read in the End method.
    ''' </summary>
    Public Function BeginCatalog_Products_AddCategoryToProduct(ByVal token As AuthenticationToken, ByVal productID As String, ByVal categoryID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_AddCategoryToProduct", New Object() {token, productID, categoryID}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns index 0 converted to Boolean after refreshing the token.
    ''' </summary>
    Public Function EndCatalog_Products_AddCategoryToProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Removes the link between a product and a category. It uses the same argument order as
    ''' AddCategoryToProduct but a separate SOAP action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_RemoveCategoryFromProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_RemoveCategoryFromProduct(ByRef token As AuthenticationToken, ByVal productID As String, ByVal categoryID As String) As Boolean
        ' Sends the token, the product ID, then the category ID.
        Dim results() As Object = Me.Invoke("Catalog_Products_RemoveCategoryFromProduct", New Object() {token, productID, categoryID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Asynchronous unlink; pair it with EndCatalog_Products_RemoveCategoryFromProduct.
    ''' </summary>
    Public Function BeginCatalog_Products_RemoveCategoryFromProduct(ByVal token As AuthenticationToken, ByVal productID As String, ByVal categoryID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_RemoveCategoryFromProduct", New Object() {token, productID, categoryID}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns the Boolean result; a missing value reads as False.
    ''' </summary>
    Public Function EndCatalog_Products_RemoveCategoryFromProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Keyword search returning a DataSet. maxResults and sortOrder are passed through unchanged,
    ''' so any limit or ordering is applied by the server.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_FindProductsByKeyword", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_FindProductsByKeyword(ByRef token As AuthenticationToken, ByVal keyword As String, ByVal maxResults As Integer, ByVal sortOrder As CategorySortOrder) As System.Data.DataSet
        ' The CategorySortOrder value is serialized by XmlSerializer like the other arguments,
        ' after the token, keyword and maxResults.
        Dim results() As Object = Me.Invoke("Catalog_Products_FindProductsByKeyword", New Object() {token, keyword, maxResults, sortOrder})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataSet)
    End Function

    ''' <summary>
    ''' Asynchronous keyword search; all four inputs are captured into the array at call time.
    ''' </summary>
    Public Function BeginCatalog_Products_FindProductsByKeyword(ByVal token As AuthenticationToken, ByVal keyword As String, ByVal maxResults As Integer, ByVal sortOrder As CategorySortOrder, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_FindProductsByKeyword", New Object() {token, keyword, maxResults, sortOrder}, callback, asyncState)
    End Function

    ''' <summary>
    ''' The search results come from index 0, and the token from index 1.
    ''' </summary>
    Public Function EndCatalog_Products_FindProductsByKeyword(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataSet)
    End Function

    ''' <summary>
    ''' Lists the products of one product type as a DataSet, ordered as sortOrder requests.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_FindProductsByType", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_FindProductsByType(ByRef token As AuthenticationToken, ByVal productTypeID As Integer, ByVal sortOrder As CategorySortOrder) As System.Data.DataSet
        ' Sends the token, the integer type ID, then the sort order.
        Dim results() As Object = Me.Invoke("Catalog_Products_FindProductsByType", New Object() {token, productTypeID, sortOrder})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataSet)
    End Function

    ''' <summary>
    ''' Asynchronous lookup by product type.
    ''' </summary>
    Public Function BeginCatalog_Products_FindProductsByType(ByVal token As AuthenticationToken, ByVal productTypeID As Integer, ByVal sortOrder As CategorySortOrder, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_FindProductsByType", New Object() {token, productTypeID, sortOrder}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Unpacks the DataSet and the token as in the blocking form.
    ''' </summary>
    Public Function EndCatalog_Products_FindProductsByType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataSet)
    End Function

    ''' <summary>
    ''' Links a related item to a product by their ID strings and returns the server's Boolean
    ''' result.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _
        "ts_AddRelatedItemToProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Products_AddRelatedItemToProduct(ByRef token As AuthenticationToken, ByVal productID As String, ByVal relatedProductID As String) As Boolean
        ' The array places productID before relatedProductID, which is the order the service
        ' parameters are declared in.
        Dim results() As Object = Me.Invoke("Catalog_Products_AddRelatedItemToProduct", New Object() {token, productID, relatedProductID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Asynchronous form; the result and the refreshed token come only from the End method.
    ''' </summary>
    Public Function BeginCatalog_Products_AddRelatedItemToProduct(ByVal token As AuthenticationToken, ByVal productID As String, ByVal relatedProductID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Products_AddRelatedItemToProduct", New Object() {token, productID, relatedProductID}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Refreshes the token from index 1 and returns index 0 as a Boolean, with a missing value
    ''' reading as False.
    ''' </summary>
    Public Function EndCatalog_Products_AddRelatedItemToProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

End Class
End Namespace
