' Exposes the catalog's product-type and product-property operations of a remote SOAP service as
' client methods on a partial proxy class derived from SoapHttpClientProtocol. Every operation
' follows the same path: the arguments are packed into an object array in declared order and sent
' through the base class Invoke or BeginInvoke. The reply array is then unpacked, with element 0
' as the return value and element 1 as the authentication token sent back by the service. The
' token is state shared between caller and service that travels both ways, because the caller's
' variable is overwritten on every reply and the next call sends that new value. Each asynchronous
' BeginX call must be finished by the matching EndX call with the IAsyncResult it returned, since
' only the End call yields the result and the refreshed token.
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
        ''' Binds the method to a SOAP action and to request and response namespaces. With Literal
        ''' use and Wrapped style, the arguments are written as child elements of one element named
        ''' after the operation, and each child element takes its parameter's name, so renaming
        ''' token, propertyID or choiceID changes what goes over the wire. The Boolean comes back
        ''' from the service unchanged; this proxy adds no meaning of its own to True or False.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctProperties_MoveChoiceDown", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductProperties_MoveChoiceDown(ByRef token As AuthenticationToken, ByVal propertyID As Integer, ByVal choiceID As Integer) As Boolean
            ' The first argument must equal this method's own name, because the base class finds
            ' the attributed method by that name to read its SOAP settings. The array order token,
            ' propertyID, choiceID must match the parameter order. A SOAP fault from the service
            ' is raised here as a SoapException, and a transport failure as a WebException, so
            ' neither of the next two lines runs and the caller's token stays as it was.
            Dim results() As Object = Me.Invoke("Catalog_ProductProperties_MoveChoiceDown", New Object() {token, propertyID, choiceID})
            ' The token is at index 1 because it is the only ByRef parameter, and the base class
            ' places out and ref values after the return value, in declaration order. It is
            ' assigned before the return value is cast, so a variable passed ByRef already holds
            ' the new token even if the next cast throws.
            token = CType(results(1),AuthenticationToken)
            ' If this element is Nothing, CType gives False for a Boolean instead of throwing, so
            ' a missing value reads the same as a False reply.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends the same request without blocking. The token is passed ByVal because no reply
        ''' exists yet; the refreshed token can only be read from
        ''' EndCatalog_ProductProperties_MoveChoiceDown. The callback runs when the reply arrives,
        ''' and asyncState is handed back through the IAsyncResult's AsyncState.
        ''' </summary>
        Public Function BeginCatalog_ProductProperties_MoveChoiceDown(ByVal token As AuthenticationToken, ByVal propertyID As Integer, ByVal choiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the synchronous method's name so that the base class uses that method's SOAP
            ' attribute for the asynchronous request too. The argument array must keep the same
            ' order as in the synchronous call.
            Return Me.BeginInvoke("Catalog_ProductProperties_MoveChoiceDown", New Object() {token, propertyID, choiceID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Takes the IAsyncResult returned by the matching Begin call and blocks until the reply
        ''' has arrived if it is not there yet. Passing a result from a different operation makes
        ''' the unpacking below read the wrong layout.
        ''' </summary>
        Public Function EndCatalog_ProductProperties_MoveChoiceDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' EndInvoke raises here any fault or transport failure from the background request and
            ' otherwise returns the same array layout that Invoke returns.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The token is written back only at this point, so code that reads the caller's token
            ' between Begin and End still sees the old value.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Fetches one product type by its numeric id. typeID is sent exactly as given, with no
        ''' check on this side, so zero or negative ids reach the service and the service decides
        ''' what they mean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_GetProductType", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_GetProductType(ByRef token As AuthenticationToken, ByVal typeID As Integer) As ProductType
            ' A two-element argument array, in the order token, typeID, matching the method
            ' signature.
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_GetProductType", New Object() {token, typeID})
            token = CType(results(1),AuthenticationToken)
            ' CType to ProductType is a reference cast on the deserialized object. An element that
            ' is Nothing comes back as Nothing rather than throwing, so a caller that reads
            ' members of the result must handle that case.
            Return CType(results(0),ProductType)
        End Function
        
        Public Function BeginCatalog_ProductTypes_GetProductType(ByVal token As AuthenticationToken, ByVal typeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductTypes_GetProductType", New Object() {token, typeID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' This is the asynchronous counterpart of Catalog_ProductTypes_GetProductType and returns
        ''' the same ProductType and token layout.
        ''' </summary>
        Public Function EndCatalog_ProductTypes_GetProductType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductType
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),ProductType)
        End Function
        
        ''' <summary>
        ''' Sends only the token and receives every product type as a DataSet. The tables and
        ''' columns of that DataSet come from the schema the service serializes with it, not from
        ''' anything declared in this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_ListProductTypes", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_ListProductTypes(ByRef token As AuthenticationToken) As System.Data.DataSet
            ' The argument array has one element because the operation takes only the token. The
            ' reply still has two elements, because the token comes back after the return value.
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_ListProductTypes", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            ' A reply without a DataSet yields Nothing here, so check the result before reading
            ' its Tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginCatalog_ProductTypes_ListProductTypes(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductTypes_ListProductTypes", New Object() {token}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_ListProductTypes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Creates a product type from a name alone, unlike
        ''' Catalog_ProductTypes_CreateNewProductType, which sends a whole ProductType. The created
        ''' type is returned, so the caller gets whatever the service filled in, such as its id,
        ''' from the result and not from its own data.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_CreateNewProductTypeByName", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_CreateNewProductTypeByName(ByRef token As AuthenticationToken, ByVal newTypeName As String) As ProductType
            ' newTypeName is sent as given; this proxy does no trimming and no duplicate check,
            ' and Catalog_ProductTypes_ProductTypeNameExists is a separate request.
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_CreateNewProductTypeByName", New Object() {token, newTypeName})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),ProductType)
        End Function
        
        Public Function BeginCatalog_ProductTypes_CreateNewProductTypeByName(ByVal token As AuthenticationToken, ByVal newTypeName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductTypes_CreateNewProductTypeByName", New Object() {token, newTypeName}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_CreateNewProductTypeByName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductType
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),ProductType)
        End Function
        
        ''' <summary>
        ''' The pt argument is serialized by value into the request. Any change the service makes,
        ''' such as assigning an id, is visible only in the returned ProductType and never in pt.
        ''' For example, after x = Catalog_ProductTypes_CreateNewProductType(tok, pt), read values
        ''' from x, not from pt.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_CreateNewProductType", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_CreateNewProductType(ByRef token As AuthenticationToken, ByVal pt As ProductType) As ProductType
            ' The token and the ProductType are serialized in that order as the operation's two
            ' child elements.
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_CreateNewProductType", New Object() {token, pt})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),ProductType)
        End Function
        
        Public Function BeginCatalog_ProductTypes_CreateNewProductType(ByVal token As AuthenticationToken, ByVal pt As ProductType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' pt is serialized when BeginInvoke builds the request, so changes made to pt after
            ' this call are not guaranteed to be sent. Finish with
            ' EndCatalog_ProductTypes_CreateNewProductType to get the created object.
            Return Me.BeginInvoke("Catalog_ProductTypes_CreateNewProductType", New Object() {token, pt}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_CreateNewProductType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductType
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),ProductType)
        End Function
        
        ''' <summary>
        ''' Asks whether a product type name is already in use. The answer holds only for the moment
        ''' of this request, because a later create is a separate call and other clients may act in
        ''' between.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_ProductTypeNameExists", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_ProductTypeNameExists(ByRef token As AuthenticationToken, ByVal requestedName As String) As Boolean
            ' requestedName is sent unchanged; any comparison rules, such as whether letter case
            ' counts, are applied by the service.
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_ProductTypeNameExists", New Object() {token, requestedName})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginCatalog_ProductTypes_ProductTypeNameExists(ByVal token As AuthenticationToken, ByVal requestedName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductTypes_ProductTypeNameExists", New Object() {token, requestedName}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_ProductTypeNameExists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Saves changes to an existing product type and reports success as a Boolean. Because no
        ''' ProductType is returned, pt is not refreshed, and if the stored state is needed
        ''' afterwards it must be fetched again with Catalog_ProductTypes_GetProductType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_UpdateProductType", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_UpdateProductType(ByRef token As AuthenticationToken, ByVal pt As ProductType) As Boolean
            ' pt is serialized as it stands at this moment, so every field the service reads must
            ' already be set on it.
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_UpdateProductType", New Object() {token, pt})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginCatalog_ProductTypes_UpdateProductType(ByVal token As AuthenticationToken, ByVal pt As ProductType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductTypes_UpdateProductType", New Object() {token, pt}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_UpdateProductType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Deletes a product type by id. It shares the single-id request shape with
        ''' Catalog_ProductTypes_ProductTypeHasProducts, and each is a separate round trip with its
        ''' own token refresh.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_DeleteProductType", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_DeleteProductType(ByRef token As AuthenticationToken, ByVal id As Integer) As Boolean
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_DeleteProductType", New Object() {token, id})
            token = CType(results(1),AuthenticationToken)
            ' A False result comes only from the service's reply or from a Nothing element; a
            ' failed request throws before this line instead of returning False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginCatalog_ProductTypes_DeleteProductType(ByVal token As AuthenticationToken, ByVal id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductTypes_DeleteProductType", New Object() {token, id}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_DeleteProductType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Turns a product type id into a string on the service side. The reply is a String, so
        ''' CType is a plain reference cast and Nothing passes through as Nothing rather than as an
        ''' empty string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_TranslateProductTypeIDToString", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_TranslateProductTypeIDToString(ByRef token As AuthenticationToken, ByVal productTypeID As Integer) As String
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_TranslateProductTypeIDToString", New Object() {token, productTypeID})
            token = CType(results(1),AuthenticationToken)
            ' Callers that concatenate or compare the result must allow for Nothing, which this
            ' cast does not replace.
            Return CType(results(0),String)
        End Function
        
        Public Function BeginCatalog_ProductTypes_TranslateProductTypeIDToString(ByVal token As AuthenticationToken, ByVal productTypeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductTypes_TranslateProductTypeIDToString", New Object() {token, productTypeID}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_TranslateProductTypeIDToString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asks the service whether any products use the given product type. The result is a
        ''' Boolean with the same Nothing-to-False conversion as the other Boolean operations here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_ProductTypeHasProducts", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_ProductTypeHasProducts(ByRef token As AuthenticationToken, ByVal productTypeID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_ProductTypeHasProducts", New Object() {token, productTypeID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginCatalog_ProductTypes_ProductTypeHasProducts(ByVal token As AuthenticationToken, ByVal productTypeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductTypes_ProductTypeHasProducts", New Object() {token, productTypeID}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_ProductTypeHasProducts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns the properties attached to a product type as a typed ProductProperty array. The
        ''' array is deserialized from the reply, so editing its elements does not change the
        ''' service; changes go through the add, remove and move operations below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_GetCurrentProperties", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_GetCurrentProperties(ByRef token As AuthenticationToken, ByVal productTypeID As Integer) As ProductProperty()
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_GetCurrentProperties", New Object() {token, productTypeID})
            token = CType(results(1),AuthenticationToken)
            ' The cast needs the deserialized value to be a ProductProperty array. It can be
            ' Nothing when the reply has no element, or an empty array when the type has no
            ' properties, and callers should handle both before indexing.
            Return CType(results(0),ProductProperty())
        End Function
        
        Public Function BeginCatalog_ProductTypes_GetCurrentProperties(ByVal token As AuthenticationToken, ByVal productTypeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductTypes_GetCurrentProperties", New Object() {token, productTypeID}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_GetCurrentProperties(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductProperty()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),ProductProperty())
        End Function
        
        ''' <summary>
        ''' Runs the same per-type property query as Catalog_ProductTypes_GetCurrentProperties but
        ''' returns a DataSet, which suits binding to data controls, while the array form gives
        ''' typed objects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_GetCurrentPropertiesAsDataSet", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_GetCurrentPropertiesAsDataSet(ByRef token As AuthenticationToken, ByVal productTypeID As Integer) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_GetCurrentPropertiesAsDataSet", New Object() {token, productTypeID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginCatalog_ProductTypes_GetCurrentPropertiesAsDataSet(ByVal token As AuthenticationToken, ByVal productTypeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductTypes_GetCurrentPropertiesAsDataSet", New Object() {token, productTypeID}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_GetCurrentPropertiesAsDataSet(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns, as a DataSet, the properties the service offers for the given product type. An
        ''' id from here would be passed to Catalog_ProductTypes_AddProperty as propertyID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_GetAvailableProperties", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_GetAvailableProperties(ByRef token As AuthenticationToken, ByVal productTypeID As Integer) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_GetAvailableProperties", New Object() {token, productTypeID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginCatalog_ProductTypes_GetAvailableProperties(ByVal token As AuthenticationToken, ByVal productTypeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductTypes_GetAvailableProperties", New Object() {token, productTypeID}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_GetAvailableProperties(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Attaches a property to a product type. Both ids are Integer, so swapping the arguments
        ''' still compiles but sends different values: calling with (tok, 7, 3) sends product type 7
        ''' and property 3, while (tok, 3, 7) sends product type 3 and property 7.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_AddProperty", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_AddProperty(ByRef token As AuthenticationToken, ByVal productTypeID As Integer, ByVal propertyID As Integer) As Boolean
            ' The array order productTypeID then propertyID must match the parameter order,
            ' because the Wrapped style names each child element after its parameter in that
            ' position.
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_AddProperty", New Object() {token, productTypeID, propertyID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginCatalog_ProductTypes_AddProperty(ByVal token As AuthenticationToken, ByVal productTypeID As Integer, ByVal propertyID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductTypes_AddProperty", New Object() {token, productTypeID, propertyID}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_AddProperty(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Detaches a property from a product type. It takes the same two ids in the same order as
        ''' Catalog_ProductTypes_AddProperty.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_RemoveProperty", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_RemoveProperty(ByRef token As AuthenticationToken, ByVal productTypeID As Integer, ByVal propertyID As Integer) As Boolean
            ' As with every operation here, the ids are passed through without any check on this
            ' side, and only the service's reply decides the returned Boolean.
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_RemoveProperty", New Object() {token, productTypeID, propertyID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginCatalog_ProductTypes_RemoveProperty(ByVal token As AuthenticationToken, ByVal productTypeID As Integer, ByVal propertyID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductTypes_RemoveProperty", New Object() {token, productTypeID, propertyID}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_RemoveProperty(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Moves a property up within a product type's property order. Each call is one request,
        ''' and the new order can be read back with Catalog_ProductTypes_GetCurrentProperties.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_MovePropertyUp", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_MovePropertyUp(ByRef token As AuthenticationToken, ByVal productTypeID As Integer, ByVal propertyID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_MovePropertyUp", New Object() {token, productTypeID, propertyID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginCatalog_ProductTypes_MovePropertyUp(ByVal token As AuthenticationToken, ByVal productTypeID As Integer, ByVal propertyID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Each asynchronous call sends the token it was given. Several Begin calls started
            ' before their End calls have finished all send the same token, because none of them
            ' has received the refreshed one yet.
            Return Me.BeginInvoke("Catalog_ProductTypes_MovePropertyUp", New Object() {token, productTypeID, propertyID}, callback, asyncState)
        End Function
        
        Public Function EndCatalog_ProductTypes_MovePropertyUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Moves a property down within a product type's property order, taking the same product
        ''' type id and property id, in the same order, as Catalog_ProductTypes_MovePropertyUp.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
            "ctTypes_MovePropertyDown", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductTypes_MovePropertyDown(ByRef token As AuthenticationToken, ByVal productTypeID As Integer, ByVal propertyID As Integer) As Boolean
            ' The request has the same three-part shape as the other move operations, token then
            ' productTypeID then propertyID, and raises a SoapException on a fault just as they
            ' do.
            Dim results() As Object = Me.Invoke("Catalog_ProductTypes_MovePropertyDown", New Object() {token, productTypeID, propertyID})
            token = CType(results(1),AuthenticationToken)
            ' The cast gives False when the element is Nothing, so a missing value and a False
            ' reply cannot be told apart here.
            Return CType(results(0),Boolean)
        End Function
        
    End Class
    
End Namespace
