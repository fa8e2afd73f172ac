' Client-side calls for the membership operations of a SOAP web service. Each operation is sent as
' a document/literal wrapped request through the inherited Invoke or BeginInvoke, and the reply
' comes back as an Object array. Every call carries an AuthenticationToken by reference, so the
' service can send back a replaced or refreshed token, and the caller's variable receives it after
' each call. Most operations come in three forms: a blocking call, a Begin method that starts the
' request and returns an IAsyncResult, and an End method that collects the reply. The Begin form
' takes the token by value, so the refreshed token only reaches the caller through End. Index 0 of
' each reply holds the return value and later indexes hold the by-reference parameters in
' declaration order, except in subs with no return value, where the first by-reference parameter
' sits at index 0.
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
        Public Function EndMembershipServices_CreateUserWithName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount
            ' Completes an asynchronous CreateUserWithName request. asyncResult must be the value
            ' returned by the matching BeginInvoke on this same proxy instance. EndInvoke blocks
            ' until the reply arrives and rethrows any SOAP fault or transport error the request
            ' produced, so nothing below runs when the call failed.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The refreshed token is written back before the return value is cast, so the caller's
            ' token is already replaced even if the cast on the next line throws.
            token = CType(results(1),AuthenticationToken)
            ' The reply is laid out as {UserAccount, AuthenticationToken}. If the service sent no
            ' account, results(0) is Nothing and CType passes that through as a null UserAccount.
            Return CType(results(0),UserAccount)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_DeleteUser", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_DeleteUser(ByRef token As AuthenticationToken, ByVal username As String) As Boolean
            ' The string must match this method's own name exactly. Invoke resolves it against
            ' this class's method metadata to find the SOAP action and parameter layout declared
            ' in the attribute above, so renaming the method without changing the string breaks
            ' the call. The argument array is serialized by position, so token must stay first and
            ' username second, matching the parameter list.
            Dim results() As Object = Me.Invoke("MembershipServices_DeleteUser", New Object() {token, username})
            ' Because token is ByRef, the reply echoes it after the return value: results is
            ' {Boolean, AuthenticationToken}, and index 1 replaces the caller's token whether the
            ' delete succeeded or not.
            token = CType(results(1),AuthenticationToken)
            ' CType converts the boxed result with the VB conversion rules; a Nothing here would
            ' become False rather than throw.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_DeleteUser(ByVal token As AuthenticationToken, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' No SOAP attribute is needed on this method because BeginInvoke reads the metadata of
            ' the attributed synchronous method with the same name. token goes in by value, so the
            ' caller's variable is unchanged until EndMembershipServices_DeleteUser runs. callback
            ' fires when the reply arrives, and asyncState is handed back unchanged through the
            ' IAsyncResult.
            Return Me.BeginInvoke("MembershipServices_DeleteUser", New Object() {token, username}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_DeleteUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Calling this before the request has finished blocks the calling thread until the
            ' reply or an error arrives. The IAsyncResult must come from
            ' BeginMembershipServices_DeleteUser so the reply matches this method's layout.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' This is the only point where the asynchronous path delivers the refreshed token to
            ' the caller.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_DeleteUserByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_DeleteUserByID(ByRef token As AuthenticationToken, ByVal userID As Integer) As Boolean
            ' userID is sent exactly as given and is not range-checked on the client, so 0 or a
            ' negative ID reaches the service unchanged and the outcome is decided there. The
            ' Integer is boxed into the Object array for serialization.
            Dim results() As Object = Me.Invoke("MembershipServices_DeleteUserByID", New Object() {token, userID})
            token = CType(results(1),AuthenticationToken)
            ' The Boolean at index 0 is the service's answer. The token at index 1 has already
            ' replaced the caller's copy on the line above.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_DeleteUserByID(ByVal token As AuthenticationToken, ByVal userID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The argument order here must match the blocking MembershipServices_DeleteUserByID,
            ' since BeginInvoke serializes by position using that method's parameter list.
            Return Me.BeginInvoke("MembershipServices_DeleteUserByID", New Object() {token, userID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_DeleteUserByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Mirrors the blocking call's unpacking: result at index 0, echoed token at index 1.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_GeneratePassword", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_GeneratePassword(ByRef token As AuthenticationToken, ByVal length As Integer) As String
            ' length is forwarded without validation. A value such as 0 or -5 is judged only by
            ' the service, which either returns text or raises a fault that Invoke rethrows here
            ' as an exception.
            Dim results() As Object = Me.Invoke("MembershipServices_GeneratePassword", New Object() {token, length})
            token = CType(results(1),AuthenticationToken)
            ' The generated text is returned as delivered, with no trimming or length check
            ' against the requested length.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_GeneratePassword(ByVal token As AuthenticationToken, ByVal length As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same {token, length} order as the blocking form. The password text is only available
            ' later from EndMembershipServices_GeneratePassword.
            Return Me.BeginInvoke("MembershipServices_GeneratePassword", New Object() {token, length}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_GeneratePassword(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            ' A fault from the service surfaces here rather than in the Begin call, since
            ' EndInvoke is where the reply is read.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_AuthenticateUser", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_AuthenticateUser(ByRef token As AuthenticationToken, ByVal username As String, ByVal password As String) As Boolean
            ' username and password travel as ordinary parameters in the SOAP body. How they are
            ' protected in transit depends on the transport of the proxy's configured Url.
            Dim results() As Object = Me.Invoke("MembershipServices_AuthenticateUser", New Object() {token, username, password})
            ' The token is replaced unconditionally, whether authentication succeeded or failed,
            ' so a failed check can still change the caller's token.
            token = CType(results(1),AuthenticationToken)
            ' Authentication success is reported only through this Boolean. A failed check is a
            ' normal False result rather than an exception.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_AuthenticateUser(ByVal token As AuthenticationToken, ByVal username As String, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Three data arguments in the order token, username, password; reordering them here
            ' would pair the values with the wrong request elements.
            Return Me.BeginInvoke("MembershipServices_AuthenticateUser", New Object() {token, username, password}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_AuthenticateUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' Unpacks the same {Boolean, token} reply as the blocking form.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_DoPasswordsMatch", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_DoPasswordsMatch(ByRef token As AuthenticationToken, ByVal trialpassword As String, ByVal matchUser As UserAccount) As Boolean
            ' matchUser is serialized in full into the request alongside trialpassword, so the
            ' comparison happens on the service against whatever the UserAccount object carries at
            ' call time. Changes made to matchUser after this line do not affect the request.
            Dim results() As Object = Me.Invoke("MembershipServices_DoPasswordsMatch", New Object() {token, trialpassword, matchUser})
            token = CType(results(1),AuthenticationToken)
            ' True or False comes straight from the service; the client does no comparison of its
            ' own.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_DoPasswordsMatch(ByVal token As AuthenticationToken, ByVal trialpassword As String, ByVal matchUser As UserAccount, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' matchUser is captured into the argument array when BeginInvoke is called, and this
            ' overload takes it by value like the token.
            Return Me.BeginInvoke("MembershipServices_DoPasswordsMatch", New Object() {token, trialpassword, matchUser}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_DoPasswordsMatch(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' The reply has no slot for matchUser because it is passed ByVal, so only index 0 and
            ' index 1 exist.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_GetUser", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_GetUser(ByRef token As AuthenticationToken, ByVal username As String) As UserAccount
            ' Looks up an account by username. The reply array is {UserAccount,
            ' AuthenticationToken}, the same shape as the other user lookups below.
            Dim results() As Object = Me.Invoke("MembershipServices_GetUser", New Object() {token, username})
            token = CType(results(1),AuthenticationToken)
            ' A username the service cannot match may come back as Nothing or as a fault,
            ' depending on the service; either passes through unchanged here.
            Return CType(results(0),UserAccount)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_GetUser(ByVal token As AuthenticationToken, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The lookup result is collected later with EndMembershipServices_GetUser, which must
            ' receive this return value.
            Return Me.BeginInvoke("MembershipServices_GetUser", New Object() {token, username}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_GetUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount
            ' EndInvoke rethrows any fault raised while the lookup was in flight.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),UserAccount)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_GetUserByEmail", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_GetUserByEmail(ByRef token As AuthenticationToken, ByVal email As String) As UserAccount
            ' The email string is sent without any format check on the client; matching rules
            ' belong to the service.
            Dim results() As Object = Me.Invoke("MembershipServices_GetUserByEmail", New Object() {token, email})
            token = CType(results(1),AuthenticationToken)
            ' The account at index 0 is a new object deserialized from the reply, separate from
            ' any UserAccount the caller already holds.
            Return CType(results(0),UserAccount)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_GetUserByEmail(ByVal token As AuthenticationToken, ByVal email As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same {token, email} order as the blocking lookup.
            Return Me.BeginInvoke("MembershipServices_GetUserByEmail", New Object() {token, email}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_GetUserByEmail(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount
            ' Unpacks {UserAccount, AuthenticationToken} exactly as the blocking form does.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),UserAccount)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_GetUserByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_GetUserByID(ByRef token As AuthenticationToken, ByVal userID As Integer) As UserAccount
            ' Looks up by numeric ID rather than by name. The boxed userID is sent as-is, with no
            ' client-side range check.
            Dim results() As Object = Me.Invoke("MembershipServices_GetUserByID", New Object() {token, userID})
            token = CType(results(1),AuthenticationToken)
            ' Like the other lookups, the return value is whatever UserAccount the service
            ' deserializes into index 0.
            Return CType(results(0),UserAccount)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_GetUserByID(ByVal token As AuthenticationToken, ByVal userID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the ID lookup. The caller's token is untouched until the End call copies back
            ' index 1.
            Return Me.BeginInvoke("MembershipServices_GetUserByID", New Object() {token, userID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_GetUserByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount
            ' Must be paired with BeginMembershipServices_GetUserByID so the reply has the
            ' account-then-token layout.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),UserAccount)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_UpdateUser", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Sub MembershipServices_UpdateUser(ByRef token As AuthenticationToken, ByVal user As UserAccount)
            ' UpdateUser has no return value, so the reply has no result slot: results is
            ' {AuthenticationToken}, with one element. Copying index 1 from the neighbouring
            ' functions would read past the end of the array.
            Dim results() As Object = Me.Invoke("MembershipServices_UpdateUser", New Object() {token, user})
            ' The token sits at index 0 here. No success flag comes back, so a failed update can
            ' only surface as an exception from Invoke.
            token = CType(results(0),AuthenticationToken)
        End Sub
        
        '''<remarks/>
        Public Function BeginMembershipServices_UpdateUser(ByVal token As AuthenticationToken, ByVal user As UserAccount, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The user object is captured into the argument array now. The update is not applied
            ' until the service processes the request.
            Return Me.BeginInvoke("MembershipServices_UpdateUser", New Object() {token, user}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndMembershipServices_UpdateUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken)
            ' Same layout as the blocking UpdateUser: the single element of results is the token.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Index 0 here is the token, not a return value.
            token = CType(results(0),AuthenticationToken)
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_ListAllUsers", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_ListAllUsers(ByRef token As AuthenticationToken) As DataSet
            ' Only the token is sent. The reply's DataSet is rebuilt from the response, with
            ' tables and columns defined by the service rather than by this client.
            Dim results() As Object = Me.Invoke("MembershipServices_ListAllUsers", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            ' The caller gets its own DataSet instance; changes to it stay local unless sent back
            ' through another operation.
            Return CType(results(0),DataSet)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_ListAllUsers(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The only data argument is the token, so the argument array has a single element.
            Return Me.BeginInvoke("MembershipServices_ListAllUsers", New Object() {token}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_ListAllUsers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            ' Returns the same {DataSet, token} pair as the blocking form.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_ListAllUsersAlphabetical", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_ListAllUsersAlphabetical(ByRef token As AuthenticationToken, ByVal startCharacter As String, ByVal endCharacter As String) As DataSet
            ' startCharacter and endCharacter are Strings, not Chars. The client neither limits
            ' them to one character nor checks that start sorts before end, so the range is
            ' interpreted entirely by the service.
            Dim results() As Object = Me.Invoke("MembershipServices_ListAllUsersAlphabetical", New Object() {token, startCharacter, endCharacter})
            token = CType(results(1),AuthenticationToken)
            ' An empty range still yields whatever DataSet the service returns; no client-side
            ' filtering happens.
            Return CType(results(0),DataSet)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_ListAllUsersAlphabetical(ByVal token As AuthenticationToken, ByVal startCharacter As String, ByVal endCharacter As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Both bounds are captured in the argument array in the order start, end.
            Return Me.BeginInvoke("MembershipServices_ListAllUsersAlphabetical", New Object() {token, startCharacter, endCharacter}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_ListAllUsersAlphabetical(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            ' Unpacks {DataSet, token} for the alphabetical listing.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_ListAllUsersAlphabeticalCount", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_ListAllUsersAlphabeticalCount(ByRef token As AuthenticationToken) As Integer()
            ' The reply is an Integer array whose length and contents are set by the service. If
            ' results(0) is Nothing, the cast yields Nothing rather than an empty array, so check
            ' for Nothing before indexing.
            Dim results() As Object = Me.Invoke("MembershipServices_ListAllUsersAlphabeticalCount", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            ' The array is passed straight through without copying or length checks.
            Return CType(results(0),Integer())
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_ListAllUsersAlphabeticalCount(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Only the token is sent for the count request.
            Return Me.BeginInvoke("MembershipServices_ListAllUsersAlphabeticalCount", New Object() {token}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_ListAllUsersAlphabeticalCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer()
            ' Pairs with BeginMembershipServices_ListAllUsersAlphabeticalCount. The reply layout
            ' is {Integer(), token}.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Integer())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_GenerateAuthenticationToken", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_GenerateAuthenticationToken(ByRef token As AuthenticationToken, ByVal username As String, ByVal password As String) As AuthenticationToken
            ' This operation returns two tokens: the newly generated one as the return value in
            ' results(0), and the echoed request token in results(1), which overwrites the
            ' caller's token argument. The two can differ, so a caller who wants the new token
            ' must take the return value, not the ByRef argument.
            Dim results() As Object = Me.Invoke("MembershipServices_GenerateAuthenticationToken", New Object() {token, username, password})
            token = CType(results(1),AuthenticationToken)
            ' The generated token is a separate object from the one just written into the caller's
            ' variable.
            Return CType(results(0),AuthenticationToken)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_GenerateAuthenticationToken(ByVal token As AuthenticationToken, ByVal username As String, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The token passed in here goes by value, and the generated token is only available
            ' from EndMembershipServices_GenerateAuthenticationToken.
            Return Me.BeginInvoke("MembershipServices_GenerateAuthenticationToken", New Object() {token, username, password}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_GenerateAuthenticationToken(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As AuthenticationToken
            ' Same two-token layout as the blocking call: the new token at index 0, the echoed
            ' token at index 1.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),AuthenticationToken)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_IsTokenValid", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_IsTokenValid(ByRef token As AuthenticationToken, ByVal tokenID As String) As Boolean
            ' tokenID is a separate String naming the token to check. The AuthenticationToken
            ' passed first is sent and echoed as in every other call, and it is not what gets
            ' validated.
            Dim results() As Object = Me.Invoke("MembershipServices_IsTokenValid", New Object() {token, tokenID})
            token = CType(results(1),AuthenticationToken)
            ' Validity is reported only through this Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_IsTokenValid(ByVal token As AuthenticationToken, ByVal tokenID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Argument order is {token, tokenID}, matching the blocking form.
            Return Me.BeginInvoke("MembershipServices_IsTokenValid", New Object() {token, tokenID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_IsTokenValid(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' EndInvoke rethrows a fault rather than returning False, so an error and an invalid
            ' token are told apart by whether an exception occurs.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_IsThisTokenValid", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_IsThisTokenValid(ByRef token As AuthenticationToken, ByRef t As AuthenticationToken) As Boolean
            ' Both token and t are ByRef, so the reply carries three elements: {Boolean, token,
            ' t}. Index 1 goes to token and index 2 to t, in parameter order; swapping them would
            ' hand each caller variable the other's value.
            Dim results() As Object = Me.Invoke("MembershipServices_IsThisTokenValid", New Object() {token, t})
            token = CType(results(1),AuthenticationToken)
            ' The token being checked is replaced by the service's copy, so after the call t may
            ' hold different field values than the caller sent.
            t = CType(results(2),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_IsThisTokenValid(ByVal token As AuthenticationToken, ByVal t As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Both tokens go in by value. Neither caller variable changes until
            ' EndMembershipServices_IsThisTokenValid copies back indexes 1 and 2.
            Return Me.BeginInvoke("MembershipServices_IsThisTokenValid", New Object() {token, t}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_IsThisTokenValid(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef t As AuthenticationToken) As Boolean
            ' Must receive the IAsyncResult from BeginMembershipServices_IsThisTokenValid, whose
            ' reply has three elements.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' t is updated here as well, mirroring the blocking form's handling of its second
            ' ByRef parameter.
            t = CType(results(2),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_GetToken", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_GetToken(ByRef token As AuthenticationToken, ByVal tokenID As String) As AuthenticationToken
            ' As with GenerateAuthenticationToken, the fetched token is the return value in
            ' results(0), separate from the echoed call token in results(1).
            Dim results() As Object = Me.Invoke("MembershipServices_GetToken", New Object() {token, tokenID})
            token = CType(results(1),AuthenticationToken)
            ' If the service finds no token for tokenID, whatever it sends, possibly Nothing, is
            ' returned unchanged.
            Return CType(results(0),AuthenticationToken)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_GetToken(ByVal token As AuthenticationToken, ByVal tokenID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The lookup key tokenID is sent alongside the by-value call token.
            Return Me.BeginInvoke("MembershipServices_GetToken", New Object() {token, tokenID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_GetToken(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As AuthenticationToken
            ' Unpacks the fetched token from index 0 and the echoed token from index 1.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),AuthenticationToken)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_GetWishListForUserByUsername", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_GetWishListForUserByUsername(ByRef token As AuthenticationToken, ByVal username As String) As DataSet
            ' Fetches wish-list data keyed by username. The reply is {DataSet, token}, with the
            ' DataSet shape defined by the service.
            Dim results() As Object = Me.Invoke("MembershipServices_GetWishListForUserByUsername", New Object() {token, username})
            token = CType(results(1),AuthenticationToken)
            ' The DataSet is a fresh copy built from the response.
            Return CType(results(0),DataSet)
        End Function
        
        '''<remarks/>
        Public Function BeginMembershipServices_GetWishListForUserByUsername(ByVal token As AuthenticationToken, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same {token, username} order as the blocking form.
            Return Me.BeginInvoke("MembershipServices_GetWishListForUserByUsername", New Object() {token, username}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMembershipServices_GetWishListForUserByUsername(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            ' Returns the wish-list DataSet and updates the caller's token.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/MembershipSer"& _ 
            "vices_GetWishListForUser", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.[Wrapped])>  _
        Public Function MembershipServices_GetWishListForUser(ByRef token As AuthenticationToken, ByRef u As UserAccount) As DataSet
            ' u is ByRef, so the service can send back an altered UserAccount. The reply has three
            ' elements, {DataSet, token, u}, unlike the username overload above, which has two.
            Dim results() As Object = Me.Invoke("MembershipServices_GetWishListForUser", New Object() {token, u})
            ' The call token is refreshed first, before the account and the DataSet are unpacked.
            token = CType(results(1),AuthenticationToken)
            ' The caller's u now points to the account deserialized from index 2. Other references
            ' the caller kept to the UserAccount it passed in do not see the service's changes.
            u = CType(results(2),UserAccount)
            ' The wish-list DataSet at index 0 is the return value; its tables are defined by the
            ' service.
            Return CType(results(0),DataSet)
        End Function
        
    End Class
    
End Namespace
