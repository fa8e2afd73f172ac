' Adds pricing-level, sale and inventory-import operations to a SOAP client proxy class. Each
' remote operation appears three ways: a blocking method that calls Invoke, a Begin method that
' starts the call with BeginInvoke, and an End method that finishes it with EndInvoke. Every
' operation sends an AuthenticationToken and gets one back. The blocking and End methods write
' that returned token into the caller's ByRef variable, so the caller should pass the latest token
' into its next call. Responses arrive as an Object array holding the return value first (when
' there is one), then each ByRef parameter in declaration order, and each method casts those slots
' back to their declared types.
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DataTransfe"& _ 
            "rServices_ImportInventoryXML", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DataTransferServices_ImportInventoryXML(ByRef token As AuthenticationToken, ByVal xml As String) As Boolean
            ' Invoke serializes this array positionally, so its order must match the operation's
            ' SOAP signature. The call blocks until the reply arrives. A SOAP fault surfaces as an
            ' exception here, before the next line runs, which leaves the caller's token
            ' unchanged.
            Dim results() As Object = Me.Invoke("DataTransferServices_ImportInventoryXML", New Object() {token, xml})
            ' The return value takes slot 0, so the echoed token sits in slot 1. Overwriting the
            ' ByRef argument means whatever token the reply carries replaces the one the caller
            ' sent.
            token = CType(results(1),AuthenticationToken)
            ' With a Boolean target, a Nothing in slot 0 converts to False instead of throwing, so
            ' a False result does not by itself tell a refusal apart from an absent value.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDataTransferServices_ImportInventoryXML(ByVal token As AuthenticationToken, ByVal xml As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The token goes in ByVal because no reply exists yet. The refreshed token reaches the
            ' caller only through EndDataTransferServices_ImportInventoryXML, which must be given
            ' the IAsyncResult returned here. The callback and asyncState are handed unchanged to
            ' BeginInvoke.
            Return Me.BeginInvoke("DataTransferServices_ImportInventoryXML", New Object() {token, xml}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDataTransferServices_ImportInventoryXML(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' EndInvoke waits if the request is still running and rethrows any error it raised, so
            ' failures of the asynchronous call show up at this line rather than in the callback.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Uses the same slot layout as the blocking version: the result in slot 0 and the
            ' token in slot 1.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_PricingLevels_GetAll", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DiscountingServices_PricingLevels_GetAll(ByRef token As AuthenticationToken) As PricingLevel()
            ' The token is the only argument, yet the reply still carries two values: the level
            ' array and the token.
            Dim results() As Object = Me.Invoke("DiscountingServices_PricingLevels_GetAll", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            ' Casting a Nothing slot to an array type yields Nothing rather than an empty array,
            ' so callers that loop over the result should check for Nothing first.
            Return CType(results(0),PricingLevel())
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_PricingLevels_GetAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pair this with EndDiscountingServices_PricingLevels_GetAll to get both the levels
            ' and the refreshed token.
            Return Me.BeginInvoke("DiscountingServices_PricingLevels_GetAll", New Object() {token}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_PricingLevels_GetAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As PricingLevel()
            ' Blocks until the GetAll request started by the Begin method completes.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Same caution as the blocking call: the returned array may be Nothing.
            Return CType(results(0),PricingLevel())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_PricingLevels_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DiscountingServices_PricingLevels_Update(ByRef token As AuthenticationToken, ByRef levels() As PricingLevel) As Boolean
            ' levels is both sent and read back. After this call the caller's variable refers to
            ' the array deserialized from the reply, not the one passed in, so references still
            ' held to the old array do not see any server-side changes.
            Dim results() As Object = Me.Invoke("DiscountingServices_PricingLevels_Update", New Object() {token, levels})
            token = CType(results(1),AuthenticationToken)
            ' Slot 2 holds the second ByRef parameter, because ByRef values follow the return
            ' value and the token in declaration order.
            levels = CType(results(2),PricingLevel())
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_PricingLevels_Update(ByVal token As AuthenticationToken, ByVal levels() As PricingLevel, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Here levels is taken ByVal. The reply's copy of the array reaches the caller only
            ' through the levels argument of EndDiscountingServices_PricingLevels_Update.
            Return Me.BeginInvoke("DiscountingServices_PricingLevels_Update", New Object() {token, levels}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_PricingLevels_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef levels() As PricingLevel) As Boolean
            ' Ends the update started by BeginDiscountingServices_PricingLevels_Update and
            ' replaces the caller's token and levels variables.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' For example, if the caller kept a reference named old to the array it sent, then
            ' after this line levels and old are two separate arrays.
            levels = CType(results(2),PricingLevel())
            ' The Boolean outcome is read last, after both ByRef arguments have been replaced.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_PricingLevels_ApplyPricingLevelToProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub DiscountingServices_PricingLevels_ApplyPricingLevelToProduct(ByRef token As AuthenticationToken, ByRef level As PricingLevel, ByRef p As Product)
            ' This operation is a Sub with no return value, so every response slot shifts down by
            ' one: the token is in slot 0, the level in slot 1 and the product in slot 2. Copying
            ' the slot indexes from the Function wrappers here would cast the wrong objects.
            Dim results() As Object = Me.Invoke("DiscountingServices_PricingLevels_ApplyPricingLevelToProduct", New Object() {token, level, p})
            token = CType(results(0),AuthenticationToken)
            ' level is replaced by the server's copy even though the caller only supplied it as
            ' input.
            level = CType(results(1),PricingLevel)
            ' Replacing p is the only way this Sub hands a result back, so callers must read the
            ' product from their own variable after the call.
            p = CType(results(2),Product)
        End Sub
        
        '''<remarks/>
        Public Function BeginDiscountingServices_PricingLevels_ApplyPricingLevelToProduct(ByVal token As AuthenticationToken, ByVal level As PricingLevel, ByVal p As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' All three values are passed ByVal here. Their updated copies come back only through
            ' the End method's ByRef parameters.
            Return Me.BeginInvoke("DiscountingServices_PricingLevels_ApplyPricingLevelToProduct", New Object() {token, level, p}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndDiscountingServices_PricingLevels_ApplyPricingLevelToProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef level As PricingLevel, ByRef p As Product)
            ' Blocks until the apply request finishes, then unpacks the reply with the same
            ' shifted layout as the blocking Sub.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 0 is the token, not a result, because this End method is a Sub.
            token = CType(results(0),AuthenticationToken)
            level = CType(results(1),PricingLevel)
            ' The product returned by the server replaces the caller's p.
            p = CType(results(2),Product)
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_Sales_ListSales", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DiscountingServices_Sales_ListSales(ByRef token As AuthenticationToken) As Sale()
            ' Only the token is sent, so the server's reply decides which sales are listed.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_ListSales", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            ' The array may be Nothing, which the cast passes through unchanged.
            Return CType(results(0),Sale())
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_Sales_ListSales(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Finish with EndDiscountingServices_Sales_ListSales to get the sales and the
            ' refreshed token.
            Return Me.BeginInvoke("DiscountingServices_Sales_ListSales", New Object() {token}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_Sales_ListSales(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Sale()
            ' Any failure of the list request is rethrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Sale())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_Sales_ToDataTable", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DiscountingServices_Sales_ToDataTable(ByRef token As AuthenticationToken) As DataSet
            ' Despite the operation name, the reply is typed as a whole DataSet, so callers reach
            ' the rows through its Tables collection.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_ToDataTable", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            ' The DataSet is cast directly from the deserialized object, and a Nothing passes
            ' straight through.
            Return CType(results(0),DataSet)
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_Sales_ToDataTable(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pair this with EndDiscountingServices_Sales_ToDataTable using the returned
            ' IAsyncResult.
            Return Me.BeginInvoke("DiscountingServices_Sales_ToDataTable", New Object() {token}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_Sales_ToDataTable(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            ' Waits for the request and rethrows its error if it failed.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_Sales_CreateNewSale", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DiscountingServices_Sales_CreateNewSale(ByRef token As AuthenticationToken, ByVal saleType As SaleType, ByVal discountType As SaleDiscountType, ByVal allowSaleBelowCost As Boolean, ByVal amount As Decimal, ByVal startDate As Date, ByVal endDate As Date) As Sale
            ' The seven values are sent positionally in this order. Because the array is typed
            ' Object, swapping two values here, such as startDate and endDate or saleType and
            ' discountType, would still compile and would only misbehave or fail at run time.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_CreateNewSale", New Object() {token, saleType, discountType, allowSaleBelowCost, amount, startDate, endDate})
            token = CType(results(1),AuthenticationToken)
            ' The new Sale comes back as the return value. Apart from the token, no argument is
            ' ByRef, so none of the inputs are rewritten.
            Return CType(results(0),Sale)
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_Sales_CreateNewSale(ByVal token As AuthenticationToken, ByVal saleType As SaleType, ByVal discountType As SaleDiscountType, ByVal allowSaleBelowCost As Boolean, ByVal amount As Decimal, ByVal startDate As Date, ByVal endDate As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The same seven values in the same order as the blocking call, followed by the
            ' callback and asyncState.
            Return Me.BeginInvoke("DiscountingServices_Sales_CreateNewSale", New Object() {token, saleType, discountType, allowSaleBelowCost, amount, startDate, endDate}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_Sales_CreateNewSale(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Sale
            ' Returns the Sale built by the server once the asynchronous create completes.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Yields Nothing if the reply's slot 0 is empty.
            Return CType(results(0),Sale)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_Sales_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DiscountingServices_Sales_CreateNew(ByRef token As AuthenticationToken, ByRef s As Sale) As Boolean
            ' Unlike CreateNewSale, this sends a Sale the caller has already built and reads it
            ' back from slot 2. Afterwards s points to the server's copy, and any values the
            ' server fills in appear only on that new object.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_CreateNew", New Object() {token, s})
            token = CType(results(1),AuthenticationToken)
            ' Any other references the caller holds to the Sale it passed in are not updated.
            s = CType(results(2),Sale)
            ' The Boolean result sits in slot 0, ahead of both ByRef values.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_Sales_CreateNew(ByVal token As AuthenticationToken, ByVal s As Sale, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' s is passed ByVal here. The returned Sale is delivered only through
            ' EndDiscountingServices_Sales_CreateNew.
            Return Me.BeginInvoke("DiscountingServices_Sales_CreateNew", New Object() {token, s}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_Sales_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef s As Sale) As Boolean
            ' Completes the create request and then refreshes both the token and s.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Slot 2 carries the Sale as the server returned it.
            s = CType(results(2),Sale)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_Sales_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DiscountingServices_Sales_Update(ByRef token As AuthenticationToken, ByRef s As Sale) As Boolean
            ' Uses the same round trip as CreateNew: the Sale is sent, then the caller's variable
            ' is replaced with the one from the reply.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_Update", New Object() {token, s})
            token = CType(results(1),AuthenticationToken)
            ' After an update, re-read fields from s rather than from an older reference to the
            ' same sale.
            s = CType(results(2),Sale)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_Sales_Update(ByVal token As AuthenticationToken, ByVal s As Sale, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The updated Sale comes back only through the End method's ByRef s.
            Return Me.BeginInvoke("DiscountingServices_Sales_Update", New Object() {token, s}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_Sales_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef s As Sale) As Boolean
            ' Rethrows any error from the update started by the Begin method.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Replaces s with the reply's copy, as the blocking version does.
            s = CType(results(2),Sale)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_Sales_DeleteSale", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DiscountingServices_Sales_DeleteSale(ByRef token As AuthenticationToken, ByVal saleID As Integer) As Boolean
            ' The sale is identified only by its integer id. No Sale object is sent or returned.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_DeleteSale", New Object() {token, saleID})
            token = CType(results(1),AuthenticationToken)
            ' False can mean the server refused the delete, or it can come from a Nothing in slot
            ' 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_Sales_DeleteSale(ByVal token As AuthenticationToken, ByVal saleID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Finish with EndDiscountingServices_Sales_DeleteSale to learn the outcome.
            Return Me.BeginInvoke("DiscountingServices_Sales_DeleteSale", New Object() {token, saleID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_Sales_DeleteSale(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Waits for the delete and rethrows its failure, if any.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_Sales_AddProductToSale", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DiscountingServices_Sales_AddProductToSale(ByRef token As AuthenticationToken, ByVal productID As String, ByVal saleID As Integer) As Boolean
            ' Product ids are strings while sale ids are integers, and the array order of
            ' productID then saleID must match the service signature.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_AddProductToSale", New Object() {token, productID, saleID})
            token = CType(results(1),AuthenticationToken)
            ' The Boolean reports the server's outcome for this one product.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_Sales_AddProductToSale(ByVal token As AuthenticationToken, ByVal productID As String, ByVal saleID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Sends the same two ids as the blocking call.
            Return Me.BeginInvoke("DiscountingServices_Sales_AddProductToSale", New Object() {token, productID, saleID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_Sales_AddProductToSale(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Completes the single-product add and refreshes the token.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_Sales_AddProductsToSale", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DiscountingServices_Sales_AddProductsToSale(ByRef token As AuthenticationToken, ByVal productID() As String, ByVal saleID As Integer) As Boolean
            ' This operation uses the Wrapped parameter style, unlike the Bare style of the
            ' single-item calls, because it sends an array of product ids. The attribute must stay
            ' in step with the service binding or the request body will not match what the service
            ' expects. The parameter is named productID but holds many ids.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_AddProductsToSale", New Object() {token, productID, saleID})
            token = CType(results(1),AuthenticationToken)
            ' A single Boolean covers the whole batch, so a False result does not identify which
            ' ids were affected.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_Sales_AddProductsToSale(ByVal token As AuthenticationToken, ByVal productID() As String, ByVal saleID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The productID array is passed as one element of the argument array, not spread into
            ' separate arguments.
            Return Me.BeginInvoke("DiscountingServices_Sales_AddProductsToSale", New Object() {token, productID, saleID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_Sales_AddProductsToSale(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Completes the batch add and rethrows any error it raised.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_Sales_RemoveProductFromSale", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DiscountingServices_Sales_RemoveProductFromSale(ByRef token As AuthenticationToken, ByVal productID As String, ByVal saleID As Integer) As Boolean
            ' Uses the Bare style with a single string id, mirroring AddProductToSale.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_RemoveProductFromSale", New Object() {token, productID, saleID})
            token = CType(results(1),AuthenticationToken)
            ' The result reports the outcome for this product only.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_Sales_RemoveProductFromSale(ByVal token As AuthenticationToken, ByVal productID As String, ByVal saleID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pair this with EndDiscountingServices_Sales_RemoveProductFromSale.
            Return Me.BeginInvoke("DiscountingServices_Sales_RemoveProductFromSale", New Object() {token, productID, saleID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_Sales_RemoveProductFromSale(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Waits for the removal and refreshes the caller's token.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_Sales_RemoveProductsFromSale", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DiscountingServices_Sales_RemoveProductsFromSale(ByRef token As AuthenticationToken, ByVal productID() As String, ByVal saleID As Integer) As Boolean
            ' Uses the Wrapped style because of the array parameter, matching AddProductsToSale.
            ' The productID array travels as a single argument.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_RemoveProductsFromSale", New Object() {token, productID, saleID})
            token = CType(results(1),AuthenticationToken)
            ' One Boolean covers the whole batch of removals.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_Sales_RemoveProductsFromSale(ByVal token As AuthenticationToken, ByVal productID() As String, ByVal saleID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array is passed as a single element of the argument array.
            Return Me.BeginInvoke("DiscountingServices_Sales_RemoveProductsFromSale", New Object() {token, productID, saleID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_Sales_RemoveProductsFromSale(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Completes the batch removal and refreshes the token.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_Sales_AddCategoryToSale", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DiscountingServices_Sales_AddCategoryToSale(ByRef token As AuthenticationToken, ByVal categoryID As Integer, ByVal saleID As Integer) As Boolean
            ' Both ids are integers here, so the Object array would accept them in the wrong order
            ' without any compile error. categoryID must come before saleID.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_AddCategoryToSale", New Object() {token, categoryID, saleID})
            token = CType(results(1),AuthenticationToken)
            ' The result reports the outcome for this single category.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_Sales_AddCategoryToSale(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal saleID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Sends the same two integers in the same order as the blocking call.
            Return Me.BeginInvoke("DiscountingServices_Sales_AddCategoryToSale", New Object() {token, categoryID, saleID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_Sales_AddCategoryToSale(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Rethrows any failure from the asynchronous category add.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DiscountingS"& _ 
            "ervices_Sales_AddCategoriesToSale", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DiscountingServices_Sales_AddCategoriesToSale(ByRef token As AuthenticationToken, ByVal categoryID() As Integer, ByVal saleID As Integer) As Boolean
            ' Uses the Wrapped style for the categoryID array, like the other batch operations,
            ' while the single-category call uses Bare.
            Dim results() As Object = Me.Invoke("DiscountingServices_Sales_AddCategoriesToSale", New Object() {token, categoryID, saleID})
            token = CType(results(1),AuthenticationToken)
            ' A single Boolean answers for every category in the array.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDiscountingServices_Sales_AddCategoriesToSale(ByVal token As AuthenticationToken, ByVal categoryID() As Integer, ByVal saleID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The integer array travels as one element of the argument array, followed by saleID.
            Return Me.BeginInvoke("DiscountingServices_Sales_AddCategoriesToSale", New Object() {token, categoryID, saleID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDiscountingServices_Sales_AddCategoriesToSale(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Blocks until the batch category add completes, then unpacks the result from slot 0
            ' and the token from slot 1.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
    End Class
    
End Namespace
