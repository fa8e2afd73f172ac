' Client calls to remote wish-list, user-search and order operations over SOAP, inheriting all
' transport and XML handling from SoapHttpClientProtocol. Each operation comes as a blocking call
' or as a Begin/End pair, where Begin starts the request and End, given the same IAsyncResult,
' waits for it and unpacks the reply. Every call sends an AuthenticationToken first, and the token
' found in the reply overwrites the caller's variable, so the token is carried from one reply into
' the next request. Replies arrive as an object array read by position: slot 0 holds the return
' value and later slots hold the ByRef arguments in declaration order.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BVC2004Services2
    
    Partial Public Class WebServices2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts the wish-list request without blocking; the name string must match a method in
        ''' this class that carries the SOAP attribute, because that is where the action and
        ''' namespaces are read from.
        ''' </summary>
        Public Function BeginMembershipServices_GetWishListForUser(ByVal token As AuthenticationToken, ByVal u As UserAccount, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Arguments go by value because nothing can be written back before the reply arrives;
            ' EndMembershipServices_GetWishListForUser returns the updated token and user instead.
            Return Me.BeginInvoke("MembershipServices_GetWishListForUser", New Object() {token, u}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must be called exactly once with the IAsyncResult from
        ''' BeginMembershipServices_GetWishListForUser; it blocks until the reply is in, and a SOAP
        ''' fault or transport error surfaces here as an exception.
        ''' </summary>
        Public Function EndMembershipServices_GetWishListForUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef u As UserAccount) As System.Data.DataSet
            ' EndInvoke rethrows any failure from the background call, so when the reply fails the
            ' two ByRef assignments below never run and the caller keeps its old token and user.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 1 is the token because token is the first ByRef parameter of the matching
            ' blocking call; swapping the parameter order would shift these indexes.
            token = CType(results(1),AuthenticationToken)
            ' Slot 2 is the user account echoed back by the server; it replaces the caller's
            ' reference, so any local edits to the old object are not reflected in the new one.
            u = CType(results(2),UserAccount)
            ' The DataSet is slot 0, the SOAP return value; if the reply carries no result
            ' element, CType passes Nothing through.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Literal use with Wrapped style wraps the parameters in an element named after the
        ''' operation in the request namespace; the action string is split across two lines and
        ''' joined with &amp;, and the joined value must match the server's action exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_WishListAddByUserID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MembershipServices_WishListAddByUserID(ByRef token As AuthenticationToken, ByVal userID As Integer, ByVal productID As String) As Boolean
            ' productID and userID are ByVal, so they are sent but never come back; the reply
            ' array therefore has two slots, return value and token.
            Dim results() As Object = Me.Invoke("MembershipServices_WishListAddByUserID", New Object() {token, userID, productID})
            ' Reassigning token here, before the return value is read, means even a False result
            ' leaves the caller holding the server's latest token.
            token = CType(results(1),AuthenticationToken)
            ' CType(Nothing, Boolean) gives False, so a reply with no result element reads the
            ' same as an explicit False.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same payload as MembershipServices_WishListAddByUserID in the same order; a different
        ''' order here would mismatch the parameter list the serializer reads from the blocking
        ''' method.
        ''' </summary>
        Public Function BeginMembershipServices_WishListAddByUserID(ByVal token As AuthenticationToken, ByVal userID As Integer, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' callback runs on completion and asyncState is handed back through
            ' IAsyncResult.AsyncState for the callback to identify the request.
            Return Me.BeginInvoke("MembershipServices_WishListAddByUserID", New Object() {token, userID, productID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Only the token comes back by reference, mirroring the blocking method, where userID and
        ''' productID are ByVal.
        ''' </summary>
        Public Function EndMembershipServices_WishListAddByUserID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Blocks if the request is still running; calling it twice for one IAsyncResult, or
            ' with a result from another Begin method, is outside what this code handles.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Indexing matches the blocking method: slot 0 result, slot 1 token.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Differs from the ByUserID variant only in sending a whole UserAccount, which is also
        ''' ByRef and so returns in the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_WishListAdd", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MembershipServices_WishListAdd(ByRef token As AuthenticationToken, ByRef u As UserAccount, ByVal productID As String) As Boolean
            ' The array order {token, u, productID} must follow the parameter order of this
            ' method, since the serializer pairs values with parameters by position.
            Dim results() As Object = Me.Invoke("MembershipServices_WishListAdd", New Object() {token, u, productID})
            token = CType(results(1),AuthenticationToken)
            ' For example, the reply array {True, newToken, updatedUser} sets token to newToken
            ' and u to updatedUser, then returns True.
            u = CType(results(2),UserAccount)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' u is ByVal here; the server's copy of the user comes back through
        ''' EndMembershipServices_WishListAdd instead.
        ''' </summary>
        Public Function BeginMembershipServices_WishListAdd(ByVal token As AuthenticationToken, ByVal u As UserAccount, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MembershipServices_WishListAdd", New Object() {token, u, productID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the Boolean and writes both the token and the user account back, in the same
        ''' slots as MembershipServices_WishListAdd.
        ''' </summary>
        Public Function EndMembershipServices_WishListAdd(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef u As UserAccount) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' The UserAccount in slot 2 replaces the reference the caller passed to
            ' BeginMembershipServices_WishListAdd.
            u = CType(results(2),UserAccount)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same wire layout as the add-by-ID operation, with only the operation name and action
        ''' string changed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_WishListRemoveByUserID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MembershipServices_WishListRemoveByUserID(ByRef token As AuthenticationToken, ByVal userID As Integer, ByVal productID As String) As Boolean
            ' Two slots come back: Boolean result, then token; userID and productID stay unchanged
            ' on the client.
            Dim results() As Object = Me.Invoke("MembershipServices_WishListRemoveByUserID", New Object() {token, userID, productID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the remove-by-ID request; pair it with
        ''' EndMembershipServices_WishListRemoveByUserID on the returned IAsyncResult.
        ''' </summary>
        Public Function BeginMembershipServices_WishListRemoveByUserID(ByVal token As AuthenticationToken, ByVal userID As Integer, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MembershipServices_WishListRemoveByUserID", New Object() {token, userID, productID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Mirrors the blocking remove-by-ID call: a missing result becomes False, and the token
        ''' comes back in slot 1.
        ''' </summary>
        Public Function EndMembershipServices_WishListRemoveByUserID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends a whole UserAccount by reference, so the reply is expected to echo the account
        ''' back alongside the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_WishListRemove", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MembershipServices_WishListRemove(ByRef token As AuthenticationToken, ByRef u As UserAccount, ByVal productID As String) As Boolean
            ' The reply array is {result, token, user}; productID is ByVal and does not appear in
            ' it.
            Dim results() As Object = Me.Invoke("MembershipServices_WishListRemove", New Object() {token, u, productID})
            token = CType(results(1),AuthenticationToken)
            u = CType(results(2),UserAccount)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' u is captured at the moment of this call; changes to the caller's object before End runs
        ''' are not guaranteed to be sent.
        ''' </summary>
        Public Function BeginMembershipServices_WishListRemove(ByVal token As AuthenticationToken, ByVal u As UserAccount, ByVal productID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MembershipServices_WishListRemove", New Object() {token, u, productID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Writes back the token and user in the same order as MembershipServices_WishListRemove,
        ''' then returns slot 0.
        ''' </summary>
        Public Function EndMembershipServices_WishListRemove(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef u As UserAccount) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            u = CType(results(2),UserAccount)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The same attribute pattern applies to the four user-search calls that follow, which
        ''' differ only in operation name and action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _
            "vices_SearchForUsersByUsername", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MembershipServices_SearchForUsersByUsername(ByRef token As AuthenticationToken, ByVal keyword As String) As System.Data.DataSet
            ' keyword is passed through unchanged, and any matching rules, including the meaning
            ' of an empty keyword, are decided by the server.
            Dim results() As Object = Me.Invoke("MembershipServices_SearchForUsersByUsername", New Object() {token, keyword})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the username search without blocking; only the token and keyword are serialized.
        ''' </summary>
        Public Function BeginMembershipServices_SearchForUsersByUsername(ByVal token As AuthenticationToken, ByVal keyword As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MembershipServices_SearchForUsersByUsername", New Object() {token, keyword}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the DataSet from slot 0 and the refreshed token from slot 1, just as the
        ''' blocking username search does.
        ''' </summary>
        Public Function EndMembershipServices_SearchForUsersByUsername(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same shape as the username search: token by reference, keyword by value, DataSet result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _
            "vices_SearchForUsersByEmail", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MembershipServices_SearchForUsersByEmail(ByRef token As AuthenticationToken, ByVal keyword As String) As System.Data.DataSet
            ' Two-slot reply: DataSet then token; a Nothing DataSet means the reply had no result
            ' element.
            Dim results() As Object = Me.Invoke("MembershipServices_SearchForUsersByEmail", New Object() {token, keyword})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Pair with EndMembershipServices_SearchForUsersByEmail; starting another Begin does not
        ''' cancel this one.
        ''' </summary>
        Public Function BeginMembershipServices_SearchForUsersByEmail(ByVal token As AuthenticationToken, ByVal keyword As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MembershipServices_SearchForUsersByEmail", New Object() {token, keyword}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The token is assigned before the DataSet cast, so it is updated even if the caller
        ''' ignores the result.
        ''' </summary>
        Public Function EndMembershipServices_SearchForUsersByEmail(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same request layout as the other searches, with the first-name operation and action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _
            "vices_SearchForUsersByFirstName", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MembershipServices_SearchForUsersByFirstName(ByRef token As AuthenticationToken, ByVal keyword As String) As System.Data.DataSet
            ' Sends {token, keyword} in parameter order; the reply is read as DataSet in slot 0
            ' and token in slot 1.
            Dim results() As Object = Me.Invoke("MembershipServices_SearchForUsersByFirstName", New Object() {token, keyword})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of the first-name search; the result is collected only by the matching
        ''' End method.
        ''' </summary>
        Public Function BeginMembershipServices_SearchForUsersByFirstName(ByVal token As AuthenticationToken, ByVal keyword As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MembershipServices_SearchForUsersByFirstName", New Object() {token, keyword}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the completed first-name search exactly as the blocking method does.
        ''' </summary>
        Public Function EndMembershipServices_SearchForUsersByFirstName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Last of the four search operations; it shares their parameter and return shape.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _
            "vices_SearchForUsersByLastName", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MembershipServices_SearchForUsersByLastName(ByRef token As AuthenticationToken, ByVal keyword As String) As System.Data.DataSet
            ' The DataSet returned is whatever the server serialized, and no shaping happens on
            ' this side.
            Dim results() As Object = Me.Invoke("MembershipServices_SearchForUsersByLastName", New Object() {token, keyword})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the last-name search; callback may run on another thread, so the caller must be
        ''' ready for that.
        ''' </summary>
        Public Function BeginMembershipServices_SearchForUsersByLastName(ByVal token As AuthenticationToken, ByVal keyword As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MembershipServices_SearchForUsersByLastName", New Object() {token, keyword}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the last-name search result and token from a finished Begin call.
        ''' </summary>
        Public Function EndMembershipServices_SearchForUsersByLastName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Order operations use the same namespaces as the membership calls but an OrderServices_
        ''' action prefix, split and rejoined with &amp; in the same way.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_"& _
            "GetNewOrder", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_GetNewOrder(ByRef token As AuthenticationToken) As Order
            ' The only argument is the token, so the one-element request array holds just it.
            Dim results() As Object = Me.Invoke("OrderServices_GetNewOrder", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Order)
        End Function
        
        ''' <summary>
        ''' Starts the new-order request; the Order comes back only through
        ''' EndOrderServices_GetNewOrder.
        ''' </summary>
        Public Function BeginOrderServices_GetNewOrder(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_GetNewOrder", New Object() {token}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the Order from slot 0, which is Nothing if the reply contained no order, and the
        ''' token from slot 1.
        ''' </summary>
        Public Function EndOrderServices_GetNewOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Order
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Order)
        End Function
        
        ''' <summary>
        ''' orderID is sent by value as an Integer, and the server decides what an unknown ID
        ''' produces.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_"& _
            "GetExistingOrder", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_GetExistingOrder(ByRef token As AuthenticationToken, ByVal orderID As Integer) As Order
            ' The reply holds the Order in slot 0 and the token in slot 1; orderID is not echoed
            ' back.
            Dim results() As Object = Me.Invoke("OrderServices_GetExistingOrder", New Object() {token, orderID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Order)
        End Function
        
        ''' <summary>
        ''' Same payload as OrderServices_GetExistingOrder, sent without blocking the caller.
        ''' </summary>
        Public Function BeginOrderServices_GetExistingOrder(ByVal token As AuthenticationToken, ByVal orderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_GetExistingOrder", New Object() {token, orderID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Reads slots 0 and 1 exactly as the blocking existing-order call does.
        ''' </summary>
        Public Function EndOrderServices_GetExistingOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Order
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Order)
        End Function
        
        ''' <summary>
        ''' Returns a plain Integer rather than an object, so a missing value cannot be told apart
        ''' from a real ID of 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_"& _
            "GetLastCartIDForUser", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_GetLastCartIDForUser(ByRef token As AuthenticationToken, ByVal userID As Integer) As Integer
            ' userID is sent by value, and the reply has two slots: the Integer and the token.
            Dim results() As Object = Me.Invoke("OrderServices_GetLastCartIDForUser", New Object() {token, userID})
            token = CType(results(1),AuthenticationToken)
            ' CType(Nothing, Integer) is 0, so a reply with no result element yields 0 here.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Starts the cart-ID lookup; the Integer is returned by
        ''' EndOrderServices_GetLastCartIDForUser.
        ''' </summary>
        Public Function BeginOrderServices_GetLastCartIDForUser(ByVal token As AuthenticationToken, ByVal userID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_GetLastCartIDForUser", New Object() {token, userID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The same rule holds as in the blocking call: an absent result reads as 0 after the cast.
        ''' </summary>
        Public Function EndOrderServices_GetLastCartIDForUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Slot 0 is cast to Integer; a value that cannot convert throws here, after the token
            ' has already been updated.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' itemToAdd is ByVal, so any values the server fills in on the item are not returned to
        ''' the caller; only the token and the Boolean come back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_"& _
            "AddItemToCart", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_AddItemToCart(ByRef token As AuthenticationToken, ByVal itemToAdd As OrderItem, ByVal orderID As Integer) As Boolean
            ' Parameter order {token, itemToAdd, orderID} must match the signature, because the
            ' serializer maps the values by position.
            Dim results() As Object = Me.Invoke("OrderServices_AddItemToCart", New Object() {token, itemToAdd, orderID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the add-to-cart request; itemToAdd is serialized when the request is sent.
        ''' </summary>
        Public Function BeginOrderServices_AddItemToCart(ByVal token As AuthenticationToken, ByVal itemToAdd As OrderItem, ByVal orderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_AddItemToCart", New Object() {token, itemToAdd, orderID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' As in the blocking call, only the token is written back, and a missing result becomes
        ''' False.
        ''' </summary>
        Public Function EndOrderServices_AddItemToCart(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The Order goes by reference, so the reply's copy of the order replaces the caller's even
        ''' when deleting.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_"& _
            "DeleteOrder", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_DeleteOrder(ByRef token As AuthenticationToken, ByRef o As Order) As Boolean
            ' The reply array is {Boolean, token, order}, three slots read in the lines below.
            Dim results() As Object = Me.Invoke("OrderServices_DeleteOrder", New Object() {token, o})
            token = CType(results(1),AuthenticationToken)
            ' If the reply omits the order element, Nothing lands in slot 2 and o is set to
            ' Nothing, so callers should check it before use.
            o = CType(results(2),Order)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends the Order by value; the server's returned copy is available only through
        ''' EndOrderServices_DeleteOrder.
        ''' </summary>
        Public Function BeginOrderServices_DeleteOrder(ByVal token As AuthenticationToken, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_DeleteOrder", New Object() {token, o}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Writes the token and the returned Order back to the caller, in the same slots as
        ''' OrderServices_DeleteOrder.
        ''' </summary>
        Public Function EndOrderServices_DeleteOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef o As Order) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            o = CType(results(2),Order)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Unlike OrderServices_DeleteOrder, no Order travels either way here; only the integer ID
        ''' is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_"& _
            "DeleteOrderByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_DeleteOrderByID(ByRef token As AuthenticationToken, ByVal orderID As Integer) As Boolean
            ' Two-slot reply, Boolean then token; orderID stays as the caller passed it.
            Dim results() As Object = Me.Invoke("OrderServices_DeleteOrderByID", New Object() {token, orderID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Non-blocking delete by ID, finished by EndOrderServices_DeleteOrderByID.
        ''' </summary>
        Public Function BeginOrderServices_DeleteOrderByID(ByVal token As AuthenticationToken, ByVal orderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_DeleteOrderByID", New Object() {token, orderID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' A missing result reads as False, and the token is refreshed from slot 1.
        ''' </summary>
        Public Function EndOrderServices_DeleteOrderByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The order is sent and then replaced by the server's copy, so values the server sets on
        ''' it appear in the caller's variable afterwards.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_"& _
            "SaveOrder", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_SaveOrder(ByRef token As AuthenticationToken, ByRef o As Order) As Boolean
            ' Request {token, o}; reply {Boolean, token, order}.
            Dim results() As Object = Me.Invoke("OrderServices_SaveOrder", New Object() {token, o})
            token = CType(results(1),AuthenticationToken)
            ' The old Order reference is dropped here; other code holding the earlier object will
            ' not see the server's changes.
            o = CType(results(2),Order)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' o is sent by value; to get the server's saved copy, call EndOrderServices_SaveOrder with
        ''' the returned IAsyncResult.
        ''' </summary>
        Public Function BeginOrderServices_SaveOrder(ByVal token As AuthenticationToken, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_SaveOrder", New Object() {token, o}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the Boolean and replaces both the token and the Order from slots 1 and 2.
        ''' </summary>
        Public Function EndOrderServices_SaveOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef o As Order) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            o = CType(results(2),Order)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' On this side it differs from OrderServices_SaveOrder only in the operation name and
        ''' action string; any difference in processing is on the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_"& _
            "SaveOrderWithoutCalculation", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_SaveOrderWithoutCalculation(ByRef token As AuthenticationToken, ByRef o As Order) As Boolean
            ' Same three-slot reply layout as OrderServices_SaveOrder.
            Dim results() As Object = Me.Invoke("OrderServices_SaveOrderWithoutCalculation", New Object() {token, o})
            token = CType(results(1),AuthenticationToken)
            o = CType(results(2),Order)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the save without blocking; the returned Order is collected by
        ''' EndOrderServices_SaveOrderWithoutCalculation.
        ''' </summary>
        Public Function BeginOrderServices_SaveOrderWithoutCalculation(ByVal token As AuthenticationToken, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_SaveOrderWithoutCalculation", New Object() {token, o}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the same way as the blocking call: result, then token, then the Order.
        ''' </summary>
        Public Function EndOrderServices_SaveOrderWithoutCalculation(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef o As Order) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            o = CType(results(2),Order)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Takes only the token and returns a DataSet, with no other request parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/OrderServices_"& _
            "GetOrderStatusCodes", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderServices_GetOrderStatusCodes(ByRef token As AuthenticationToken) As System.Data.DataSet
            ' The request array has one element, and the reply has two slots: DataSet, then token.
            Dim results() As Object = Me.Invoke("OrderServices_GetOrderStatusCodes", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of the status-code lookup; callback and asyncState behave as in every
        ''' other Begin method here.
        ''' </summary>
        Public Function BeginOrderServices_GetOrderStatusCodes(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderServices_GetOrderStatusCodes", New Object() {token}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the status-code DataSet; a failure in the request is raised here, before the
        ''' token is touched.
        ''' </summary>
        Public Function EndOrderServices_GetOrderStatusCodes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Slot 0 is returned as is, so an empty or absent DataSet is passed straight to the
            ' caller.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
    End Class
    
End Namespace
