' Client-side proxy methods that send SOAP requests about product choices, choice items, product
' images and product inventory to a remote web service. Each operation has a blocking call, and
' here most also have a Begin/End pair. Every call sends the caller's AuthenticationToken with its
' other arguments, and every reply carries a token back in slot 1 of the results array, which
' overwrites the caller's variable. Slot 0 holds the operation's return value, and the operations
' that take a ProductChoiceItem or ProductImage ByRef also read a returned copy of that object
' from slot 2. The IAsyncResult that a Begin call returns must be passed to the matching End call,
' because that is where the reply, token included, is unpacked.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BVC2004Services2


Partial Public Class WebServices2
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    
    ''' <summary>
    ''' Starts a non-blocking move-down request for itemID within choice choiceID and returns at
    ''' once. The token is passed ByVal here, so a token the server sends back reaches the caller
    ''' only through EndCatalog_ProductChoices_MoveItemDown.
    ''' </summary>
    Public Function BeginCatalog_ProductChoices_MoveItemDown(ByVal token As AuthenticationToken, ByVal itemID As String, ByVal choiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' BeginInvoke looks up the serialization details by this operation name string. The
        ' argument array must keep the order token, itemID, choiceID.
        Return Me.BeginInvoke("Catalog_ProductChoices_MoveItemDown", New Object() {token, itemID, choiceID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Blocks until the reply for the given IAsyncResult has arrived. It then hands back the
    ''' server's token through the ByRef parameter and returns the Boolean outcome.
    ''' </summary>
    Public Function EndCatalog_ProductChoices_MoveItemDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke rethrows any SOAP fault or transport error raised during the call, so the
        ' lines below run only for a reply that came back successfully.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Slot 1 is the token from the reply. Assigning it overwrites the caller's variable, so
        ' the token the server returns is the one later calls send.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is the operation's result. In VB, CType of Nothing to Boolean gives False, so a
        ' reply whose slot 0 is Nothing is reported as False rather than raising an error.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Bare parameter style places token and ids directly in the SOAP body, with no wrapper element
    ''' named after the operation. Literal use serializes them by their XML schema types.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductChoic"& _ 
        "es_GenerateInventoryKeyForItemIDs", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductChoices_GenerateInventoryKeyForItemIDs(ByRef token As AuthenticationToken, ByVal ids() As Integer) As String
        ' Example: ids {3, 7} goes out as one integer array next to the token. The blocking Invoke
        ' waits for the reply and returns an object array whose slot 0 holds the key string and
        ' slot 1 the token.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoices_GenerateInventoryKeyForItemIDs", New Object() {token, ids})
        ' The token is copied back before the key is returned, so the caller ends up holding the
        ' server's token even though only the string is the function's result.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Same request as the blocking version, but it returns as soon as the request is started. The
    ''' callback, if one is given, runs when the reply is ready, and asyncState is carried through
    ''' the IAsyncResult for the callback to read.
    ''' </summary>
    Public Function BeginCatalog_ProductChoices_GenerateInventoryKeyForItemIDs(ByVal token As AuthenticationToken, ByVal ids() As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoices_GenerateInventoryKeyForItemIDs", New Object() {token, ids}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Takes the IAsyncResult from BeginCatalog_ProductChoices_GenerateInventoryKeyForItemIDs. The
    ''' results array has the same slots as the blocking call: the key in 0 and the token in 1.
    ''' </summary>
    Public Function EndCatalog_ProductChoices_GenerateInventoryKeyForItemIDs(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' The action URI and the Invoke name both use the spelling Catalog_ProductChocies_Clone. The
    ''' request is dispatched by this exact name, so renaming either one alone would change which
    ''' operation is called.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductChoci"& _ 
        "es_Clone", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductChocies_Clone(ByRef token As AuthenticationToken, ByVal newName As String, ByVal sourceChoiceID As Integer) As Boolean
        ' Sends the new name and the ID of the choice to copy. Only a Boolean and the token come
        ' back, so the caller gets no object or ID for the newly created choice from this call.
        Dim results() As Object = Me.Invoke("Catalog_ProductChocies_Clone", New Object() {token, newName, sourceChoiceID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking form of the clone request; the argument order newName, sourceChoiceID must
    ''' match the blocking method's parameters.
    ''' </summary>
    Public Function BeginCatalog_ProductChocies_Clone(ByVal token As AuthenticationToken, ByVal newName As String, ByVal sourceChoiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChocies_Clone", New Object() {token, newName, sourceChoiceID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the clone reply in the same slots as the blocking call. It must be given the
    ''' IAsyncResult from BeginCatalog_ProductChocies_Clone.
    ''' </summary>
    Public Function EndCatalog_ProductChocies_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Fetches one choice item by its integer id.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductChoic"& _ 
        "esItems_GetProductChoiceItem", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductChoicesItems_GetProductChoiceItem(ByRef token As AuthenticationToken, ByVal id As Integer) As ProductChoiceItem
        ' Slot 0 is cast to ProductChoiceItem. CType leaves Nothing as Nothing, so a reply without
        ' an item gives the caller Nothing rather than an exception.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoicesItems_GetProductChoiceItem", New Object() {token, id})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceItem)
    End Function
    
    ''' <summary>
    ''' Non-blocking fetch of one choice item; the item arrives only through
    ''' EndCatalog_ProductChoicesItems_GetProductChoiceItem.
    ''' </summary>
    Public Function BeginCatalog_ProductChoicesItems_GetProductChoiceItem(ByVal token As AuthenticationToken, ByVal id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoicesItems_GetProductChoiceItem", New Object() {token, id}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the item from slot 0 and the token from slot 1, exactly as the blocking fetch does.
    ''' </summary>
    Public Function EndCatalog_ProductChoicesItems_GetProductChoiceItem(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoiceItem
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceItem)
    End Function
    
    ''' <summary>
    ''' Create request for a choice item. Its reply has three parts: the Boolean result, the token
    ''' and the item.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductChoic"& _ 
        "esItems_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductChoicesItems_CreateNew(ByRef token As AuthenticationToken, ByRef pci As ProductChoiceItem) As Boolean
        ' The item travels inside the argument array, and the reply carries it back, so any values
        ' the server sets on it reach the caller.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoicesItems_CreateNew", New Object() {token, pci})
        token = CType(results(1),AuthenticationToken)
        ' Slot 2 replaces the caller's pci reference with a new deserialized object. Other
        ' variables that still point at the old object will not see the server's values.
        pci = CType(results(2),ProductChoiceItem)
        ' The Boolean in slot 0 is read last. The token and the item have already been replaced by
        ' then, whatever the Boolean says.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin takes pci ByVal, so the item the server returns is available only through the ByRef
    ''' pci of EndCatalog_ProductChoicesItems_CreateNew.
    ''' </summary>
    Public Function BeginCatalog_ProductChoicesItems_CreateNew(ByVal token As AuthenticationToken, ByVal pci As ProductChoiceItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoicesItems_CreateNew", New Object() {token, pci}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the create reply. Slot 1 is the token, slot 2 the returned item and slot 0 the
    ''' Boolean, the same layout as the blocking call.
    ''' </summary>
    Public Function EndCatalog_ProductChoicesItems_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef pci As ProductChoiceItem) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Replaces the caller's item with the deserialized copy from the reply, as the blocking
        ' create does.
        pci = CType(results(2),ProductChoiceItem)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Update request for a choice item, with the same Bare layout and the same three-part reply as
    ''' the create call.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductChoic"& _ 
        "esItems_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductChoicesItems_Update(ByRef token As AuthenticationToken, ByRef pci As ProductChoiceItem) As Boolean
        ' Sends the whole item. The reply again carries the item back, so the caller's copy
        ' reflects whatever the server returns after the update.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoicesItems_Update", New Object() {token, pci})
        token = CType(results(1),AuthenticationToken)
        ' Slot 2 overwrites the caller's pci reference with the returned item; references to the
        ' old object keep the values that were sent.
        pci = CType(results(2),ProductChoiceItem)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking update; as with create, the returned item comes back only through the End
    ''' method's ByRef pci.
    ''' </summary>
    Public Function BeginCatalog_ProductChoicesItems_Update(ByVal token As AuthenticationToken, ByVal pci As ProductChoiceItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoicesItems_Update", New Object() {token, pci}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Token in slot 1, item in slot 2 and Boolean in slot 0, matching the blocking update.
    ''' </summary>
    Public Function EndCatalog_ProductChoicesItems_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef pci As ProductChoiceItem) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        pci = CType(results(2),ProductChoiceItem)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Delete request for a choice item, identified by its integer id.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductChoic"& _ 
        "esItems_Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductChoicesItems_Delete(ByRef token As AuthenticationToken, ByVal id As Integer) As Boolean
        ' Only the Boolean outcome and the token come back; no item is returned.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoicesItems_Delete", New Object() {token, id})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking delete; the outcome is known only after EndCatalog_ProductChoicesItems_Delete.
    ''' </summary>
    Public Function BeginCatalog_ProductChoicesItems_Delete(ByVal token As AuthenticationToken, ByVal id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoicesItems_Delete", New Object() {token, id}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the delete reply. The Boolean is in slot 0 and the token in slot 1.
    ''' </summary>
    Public Function EndCatalog_ProductChoicesItems_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Lists the items of one choice. The choice ID is a String here, while the move calls below
    ''' take choiceID as an Integer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductChoic"& _ 
        "esItems_GetItemsForChoice", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductChoicesItems_GetItemsForChoice(ByRef token As AuthenticationToken, ByVal ChoiceID As String) As ProductChoiceItem()
        ' Slot 0 is cast to an array of ProductChoiceItem. A reply with no array gives Nothing, so
        ' callers handling an empty result may see Nothing as well as a zero-length array.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoicesItems_GetItemsForChoice", New Object() {token, ChoiceID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceItem())
    End Function
    
    ''' <summary>
    ''' Non-blocking form of the item listing; ChoiceID goes out as the same String.
    ''' </summary>
    Public Function BeginCatalog_ProductChoicesItems_GetItemsForChoice(ByVal token As AuthenticationToken, ByVal ChoiceID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoicesItems_GetItemsForChoice", New Object() {token, ChoiceID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the item array from slot 0 and the token from slot 1, as the blocking listing does.
    ''' </summary>
    Public Function EndCatalog_ProductChoicesItems_GetItemsForChoice(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoiceItem()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceItem())
    End Function
    
    ''' <summary>
    ''' Same query as GetItemsForChoice, but the reply is deserialized into a DataSet instead of
    ''' typed ProductChoiceItem objects.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductChoic"& _ 
        "esItems_GetItemsForChoiceAsDataSet", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductChoicesItems_GetItemsForChoiceAsDataSet(ByRef token As AuthenticationToken, ByVal choiceID As String) As DataSet
        ' choiceID is a String, as in the typed listing. The DataSet in slot 0 is returned as
        ' deserialized from the reply.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoicesItems_GetItemsForChoiceAsDataSet", New Object() {token, choiceID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataSet)
    End Function
    
    ''' <summary>
    ''' Non-blocking DataSet listing, unpacked by
    ''' EndCatalog_ProductChoicesItems_GetItemsForChoiceAsDataSet.
    ''' </summary>
    Public Function BeginCatalog_ProductChoicesItems_GetItemsForChoiceAsDataSet(ByVal token As AuthenticationToken, ByVal choiceID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoicesItems_GetItemsForChoiceAsDataSet", New Object() {token, choiceID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Token in slot 1 and DataSet in slot 0, matching the blocking call.
    ''' </summary>
    Public Function EndCatalog_ProductChoicesItems_GetItemsForChoiceAsDataSet(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataSet)
    End Function
    
    ''' <summary>
    ''' MoveUp and MoveDown are the only operations shown with Wrapped style. Their token, id and
    ''' choiceID are enclosed in an element named after the operation, so the message has a
    ''' different shape from the Bare calls.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductChoic"& _ 
        "esItems_MoveUp", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoicesItems_MoveUp(ByRef token As AuthenticationToken, ByVal id As String, ByVal choiceID As Integer) As Boolean
        ' id is the item key as a String and choiceID an Integer. The array order token, id,
        ' choiceID must match the method's parameters so each value is written to the right
        ' element.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoicesItems_MoveUp", New Object() {token, id, choiceID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking move-up; it uses the same Wrapped layout because BeginInvoke reads the settings
    ''' of the method with this name.
    ''' </summary>
    Public Function BeginCatalog_ProductChoicesItems_MoveUp(ByVal token As AuthenticationToken, ByVal id As String, ByVal choiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoicesItems_MoveUp", New Object() {token, id, choiceID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the Boolean from slot 0 and the token from slot 1.
    ''' </summary>
    Public Function EndCatalog_ProductChoicesItems_MoveUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Move-down counterpart of MoveUp, also Wrapped, with the same parameter types and order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductChoic"& _ 
        "esItems_MoveDown", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoicesItems_MoveDown(ByRef token As AuthenticationToken, ByVal id As String, ByVal choiceID As Integer) As Boolean
        ' Sends token, id and choiceID in that order. Only the Boolean and the token come back.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoicesItems_MoveDown", New Object() {token, id, choiceID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking move-down for a choice item; the result comes only from
    ''' EndCatalog_ProductChoicesItems_MoveDown.
    ''' </summary>
    Public Function BeginCatalog_ProductChoicesItems_MoveDown(ByVal token As AuthenticationToken, ByVal id As String, ByVal choiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoicesItems_MoveDown", New Object() {token, id, choiceID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Same unpacking as the blocking move-down: the Boolean in slot 0 and the token in slot 1.
    ''' </summary>
    Public Function EndCatalog_ProductChoicesItems_MoveDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Fetches one product image by its integer imageID.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductImages_"& _ 
        "GetProductImage", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductImages_GetProductImage(ByRef token As AuthenticationToken, ByVal imageID As Integer) As ProductImage
        ' Slot 0 is cast to ProductImage, and a reply without an image gives Nothing.
        Dim results() As Object = Me.Invoke("Catalog_ProductImages_GetProductImage", New Object() {token, imageID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductImage)
    End Function
    
    ''' <summary>
    ''' Non-blocking image fetch; the image arrives only through the matching End method.
    ''' </summary>
    Public Function BeginCatalog_ProductImages_GetProductImage(ByVal token As AuthenticationToken, ByVal imageID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductImages_GetProductImage", New Object() {token, imageID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the image from slot 0 after copying the token from slot 1.
    ''' </summary>
    Public Function EndCatalog_ProductImages_GetProductImage(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductImage
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductImage)
    End Function
    
    ''' <summary>
    ''' Create request for a product image, with the same three-part reply as the choice item
    ''' create.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductImages_"& _ 
        "CreateNewProductImage", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductImages_CreateNewProductImage(ByRef token As AuthenticationToken, ByRef pi As ProductImage) As Boolean
        ' The image goes out in the argument array and comes back in the reply, so values set by
        ' the server reach the caller.
        Dim results() As Object = Me.Invoke("Catalog_ProductImages_CreateNewProductImage", New Object() {token, pi})
        token = CType(results(1),AuthenticationToken)
        ' Slot 2 replaces the caller's pi reference with a new object; other references to the old
        ' image are not updated.
        pi = CType(results(2),ProductImage)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin passes pi ByVal, so the returned image is available only through the ByRef pi of
    ''' EndCatalog_ProductImages_CreateNewProductImage.
    ''' </summary>
    Public Function BeginCatalog_ProductImages_CreateNewProductImage(ByVal token As AuthenticationToken, ByVal pi As ProductImage, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductImages_CreateNewProductImage", New Object() {token, pi}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Token in slot 1, image in slot 2 and Boolean in slot 0, as in the blocking image create.
    ''' </summary>
    Public Function EndCatalog_ProductImages_CreateNewProductImage(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef pi As ProductImage) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        pi = CType(results(2),ProductImage)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Update request for a product image; the reply returns the image as well as the Boolean.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductImages_"& _ 
        "Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductImages_Update(ByRef token As AuthenticationToken, ByRef pi As ProductImage) As Boolean
        ' Sends the whole image object. The reply's copy replaces the caller's, so the caller sees
        ' the state the server returns.
        Dim results() As Object = Me.Invoke("Catalog_ProductImages_Update", New Object() {token, pi})
        token = CType(results(1),AuthenticationToken)
        ' Overwrites the caller's pi with the returned image from slot 2.
        pi = CType(results(2),ProductImage)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking image update, finished by EndCatalog_ProductImages_Update.
    ''' </summary>
    Public Function BeginCatalog_ProductImages_Update(ByVal token As AuthenticationToken, ByVal pi As ProductImage, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductImages_Update", New Object() {token, pi}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the token, the returned image and the Boolean from slots 1, 2 and 0.
    ''' </summary>
    Public Function EndCatalog_ProductImages_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef pi As ProductImage) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        pi = CType(results(2),ProductImage)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Deletes a product image by imageID.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductImages_"& _ 
        "Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductImages_Delete(ByRef token As AuthenticationToken, ByVal imageID As Integer) As Boolean
        ' Only the Boolean outcome and the token come back.
        Dim results() As Object = Me.Invoke("Catalog_ProductImages_Delete", New Object() {token, imageID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking image delete; the outcome is read by EndCatalog_ProductImages_Delete.
    ''' </summary>
    Public Function BeginCatalog_ProductImages_Delete(ByVal token As AuthenticationToken, ByVal imageID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductImages_Delete", New Object() {token, imageID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Boolean in slot 0 and token in slot 1.
    ''' </summary>
    Public Function EndCatalog_ProductImages_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Lists the inventory keys of one product, identified by a String productID.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductInvento"& _ 
        "ry_GetInventoryForProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductInventory_GetInventoryForProduct(ByRef token As AuthenticationToken, ByVal productID As String) As ProductInventoryKey()
        ' Slot 0 is cast to an array of ProductInventoryKey. A reply without an array yields
        ' Nothing.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_GetInventoryForProduct", New Object() {token, productID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductInventoryKey())
    End Function
    
    ''' <summary>
    ''' Non-blocking inventory listing; the keys arrive only through the matching End method.
    ''' </summary>
    Public Function BeginCatalog_ProductInventory_GetInventoryForProduct(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductInventory_GetInventoryForProduct", New Object() {token, productID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the key array from slot 0 after copying the token from slot 1.
    ''' </summary>
    Public Function EndCatalog_ProductInventory_GetInventoryForProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductInventoryKey()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductInventoryKey())
    End Function
    
    ''' <summary>
    ''' Same inventory query, but the reply is deserialized into a DataSet instead of typed keys.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductInvento"& _ 
        "ry_GetInventoryForProductAsDataSet", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function Catalog_ProductInventory_GetInventoryForProductAsDataSet(ByRef token As AuthenticationToken, ByVal productID As String) As DataSet
        ' Sends token and productID and returns the DataSet from slot 0, replacing the caller's
        ' token first.
        Dim results() As Object = Me.Invoke("Catalog_ProductInventory_GetInventoryForProductAsDataSet", New Object() {token, productID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataSet)
    End Function
    
    ''' <summary>
    ''' Non-blocking DataSet form of the inventory listing.
    ''' </summary>
    Public Function BeginCatalog_ProductInventory_GetInventoryForProductAsDataSet(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductInventory_GetInventoryForProductAsDataSet", New Object() {token, productID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Token in slot 1 and DataSet in slot 0, matching the blocking call; the IAsyncResult must
    ''' come from BeginCatalog_ProductInventory_GetInventoryForProductAsDataSet.
    ''' </summary>
    Public Function EndCatalog_ProductInventory_GetInventoryForProductAsDataSet(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataSet)
    End Function
    
End Class

End Namespace
