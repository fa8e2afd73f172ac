' Client-side proxy methods that reach the remote catalog service's product-choice and inventory
' operations over SOAP, sending each call through the Invoke and BeginInvoke/EndInvoke machinery
' inherited from SoapHttpClientProtocol. Most operations come as a blocking method plus a
' Begin/End pair: Begin sends the request and returns an IAsyncResult, and the matching End takes
' that result back and unpacks the response. Every call carries an AuthenticationToken and
' receives a token back, which overwrites the caller's variable, so the caller should keep passing
' the token it last received. Response arrays hold the return value first, when there is one,
' followed by the ByRef values in parameter order.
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
        ''' The action string and the wrapped literal style fix the SOAP message shape. The
        ''' parameters are wrapped in one element named after the operation in the request
        ''' namespace, so the action, the namespaces and the parameter names must all match what the
        ''' server expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "ts_EvaluateInventoryStatus", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Catalog_Products_EvaluateInventoryStatus(ByRef token As AuthenticationToken, ByRef p As Product)
            ' Invoke looks up this method's SOAP metadata by the name string, so the string must
            ' match the method's own name. The object array is serialized in declared parameter
            ' order, and the call blocks until the response is read; SOAP faults and transport
            ' errors surface as exceptions.
            Dim results() As Object = Me.Invoke("Catalog_Products_EvaluateInventoryStatus", New Object() {token, p})
            ' This is a Sub with no return value, so the output array starts directly with the
            ' ByRef values and the token sits at index 0, not at index 1 as in the functions
            ' below.
            token = CType(results(0),AuthenticationToken)
            ' The caller's Product variable is pointed at the product read from the response. Any
            ' other reference the caller still holds to the instance it passed in keeps the old
            ' values.
            p = CType(results(1),Product)
        End Sub
        
        ''' <summary>
        ''' Token and product are ByVal here because nothing can be written back when the request
        ''' starts; the updated values arrive only through the matching End call.
        ''' </summary>
        Public Function BeginCatalog_Products_EvaluateInventoryStatus(ByVal token As AuthenticationToken, ByVal p As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The callback runs when the response is complete, and asyncState comes back unchanged
            ' on the IAsyncResult so the callback can tell which request finished.
            Return Me.BeginInvoke("Catalog_Products_EvaluateInventoryStatus", New Object() {token, p}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The asyncResult must be the one returned by
        ''' BeginCatalog_Products_EvaluateInventoryStatus. Calling this before completion blocks
        ''' until the response arrives.
        ''' </summary>
        Public Sub EndCatalog_Products_EvaluateInventoryStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef p As Product)
            ' EndInvoke rethrows any failure from the background request here, so error handling
            ' for the asynchronous path belongs around this call rather than around Begin.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same index layout as the blocking version: with no return value, index 0 is the
            ' token and index 1 is the product.
            token = CType(results(0),AuthenticationToken)
            p = CType(results(1),Product)
        End Sub
        
        ''' <summary>
        ''' The first operation in the file with a return value. From here on, every response array
        ''' carries the Boolean result at index 0, ahead of the ByRef outputs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "ts_AddProductChoice", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Products_AddProductChoice(ByRef token As AuthenticationToken, ByVal productID As String, ByRef pc As ProductChoice) As Boolean
            ' Request order is token, productID, pc. The productID string and the choice travel
            ' together, and the whole ProductChoice object is sent rather than an ID.
            Dim results() As Object = Me.Invoke("Catalog_Products_AddProductChoice", New Object() {token, productID, pc})
            ' Index 0 holds the return value, so the echoed token moves to index 1 and the choice
            ' to index 2. For example, the response array has three elements: the Boolean, the
            ' token and the choice.
            token = CType(results(1),AuthenticationToken)
            ' The caller's choice variable is replaced with the choice returned by the server, so
            ' any changes the server made to it are visible to the caller after the call.
            pc = CType(results(2),ProductChoice)
            ' The ByRef outputs are assigned before the return value is read. If a cast on the
            ' token or the choice throws, the Boolean is never returned.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This starts the same three-part request as the blocking add. The ProductChoice is passed
        ''' ByVal, so the server's version of it is only available from the End call.
        ''' </summary>
        Public Function BeginCatalog_Products_AddProductChoice(ByVal token As AuthenticationToken, ByVal productID As String, ByVal pc As ProductChoice, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_AddProductChoice", New Object() {token, productID, pc}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' This unpacks the add response with the same index layout as the blocking version: result
        ''' at 0, token at 1 and choice at 2.
        ''' </summary>
        Public Function EndCatalog_Products_AddProductChoice(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef pc As ProductChoice) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            pc = CType(results(2),ProductChoice)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Unlike the add above, this sends only an integer choice ID alongside the product ID, so
        ''' the only ByRef value returned is the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "ts_AddProductChoiceByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Products_AddProductChoiceByID(ByRef token As AuthenticationToken, ByVal productID As String, ByVal productChoiceID As Integer) As Boolean
            ' With only the token passed ByRef, the response array has two elements: the Boolean
            ' result and the token.
            Dim results() As Object = Me.Invoke("Catalog_Products_AddProductChoiceByID", New Object() {token, productID, productChoiceID})
            ' The token is the lone ByRef value here, so it is written back from index 1.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The integer ID is passed by value in both the synchronous and asynchronous forms, so the
        ''' Begin signature matches the blocking one apart from the callback and the state.
        ''' </summary>
        Public Function BeginCatalog_Products_AddProductChoiceByID(ByVal token As AuthenticationToken, ByVal productID As String, ByVal productChoiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_AddProductChoiceByID", New Object() {token, productID, productChoiceID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' There is no choice to unpack, so End takes only the asyncResult and the token to write
        ''' back.
        ''' </summary>
        Public Function EndCatalog_Products_AddProductChoiceByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same parameter shape as AddProductChoiceByID: a product ID string and an integer choice
        ''' ID. The action name is what directs the request to the remove operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "ts_RemoveProductChoice", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Products_RemoveProductChoice(ByRef token As AuthenticationToken, ByVal productID As String, ByVal productChoiceID As Integer) As Boolean
            ' The choice ID is sent as an integer element; only the token and the Boolean result
            ' come back.
            Dim results() As Object = Me.Invoke("Catalog_Products_RemoveProductChoice", New Object() {token, productID, productChoiceID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin only queues the request; whether the removal succeeded is known only from the
        ''' Boolean that End returns.
        ''' </summary>
        Public Function BeginCatalog_Products_RemoveProductChoice(ByVal token As AuthenticationToken, ByVal productID As String, ByVal productChoiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_RemoveProductChoice", New Object() {token, productID, productChoiceID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' End reports the Boolean result and refreshes the token; any server fault is rethrown
        ''' here.
        ''' </summary>
        Public Function EndCatalog_Products_RemoveProductChoice(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Moves one choice within one product's list; the product ID string and the integer choice
        ''' ID are both sent to identify which list and which entry.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "ts_MoveProductChoiceUp", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Products_MoveProductChoiceUp(ByRef token As AuthenticationToken, ByVal productID As String, ByVal productChoiceID As Integer) As Boolean
            ' This has the same two-element response as the other ID-based operations: the Boolean
            ' at index 0 and the token at index 1.
            Dim results() As Object = Me.Invoke("Catalog_Products_MoveProductChoiceUp", New Object() {token, productID, productChoiceID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The asynchronous start for moving a choice up; the outcome comes back through
        ''' EndCatalog_Products_MoveProductChoiceUp.
        ''' </summary>
        Public Function BeginCatalog_Products_MoveProductChoiceUp(ByVal token As AuthenticationToken, ByVal productID As String, ByVal productChoiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_MoveProductChoiceUp", New Object() {token, productID, productChoiceID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' This unpacks the Boolean and writes back the token from the completed move-up request.
        ''' </summary>
        Public Function EndCatalog_Products_MoveProductChoiceUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This is the mirror of MoveProductChoiceUp, with an identical parameter shape. Only the
        ''' action string and the method name differ, so the two strings must stay paired correctly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "ts_MoveProductChoiceDown", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Products_MoveProductChoiceDown(ByRef token As AuthenticationToken, ByVal productID As String, ByVal productChoiceID As Integer) As Boolean
            ' As with the move-up, only the token and the Boolean result are read from the
            ' response.
            Dim results() As Object = Me.Invoke("Catalog_Products_MoveProductChoiceDown", New Object() {token, productID, productChoiceID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The asynchronous form of the move-down; the token is passed ByVal until End writes back
        ''' the server's copy.
        ''' </summary>
        Public Function BeginCatalog_Products_MoveProductChoiceDown(ByVal token As AuthenticationToken, ByVal productID As String, ByVal productChoiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_Products_MoveProductChoiceDown", New Object() {token, productID, productChoiceID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' End must receive the IAsyncResult from BeginCatalog_Products_MoveProductChoiceDown, not
        ''' one from another Begin call, because the results are unpacked using this operation's
        ''' layout.
        ''' </summary>
        Public Function EndCatalog_Products_MoveProductChoiceDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Looks up a single choice by its integer ID. The return type is a ProductChoice instead
        ''' of a Boolean, and the token is again the only ByRef parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "tChoices_GetProductChoice", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductChoices_GetProductChoice(ByRef token As AuthenticationToken, ByVal id As Integer) As ProductChoice
            ' The request holds only the token and the ID, in that order.
            Dim results() As Object = Me.Invoke("Catalog_ProductChoices_GetProductChoice", New Object() {token, id})
            token = CType(results(1),AuthenticationToken)
            ' Casting a Nothing element to ProductChoice yields Nothing rather than throwing, so
            ' callers should check the result for Nothing.
            Return CType(results(0),ProductChoice)
        End Function
        
        ''' <summary>
        ''' Only the token and the ID are sent; the choice itself is available after
        ''' EndCatalog_ProductChoices_GetProductChoice.
        ''' </summary>
        Public Function BeginCatalog_ProductChoices_GetProductChoice(ByVal token As AuthenticationToken, ByVal id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductChoices_GetProductChoice", New Object() {token, id}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the choice from index 0 after writing back the token from index 1.
        ''' </summary>
        Public Function EndCatalog_ProductChoices_GetProductChoice(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoice
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),ProductChoice)
        End Function
        
        ''' <summary>
        ''' Sends a whole choice with no product ID, unlike AddProductChoice, and passes it ByRef so
        ''' the server's version replaces the caller's.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "tChoices_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductChoices_CreateNew(ByRef token As AuthenticationToken, ByRef pc As ProductChoice) As Boolean
            ' The request carries two elements, but the response carries three because the return
            ' value is prepended.
            Dim results() As Object = Me.Invoke("Catalog_ProductChoices_CreateNew", New Object() {token, pc})
            token = CType(results(1),AuthenticationToken)
            ' The caller's pc is replaced by the returned choice; code that kept the original
            ' instance will not see the server's values.
            pc = CType(results(2),ProductChoice)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The new choice is sent ByVal; read the server's version from the End call's pc argument.
        ''' </summary>
        Public Function BeginCatalog_ProductChoices_CreateNew(ByVal token As AuthenticationToken, ByVal pc As ProductChoice, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductChoices_CreateNew", New Object() {token, pc}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' This unpacks the result in three parts, with the same index layout as the blocking
        ''' create.
        ''' </summary>
        Public Function EndCatalog_ProductChoices_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef pc As ProductChoice) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            pc = CType(results(2),ProductChoice)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same message shape as CreateNew, a token and a choice both ByRef, but it targets the
        ''' update operation through its own action string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "tChoices_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductChoices_Update(ByRef token As AuthenticationToken, ByRef pc As ProductChoice) As Boolean
            ' The full choice is serialized on each update, so every field the caller sends goes
            ' into the request.
            Dim results() As Object = Me.Invoke("Catalog_ProductChoices_Update", New Object() {token, pc})
            token = CType(results(1),AuthenticationToken)
            ' The caller's pc is replaced with the choice as returned, so callers keep using pc
            ' after the call rather than an earlier reference.
            pc = CType(results(2),ProductChoice)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This starts an update; the ByVal parameters mean the changes the server sends back
        ''' arrive only through End.
        ''' </summary>
        Public Function BeginCatalog_ProductChoices_Update(ByVal token As AuthenticationToken, ByVal pc As ProductChoice, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductChoices_Update", New Object() {token, pc}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' This unpacks the update result the same way as the blocking form: Boolean at 0, token at
        ''' 1 and choice at 2.
        ''' </summary>
        Public Function EndCatalog_ProductChoices_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef pc As ProductChoice) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            pc = CType(results(2),ProductChoice)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Deletes by integer ID alone, with no product ID, unlike RemoveProductChoice, which takes
        ''' both.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "tChoices_Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductChoices_Delete(ByRef token As AuthenticationToken, ByVal id As Integer) As Boolean
            ' The request holds only the token and the ID; the response holds the Boolean and the
            ' token.
            Dim results() As Object = Me.Invoke("Catalog_ProductChoices_Delete", New Object() {token, id})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The asynchronous delete; the IAsyncResult it returns must be handed to
        ''' EndCatalog_ProductChoices_Delete.
        ''' </summary>
        Public Function BeginCatalog_ProductChoices_Delete(ByVal token As AuthenticationToken, ByVal id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductChoices_Delete", New Object() {token, id}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' End returns the Boolean and writes back the token from index 1.
        ''' </summary>
        Public Function EndCatalog_ProductChoices_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The only operation here with no argument besides the token; its result is an untyped
        ''' DataSet, so callers read tables and columns by name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "tChoices_GetAllShared", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductChoices_GetAllShared(ByRef token As AuthenticationToken) As System.Data.DataSet
            ' The request array holds the token alone; the response holds the DataSet and then the
            ' token.
            Dim results() As Object = Me.Invoke("Catalog_ProductChoices_GetAllShared", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            ' The DataSet is rebuilt from the response XML. Its tables and columns are whatever
            ' the server chose to send, so code that reads it depends on those names.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Only the token, callback and state are needed to start the shared-choice query.
        ''' </summary>
        Public Function BeginCatalog_ProductChoices_GetAllShared(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductChoices_GetAllShared", New Object() {token}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' This returns the DataSet from index 0 once the asynchronous query completes.
        ''' </summary>
        Public Function EndCatalog_ProductChoices_GetAllShared(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns the choices for one product as a typed array, not a DataSet; the cast at the
        ''' return requires the response element to be a ProductChoice array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "tChoices_GetChoicesForProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductChoices_GetChoicesForProduct(ByRef token As AuthenticationToken, ByVal productID As String) As ProductChoice()
            ' Request order is token, then the product ID string.
            Dim results() As Object = Me.Invoke("Catalog_ProductChoices_GetChoicesForProduct", New Object() {token, productID})
            token = CType(results(1),AuthenticationToken)
            ' Casting a Nothing element yields a Nothing array, not an empty one, so callers
            ' should check for Nothing before looping.
            Return CType(results(0),ProductChoice())
        End Function
        
        ''' <summary>
        ''' Starts the typed-array query; the array is returned by the matching End call.
        ''' </summary>
        Public Function BeginCatalog_ProductChoices_GetChoicesForProduct(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductChoices_GetChoicesForProduct", New Object() {token, productID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' This unpacks the array and the token with the same layout as the blocking form.
        ''' </summary>
        Public Function EndCatalog_ProductChoices_GetChoicesForProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoice()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),ProductChoice())
        End Function
        
        ''' <summary>
        ''' Takes the same inputs as GetChoicesForProduct but is a separate operation with a DataSet
        ''' result, for callers that bind to tables rather than objects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "tChoices_GetChoicesForProductAsDataSet", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductChoices_GetChoicesForProductAsDataSet(ByRef token As AuthenticationToken, ByVal productID As String) As System.Data.DataSet
            ' The token and the product ID are sent in the same order as for the typed-array
            ' query.
            Dim results() As Object = Me.Invoke("Catalog_ProductChoices_GetChoicesForProductAsDataSet", New Object() {token, productID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' This starts the DataSet form of the per-product query.
        ''' </summary>
        Public Function BeginCatalog_ProductChoices_GetChoicesForProductAsDataSet(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductChoices_GetChoicesForProductAsDataSet", New Object() {token, productID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' This returns the DataSet and writes back the token once the request completes.
        ''' </summary>
        Public Function EndCatalog_ProductChoices_GetChoicesForProductAsDataSet(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Has the same parameter shape as Catalog_Products_MoveProductChoiceUp but a different
        ''' action string, so it reaches a different server operation. The two are separate calls
        ''' and cannot be used as substitutes for each other.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "tChoices_MoveUp", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductChoices_MoveUp(ByRef token As AuthenticationToken, ByVal productID As String, ByVal productChoiceID As Integer) As Boolean
            ' This sends the product ID and the choice ID after the token; only the token and the
            ' Boolean come back.
            Dim results() As Object = Me.Invoke("Catalog_ProductChoices_MoveUp", New Object() {token, productID, productChoiceID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This starts the ProductChoices move-up. It pairs only with
        ''' EndCatalog_ProductChoices_MoveUp.
        ''' </summary>
        Public Function BeginCatalog_ProductChoices_MoveUp(ByVal token As AuthenticationToken, ByVal productID As String, ByVal productChoiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductChoices_MoveUp", New Object() {token, productID, productChoiceID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' This unpacks the Boolean and the token from the completed move-up.
        ''' </summary>
        Public Function EndCatalog_ProductChoices_MoveUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This is the mirror of Catalog_ProductChoices_MoveUp, and like that method it is separate
        ''' from the Products move-down above.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "tChoices_MoveDown", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductChoices_MoveDown(ByRef token As AuthenticationToken, ByVal productID As String, ByVal productChoiceID As Integer) As Boolean
            ' This has the same request and response layout as the other ID-based moves.
            Dim results() As Object = Me.Invoke("Catalog_ProductChoices_MoveDown", New Object() {token, productID, productChoiceID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This starts the move-down; the token stays ByVal until End.
        ''' </summary>
        Public Function BeginCatalog_ProductChoices_MoveDown(ByVal token As AuthenticationToken, ByVal productID As String, ByVal productChoiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductChoices_MoveDown", New Object() {token, productID, productChoiceID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' This unpacks the result of the asynchronous move-down.
        ''' </summary>
        Public Function EndCatalog_ProductChoices_MoveDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The parameters here are a string item ID followed by an integer choice ID. The element
        ''' names in the request come from these parameter names, so they must match what the server
        ''' expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "tChoices_MoveItemUp", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductChoices_MoveItemUp(ByRef token As AuthenticationToken, ByVal itemID As String, ByVal choiceID As Integer) As Boolean
            ' The item ID is sent before the choice ID, matching the parameter order.
            Dim results() As Object = Me.Invoke("Catalog_ProductChoices_MoveItemUp", New Object() {token, itemID, choiceID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This starts the item move-up with the same argument order as the blocking form.
        ''' </summary>
        Public Function BeginCatalog_ProductChoices_MoveItemUp(ByVal token As AuthenticationToken, ByVal itemID As String, ByVal choiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Catalog_ProductChoices_MoveItemUp", New Object() {token, itemID, choiceID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' This returns the Boolean and writes back the token for the item move-up.
        ''' </summary>
        Public Function EndCatalog_ProductChoices_MoveItemUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This mirrors MoveItemUp, with the same item ID and choice ID parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Produc"& _ 
            "tChoices_MoveItemDown", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductChoices_MoveItemDown(ByRef token As AuthenticationToken, ByVal itemID As String, ByVal choiceID As Integer) As Boolean
            ' Only the token and the Boolean are read back from the response.
            Dim results() As Object = Me.Invoke("Catalog_ProductChoices_MoveItemDown", New Object() {token, itemID, choiceID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
    End Class
    
End Namespace
