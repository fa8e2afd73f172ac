' Exposes remote catalog operations for product reviews, volume discounts and categories as
' methods on a SOAP client proxy class, one of several partial pieces of the same class. Each
' operation comes as a blocking method plus a Begin/End pair that splits the same request into
' start and completion. Every call sends an authentication token along with the operation's
' arguments and then replaces the caller's token with the one the service returns. Arguments
' travel as an object array whose order must match the parameter list. Results come back as an
' object array that is unpacked by fixed positions.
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
    ''' Sets the SOAP action, the request and response namespaces, literal encoding and wrapped
    ''' parameters. With wrapped style each parameter is written as a child element of one element
    ''' named for the operation. Parameter names and order therefore form the contract with the
    ''' service, and renaming a parameter changes the message sent.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
        "ctReviews_GetForUser", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductReviews_GetForUser(ByRef token As AuthenticationToken, ByVal userID As Integer, ByVal showNotApproved As Boolean) As System.Data.DataSet
        ' Invoke finds the operation's metadata by this exact method name, serializes the array in
        ' order and blocks until the response arrives. A SOAP fault from the service surfaces here
        ' as a SoapException, so the lines below run only on success.
        Dim results() As Object = Me.Invoke("Catalog_ProductReviews_GetForUser", New Object() {token, userID, showNotApproved})
        ' Index 0 of the results holds the return value, and the ByRef parameters follow in
        ' declaration order, which puts the token at index 1. The caller's token variable is
        ' overwritten with the service's copy, so later calls should pass the updated variable
        ' rather than an earlier saved copy.
        token = CType(results(1),AuthenticationToken)
        ' If the response carries no data set, this returns Nothing rather than an empty DataSet,
        ' so callers must check before reading tables.
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking. The token is passed ByVal here because the updated
    ''' token only exists once the response arrives, and it is handed back through the matching End
    ''' method.
    ''' </summary>
    Public Function BeginCatalog_ProductReviews_GetForUser(ByVal token As AuthenticationToken, ByVal userID As Integer, ByVal showNotApproved As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The string must be the name of the attributed synchronous method. BeginInvoke reads the
        ' SOAP metadata from that method, so renaming it requires updating the string in all three
        ' methods.
        Return Me.BeginInvoke("Catalog_ProductReviews_GetForUser", New Object() {token, userID, showNotApproved}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must receive the IAsyncResult returned by the matching Begin call. EndInvoke waits if the
    ''' request is still running and rethrows any fault raised during the call.
    ''' </summary>
    Public Function EndCatalog_ProductReviews_GetForUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The array uses the same layout as the synchronous call: return value at 0 and token at
        ' 1. The refreshed token is written back through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
        "ctReviews_GetNotApprovedReviews", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductReviews_GetNotApprovedReviews(ByRef token As AuthenticationToken) As System.Data.DataSet
        ' The token is the only argument, so the request body contains just the token element
        ' inside the operation wrapper.
        Dim results() As Object = Me.Invoke("Catalog_ProductReviews_GetNotApprovedReviews", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Function BeginCatalog_ProductReviews_GetNotApprovedReviews(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same one-element array as the synchronous version, with the callback and state passed
        ' through unchanged to the completion handler.
        Return Me.BeginInvoke("Catalog_ProductReviews_GetNotApprovedReviews", New Object() {token}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductReviews_GetNotApprovedReviews(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Refreshes the caller's token from position 1 before the data set is returned, the same
        ' order the synchronous method uses.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
        "ctVolumeDiscounts_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductVolumeDiscounts_CreateNew(ByRef token As AuthenticationToken, ByVal productID As String, ByVal qty As Integer, ByVal price As Decimal) As Boolean
        ' The argument order is token, product identifier, quantity, price, matching the
        ' signature. Decimal is used so the price serializes as an exact decimal value rather than
        ' a floating-point one.
        Dim results() As Object = Me.Invoke("Catalog_ProductVolumeDiscounts_CreateNew", New Object() {token, productID, qty, price})
        token = CType(results(1),AuthenticationToken)
        ' In VB, converting a missing (Nothing) element to Boolean yields False. A False result
        ' therefore cannot be told apart from a response with no value.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_ProductVolumeDiscounts_CreateNew(ByVal token As AuthenticationToken, ByVal productID As String, ByVal qty As Integer, ByVal price As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the same four values as the synchronous create, so any change to the argument list
        ' has to be made in both places.
        Return Me.BeginInvoke("Catalog_ProductVolumeDiscounts_CreateNew", New Object() {token, productID, qty, price}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductVolumeDiscounts_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Only the token and the success flag come back, and the token must be taken from index 1
        ' before the flag at index 0 is returned.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
        "ctVolumeDiscounts_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductVolumeDiscounts_Update(ByRef token As AuthenticationToken, ByVal id As Integer, ByVal productID As String, ByVal qty As Integer, ByVal price As Decimal) As Boolean
        ' The leading id selects the existing discount record to change. The remaining values have
        ' the same meaning and order as in the create operation, so the array grows by one element
        ' at the front after the token.
        Dim results() As Object = Me.Invoke("Catalog_ProductVolumeDiscounts_Update", New Object() {token, id, productID, qty, price})
        token = CType(results(1),AuthenticationToken)
        ' Follows the same Boolean conversion rule as the create call, where an absent value reads
        ' as False.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_ProductVolumeDiscounts_Update(ByVal token As AuthenticationToken, ByVal id As Integer, ByVal productID As String, ByVal qty As Integer, ByVal price As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The five values must stay in the same order as in the synchronous update, because the
        ' array is mapped onto that method's parameter list.
        Return Me.BeginInvoke("Catalog_ProductVolumeDiscounts_Update", New Object() {token, id, productID, qty, price}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductVolumeDiscounts_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
        "ctVolumeDiscounts_Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductVolumeDiscounts_Delete(ByRef token As AuthenticationToken, ByVal id As Integer) As Boolean
        ' Only the record id is sent. Nothing about the product is needed to identify the discount
        ' row being removed.
        Dim results() As Object = Me.Invoke("Catalog_ProductVolumeDiscounts_Delete", New Object() {token, id})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_ProductVolumeDiscounts_Delete(ByVal token As AuthenticationToken, ByVal id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Passes the same token and id pair as the synchronous delete, with completion reported
        ' through the callback.
        Return Me.BeginInvoke("Catalog_ProductVolumeDiscounts_Delete", New Object() {token, id}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductVolumeDiscounts_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token is refreshed even when the delete reports False, because it is read from the
        ' response before the flag is returned.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
        "ctVolumeDiscounts_GetForProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductVolumeDiscounts_GetForProduct(ByRef token As AuthenticationToken, ByVal productID As String) As System.Data.DataSet
        ' The product identifier is a String here, as in the create and update calls, so it
        ' serializes as text rather than a number.
        Dim results() As Object = Me.Invoke("Catalog_ProductVolumeDiscounts_GetForProduct", New Object() {token, productID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Function BeginCatalog_ProductVolumeDiscounts_GetForProduct(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same two-element argument array as the synchronous lookup.
        Return Me.BeginInvoke("Catalog_ProductVolumeDiscounts_GetForProduct", New Object() {token, productID}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductVolumeDiscounts_GetForProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produ"& _ 
        "ctVolumeDiscounts_GetByQtyForProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductVolumeDiscounts_GetByQtyForProduct(ByRef token As AuthenticationToken, ByVal qty As Integer, ByVal productID As String) As System.Data.DataSet
        ' Quantity comes before the product identifier here, the reverse of the create and update
        ' calls. The array mirrors this method's own signature, and swapping the two would bind
        ' each value to the other's element.
        Dim results() As Object = Me.Invoke("Catalog_ProductVolumeDiscounts_GetByQtyForProduct", New Object() {token, qty, productID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Function BeginCatalog_ProductVolumeDiscounts_GetByQtyForProduct(ByVal token As AuthenticationToken, ByVal qty As Integer, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Keeps quantity first so the array lines up with the attributed method this name points
        ' to.
        Return Me.BeginInvoke("Catalog_ProductVolumeDiscounts_GetByQtyForProduct", New Object() {token, qty, productID}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductVolumeDiscounts_GetByQtyForProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The data set is unpacked after the token, in the same way as the other lookups.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Categ"& _ 
        "ory_GenerateCategoryLinkTag", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_GenerateCategoryLinkTag(ByRef token As AuthenticationToken, ByVal categoryID As Integer, ByVal categoryName As String, ByVal useCustomMode As Integer, ByVal customURL As String, ByVal openInNewWindow As Integer) As String
        ' useCustomMode and openInNewWindow are declared as Integer, so they go over the wire as
        ' integers rather than booleans. Callers supply numeric flag values, and the six values
        ' must follow the signature's order.
        Dim results() As Object = Me.Invoke("Catalog_Category_GenerateCategoryLinkTag", New Object() {token, categoryID, categoryName, useCustomMode, customURL, openInNewWindow})
        token = CType(results(1),AuthenticationToken)
        ' The generated tag is returned as a string. If the response carries no value the result
        ' is Nothing, not an empty string.
        Return CType(results(0),String)
    End Function
    
    Public Function BeginCatalog_Category_GenerateCategoryLinkTag(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal categoryName As String, ByVal useCustomMode As Integer, ByVal customURL As String, ByVal openInNewWindow As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the same six values in the same order as the synchronous generator.
        Return Me.BeginInvoke("Catalog_Category_GenerateCategoryLinkTag", New Object() {token, categoryID, categoryName, useCustomMode, customURL, openInNewWindow}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_Category_GenerateCategoryLinkTag(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Categ"& _ 
        "ory_CreateNewCategoryByFields", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_CreateNewCategoryByFields(ByRef token As AuthenticationToken, ByVal name As String, ByVal parentID As Integer) As Category
        ' Sends only the name and parent id. The service builds the category itself and returns
        ' it.
        Dim results() As Object = Me.Invoke("Catalog_Category_CreateNewCategoryByFields", New Object() {token, name, parentID})
        token = CType(results(1),AuthenticationToken)
        ' The returned Category is deserialized by the XML serializer from the response element.
        ' It is a new object each call, not linked to anything the caller already holds.
        Return CType(results(0),Category)
    End Function
    
    Public Function BeginCatalog_Category_CreateNewCategoryByFields(ByVal token As AuthenticationToken, ByVal name As String, ByVal parentID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_CreateNewCategoryByFields", New Object() {token, name, parentID}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_Category_CreateNewCategoryByFields(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Category
        ' The token is read from position 1 before the new Category at position 0 is returned.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Category)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Categ"& _ 
        "ory_CreateNewCategory", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_CreateNewCategory(ByRef token As AuthenticationToken, ByRef requestCategory As Category) As Boolean
        ' The whole Category object is serialized into the request, so every field it carries is
        ' sent to the service.
        Dim results() As Object = Me.Invoke("Catalog_Category_CreateNewCategory", New Object() {token, requestCategory})
        token = CType(results(1),AuthenticationToken)
        ' Because requestCategory is ByRef, the response copy sits at index 2, after the token. It
        ' replaces the caller's reference, so values the service filled in become visible. Other
        ' variables still pointing at the original object do not see those changes.
        requestCategory = CType(results(2),Category)
        ' The Boolean result is taken last, after both ByRef values have been written back, so the
        ' caller's variables are updated even when the result is False.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_Category_CreateNewCategory(ByVal token As AuthenticationToken, ByVal requestCategory As Category, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The category is sent ByVal here. The version the service returns is only available
        ' through the ByRef parameter of the End method.
        Return Me.BeginInvoke("Catalog_Category_CreateNewCategory", New Object() {token, requestCategory}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_Category_CreateNewCategory(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef requestCategory As Category) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Unpacks the same three positions as the synchronous method: result, token, then
        ' category.
        requestCategory = CType(results(2),Category)
        Return CType(results(0),Boolean)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Categ"& _ 
        "ory_CategoryNameAlreadyExists", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_CategoryNameAlreadyExists(ByRef token As AuthenticationToken, ByVal categoryName As String, ByVal parentID As Integer) As Boolean
        ' The name is checked together with a parent id, and the arguments are sent in that order.
        Dim results() As Object = Me.Invoke("Catalog_Category_CategoryNameAlreadyExists", New Object() {token, categoryName, parentID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_Category_CategoryNameAlreadyExists(ByVal token As AuthenticationToken, ByVal categoryName As String, ByVal parentID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Passes the same name and parent pair as the synchronous check.
        Return Me.BeginInvoke("Catalog_Category_CategoryNameAlreadyExists", New Object() {token, categoryName, parentID}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_Category_CategoryNameAlreadyExists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Categ"& _ 
        "ory_ListAllCategories", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_ListAllCategories(ByRef token As AuthenticationToken) As System.Data.DataSet
        ' Like the other list operations that take only a token, the request body holds nothing
        ' but the token element.
        Dim results() As Object = Me.Invoke("Catalog_Category_ListAllCategories", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Function BeginCatalog_Category_ListAllCategories(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_ListAllCategories", New Object() {token}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_Category_ListAllCategories(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Categ"& _ 
        "ory_ListChildCategories", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_ListChildCategories(ByRef token As AuthenticationToken, ByVal parentID As Integer) As System.Data.DataSet
        ' The parent id chooses whose children are listed. The whole result arrives as one data
        ' set.
        Dim results() As Object = Me.Invoke("Catalog_Category_ListChildCategories", New Object() {token, parentID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Function BeginCatalog_Category_ListChildCategories(ByVal token As AuthenticationToken, ByVal parentID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_ListChildCategories", New Object() {token, parentID}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_Category_ListChildCategories(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Categ"& _ 
        "ory_ListNeighborCategories", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_ListNeighborCategories(ByRef token As AuthenticationToken, ByVal categoryID As Integer) As System.Data.DataSet
        ' Takes a category id rather than a parent id. The service, not this proxy, decides which
        ' categories are returned.
        Dim results() As Object = Me.Invoke("Catalog_Category_ListNeighborCategories", New Object() {token, categoryID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Function BeginCatalog_Category_ListNeighborCategories(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_ListNeighborCategories", New Object() {token, categoryID}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_Category_ListNeighborCategories(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Categ"& _ 
        "ory_GetFullCategoryTree", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_GetFullCategoryTree(ByRef token As AuthenticationToken) As System.Data.DataSet
        ' The full tree comes back in a single response as one data set, and no paging is done on
        ' this side.
        Dim results() As Object = Me.Invoke("Catalog_Category_GetFullCategoryTree", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Function BeginCatalog_Category_GetFullCategoryTree(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_GetFullCategoryTree", New Object() {token}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_Category_GetFullCategoryTree(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Categ"& _ 
        "ory_GetCategory", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_GetCategory(ByRef token As AuthenticationToken, ByVal categoryID As Integer) As Category
        ' Returns a Category object instead of a DataSet row, deserialized in the same way as the
        ' create-by-fields result.
        Dim results() As Object = Me.Invoke("Catalog_Category_GetCategory", New Object() {token, categoryID})
        token = CType(results(1),AuthenticationToken)
        ' If the service sends back no category element, the result is Nothing.
        Return CType(results(0),Category)
    End Function
    
    Public Function BeginCatalog_Category_GetCategory(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_GetCategory", New Object() {token, categoryID}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_Category_GetCategory(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Category
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Category)
    End Function
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Categ"& _ 
        "ory_DeleteCategoryByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_DeleteCategoryByID(ByRef token As AuthenticationToken, ByVal categoryID As Integer) As Boolean
        ' Only the id is sent, and the outcome is reported as a Boolean with the same conversion
        ' rule as the other delete and update calls.
        Dim results() As Object = Me.Invoke("Catalog_Category_DeleteCategoryByID", New Object() {token, categoryID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_Category_DeleteCategoryByID(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the delete with the same two-element array as the synchronous call. The callback
        ' receives the IAsyncResult once the request finishes.
        Return Me.BeginInvoke("Catalog_Category_DeleteCategoryByID", New Object() {token, categoryID}, callback, asyncState)
    End Function
    
End Class
End Namespace
