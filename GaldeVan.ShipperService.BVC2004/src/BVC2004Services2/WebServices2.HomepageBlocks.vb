' Client-side SOAP proxy calls for the home page block and block item content services and for the
' XML data transfer services, all sent through the inherited SoapHttpClientProtocol. Each
' operation comes as a synchronous method plus a Begin/End pair that reuses the same operation
' name. The End half must be called with the IAsyncResult from its own Begin call. Every call
' sends an AuthenticationToken and hands back the token returned by the server. Replies arrive as
' an object array: the return value sits at index 0 and the by-reference values follow it in
' parameter order.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BVC2004Services2
    
    Partial Public Class WebServices2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Finishes a call started by the matching Begin method. It takes the server's reply and
        ''' copies the refreshed token into the caller's variable before returning the success flag.
        ''' If the call failed, EndInvoke raises the same exception the synchronous call would have
        ''' raised, and in that case the token variable is left unchanged.
        ''' </summary>
        Public Function EndContentServices_HomepageBlocks_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' EndInvoke waits here if the response has not arrived yet, so calling End straight
            ' after Begin turns the call back into a blocking one.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Index 1 holds the token because the token is the first by-reference parameter of the
            ' operation. Index 0 is kept for the return value.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The SOAP action and namespaces here must match the service's contract. Literal use with
        ''' the Wrapped style puts the parameters inside one element named after the operation, so
        ''' renaming a parameter changes the XML element sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServices_" & _
            "HomepageBlocks_GetByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ContentServices_HomepageBlocks_GetByID(ByRef token As AuthenticationToken, ByVal id As String) As HomepageBlock
            ' Invoke looks up this method by the name string to read its attributes, so the string
            ' must stay identical to the method name. The argument array must list values in the
            ' same order as the method's parameters.
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlocks_GetByID", New Object() {token, id})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),HomepageBlock)
        End Function
        
        ''' <summary>
        ''' The token is passed ByVal here. A refreshed token comes back only through the End
        ''' method, so callers must keep the IAsyncResult to get it.
        ''' </summary>
        Public Function BeginContentServices_HomepageBlocks_GetByID(ByVal token As AuthenticationToken, ByVal id As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlocks_GetByID", New Object() {token, id}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Reads the reply of a GetByID call started with Begin. Index 0 holds the block and index
        ''' 1 holds the replacement token.
        ''' </summary>
        Public Function EndContentServices_HomepageBlocks_GetByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As HomepageBlock
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),HomepageBlock)
        End Function
        
        ''' <summary>
        ''' Fetches the blocks for one column. The column number is sent as a String here, while the
        ''' block MoveUp and MoveDown operations take it as an Integer, so callers must convert to
        ''' match each signature.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServices_" & _
            "HomepageBlocks_GetByColumn", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ContentServices_HomepageBlocks_GetByColumn(ByRef token As AuthenticationToken, ByVal columnNumber As String) As HomepageBlock()
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlocks_GetByColumn", New Object() {token, columnNumber})
            token = CType(results(1),AuthenticationToken)
            ' The reply is cast to a block array. Any mismatch between the deserialized value and
            ' HomepageBlock() fails at this cast with an exception, not with an empty result.
            Return CType(results(0),HomepageBlock())
        End Function
        
        Public Function BeginContentServices_HomepageBlocks_GetByColumn(ByVal token As AuthenticationToken, ByVal columnNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlocks_GetByColumn", New Object() {token, columnNumber}, callback, asyncState)
        End Function
        
        Public Function EndContentServices_HomepageBlocks_GetByColumn(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As HomepageBlock()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),HomepageBlock())
        End Function
        
        ''' <summary>
        ''' Saves a block. Both the token and the block are by-reference, so the reply holds three
        ''' values: the success flag, then the token, then the block as the server returned it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServices_" & _
            "HomepageBlocks_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ContentServices_HomepageBlocks_Update(ByRef token As AuthenticationToken, ByRef b As HomepageBlock) As Boolean
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlocks_Update", New Object() {token, b})
            token = CType(results(1),AuthenticationToken)
            ' The caller's variable is pointed at the newly deserialized block. Other references
            ' to the block passed in keep the old values and do not see any server-side changes.
            b = CType(results(2),HomepageBlock)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The block goes out ByVal. The server's copy of it is only delivered through the b
        ''' argument of the End method.
        ''' </summary>
        Public Function BeginContentServices_HomepageBlocks_Update(ByVal token As AuthenticationToken, ByVal b As HomepageBlock, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlocks_Update", New Object() {token, b}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Index 2 holds the block because it follows the token in the parameter list. Read in this
        ''' order, the values match the layout the synchronous Update uses.
        ''' </summary>
        Public Function EndContentServices_HomepageBlocks_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef b As HomepageBlock) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            b = CType(results(2),HomepageBlock)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asks the server to move a block up within a column. The block is named by a String id
        ''' and the column by an Integer, and only the success flag and the token come back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServices_" & _
            "HomepageBlocks_MoveUp", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ContentServices_HomepageBlocks_MoveUp(ByRef token As AuthenticationToken, ByVal blockID As String, ByVal columnNumber As Integer) As Boolean
            ' The argument order token, blockID, columnNumber must match the parameter order,
            ' because the values are matched to the method's parameters by position when
            ' serialized.
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlocks_MoveUp", New Object() {token, blockID, columnNumber})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts MoveUp without waiting for it. The result and the new token are collected with
        ''' EndContentServices_HomepageBlocks_MoveUp.
        ''' </summary>
        Public Function BeginContentServices_HomepageBlocks_MoveUp(ByVal token As AuthenticationToken, ByVal blockID As String, ByVal columnNumber As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlocks_MoveUp", New Object() {token, blockID, columnNumber}, callback, asyncState)
        End Function
        
        Public Function EndContentServices_HomepageBlocks_MoveUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same call shape as MoveUp but for the opposite direction. It passes a String block id,
        ''' an Integer column, and gets back the success flag and the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServices_" & _
            "HomepageBlocks_MoveDown", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ContentServices_HomepageBlocks_MoveDown(ByRef token As AuthenticationToken, ByVal blockID As String, ByVal columnNumber As Integer) As Boolean
            ' The operation name string is also the lookup key for this method's SOAP attributes,
            ' so it has to change together with the method name.
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlocks_MoveDown", New Object() {token, blockID, columnNumber})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginContentServices_HomepageBlocks_MoveDown(ByVal token As AuthenticationToken, ByVal blockID As String, ByVal columnNumber As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlocks_MoveDown", New Object() {token, blockID, columnNumber}, callback, asyncState)
        End Function
        
        Public Function EndContentServices_HomepageBlocks_MoveDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Attaches an item to a block. The block id is an Integer here, unlike the String ids used
        ''' by the other block calls. The item is by-reference, so the reply carries the server's
        ''' version of it at index 2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServices_" & _
            "HomepageBlocks_AddItemToBlock", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ContentServices_HomepageBlocks_AddItemToBlock(ByRef token As AuthenticationToken, ByRef bi As HomepageBlockItem, ByVal blockID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlocks_AddItemToBlock", New Object() {token, bi, blockID})
            token = CType(results(1),AuthenticationToken)
            ' Replaces the caller's item with the returned one. Values the server fills in,
            ' whatever they are, only become visible through this reassignment.
            bi = CType(results(2),HomepageBlockItem)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The item goes out ByVal. Use the End method's bi argument to receive the server's copy.
        ''' </summary>
        Public Function BeginContentServices_HomepageBlocks_AddItemToBlock(ByVal token As AuthenticationToken, ByVal bi As HomepageBlockItem, ByVal blockID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlocks_AddItemToBlock", New Object() {token, bi, blockID}, callback, asyncState)
        End Function
        
        Public Function EndContentServices_HomepageBlocks_AddItemToBlock(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef bi As HomepageBlockItem) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            bi = CType(results(2),HomepageBlockItem)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Creates a new block item. The item is sent and returned by reference, with the same
        ''' three-slot reply as Update: the success flag, the token, then the item.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServices_" & _
            "HomepageBlockItems_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ContentServices_HomepageBlockItems_CreateNew(ByRef token As AuthenticationToken, ByRef b As HomepageBlockItem) As Boolean
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlockItems_CreateNew", New Object() {token, b})
            token = CType(results(1),AuthenticationToken)
            ' The caller's item variable now points to the server's copy, so read any fields the
            ' server set from this variable after the call returns.
            b = CType(results(2),HomepageBlockItem)
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginContentServices_HomepageBlockItems_CreateNew(ByVal token As AuthenticationToken, ByVal b As HomepageBlockItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlockItems_CreateNew", New Object() {token, b}, callback, asyncState)
        End Function
        
        Public Function EndContentServices_HomepageBlockItems_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef b As HomepageBlockItem) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            b = CType(results(2),HomepageBlockItem)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Deletes a block item by an Integer ID, whereas GetByID for items takes a String. The
        ''' reply holds only the success flag and the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServices_" & _
            "HomepageBlockItems_Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ContentServices_HomepageBlockItems_Delete(ByRef token As AuthenticationToken, ByVal ID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlockItems_Delete", New Object() {token, ID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the delete without blocking. The success flag arrives through
        ''' EndContentServices_HomepageBlockItems_Delete.
        ''' </summary>
        Public Function BeginContentServices_HomepageBlockItems_Delete(ByVal token As AuthenticationToken, ByVal ID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlockItems_Delete", New Object() {token, ID}, callback, asyncState)
        End Function
        
        Public Function EndContentServices_HomepageBlockItems_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Fetches one block item by its id, sent as a String. The result is cast straight from
        ''' index 0, so it is whatever the serializer built from the response element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServices_" & _
            "HomepageBlockItems_GetByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ContentServices_HomepageBlockItems_GetByID(ByRef token As AuthenticationToken, ByVal id As String) As HomepageBlockItem
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlockItems_GetByID", New Object() {token, id})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),HomepageBlockItem)
        End Function
        
        Public Function BeginContentServices_HomepageBlockItems_GetByID(ByVal token As AuthenticationToken, ByVal id As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlockItems_GetByID", New Object() {token, id}, callback, asyncState)
        End Function
        
        Public Function EndContentServices_HomepageBlockItems_GetByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As HomepageBlockItem
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),HomepageBlockItem)
        End Function
        
        ''' <summary>
        ''' Lists the items of one block. The block id is a String here, although AddItemToBlock and
        ''' the item moves take it as an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServices_" & _
            "HomepageBlockItems_GetForBlock", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ContentServices_HomepageBlockItems_GetForBlock(ByRef token As AuthenticationToken, ByVal blockID As String) As HomepageBlockItem()
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlockItems_GetForBlock", New Object() {token, blockID})
            token = CType(results(1),AuthenticationToken)
            ' The array is whatever was deserialized from the response. Check it before indexing,
            ' because the cast does not turn a missing value into an empty array.
            Return CType(results(0),HomepageBlockItem())
        End Function
        
        Public Function BeginContentServices_HomepageBlockItems_GetForBlock(ByVal token As AuthenticationToken, ByVal blockID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlockItems_GetForBlock", New Object() {token, blockID}, callback, asyncState)
        End Function
        
        Public Function EndContentServices_HomepageBlockItems_GetForBlock(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As HomepageBlockItem()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),HomepageBlockItem())
        End Function
        
        ''' <summary>
        ''' Saves changes to a block item. The item is by-reference, so after a successful call the
        ''' caller's variable holds the server's version of the item.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServices_" & _
            "HomepageBlockItems_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ContentServices_HomepageBlockItems_Update(ByRef token As AuthenticationToken, ByRef b As HomepageBlockItem) As Boolean
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlockItems_Update", New Object() {token, b})
            token = CType(results(1),AuthenticationToken)
            ' Index 2 follows the token at index 1, because the item is the second by-reference
            ' parameter.
            b = CType(results(2),HomepageBlockItem)
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginContentServices_HomepageBlockItems_Update(ByVal token As AuthenticationToken, ByVal b As HomepageBlockItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlockItems_Update", New Object() {token, b}, callback, asyncState)
        End Function
        
        Public Function EndContentServices_HomepageBlockItems_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef b As HomepageBlockItem) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            b = CType(results(2),HomepageBlockItem)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Moves an item up inside a block. The item id is a String and the block id an Integer, in
        ''' that order in the argument array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServices_" & _
            "HomepageBlockItems_MoveUp", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ContentServices_HomepageBlockItems_MoveUp(ByRef token As AuthenticationToken, ByVal itemID As String, ByVal blockID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlockItems_MoveUp", New Object() {token, itemID, blockID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginContentServices_HomepageBlockItems_MoveUp(ByVal token As AuthenticationToken, ByVal itemID As String, ByVal blockID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlockItems_MoveUp", New Object() {token, itemID, blockID}, callback, asyncState)
        End Function
        
        Public Function EndContentServices_HomepageBlockItems_MoveUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Mirror of the item MoveUp call, with the same argument order and reply layout but the
        ''' opposite direction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServices_" & _
            "HomepageBlockItems_MoveDown", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ContentServices_HomepageBlockItems_MoveDown(ByRef token As AuthenticationToken, ByVal itemID As String, ByVal blockID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlockItems_MoveDown", New Object() {token, itemID, blockID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts MoveDown for an item. The End method must receive this IAsyncResult to get the
        ''' flag and the token.
        ''' </summary>
        Public Function BeginContentServices_HomepageBlockItems_MoveDown(ByVal token As AuthenticationToken, ByVal itemID As String, ByVal blockID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlockItems_MoveDown", New Object() {token, itemID, blockID}, callback, asyncState)
        End Function
        
        Public Function EndContentServices_HomepageBlockItems_MoveDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends an export request and returns the exported XML as one String, so the whole export
        ''' is held in memory on the client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DataTransferServic" & _
            "es_ExportXML", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DataTransferServices_ExportXML(ByRef token As AuthenticationToken, ByVal req As XMLExportRequest) As String
            Dim results() As Object = Me.Invoke("DataTransferServices_ExportXML", New Object() {token, req})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts an export in the background. The XML text and the new token come back from
        ''' EndDataTransferServices_ExportXML.
        ''' </summary>
        Public Function BeginDataTransferServices_ExportXML(ByVal token As AuthenticationToken, ByVal req As XMLExportRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DataTransferServices_ExportXML", New Object() {token, req}, callback, asyncState)
        End Function
        
        Public Function EndDataTransferServices_ExportXML(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends an import request and returns only a success flag. Any detail beyond true or false
        ''' has to come from a raised exception or from the service itself.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DataTransferServic" & _
            "es_ImportXML", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DataTransferServices_ImportXML(ByRef token As AuthenticationToken, ByVal req As XMLImportRequest) As Boolean
            Dim results() As Object = Me.Invoke("DataTransferServices_ImportXML", New Object() {token, req})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts an import without waiting. Its outcome is only known once the End method is
        ''' called.
        ''' </summary>
        Public Function BeginDataTransferServices_ImportXML(ByVal token As AuthenticationToken, ByVal req As XMLImportRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DataTransferServices_ImportXML", New Object() {token, req}, callback, asyncState)
        End Function
        
        Public Function EndDataTransferServices_ImportXML(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Exports inventory as XML. The token is the only argument, so nothing in the request
        ''' narrows which data the server returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/DataTransferServic" & _
            "es_ExportInventoryXML", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DataTransferServices_ExportInventoryXML(ByRef token As AuthenticationToken) As String
            ' A one-element argument array matches the single token parameter. The token still
            ' comes back at index 1 because index 0 is the XML string.
            Dim results() As Object = Me.Invoke("DataTransferServices_ExportInventoryXML", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Begins the inventory export. Completion and the refreshed token are obtained through
        ''' EndDataTransferServices_ExportInventoryXML.
        ''' </summary>
        Public Function BeginDataTransferServices_ExportInventoryXML(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DataTransferServices_ExportInventoryXML", New Object() {token}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the inventory export, copying the server's token into the caller's variable
        ''' and returning the XML text from index 0.
        ''' </summary>
        Public Function EndDataTransferServices_ExportInventoryXML(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
    End Class
    
End Namespace
