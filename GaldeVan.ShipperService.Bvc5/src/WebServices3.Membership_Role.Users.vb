' Client-side proxy calls to a SOAP web service for role membership: adding one or more users to
' one or more roles, removing a user from one role or from several, and listing the users inside
' or outside a role. Each operation has three shapes, all handled by the base
' SoapHttpClientProtocol: a blocking call through Invoke, a Begin/End pair through BeginInvoke and
' EndInvoke, and an event-based Async call through InvokeAsync. Every call sends an
' AuthenticationToken with its arguments. The response returns a token in the second result slot,
' which the blocking and End methods copy back into the caller's ByRef variable, replacing the
' token the caller passed in. The event-based calls each keep one completion delegate per
' operation, created on first use. Its handler wraps the base class's InvokeCompletedEventArgs in
' an operation-specific args object and raises the matching Completed event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion callback for FindNotInUserId event-based calls. InvokeAsync hands it the finished
    ''' call's InvokeCompletedEventArgs, posted through the synchronization context captured when
    ''' the call started, so a UI-thread caller gets its event back on that thread.
    ''' </summary>
    Private Sub OnMembership_Role_FindNotInUserIdOperationCompleted(ByVal arg As Object)
        ' Membership_Role_FindNotInUserIdCompletedEvent is the hidden field Visual Basic creates
        ' behind the event. It is Nothing while no handler is attached, so the args object is
        ' built only when someone listens.
        If (Not (Me.Membership_Role_FindNotInUserIdCompletedEvent) Is Nothing) Then
            ' The base class passes its InvokeCompletedEventArgs as the Object state, so this cast
            ' matches what InvokeAsync delivers. Any other object reaching this method would throw
            ' InvalidCastException.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results holds the response values in order, return value first and then the token.
            ' Error is non-Nothing when the call failed, Cancelled reports cancellation, and
            ' UserState is the value given to the Async overload. The typed args object exposes
            ' all four to handlers.
            RaiseEvent Membership_Role_FindNotInUserIdCompleted(Me, New Membership_Role_FindNotInUserIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_AddUs"& _ 
        "er", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_AddUser(ByRef token As AuthenticationToken, ByVal userId As String, ByVal roleId As String) As Boolean
        ' Invoke serializes the three values in this array order into the wrapped request element,
        ' so the order must follow the method's parameter order. It blocks until the response
        ' arrives. A server fault surfaces as a SoapException and a transport failure as a
        ' WebException, and in either case the token below is left unchanged.
        Dim results() As Object = Me.Invoke("Membership_Role_AddUser", New Object() {token, userId, roleId})
        ' Because token is ByRef in the signature, the response carries it back as the second
        ' result. Assigning it here replaces the caller's variable, so after the call the caller
        ' holds whatever token the service returned.
        token = CType(results(1),AuthenticationToken)
        ' The first result is the service's Boolean answer. If the response held no value,
        ' results(0) is Nothing and CType turns it into False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_AddUser(ByVal token As AuthenticationToken, ByVal userId As String, ByVal roleId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' token is passed ByVal here because the returned token can only be collected in
        ' EndMembership_Role_AddUser. The method returns at once, and callback runs when the
        ' response is ready, with asyncState available on the IAsyncResult.
        Return Me.BeginInvoke("Membership_Role_AddUser", New Object() {token, userId, roleId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_AddUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke must receive the IAsyncResult returned by the matching Begin call. It blocks
        ' if the response has not arrived yet and rethrows any fault raised during the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' This is the only way the Begin/End pattern hands the service's token back. Skipping End
        ' loses it, and with it any error from the call.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_AddUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal roleId As String)
        ' This overload passes Nothing as userState, so handlers see UserState as Nothing and
        ' cannot tell overlapping AddUser calls apart by that value.
        Me.Membership_Role_AddUserAsync(token, userId, roleId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_AddUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal roleId As String, ByVal userState As Object)
        ' The delegate is created only on first use and stored in a field. Later calls reuse the
        ' same delegate instead of allocating a new one each time.
        If (Me.Membership_Role_AddUserOperationCompleted Is Nothing) Then
            Me.Membership_Role_AddUserOperationCompleted = AddressOf Me.OnMembership_Role_AddUserOperationCompleted
        End If
        ' InvokeAsync starts the request and returns immediately. When the request finishes, the
        ' base class calls the stored delegate. The token argument is ByVal, so any token the
        ' service returns reaches the caller only through the Completed event's results.
        Me.InvokeAsync("Membership_Role_AddUser", New Object() {token, userId, roleId}, Me.Membership_Role_AddUserOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per finished AddUser event-based call, whether it succeeded, failed or was
    ''' cancelled. A failure shows up in the Error property rather than as a thrown exception.
    ''' </summary>
    Private Sub OnMembership_Role_AddUserOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the completion is dropped silently, including any error.
        If (Not (Me.Membership_Role_AddUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers read the Boolean result and the returned token through the typed args
            ' object. They should check Error and Cancelled first, because the results are not
            ' usable when the call failed.
            RaiseEvent Membership_Role_AddUserCompleted(Me, New Membership_Role_AddUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_Remov"& _ 
        "eUser", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_RemoveUser(ByRef token As AuthenticationToken, ByVal userId As String, ByVal roleId As String) As Boolean
        ' Same request shape as Membership_Role_AddUser (token, user id, role id), sent under the
        ' RemoveUser operation name from the SOAP action attribute.
        Dim results() As Object = Me.Invoke("Membership_Role_RemoveUser", New Object() {token, userId, roleId})
        ' The returned token overwrites the caller's variable even when the service answers False.
        ' Only an exception leaves it untouched.
        token = CType(results(1),AuthenticationToken)
        ' False comes back both when the service reports False and when the response had no value,
        ' because CType(Nothing, Boolean) is False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_RemoveUser(ByVal token As AuthenticationToken, ByVal userId As String, ByVal roleId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token goes out ByVal. Collect the returned one with EndMembership_Role_RemoveUser.
        Return Me.BeginInvoke("Membership_Role_RemoveUser", New Object() {token, userId, roleId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_RemoveUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Passing an IAsyncResult from a different operation's Begin call does not match this
        ' call's response.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The returned token goes into the caller's ByRef argument, as in the blocking version.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_RemoveUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal roleId As String)
        ' Defaults userState to Nothing, as in the other parameterless-state overloads.
        Me.Membership_Role_RemoveUserAsync(token, userId, roleId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_RemoveUserAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal roleId As String, ByVal userState As Object)
        ' Created on first use and then shared by every RemoveUser Async call on this instance.
        If (Me.Membership_Role_RemoveUserOperationCompleted Is Nothing) Then
            Me.Membership_Role_RemoveUserOperationCompleted = AddressOf Me.OnMembership_Role_RemoveUserOperationCompleted
        End If
        ' Returns at once. The outcome arrives only through Membership_Role_RemoveUserCompleted.
        Me.InvokeAsync("Membership_Role_RemoveUser", New Object() {token, userId, roleId}, Me.Membership_Role_RemoveUserOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' InvokeAsync calls this method for every RemoveUser Async completion, including failed and
    ''' cancelled ones.
    ''' </summary>
    Private Sub OnMembership_Role_RemoveUserOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_Role_RemoveUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args wrap the raw results, so handlers need not index the object array or
            ' cast it themselves.
            RaiseEvent Membership_Role_RemoveUserCompleted(Me, New Membership_Role_RemoveUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_FindUs"& _ 
        "ersInRole", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_FindUsersInRole(ByRef token As AuthenticationToken, ByVal bvin As String) As UserAccount()
        ' bvin is sent as the operation's second parameter, after the token. No filtering or
        ' checking is done on the client side.
        Dim results() As Object = Me.Invoke("Membership_Role_FindUsersInRole", New Object() {token, bvin})
        ' As in every operation here, the second result is the token echoed back by the service.
        token = CType(results(1),AuthenticationToken)
        ' The first result is cast to a UserAccount array. When the response holds no array, both
        ' results(0) and the return value are Nothing, so callers should check for Nothing before
        ' looping.
        Return CType(results(0),UserAccount())
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_FindUsersInRole(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The request is identical to the blocking call. Only the timing of the response differs.
        Return Me.BeginInvoke("Membership_Role_FindUsersInRole", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_FindUsersInRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token comes back through End, because Begin took it ByVal.
        token = CType(results(1),AuthenticationToken)
        ' As in the blocking call, this may be Nothing when the response carried no array.
        Return CType(results(0),UserAccount())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_FindUsersInRoleAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with a Nothing userState to the four-argument overload, which does the work.
        Me.Membership_Role_FindUsersInRoleAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_FindUsersInRoleAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delegate field is filled once here. Without it, InvokeAsync would have no callback,
        ' and Membership_Role_FindUsersInRoleCompleted would never be raised.
        If (Me.Membership_Role_FindUsersInRoleOperationCompleted Is Nothing) Then
            Me.Membership_Role_FindUsersInRoleOperationCompleted = AddressOf Me.OnMembership_Role_FindUsersInRoleOperationCompleted
        End If
        ' The returned UserAccount array and the token reach handlers through the Completed event,
        ' not through any argument.
        Me.InvokeAsync("Membership_Role_FindUsersInRole", New Object() {token, bvin}, Me.Membership_Role_FindUsersInRoleOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the base class completion into the FindUsersInRole event.
    ''' </summary>
    Private Sub OnMembership_Role_FindUsersInRoleOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_Role_FindUsersInRoleCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers read the user list from the typed args. The list is not usable when Error
            ' is set.
            RaiseEvent Membership_Role_FindUsersInRoleCompleted(Me, New Membership_Role_FindUsersInRoleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_FindUs"& _ 
        "ersNotInRole", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_FindUsersNotInRole(ByRef token As AuthenticationToken, ByVal bvin As String) As UserAccount()
        ' Same argument shape as Membership_Role_FindUsersInRole. Only the operation name sent to
        ' the service differs.
        Dim results() As Object = Me.Invoke("Membership_Role_FindUsersNotInRole", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Nothing is returned when the response holds no array.
        Return CType(results(0),UserAccount())
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_FindUsersNotInRole(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The returned token is available only through EndMembership_Role_FindUsersNotInRole.
        Return Me.BeginInvoke("Membership_Role_FindUsersNotInRole", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_FindUsersNotInRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount()
        ' Blocks until the response arrives and rethrows any fault from the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserAccount())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_FindUsersNotInRoleAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with a Nothing userState.
        Me.Membership_Role_FindUsersNotInRoleAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_FindUsersNotInRoleAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The lazily created delegate is kept for all later FindUsersNotInRole Async calls.
        If (Me.Membership_Role_FindUsersNotInRoleOperationCompleted Is Nothing) Then
            Me.Membership_Role_FindUsersNotInRoleOperationCompleted = AddressOf Me.OnMembership_Role_FindUsersNotInRoleOperationCompleted
        End If
        ' Returns immediately. The result arrives through
        ' Membership_Role_FindUsersNotInRoleCompleted.
        Me.InvokeAsync("Membership_Role_FindUsersNotInRole", New Object() {token, bvin}, Me.Membership_Role_FindUsersNotInRoleOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Called by the base class when a FindUsersNotInRole Async call ends in any way.
    ''' </summary>
    Private Sub OnMembership_Role_FindUsersNotInRoleOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_Role_FindUsersNotInRoleCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState pass through unchanged from the base class args.
            RaiseEvent Membership_Role_FindUsersNotInRoleCompleted(Me, New Membership_Role_FindUsersNotInRoleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_AddUs"& _ 
        "erToRoles", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_AddUserToRoles(ByRef token As AuthenticationToken, ByVal userName As String, ByVal roleId() As String) As Boolean
        ' This operation takes a user name and an array of role ids, where Membership_Role_AddUser
        ' takes a user id and a single role id. The request element names follow these parameter
        ' names, so the two cannot be swapped.
        Dim results() As Object = Me.Invoke("Membership_Role_AddUserToRoles", New Object() {token, userName, roleId})
        ' Holds the returned token even when the Boolean result is False.
        token = CType(results(1),AuthenticationToken)
        ' One Boolean covers the whole array. The client gets no per-role outcome.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_AddUserToRoles(ByVal token As AuthenticationToken, ByVal userName As String, ByVal roleId() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The role id array is serialized when the request is sent, not when this method returns.
        ' Changing the array before the call finishes can therefore change what is sent.
        Return Me.BeginInvoke("Membership_Role_AddUserToRoles", New Object() {token, userName, roleId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_AddUserToRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Must receive the IAsyncResult from BeginMembership_Role_AddUserToRoles.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_AddUserToRolesAsync(ByVal token As AuthenticationToken, ByVal userName As String, ByVal roleId() As String)
        ' Forwards with a Nothing userState.
        Me.Membership_Role_AddUserToRolesAsync(token, userName, roleId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_AddUserToRolesAsync(ByVal token As AuthenticationToken, ByVal userName As String, ByVal roleId() As String, ByVal userState As Object)
        ' Filled once and then reused by every AddUserToRoles Async call.
        If (Me.Membership_Role_AddUserToRolesOperationCompleted Is Nothing) Then
            Me.Membership_Role_AddUserToRolesOperationCompleted = AddressOf Me.OnMembership_Role_AddUserToRolesOperationCompleted
        End If
        ' The same array caution applies as in the Begin form: serialization happens on the
        ' background request, not here.
        Me.InvokeAsync("Membership_Role_AddUserToRoles", New Object() {token, userName, roleId}, Me.Membership_Role_AddUserToRolesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for AddUserToRoles Async calls.
    ''' </summary>
    Private Sub OnMembership_Role_AddUserToRolesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_Role_AddUserToRolesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw results so handlers get the Boolean and the token through typed
            ' properties.
            RaiseEvent Membership_Role_AddUserToRolesCompleted(Me, New Membership_Role_AddUserToRolesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_AddUs"& _ 
        "ersToRole", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_AddUsersToRole(ByRef token As AuthenticationToken, ByVal userNames() As String, ByVal roleId As String) As Boolean
        ' Several user names with one role id, the mirror of Membership_Role_AddUserToRoles.
        Dim results() As Object = Me.Invoke("Membership_Role_AddUsersToRole", New Object() {token, userNames, roleId})
        token = CType(results(1),AuthenticationToken)
        ' A single Boolean for the whole batch. Which names succeeded is not reported.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_AddUsersToRole(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The returned token comes back only through the End method.
        Return Me.BeginInvoke("Membership_Role_AddUsersToRole", New Object() {token, userNames, roleId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_AddUsersToRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any fault raised during the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_AddUsersToRoleAsync(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleId As String)
        ' Forwards with a Nothing userState.
        Me.Membership_Role_AddUsersToRoleAsync(token, userNames, roleId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_AddUsersToRoleAsync(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleId As String, ByVal userState As Object)
        ' Created on first use and kept for later AddUsersToRole Async calls.
        If (Me.Membership_Role_AddUsersToRoleOperationCompleted Is Nothing) Then
            Me.Membership_Role_AddUsersToRoleOperationCompleted = AddressOf Me.OnMembership_Role_AddUsersToRoleOperationCompleted
        End If
        ' Returns immediately. The outcome is reported through
        ' Membership_Role_AddUsersToRoleCompleted.
        Me.InvokeAsync("Membership_Role_AddUsersToRole", New Object() {token, userNames, roleId}, Me.Membership_Role_AddUsersToRoleOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs for every AddUsersToRole Async completion, successful or not.
    ''' </summary>
    Private Sub OnMembership_Role_AddUsersToRoleOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_Role_AddUsersToRoleCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers should check Error before reading the Boolean result.
            RaiseEvent Membership_Role_AddUsersToRoleCompleted(Me, New Membership_Role_AddUsersToRoleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_AddUs"& _ 
        "ersToRoles", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_AddUsersToRoles(ByRef token As AuthenticationToken, ByVal userNames() As String, ByVal roleId() As String) As Boolean
        ' Both arguments are arrays here: user names and role ids go as two separate array
        ' elements in the request.
        Dim results() As Object = Me.Invoke("Membership_Role_AddUsersToRoles", New Object() {token, userNames, roleId})
        token = CType(results(1),AuthenticationToken)
        ' One Boolean answer for the whole set of pairs.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_AddUsersToRoles(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleId() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Both arrays are serialized when the request is sent, after this method has already
        ' returned.
        Return Me.BeginInvoke("Membership_Role_AddUsersToRoles", New Object() {token, userNames, roleId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_AddUsersToRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Must receive the IAsyncResult from the matching Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_AddUsersToRolesAsync(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleId() As String)
        ' Forwards with a Nothing userState.
        Me.Membership_Role_AddUsersToRolesAsync(token, userNames, roleId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_AddUsersToRolesAsync(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleId() As String, ByVal userState As Object)
        ' Filled once and then reused for every AddUsersToRoles Async call.
        If (Me.Membership_Role_AddUsersToRolesOperationCompleted Is Nothing) Then
            Me.Membership_Role_AddUsersToRolesOperationCompleted = AddressOf Me.OnMembership_Role_AddUsersToRolesOperationCompleted
        End If
        ' Returns at once. The result arrives through Membership_Role_AddUsersToRolesCompleted.
        Me.InvokeAsync("Membership_Role_AddUsersToRoles", New Object() {token, userNames, roleId}, Me.Membership_Role_AddUsersToRolesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for AddUsersToRoles Async calls.
    ''' </summary>
    Private Sub OnMembership_Role_AddUsersToRolesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_Role_AddUsersToRolesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the raw results, error, cancellation flag and user state on to handlers.
            RaiseEvent Membership_Role_AddUsersToRolesCompleted(Me, New Membership_Role_AddUsersToRolesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_Remov"& _ 
        "eUserFromRoles", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_RemoveUserFromRoles(ByRef token As AuthenticationToken, ByVal userName As String, ByVal roleId() As String) As Boolean
        ' Takes a user name and an array of role ids, the removal counterpart of
        ' Membership_Role_AddUserToRoles.
        Dim results() As Object = Me.Invoke("Membership_Role_RemoveUserFromRoles", New Object() {token, userName, roleId})
        token = CType(results(1),AuthenticationToken)
        ' One Boolean for the whole array of roles.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_RemoveUserFromRoles(ByVal token As AuthenticationToken, ByVal userName As String, ByVal roleId() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token goes out ByVal. The returned token is collected in
        ' EndMembership_Role_RemoveUserFromRoles.
        Return Me.BeginInvoke("Membership_Role_RemoveUserFromRoles", New Object() {token, userName, roleId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_RemoveUserFromRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the response arrives and rethrows any fault from the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_RemoveUserFromRolesAsync(ByVal token As AuthenticationToken, ByVal userName As String, ByVal roleId() As String)
        ' Forwards with a Nothing userState.
        Me.Membership_Role_RemoveUserFromRolesAsync(token, userName, roleId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_RemoveUserFromRolesAsync(ByVal token As AuthenticationToken, ByVal userName As String, ByVal roleId() As String, ByVal userState As Object)
        ' Created once and then reused by every RemoveUserFromRoles Async call on this instance.
        If (Me.Membership_Role_RemoveUserFromRolesOperationCompleted Is Nothing) Then
            Me.Membership_Role_RemoveUserFromRolesOperationCompleted = AddressOf Me.OnMembership_Role_RemoveUserFromRolesOperationCompleted
        End If
        ' Returns immediately. The outcome is delivered through
        ' Membership_Role_RemoveUserFromRolesCompleted.
        Me.InvokeAsync("Membership_Role_RemoveUserFromRoles", New Object() {token, userName, roleId}, Me.Membership_Role_RemoveUserFromRolesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for RemoveUserFromRoles Async calls.
    ''' </summary>
    Private Sub OnMembership_Role_RemoveUserFromRolesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_Role_RemoveUserFromRolesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers receive the Boolean result and the returned token through the typed args.
            ' Both are usable only when Error is Nothing and Cancelled is False.
            RaiseEvent Membership_Role_RemoveUserFromRolesCompleted(Me, New Membership_Role_RemoveUserFromRolesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
