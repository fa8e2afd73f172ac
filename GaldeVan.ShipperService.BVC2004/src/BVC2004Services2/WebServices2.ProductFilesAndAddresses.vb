' Client-side proxy methods that forward category, product-file download, address and affiliate
' operations to a remote web service over SOAP, as one part of the partial WebServices2 class.
' Each operation comes in three forms: a blocking call built on Invoke, and a Begin/End pair built
' on BeginInvoke and EndInvoke for asynchronous use. Every form sends an AuthenticationToken
' first. The synchronous and End forms write the token that the server returns back into the
' caller's variable, so a caller should pass that refreshed token on its next call. Results arrive
' as an object array whose slot 0 is the return value, followed by the ByRef parameters in
' declared order.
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
        Public Function BeginCatalog_Category_RemoveProductFromCategory(ByVal token As AuthenticationToken, ByVal categoryID As Integer, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the removal without blocking the caller. The returned IAsyncResult must later
            ' go to EndCatalog_Category_RemoveProductFromCategory and not to another End method,
            ' because that End method reads the result array in this operation's shape. The token
            ' is passed ByVal here because nothing can be written back until the call completes.
            Return Me.BeginInvoke("Catalog_Category_RemoveProductFromCategory", New Object() {token, categoryID, productID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCatalog_Category_RemoveProductFromCategory(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' EndInvoke blocks until the request finishes, if it has not already, and rethrows any
            ' fault from the server. When the call failed, the token assignment below is skipped
            ' and the caller keeps its old token.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 1 holds the server's copy of the token because the operation treats the token
            ' as in/out. Slot 0 is always the return value.
            token = CType(results(1),AuthenticationToken)
            ' If slot 0 were Nothing, CType to Boolean would yield False rather than throw, so a
            ' missing result reads the same as a negative one.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_Category_C" & _ 
            "hangeParentIDs", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_Category_ChangeParentIDs(ByRef token As AuthenticationToken, ByVal oldParentID As Integer, ByVal newParentID As Integer, ByVal startingCategoryID As Integer) As Boolean
            ' Invoke finds this method by the name given here and uses its SOAP attribute to build
            ' the request. It blocks the calling thread until a response arrives or the proxy's
            ' timeout runs out. The string must stay identical to the method name or the lookup
            ' fails. The three integer IDs go out unchanged; the client does no range check, so
            ' zero or negative IDs reach the server as they are.
            Dim results() As Object = Me.Invoke("Catalog_Category_ChangeParentIDs", New Object() {token, oldParentID, newParentID, startingCategoryID})
            ' The caller's token variable is overwritten only after a successful response; if
            ' Invoke throws, this line is never reached.
            token = CType(results(1),AuthenticationToken)
            ' Example: a response of {True, newToken} makes this method return True and leaves
            ' newToken in the caller's variable.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCatalog_Category_ChangeParentIDs(ByVal token As AuthenticationToken, ByVal oldParentID As Integer, ByVal newParentID As Integer, ByVal startingCategoryID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The argument array matches the synchronous form in the same order: token, old parent
            ' ID, new parent ID, starting category ID. The callback runs on completion, and
            ' asyncState is handed back through the IAsyncResult.
            Return Me.BeginInvoke("Catalog_Category_ChangeParentIDs", New Object() {token, oldParentID, newParentID, startingCategoryID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCatalog_Category_ChangeParentIDs(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' This must receive the IAsyncResult from BeginCatalog_Category_ChangeParentIDs, so
            ' that the slots read below line up with this operation's response.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The token is assigned before the return value, as in the synchronous form, so both
            ' paths leave the caller holding the refreshed token.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductFil" & _ 
            "es_GetDownloadsForProduct", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductFiles_GetDownloadsForProduct(ByRef token As AuthenticationToken, ByVal productID As String) As System.Data.DataSet
            ' The product ID travels as a string, unlike the integer category IDs above. The
            ' DataSet is deserialized on the client from the response, so changes made to it stay
            ' local unless they are sent back through another call.
            Dim results() As Object = Me.Invoke("Catalog_ProductFiles_GetDownloadsForProduct", New Object() {token, productID})
            token = CType(results(1),AuthenticationToken)
            ' A DataSet result of Nothing passes through CType unchanged, so callers should test
            ' for Nothing before reading its tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Function BeginCatalog_ProductFiles_GetDownloadsForProduct(ByVal token As AuthenticationToken, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of the download query; pair it with
            ' EndCatalog_ProductFiles_GetDownloadsForProduct.
            Return Me.BeginInvoke("Catalog_ProductFiles_GetDownloadsForProduct", New Object() {token, productID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCatalog_ProductFiles_GetDownloadsForProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' The cast mirrors the synchronous form: slot 0 is the DataSet and slot 1 is the
            ' token.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductFil" & _ 
            "es_AddNewFileDownload", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductFiles_AddNewFileDownload(ByRef token As AuthenticationToken, ByVal productID As String, ByVal availableminutes As Integer, ByVal maxdownloads As Integer, ByVal filename As String, ByVal title As String) As Boolean
            ' Six values go out in declared order. There is no client-side check on
            ' availableminutes or maxdownloads, so the server alone decides what zero or negative
            ' limits mean. filename and title are forwarded exactly as given.
            Dim results() As Object = Me.Invoke("Catalog_ProductFiles_AddNewFileDownload", New Object() {token, productID, availableminutes, maxdownloads, filename, title})
            token = CType(results(1),AuthenticationToken)
            ' Returns the server's Boolean outcome; the proxy does not interpret it.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCatalog_ProductFiles_AddNewFileDownload(ByVal token As AuthenticationToken, ByVal productID As String, ByVal availableminutes As Integer, ByVal maxdownloads As Integer, ByVal filename As String, ByVal title As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Each array position maps to the parameter at the same position in the matching
            ' synchronous method. Reordering the values here would send them under the wrong
            ' element names.
            Return Me.BeginInvoke("Catalog_ProductFiles_AddNewFileDownload", New Object() {token, productID, availableminutes, maxdownloads, filename, title}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCatalog_ProductFiles_AddNewFileDownload(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Same slot layout as the synchronous form: the Boolean result is in slot 0 and the
            ' token is in slot 1.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductFil" & _ 
            "es_DeleteFileDownload", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductFiles_DeleteFileDownload(ByRef token As AuthenticationToken, ByVal fileID As String, ByVal productID As String) As Boolean
            ' In this operation fileID comes before productID, the reverse of AddNewFileDownload,
            ' where the product ID leads. Swapping the two strings would send each one under the
            ' other's element without any error on the client.
            Dim results() As Object = Me.Invoke("Catalog_ProductFiles_DeleteFileDownload", New Object() {token, fileID, productID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCatalog_ProductFiles_DeleteFileDownload(ByVal token As AuthenticationToken, ByVal fileID As String, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the same fileID-then-productID order as the synchronous delete.
            Return Me.BeginInvoke("Catalog_ProductFiles_DeleteFileDownload", New Object() {token, fileID, productID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCatalog_ProductFiles_DeleteFileDownload(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' A server fault raised by the delete surfaces here as an exception, not when the
            ' Begin method is called.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductFil" & _ 
            "es_GetFileName", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductFiles_GetFileName(ByRef token As AuthenticationToken, ByVal fileID As String) As String
            ' Returns the file name as a string. A Nothing result stays Nothing after CType, so
            ' callers should not assume they get a non-empty name.
            Dim results() As Object = Me.Invoke("Catalog_ProductFiles_GetFileName", New Object() {token, fileID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginCatalog_ProductFiles_GetFileName(ByVal token As AuthenticationToken, ByVal fileID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form; the name comes back through EndCatalog_ProductFiles_GetFileName.
            Return Me.BeginInvoke("Catalog_ProductFiles_GetFileName", New Object() {token, fileID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCatalog_ProductFiles_GetFileName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            ' Waits for the response and unpacks it with the same slot layout as the synchronous
            ' form.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductFil" & _ 
            "es_CreateDownloadKey", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductFiles_CreateDownloadKey(ByRef token As AuthenticationToken, ByVal downloadKey As String, ByVal fileID As String) As Boolean
            ' The caller supplies downloadKey; it is not generated here. The proxy only forwards
            ' the key with the file ID so the server can register the pairing.
            Dim results() As Object = Me.Invoke("Catalog_ProductFiles_CreateDownloadKey", New Object() {token, downloadKey, fileID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCatalog_ProductFiles_CreateDownloadKey(ByVal token As AuthenticationToken, ByVal downloadKey As String, ByVal fileID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of key creation, with the same downloadKey-then-fileID order.
            Return Me.BeginInvoke("Catalog_ProductFiles_CreateDownloadKey", New Object() {token, downloadKey, fileID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCatalog_ProductFiles_CreateDownloadKey(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' The Boolean in slot 0 is the server's answer to whether the key was created.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductFil" & _ 
            "es_GetFilesForDownloadKey", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductFiles_GetFilesForDownloadKey(ByRef token As AuthenticationToken, ByVal downloadKey As String) As System.Data.DataSet
            ' Looks up files by a key string, such as one registered through
            ' Catalog_ProductFiles_CreateDownloadKey. The proxy adds no caching, so each call is a
            ' fresh round trip.
            Dim results() As Object = Me.Invoke("Catalog_ProductFiles_GetFilesForDownloadKey", New Object() {token, downloadKey})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Function BeginCatalog_ProductFiles_GetFilesForDownloadKey(ByVal token As AuthenticationToken, ByVal downloadKey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of the key lookup; pair it with
            ' EndCatalog_ProductFiles_GetFilesForDownloadKey.
            Return Me.BeginInvoke("Catalog_ProductFiles_GetFilesForDownloadKey", New Object() {token, downloadKey}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCatalog_ProductFiles_GetFilesForDownloadKey(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' As with the other DataSet results, this may be Nothing, and callers should check
            ' before use.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductFil" & _ 
            "es_RecordDownload", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Catalog_ProductFiles_RecordDownload(ByRef token As AuthenticationToken, ByVal downloadKey As String, ByVal fileID As String) As Boolean
            ' Sends the key and file ID in the same order as CreateDownloadKey. Each call is a
            ' separate request, so calling it twice sends two requests and the server decides how
            ' repeats count.
            Dim results() As Object = Me.Invoke("Catalog_ProductFiles_RecordDownload", New Object() {token, downloadKey, fileID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCatalog_ProductFiles_RecordDownload(ByVal token As AuthenticationToken, ByVal downloadKey As String, ByVal fileID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of recording a download; nothing is sent back until the End method
            ' runs.
            Return Me.BeginInvoke("Catalog_ProductFiles_RecordDownload", New Object() {token, downloadKey, fileID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCatalog_ProductFiles_RecordDownload(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Returns the server's Boolean outcome for the recorded download.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Add" & _ 
            "resses_Validate", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_Addresses_Validate(ByRef token As AuthenticationToken, ByRef a As Address) As Boolean
            ' The address is passed ByRef. The request carries it, and the response returns a copy
            ' in slot 2 that replaces the caller's object.
            Dim results() As Object = Me.Invoke("ContactServices_Addresses_Validate", New Object() {token, a})
            token = CType(results(1),AuthenticationToken)
            ' This assigns a newly deserialized instance. Any other references the caller holds to
            ' the old Address object do not see changes made by the server.
            a = CType(results(2),Address)
            ' Example: a response of {False, tok, addr} sets the token from slot 1 and the address
            ' from slot 2, then returns False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginContactServices_Addresses_Validate(ByVal token As AuthenticationToken, ByVal a As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin form takes the address ByVal. The updated copy reaches the caller only
            ' through the ByRef parameter of EndContactServices_Addresses_Validate.
            Return Me.BeginInvoke("ContactServices_Addresses_Validate", New Object() {token, a}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndContactServices_Addresses_Validate(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef a As Address) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Same slot layout as the synchronous form: 0 is the result, 1 the token, 2 the
            ' address.
            a = CType(results(2),Address)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Add" & _ 
            "resses_Copy", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_Addresses_Copy(ByRef token As AuthenticationToken, ByVal sourceAddress As Address, ByVal destinationAddress As Address) As Boolean
            ' Both addresses are passed ByVal, so only the Boolean and the token are read from the
            ' response. The proxy writes nothing back into the caller's destinationAddress.
            Dim results() As Object = Me.Invoke("ContactServices_Addresses_Copy", New Object() {token, sourceAddress, destinationAddress})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginContactServices_Addresses_Copy(ByVal token As AuthenticationToken, ByVal sourceAddress As Address, ByVal destinationAddress As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of the copy; the source and destination keep the same positions as
            ' in the synchronous call.
            Return Me.BeginInvoke("ContactServices_Addresses_Copy", New Object() {token, sourceAddress, destinationAddress}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndContactServices_Addresses_Copy(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Only two slots are read here because this operation returns no addresses.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Add" & _ 
            "resses_ToHtmlString", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_Addresses_ToHtmlString(ByRef token As AuthenticationToken, ByRef a As Address) As String
            ' As in Validate, the address comes back in slot 2 and replaces the caller's
            ' reference, even though the operation's main result is the formatted string.
            Dim results() As Object = Me.Invoke("ContactServices_Addresses_ToHtmlString", New Object() {token, a})
            token = CType(results(1),AuthenticationToken)
            a = CType(results(2),Address)
            ' The string is returned exactly as the server produced it; the proxy does no HTML
            ' encoding or decoding.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginContactServices_Addresses_ToHtmlString(ByVal token As AuthenticationToken, ByVal a As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form; the formatted string and the returned address are collected in
            ' EndContactServices_Addresses_ToHtmlString.
            Return Me.BeginInvoke("ContactServices_Addresses_ToHtmlString", New Object() {token, a}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndContactServices_Addresses_ToHtmlString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef a As Address) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' The caller's address is replaced by the server's copy here too, before the string is
            ' returned.
            a = CType(results(2),Address)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Add" & _ 
            "resses_ToSummaryString", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_Addresses_ToSummaryString(ByRef token As AuthenticationToken, ByRef a As Address) As String
            ' Same shape as ToHtmlString: the result in slot 0, the token in slot 1, the address
            ' in slot 2, with a summary string as the result.
            Dim results() As Object = Me.Invoke("ContactServices_Addresses_ToSummaryString", New Object() {token, a})
            token = CType(results(1),AuthenticationToken)
            a = CType(results(2),Address)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginContactServices_Addresses_ToSummaryString(ByVal token As AuthenticationToken, ByVal a As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of the summary request.
            Return Me.BeginInvoke("ContactServices_Addresses_ToSummaryString", New Object() {token, a}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndContactServices_Addresses_ToSummaryString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef a As Address) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' As in the other address calls, slot 2 replaces the caller's address before the
            ' string is returned.
            a = CType(results(2),Address)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Add" & _ 
            "resses_AreAddressesEqual", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_Addresses_AreAddressesEqual(ByRef token As AuthenticationToken, ByRef a1 As Address, ByRef a2 As Address) As Boolean
            ' Both addresses are in/out, so the response has four slots: the result, the token,
            ' then a1 and a2 in parameter order.
            Dim results() As Object = Me.Invoke("ContactServices_Addresses_AreAddressesEqual", New Object() {token, a1, a2})
            token = CType(results(1),AuthenticationToken)
            ' Slot 2 maps to a1 and slot 3 to a2. Swapping these indices would exchange the
            ' caller's two addresses after the comparison.
            a1 = CType(results(2),Address)
            a2 = CType(results(3),Address)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginContactServices_Addresses_AreAddressesEqual(ByVal token As AuthenticationToken, ByVal a1 As Address, ByVal a2 As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin form passes both addresses ByVal; their returned copies reach the caller
            ' only through the End method's ByRef parameters.
            Return Me.BeginInvoke("ContactServices_Addresses_AreAddressesEqual", New Object() {token, a1, a2}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndContactServices_Addresses_AreAddressesEqual(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef a1 As Address, ByRef a2 As Address) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Uses the same slot mapping as the synchronous comparison: 2 goes to a1 and 3 goes to
            ' a2.
            a1 = CType(results(2),Address)
            a2 = CType(results(3),Address)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Aff" & _ 
            "iliates_GetAffiliate", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_Affiliates_GetAffiliate(ByRef token As AuthenticationToken, ByVal affiliateID As Integer) As Affiliate
            ' affiliateID is an Integer, while the product and file IDs in this file are strings;
            ' each operation's types follow its own parameters.
            Dim results() As Object = Me.Invoke("ContactServices_Affiliates_GetAffiliate", New Object() {token, affiliateID})
            token = CType(results(1),AuthenticationToken)
            ' An Affiliate result of Nothing passes through CType as Nothing, so an unmatched ID
            ' may come back as Nothing rather than as an exception, depending on the server.
            Return CType(results(0),Affiliate)
        End Function
        
        '''<remarks/>
        Public Function BeginContactServices_Affiliates_GetAffiliate(ByVal token As AuthenticationToken, ByVal affiliateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of the affiliate lookup.
            Return Me.BeginInvoke("ContactServices_Affiliates_GetAffiliate", New Object() {token, affiliateID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndContactServices_Affiliates_GetAffiliate(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Affiliate
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' The Affiliate in slot 0 is deserialized on the client, so changes made to it stay
            ' local.
            Return CType(results(0),Affiliate)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Aff" & _ 
            "iliates_ToDataTable", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_Affiliates_ToDataTable(ByRef token As AuthenticationToken) As System.Data.DataSet
            ' Only the token is sent. The result type is a DataSet, so callers read its Tables
            ' collection.
            Dim results() As Object = Me.Invoke("ContactServices_Affiliates_ToDataTable", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Function BeginContactServices_Affiliates_ToDataTable(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The token is the only payload, so the argument array has a single element.
            Return Me.BeginInvoke("ContactServices_Affiliates_ToDataTable", New Object() {token}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndContactServices_Affiliates_ToDataTable(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' This may return Nothing, as the synchronous form can, so callers should check before
            ' reading tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Aff" & _ 
            "iliates_Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_Affiliates_Delete(ByRef token As AuthenticationToken, ByVal affiliateID As Integer) As Boolean
            ' Deletes by integer ID. The Boolean result comes from the server, and the proxy adds
            ' no confirmation step of its own.
            Dim results() As Object = Me.Invoke("ContactServices_Affiliates_Delete", New Object() {token, affiliateID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginContactServices_Affiliates_Delete(ByVal token As AuthenticationToken, ByVal affiliateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of the delete; the outcome is collected by
            ' EndContactServices_Affiliates_Delete.
            Return Me.BeginInvoke("ContactServices_Affiliates_Delete", New Object() {token, affiliateID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndContactServices_Affiliates_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Blocks until the delete completes and rethrows any server fault, leaving the
            ' caller's token unchanged in that case.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
    End Class
    
End Namespace
