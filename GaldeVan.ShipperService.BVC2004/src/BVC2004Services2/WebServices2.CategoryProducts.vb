' Client-side calls for the category and category-product operations of a SOAP web service, built
' on SoapHttpClientProtocol. Each operation is a synchronous method that calls Invoke, usually
' paired with a Begin method that starts the same request through BeginInvoke and an End method
' that unpacks the reply from the IAsyncResult. A reply is an Object array: the return value comes
' first, then the ByRef arguments in declaration order, with the authentication token at index 1
' in every method here. Callers must carry the returned token forward into later calls, and an
' asynchronous request shows its results or errors only when its End method runs.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace BVC2004Services2

    Partial Public Class WebServices2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Completes an asynchronous delete-by-ID request. EndInvoke waits for the reply if it has
        ''' not arrived yet and rethrows any failure from the request, so the assignments below run
        ''' only on success.
        ''' </summary>
        Public Function EndCatalog_Category_DeleteCategoryByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The caller's token is overwritten with whatever the service returned, including
            ' Nothing, and that value is what the caller will send next.
            token = CType(results(1),AuthenticationToken)
            ' CType turns a Nothing result into False rather than throwing, so False alone does
            ' not show that the service reported a failed delete.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The attribute gives the SOAPAction and the request and response namespaces.
        ''' Wrapped/Literal puts each argument as a child element under a wrapper named for the
        ''' operation. Invoke and BeginInvoke find these settings by method name, so the string
        ''' passed to them must match this method's name exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_DeleteAllCategoriesFromSite", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_DeleteAllCategoriesFromSite(ByRef token As AuthenticationToken) As Boolean
            ' The token is the only argument in the request body. Invoke pairs array elements with
            ' this method's parameters by position, so the array must follow declaration order.
            Dim results() As Object = Me.Invoke("Catalog_Category_DeleteAllCategoriesFromSite", New Object() {token})
            ' The token is ByRef, so the reply has two elements: results(0) is the flag and
            ' results(1) is the token the service sent back.
            token = CType(results(1),AuthenticationToken)
            ' A missing flag converts to False, which reads the same as a refusal.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking. The token is taken ByVal because nothing can
        ''' be written back until the End call. The callback runs when the reply arrives, and
        ''' asyncState can be read back from the IAsyncResult's AsyncState.
        ''' </summary>
        Public Function BeginCatalog_Category_DeleteAllCategoriesFromSite(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the synchronous method's name so BeginInvoke picks up the attributed SOAP
            ' settings. The returned IAsyncResult is the handle
            ' EndCatalog_Category_DeleteAllCategoriesFromSite needs.
            Return Me.BeginInvoke("Catalog_Category_DeleteAllCategoriesFromSite", New Object() {token}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pass the IAsyncResult returned by BeginCatalog_Category_DeleteAllCategoriesFromSite.
        ''' This ByRef argument is the only way the refreshed token reaches the caller on the
        ''' asynchronous path.
        ''' </summary>
        Public Function EndCatalog_Category_DeleteAllCategoriesFromSite(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Any SOAP fault or transport error raised during the request surfaces here, not in
            ' the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Identifies the category by a whole Category object, which XmlSerializer writes into the
        ''' request. The object is ByVal, so any changes the service makes to it are not returned.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_DeleteCategory", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_DeleteCategory(ByRef token As AuthenticationToken, ByVal c As Category) As Boolean
            ' The array order is token, then category, matching the parameters. Because only the
            ' token is ByRef, the reply again has two elements.
            Dim results() As Object = Me.Invoke("Catalog_Category_DeleteCategory", New Object() {token, c})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of Catalog_Category_DeleteCategory. The category is serialized when
        ''' the request is built, so later edits to the object do not affect what is sent.
        ''' </summary>
        Public Function BeginCatalog_Category_DeleteCategory(ByVal token As AuthenticationToken, ByVal c As Category, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The argument array has the same shape as in the synchronous call, so both paths
            ' produce identical request bodies.
            Return Me.BeginInvoke("Catalog_Category_DeleteCategory", New Object() {token, c}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The reply is unpacked exactly as in the synchronous form, with the flag at index 0 and
        ''' the token at index 1.
        ''' </summary>
        Public Function EndCatalog_Category_DeleteCategory(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The ID form sends only an integer, and apart from the token the reply carries nothing
        ''' but the success flag. The Category variant just below also returns the category.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_MoveCategoryUpByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_MoveCategoryUpByID(ByRef token As AuthenticationToken, ByVal categoryID As Integer) As Boolean
            ' The Integer categoryID is boxed into the Object array and serialized as a number
            ' element.
            Dim results() As Object = Me.Invoke("Catalog_Category_MoveCategoryUpByID", New Object() {token, categoryID})
            token = CType(results(1),AuthenticationToken)
            ' Nothing converts to False, so a reply without a value looks like an unsuccessful
            ' move.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the ID-based move without blocking. The flag is available only through
        ''' EndCatalog_Category_MoveCategoryUpByID.
        ''' </summary>
        Public Function BeginCatalog_Category_MoveCategoryUpByID(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_MoveCategoryUpByID", New Object() {token, categoryID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Rethrows any failure of the move request before the token or flag is read.
        ''' </summary>
        Public Function EndCatalog_Category_MoveCategoryUpByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Unlike the ID form, the category is ByRef. The service's copy travels back and replaces
        ''' the caller's object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_MoveCategoryUp", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_MoveCategoryUp(ByRef token As AuthenticationToken, ByRef c As Category) As Boolean
            ' The category is sent as the second argument. Because it is ByRef, the reply also
            ' carries it back after the token.
            Dim results() As Object = Me.Invoke("Catalog_Category_MoveCategoryUp", New Object() {token, c})
            token = CType(results(1),AuthenticationToken)
            ' The caller's variable now points to a newly deserialized Category. Other references
            ' to the old object do not see the service's changes.
            c = CType(results(2),Category)
            ' The flag is read last, but it sits at index 0 because the return value always comes
            ' before the ByRef values.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The category is ByVal here. Its updated copy arrives only when
        ''' EndCatalog_Category_MoveCategoryUp writes it through its own ByRef argument.
        ''' </summary>
        Public Function BeginCatalog_Category_MoveCategoryUp(ByVal token As AuthenticationToken, ByVal c As Category, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_MoveCategoryUp", New Object() {token, c}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The reply has three elements: index 0 is the flag, index 1 the token and index 2 the
        ''' category.
        ''' </summary>
        Public Function EndCatalog_Category_MoveCategoryUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef c As Category) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' If the End call is skipped, the caller's category never receives the service's
            ' version.
            c = CType(results(2),Category)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Mirror of the upward ID move, with the same request shape of token and integer ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_MoveCategoryDownByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_MoveCategoryDownByID(ByRef token As AuthenticationToken, ByVal categoryID As Integer) As Boolean
            ' The operation name must match this method's name, or Invoke cannot find the SOAP
            ' settings for it.
            Dim results() As Object = Me.Invoke("Catalog_Category_MoveCategoryDownByID", New Object() {token, categoryID})
            token = CType(results(1),AuthenticationToken)
            ' As with the other flags, a reply without a value converts to False.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the downward ID move. The callback and state are handed straight to BeginInvoke.
        ''' </summary>
        Public Function BeginCatalog_Category_MoveCategoryDownByID(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_MoveCategoryDownByID", New Object() {token, categoryID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes the downward ID move and returns the flag after updating the token.
        ''' </summary>
        Public Function EndCatalog_Category_MoveCategoryDownByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Category-object form of the downward move. The category is ByRef and is replaced by the
        ''' service's copy.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_MoveCategoryDown", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_MoveCategoryDown(ByRef token As AuthenticationToken, ByRef c As Category) As Boolean
            ' The request carries the token and the category. The reply adds the category back at
            ' index 2.
            Dim results() As Object = Me.Invoke("Catalog_Category_MoveCategoryDown", New Object() {token, c})
            token = CType(results(1),AuthenticationToken)
            ' Replaces the caller's reference, as in the upward move.
            c = CType(results(2),Category)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of the downward move. The category's returned copy comes only through
        ''' EndCatalog_Category_MoveCategoryDown.
        ''' </summary>
        Public Function BeginCatalog_Category_MoveCategoryDown(ByVal token As AuthenticationToken, ByVal c As Category, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_MoveCategoryDown", New Object() {token, c}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Both the token and the category are ByRef, matching the two extra reply elements.
        ''' </summary>
        Public Function EndCatalog_Category_MoveCategoryDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef c As Category) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            c = CType(results(2),Category)
            ' Returns the flag after both ByRef values have been written, so the caller sees all
            ' three together.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns an Integer count for a category given by ID. Only the token comes back alongside
        ''' it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_GetItemCountByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_GetItemCountByID(ByRef token As AuthenticationToken, ByVal categoryID As Integer) As Integer
            ' The request has two elements: the token and the boxed integer ID.
            Dim results() As Object = Me.Invoke("Catalog_Category_GetItemCountByID", New Object() {token, categoryID})
            token = CType(results(1),AuthenticationToken)
            ' A missing count converts to 0 through CType, so it cannot be told apart from a real
            ' count of zero.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Starts the count request. The number is read only in
        ''' EndCatalog_Category_GetItemCountByID.
        ''' </summary>
        Public Function BeginCatalog_Category_GetItemCountByID(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_GetItemCountByID", New Object() {token, categoryID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the same Integer conversion as the synchronous form, so Nothing again becomes 0.
        ''' </summary>
        Public Function EndCatalog_Category_GetItemCountByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Counts items for a Category object. The object is ByVal, so unlike GetProducts nothing
        ''' about the category is sent back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_GetItemCount", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_GetItemCount(ByRef token As AuthenticationToken, ByVal c As Category) As Integer
            ' The category is serialized whole even though only a count is returned.
            Dim results() As Object = Me.Invoke("Catalog_Category_GetItemCount", New Object() {token, c})
            token = CType(results(1),AuthenticationToken)
            ' The count is at index 0. A reply without a value yields 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous count by Category. The request body is identical to the synchronous one.
        ''' </summary>
        Public Function BeginCatalog_Category_GetItemCount(ByVal token As AuthenticationToken, ByVal c As Category, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_GetItemCount", New Object() {token, c}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Only the token is written back. The category passed to the Begin call is not refreshed.
        ''' </summary>
        Public Function EndCatalog_Category_GetItemCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Returns the category's products as a DataSet rebuilt from the response XML. The category
        ''' is ByRef and is also replaced with the service's copy.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_GetProducts", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_GetProducts(ByRef token As AuthenticationToken, ByRef c As Category) As DataSet
            ' The token and category go out, and the reply comes back as DataSet, token, category
            ' in that order.
            Dim results() As Object = Me.Invoke("Catalog_Category_GetProducts", New Object() {token, c})
            token = CType(results(1),AuthenticationToken)
            ' Reassigning the category here lets the caller see any fields the service filled in
            ' during the lookup.
            c = CType(results(2),Category)
            ' CType to DataSet gives Nothing when the reply has no value, so callers should check
            ' for it before reading tables.
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the product lookup. The DataSet, token and category all arrive through
        ''' EndCatalog_Category_GetProducts.
        ''' </summary>
        Public Function BeginCatalog_Category_GetProducts(ByVal token As AuthenticationToken, ByVal c As Category, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_GetProducts", New Object() {token, c}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks three values. The category comes back at index 2 and the DataSet at index 0.
        ''' </summary>
        Public Function EndCatalog_Category_GetProducts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef c As Category) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            c = CType(results(2),Category)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' ID form of the product lookup. It returns the DataSet and the token, but no category.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_GetProductsByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_GetProductsByID(ByRef token As AuthenticationToken, ByVal categoryID As Integer) As DataSet
            ' Two-element request: token and integer ID.
            Dim results() As Object = Me.Invoke("Catalog_Category_GetProductsByID", New Object() {token, categoryID})
            token = CType(results(1),AuthenticationToken)
            ' A Nothing DataSet passes through unchanged, since CType to a reference type does not
            ' throw on Nothing.
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the ID-based product lookup.
        ''' </summary>
        Public Function BeginCatalog_Category_GetProductsByID(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_GetProductsByID", New Object() {token, categoryID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes the ID-based lookup. The reply has two elements, so no category is read.
        ''' </summary>
        Public Function EndCatalog_Category_GetProductsByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Paged product lookup. The token, category and outTotalItems are ByRef, while pageNumber
        ''' and sortType are ByVal. The ByRef outTotalItems is also sent in the request, so its
        ''' incoming value travels to the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_GetProductsByPage", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_GetProductsByPage(ByRef token As AuthenticationToken, ByRef c As Category, ByVal pageNumber As Integer, ByRef outTotalItems As Integer, ByVal sortType As CategorySortOrder) As DataSet
            ' The five arguments follow declaration order. The sortType enum is written by
            ' XmlSerializer as its member name.
            Dim results() As Object = Me.Invoke("Catalog_Category_GetProductsByPage", New Object() {token, c, pageNumber, outTotalItems, sortType})
            ' For example, a call with pageNumber 2 and outTotalItems 0 gets back four elements:
            ' (0) DataSet, (1) token, (2) category, (3) total. pageNumber and sortType are not
            ' echoed back.
            token = CType(results(1),AuthenticationToken)
            c = CType(results(2),Category)
            ' outTotalItems is overwritten with the service's total. A missing value converts to
            ' 0.
            outTotalItems = CType(results(3),Integer)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Takes outTotalItems ByVal because the total can only be returned later. It is still sent
        ''' so the request matches the synchronous one.
        ''' </summary>
        Public Function BeginCatalog_Category_GetProductsByPage(ByVal token As AuthenticationToken, ByVal c As Category, ByVal pageNumber As Integer, ByVal outTotalItems As Integer, ByVal sortType As CategorySortOrder, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_GetProductsByPage", New Object() {token, c, pageNumber, outTotalItems, sortType}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Three ByRef outputs follow reply indices 1 through 3. Mixing up the order would cast a
        ''' Category to Integer and throw.
        ''' </summary>
        Public Function EndCatalog_Category_GetProductsByPage(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef c As Category, ByRef outTotalItems As Integer) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            c = CType(results(2),Category)
            ' The total is written before the DataSet is returned, so the caller has both after
            ' one call.
            outTotalItems = CType(results(3),Integer)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Product lookup variant that also sends the category ByRef. It has the same reply layout
        ''' as Catalog_Category_GetProducts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_GetProductsIgnoreInventory", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_GetProductsIgnoreInventory(ByRef token As AuthenticationToken, ByRef c As Category) As DataSet
            ' The request differs from GetProducts only by the operation name, so the service's
            ' handling decides the difference in results.
            Dim results() As Object = Me.Invoke("Catalog_Category_GetProductsIgnoreInventory", New Object() {token, c})
            token = CType(results(1),AuthenticationToken)
            ' The service's category copy replaces the caller's, as in the other ByRef category
            ' calls.
            c = CType(results(2),Category)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the IgnoreInventory lookup. Results are read in
        ''' EndCatalog_Category_GetProductsIgnoreInventory.
        ''' </summary>
        Public Function BeginCatalog_Category_GetProductsIgnoreInventory(ByVal token As AuthenticationToken, ByVal c As Category, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_GetProductsIgnoreInventory", New Object() {token, c}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Three-element reply: DataSet, token and category.
        ''' </summary>
        Public Function EndCatalog_Category_GetProductsIgnoreInventory(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef c As Category) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            c = CType(results(2),Category)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' ID-based IgnoreInventory lookup, which returns only the DataSet and the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_GetProductsIgnoreInventoryByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_GetProductsIgnoreInventoryByID(ByRef token As AuthenticationToken, ByVal categoryID As Integer) As DataSet
            ' The operation name is passed as text, so renaming this method would break the lookup
            ' of its SOAP settings at runtime, not at compile time.
            Dim results() As Object = Me.Invoke("Catalog_Category_GetProductsIgnoreInventoryByID", New Object() {token, categoryID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the ID-based IgnoreInventory lookup.
        ''' </summary>
        Public Function BeginCatalog_Category_GetProductsIgnoreInventoryByID(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_GetProductsIgnoreInventoryByID", New Object() {token, categoryID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Two-element reply. Any request failure is rethrown by EndInvoke before unpacking.
        ''' </summary>
        Public Function EndCatalog_Category_GetProductsIgnoreInventoryByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Lookup with the NotManuallySelected operation name. It returns a DataSet and refreshes
        ''' both the token and the category.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_GetProductsNotManuallySelected", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_GetProductsNotManuallySelected(ByRef token As AuthenticationToken, ByRef c As Category) As DataSet
            ' Same argument and reply layout as GetProducts, so the same index positions apply.
            Dim results() As Object = Me.Invoke("Catalog_Category_GetProductsNotManuallySelected", New Object() {token, c})
            token = CType(results(1),AuthenticationToken)
            ' The category at index 2 replaces the caller's object.
            c = CType(results(2),Category)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the NotManuallySelected lookup with the category sent ByVal.
        ''' </summary>
        Public Function BeginCatalog_Category_GetProductsNotManuallySelected(ByVal token As AuthenticationToken, ByVal c As Category, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_GetProductsNotManuallySelected", New Object() {token, c}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it, writing the token and category back in reply order.
        ''' </summary>
        Public Function EndCatalog_Category_GetProductsNotManuallySelected(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef c As Category) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            c = CType(results(2),Category)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' ID form of the NotManuallySelected lookup. No category is returned.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_GetProductsNotManuallySelectedByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_GetProductsNotManuallySelectedByID(ByRef token As AuthenticationToken, ByVal categoryID As Integer) As DataSet
            ' The request holds the token and the integer ID.
            Dim results() As Object = Me.Invoke("Catalog_Category_GetProductsNotManuallySelectedByID", New Object() {token, categoryID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the ID-based NotManuallySelected lookup.
        ''' </summary>
        Public Function BeginCatalog_Category_GetProductsNotManuallySelectedByID(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_GetProductsNotManuallySelectedByID", New Object() {token, categoryID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Reply index 1 is the token and index 0 the DataSet.
        ''' </summary>
        Public Function EndCatalog_Category_GetProductsNotManuallySelectedByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Links a product to a category. The category is an Integer and the product a String, sent
        ''' in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_AddProductToCategory", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_AddProductToCategory(ByRef token As AuthenticationToken, ByVal categoryID As Integer, ByVal productID As String) As Boolean
            ' The array order category, then product, must match the parameter order or the values
            ' land in the wrong elements.
            Dim results() As Object = Me.Invoke("Catalog_Category_AddProductToCategory", New Object() {token, categoryID, productID})
            token = CType(results(1),AuthenticationToken)
            ' The flag converts to False when the reply has no value.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the add-product request. The outcome is known only after
        ''' EndCatalog_Category_AddProductToCategory.
        ''' </summary>
        Public Function BeginCatalog_Category_AddProductToCategory(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Category_AddProductToCategory", New Object() {token, categoryID, productID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Rethrows request failures, then returns the flag after refreshing the token.
        ''' </summary>
        Public Function EndCatalog_Category_AddProductToCategory(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Unlinks a product from a category. It uses the same argument layout as
        ''' AddProductToCategory.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Catego"& _ 
            "ry_RemoveProductFromCategory", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_RemoveProductFromCategory(ByRef token As AuthenticationToken, ByVal categoryID As Integer, ByVal productID As String) As Boolean
            ' The request sends the token, the integer category and the string product.
            Dim results() As Object = Me.Invoke("Catalog_Category_RemoveProductFromCategory", New Object() {token, categoryID, productID})
            token = CType(results(1),AuthenticationToken)
            ' A reply without a flag yields False, the same as an unsuccessful removal.
            Return CType(results(0),Boolean)
        End Function
        
    End Class
    
End Namespace
