' Client-side SOAP proxy calls for product catalog operations: reading and removing related items,
' reading and setting property values, copying categories, images, files, choices and volume
' prices from one product to another, listing additional images, and sorting shipping sizes. Each
' operation has a blocking method that goes through Invoke, plus a Begin/End pair that sends the
' same argument array through BeginInvoke and reads the reply through EndInvoke. Every call sends
' an AuthenticationToken and reads one back into the caller's ByRef variable, so the token is
' refreshed on each round trip. Replies come back as an object array: a function's return value is
' in slot 0, followed by its ByRef parameters in declaration order.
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
        ''' The first argument is the SOAPAction value sent with the request. Literal use with Bare
        ''' parameter style puts each argument directly into the SOAP body as its own element,
        ''' without a wrapper element named after the operation. These settings must match what the
        ''' service expects, or the request will not be dispatched or deserialized on the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_RemoveRelatedItemFromProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_RemoveRelatedItemFromProduct(ByRef token As AuthenticationToken, ByVal productID As String, ByVal relatedProductID As String) As Boolean
            ' The string passed to Invoke must match this method's own name, because the base
            ' class uses reflection on that name to find the SOAP attribute above. The array must
            ' list the arguments in the order of the parameter list. The call blocks until the
            ' reply arrives, and a SOAP fault from the server is raised as a SoapException.
            Dim results() As Object = Me.Invoke("Catalog_Products_RemoveRelatedItemFromProduct", New Object() {token, productID, relatedProductID})
            ' Slot 1 holds the token echoed in the response. Assigning it to the ByRef parameter
            ' replaces the caller's variable, so the next call made with that variable sends the
            ' token the server returned.
            token = CType(results(1),AuthenticationToken)
            ' Slot 0 holds the operation's return value, which CType unboxes to Boolean. The casts
            ' are explicit, so they do not depend on the Option Strict setting.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Here the token is ByVal because no reply exists yet. BeginInvoke returns right away. The
        ''' callback, if given, runs when the request completes, and asyncState comes back through
        ''' the IAsyncResult's AsyncState.
        ''' </summary>
        Public Function BeginCatalog_Products_RemoveRelatedItemFromProduct(ByVal token As AuthenticationToken, ByVal productID As String, ByVal relatedProductID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_RemoveRelatedItemFromProduct", New Object() {token, productID, relatedProductID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pass in the IAsyncResult returned by the matching Begin call. EndInvoke waits if the
        ''' request is still running and rethrows any failure. After that, the reply array is
        ''' unpacked exactly as in the blocking form.
        ''' </summary>
        Public Function EndCatalog_Products_RemoveRelatedItemFromProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The action string is split across lines with &amp; only for line length. The joined
        ''' value is one continuous operation URI, so keep the two pieces together when you edit it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_GetRelate"& _ 
            "dItems", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_GetRelatedItems(ByRef token As AuthenticationToken, ByVal productID As String) As System.Data.DataSet
            ' The argument array holds only the token and the product ID, so the reply has two
            ' slots: the DataSet and the echoed token.
            Dim results() As Object = Me.Invoke("Catalog_Products_GetRelatedItems", New Object() {token, productID})
            token = CType(results(1),AuthenticationToken)
            ' The DataSet is rebuilt from the XML in the response. It is a new object on the
            ' client each time, not tied to any server state.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same argument array as the blocking call, minus nothing. Only the delivery differs.
        ''' </summary>
        Public Function BeginCatalog_Products_GetRelatedItems(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_GetRelatedItems", New Object() {token, productID}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_Products_GetRelatedItems(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            ' The unpacking order here must match the blocking version: token from slot 1, data
            ' from slot 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_GetRelate"& _ 
            "dItemsWithInventoryOption", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_GetRelatedItemsWithInventoryOption(ByRef token As AuthenticationToken, ByVal productID As String, ByVal ignoreInventory As Boolean) As System.Data.DataSet
            ' ignoreInventory travels as a third body element. The reply still has the same
            ' two-slot shape as the plain related-items call.
            Dim results() As Object = Me.Invoke("Catalog_Products_GetRelatedItemsWithInventoryOption", New Object() {token, productID, ignoreInventory})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The Boolean flag must sit in the same array position as in the blocking call, or the
        ''' server reads it under the wrong parameter.
        ''' </summary>
        Public Function BeginCatalog_Products_GetRelatedItemsWithInventoryOption(ByVal token As AuthenticationToken, ByVal productID As String, ByVal ignoreInventory As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_GetRelatedItemsWithInventoryOption", New Object() {token, productID, ignoreInventory}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_Products_GetRelatedItemsWithInventoryOption(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            ' Same reply layout as the blocking call: DataSet in slot 0, token in slot 1.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_GetNOTR"& _ 
            "elatedItems", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_GetNOTRelatedItems(ByRef token As AuthenticationToken, ByVal productID As String) As System.Data.DataSet
            ' Same argument shape as the related-items query, so only the operation name tells the
            ' two apart on the wire.
            Dim results() As Object = Me.Invoke("Catalog_Products_GetNOTRelatedItems", New Object() {token, productID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Begin form of the unrelated-items query, with the same argument array as the blocking
        ''' call.
        ''' </summary>
        Public Function BeginCatalog_Products_GetNOTRelatedItems(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_GetNOTRelatedItems", New Object() {token, productID}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_Products_GetNOTRelatedItems(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            ' Slots are read as in the other DataSet queries.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_GetProp"& _ 
            "ertyValue", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_GetPropertyValue(ByRef token As AuthenticationToken, ByVal productID As String, ByVal propertyID As Integer) As String
            ' propertyID is sent as an integer element, and productID as a string.
            Dim results() As Object = Me.Invoke("Catalog_Products_GetPropertyValue", New Object() {token, productID, propertyID})
            token = CType(results(1),AuthenticationToken)
            ' The reply's value is cast to String. If the response carries no value, the caller
            ' gets Nothing rather than an empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The integer property ID is boxed into the object array along with the other arguments.
        ''' </summary>
        Public Function BeginCatalog_Products_GetPropertyValue(ByVal token As AuthenticationToken, ByVal productID As String, ByVal propertyID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_GetPropertyValue", New Object() {token, productID, propertyID}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_Products_GetPropertyValue(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            ' Token comes from slot 1 and the string value from slot 0, as in the blocking form.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_GetAllP"& _ 
            "ropertyValues", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_GetAllPropertyValues(ByRef token As AuthenticationToken, ByVal productID As String) As System.Data.DataSet
            ' This returns every property value for the product in one DataSet, unlike the
            ' single-value call above, which needs a property ID.
            Dim results() As Object = Me.Invoke("Catalog_Products_GetAllPropertyValues", New Object() {token, productID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Begin form of the all-properties query.
        ''' </summary>
        Public Function BeginCatalog_Products_GetAllPropertyValues(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_GetAllPropertyValues", New Object() {token, productID}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_Products_GetAllPropertyValues(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            ' Same two-slot reply as the other DataSet operations.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_SetPropertyV"& _ 
            "alue", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_SetPropertyValue(ByRef token As AuthenticationToken, ByVal productID As String, ByVal propertyID As Integer, ByVal propertyValue As String) As Boolean
            ' Four arguments, in the order of the parameter list. The Boolean reply is the only
            ' feedback on whether the value was stored.
            Dim results() As Object = Me.Invoke("Catalog_Products_SetPropertyValue", New Object() {token, productID, propertyID, propertyValue})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The order token, productID, propertyID, propertyValue must stay aligned with the
        ''' blocking call.
        ''' </summary>
        Public Function BeginCatalog_Products_SetPropertyValue(ByVal token As AuthenticationToken, ByVal productID As String, ByVal propertyID As Integer, ByVal propertyValue As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_SetPropertyValue", New Object() {token, productID, propertyID, propertyValue}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_Products_SetPropertyValue(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Same unpacking as the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_CopyProp"& _ 
            "ertiesToProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_CopyPropertiesToProduct(ByRef token As AuthenticationToken, ByVal sourceProduct As Product, ByVal destinationProduct As Product) As Boolean
            ' Both Product objects are serialized in full into the request. They are ByVal, and
            ' only the token is read back, so any change the server makes to them never reaches
            ' the caller's objects.
            Dim results() As Object = Me.Invoke("Catalog_Products_CopyPropertiesToProduct", New Object() {token, sourceProduct, destinationProduct})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form, sending both products by value.
        ''' </summary>
        Public Function BeginCatalog_Products_CopyPropertiesToProduct(ByVal token As AuthenticationToken, ByVal sourceProduct As Product, ByVal destinationProduct As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_CopyPropertiesToProduct", New Object() {token, sourceProduct, destinationProduct}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_Products_CopyPropertiesToProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Only the token and the Boolean come back. Neither product is returned.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_CopyCate"& _ 
            "goriesToProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_CopyCategoriesToProduct(ByRef token As AuthenticationToken, ByVal sourceProduct As Product, ByVal destinationProduct As Product) As Boolean
            ' Same source/destination shape as the property copy. Only the operation name differs.
            Dim results() As Object = Me.Invoke("Catalog_Products_CopyCategoriesToProduct", New Object() {token, sourceProduct, destinationProduct})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of the category copy.
        ''' </summary>
        Public Function BeginCatalog_Products_CopyCategoriesToProduct(ByVal token As AuthenticationToken, ByVal sourceProduct As Product, ByVal destinationProduct As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_CopyCategoriesToProduct", New Object() {token, sourceProduct, destinationProduct}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_Products_CopyCategoriesToProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Reply unpacking is identical to the other copy operations that return only a
            ' Boolean.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_CopyRelat"& _ 
            "edItemsToProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_CopyRelatedItemsToProduct(ByRef token As AuthenticationToken, ByVal sourceProduct As Product, ByVal destinationProduct As Product) As Boolean
            ' Sends both products and reads back only the token and the Boolean result.
            Dim results() As Object = Me.Invoke("Catalog_Products_CopyRelatedItemsToProduct", New Object() {token, sourceProduct, destinationProduct})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of the related-items copy.
        ''' </summary>
        Public Function BeginCatalog_Products_CopyRelatedItemsToProduct(ByVal token As AuthenticationToken, ByVal sourceProduct As Product, ByVal destinationProduct As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_CopyRelatedItemsToProduct", New Object() {token, sourceProduct, destinationProduct}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_Products_CopyRelatedItemsToProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Slot 0 holds the Boolean and slot 1 the token.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_CopyExtra"& _ 
            "ImagesToProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_CopyExtraImagesToProduct(ByRef token As AuthenticationToken, ByVal sourceProduct As Product, ByVal destinationProduct As Product) As Boolean
            ' Same call pattern as the other copy operations, for additional images.
            Dim results() As Object = Me.Invoke("Catalog_Products_CopyExtraImagesToProduct", New Object() {token, sourceProduct, destinationProduct})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of the image copy.
        ''' </summary>
        Public Function BeginCatalog_Products_CopyExtraImagesToProduct(ByVal token As AuthenticationToken, ByVal sourceProduct As Product, ByVal destinationProduct As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_CopyExtraImagesToProduct", New Object() {token, sourceProduct, destinationProduct}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_Products_CopyExtraImagesToProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Only the token and the Boolean result are read from the reply.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_CopyFiles"& _ 
            "ToProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_CopyFilesToProduct(ByRef token As AuthenticationToken, ByVal sourceProduct As Product, ByVal destinationProduct As Product) As Boolean
            ' Same call pattern as the other copy operations, for files.
            Dim results() As Object = Me.Invoke("Catalog_Products_CopyFilesToProduct", New Object() {token, sourceProduct, destinationProduct})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of the file copy.
        ''' </summary>
        Public Function BeginCatalog_Products_CopyFilesToProduct(ByVal token As AuthenticationToken, ByVal sourceProduct As Product, ByVal destinationProduct As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_CopyFilesToProduct", New Object() {token, sourceProduct, destinationProduct}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_Products_CopyFilesToProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Only the token and the Boolean result are read from the reply.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_CopyChoic"& _ 
            "esToProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_CopyChoicesToProduct(ByRef token As AuthenticationToken, ByRef sourceProduct As Product, ByRef destinationProduct As Product) As Boolean
            ' Unlike the other copy operations, both products are ByRef here, so the reply carries
            ' four slots: slot 0 the Boolean, slot 1 the token, slot 2 the source and slot 3 the
            ' destination. For example, a reply array of length 4 is read as True, token, source,
            ' destination, in that order.
            Dim results() As Object = Me.Invoke("Catalog_Products_CopyChoicesToProduct", New Object() {token, sourceProduct, destinationProduct})
            token = CType(results(1),AuthenticationToken)
            ' Both caller variables are replaced with new objects deserialized from the response.
            ' Any reference the caller held to the old Product instances keeps the old data.
            sourceProduct = CType(results(2),Product)
            destinationProduct = CType(results(3),Product)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin takes the products ByVal. Their updated copies only come back through the matching
        ''' End call.
        ''' </summary>
        Public Function BeginCatalog_Products_CopyChoicesToProduct(ByVal token As AuthenticationToken, ByVal sourceProduct As Product, ByVal destinationProduct As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_CopyChoicesToProduct", New Object() {token, sourceProduct, destinationProduct}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The End signature adds ByRef source and destination parameters to match the four-slot
        ''' reply. Callers must supply variables to receive them.
        ''' </summary>
        Public Function EndCatalog_Products_CopyChoicesToProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef sourceProduct As Product, ByRef destinationProduct As Product) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Slot positions follow the blocking call: 2 for the source and 3 for the destination.
            sourceProduct = CType(results(2),Product)
            destinationProduct = CType(results(3),Product)
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_CopyVolu"& _ 
            "mePricesToProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_CopyVolumePricesToProduct(ByRef token As AuthenticationToken, ByVal sourceProduct As Product, ByVal destinationProduct As Product) As Boolean
            ' Back to the shorter pattern: the products go out ByVal, and only the token and the
            ' Boolean come back.
            Dim results() As Object = Me.Invoke("Catalog_Products_CopyVolumePricesToProduct", New Object() {token, sourceProduct, destinationProduct})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of the volume-price copy.
        ''' </summary>
        Public Function BeginCatalog_Products_CopyVolumePricesToProduct(ByVal token As AuthenticationToken, ByVal sourceProduct As Product, ByVal destinationProduct As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_CopyVolumePricesToProduct", New Object() {token, sourceProduct, destinationProduct}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_Products_CopyVolumePricesToProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Only the token and the Boolean result are read from the reply.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_GetAdditi"& _ 
            "onalImagesForProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Catalog_Products_GetAdditionalImagesForProduct(ByRef token As AuthenticationToken, ByVal productID As String) As System.Data.DataSet
            ' Takes a product ID, not a Product object, and returns the images as a DataSet.
            Dim results() As Object = Me.Invoke("Catalog_Products_GetAdditionalImagesForProduct", New Object() {token, productID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Begin form of the additional-images query.
        ''' </summary>
        Public Function BeginCatalog_Products_GetAdditionalImagesForProduct(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_GetAdditionalImagesForProduct", New Object() {token, productID}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_Products_GetAdditionalImagesForProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            ' Same two-slot reply as the other DataSet queries.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Products_SortShip"& _ 
            "pingSizes", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub Catalog_Products_SortShippingSizes(ByRef token As AuthenticationToken, ByRef p As Product)
            ' This is a Sub, so the reply has no return value and the indexes shift down by one
            ' compared with the functions. Slot 0 holds the token and slot 1 the updated product.
            ' Reading results(1) as the token here would cast a Product and fail.
            Dim results() As Object = Me.Invoke("Catalog_Products_SortShippingSizes", New Object() {token, p})
            token = CType(results(0),AuthenticationToken)
            ' The caller's Product variable is replaced by the product returned from the server.
            ' That is how the sorted shipping sizes reach the client.
            p = CType(results(1),Product)
        End Sub
        
        ''' <summary>
        ''' Begin form. The product is sent by value, and its sorted copy comes back only through
        ''' the End call.
        ''' </summary>
        Public Function BeginCatalog_Products_SortShippingSizes(ByVal token As AuthenticationToken, ByVal p As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_SortShippingSizes", New Object() {token, p}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' A Sub like the blocking form, with the token in slot 0 and the product in slot 1. Both
        ''' ByRef arguments are overwritten once EndInvoke returns.
        ''' </summary>
        Public Sub EndCatalog_Products_SortShippingSizes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef p As Product)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(0),AuthenticationToken)
            p = CType(results(1),Product)
        End Sub
        
    End Class
    
End Namespace
