' Client-side SOAP proxy operations that change role membership and role permissions on a remote
' web service. Each call sends an authentication token plus user, role or permission identifiers
' and gets back a Boolean outcome. Every operation shares one wire format across three calling
' styles: a blocking call through Invoke, a Begin/End pair over IAsyncResult, and an event-based
' Async method whose private completion handler raises a matching Completed event. The token
' travels both ways, and the blocking and End methods overwrite the caller's token with the one
' the server returns, so callers should keep using the returned token. The event-based style
' creates one completion delegate per operation on first use and reuses it afterwards.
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
    ''' The SOAP action and both namespaces must match the service description exactly. With Literal
    ''' use and Wrapped style, the three arguments go as child elements of one element named after
    ''' the operation, and the reply wraps the Boolean result and the echoed token in one element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_Remo"& _ 
        "veUsersFromRole", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_RemoveUsersFromRole(ByRef token As AuthenticationToken, ByVal userNames() As String, ByVal roleId As String) As Boolean
        ' Invoke finds this method's SOAP metadata through the name string, so the string must
        ' equal the method's own name. The argument array must keep the parameter order token,
        ' userNames, roleId, because the serializer maps it by position. A server fault is thrown
        ' from here, so the caller's token is left untouched.
        Dim results() As Object = Me.Invoke("Membership_Role_RemoveUsersFromRole", New Object() {token, userNames, roleId})
        ' The reply array holds the return value first and then each ByRef parameter in order, so
        ' index 1 is the token the server sent back. Example: a reply of {True, t2} leaves the
        ' caller's variable holding t2, and the method returns True.
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the operation's own result, unboxed to Boolean.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Sends the same request without blocking. The token is taken ByVal because nothing can be
    ''' written back until the matching End method receives the IAsyncResult returned here.
    ''' </summary>
    Public Function BeginMembership_Role_RemoveUsersFromRole(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The callback runs when the reply arrives, and asyncState comes back unchanged on the
        ' IAsyncResult.
        Return Me.BeginInvoke("Membership_Role_RemoveUsersFromRole", New Object() {token, userNames, roleId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must receive the IAsyncResult from the matching Begin call. EndInvoke blocks until the reply
    ''' is in, rethrows any failure of the call, and returns the same two-element array the blocking
    ''' method unpacks.
    ''' </summary>
    Public Function EndMembership_Role_RemoveUsersFromRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token is refreshed here and not in Begin, so a caller that never calls End keeps the
        ' token it sent.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes no user state, so a completion handler cannot tell apart two overlapping calls made
    ''' through this overload.
    ''' </summary>
    Public Overloads Sub Membership_Role_RemoveUsersFromRoleAsync(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleId As String)
        Me.Membership_Role_RemoveUsersFromRoleAsync(token, userNames, roleId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Results arrive through the Membership_Role_RemoveUsersFromRoleCompleted event instead of a
    ''' return value, and no variable of the caller receives the returned token.
    ''' </summary>
    Public Overloads Sub Membership_Role_RemoveUsersFromRoleAsync(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleId As String, ByVal userState As Object)
        ' The delegate is built on the first call and cached in a field, so later calls of this
        ' operation reuse the same completion callback.
        If (Me.Membership_Role_RemoveUsersFromRoleOperationCompleted Is Nothing) Then
            Me.Membership_Role_RemoveUsersFromRoleOperationCompleted = AddressOf Me.OnMembership_Role_RemoveUsersFromRoleOperationCompleted
        End If
        ' userState is carried through to the completion event, which lets a handler match a
        ' result to the call that started it.
        Me.InvokeAsync("Membership_Role_RemoveUsersFromRole", New Object() {token, userNames, roleId}, Me.Membership_Role_RemoveUsersFromRoleOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when InvokeAsync finishes. It receives an InvokeCompletedEventArgs boxed as Object and
    ''' rewraps it in this operation's own event-args type.
    ''' </summary>
    Private Sub OnMembership_Role_RemoveUsersFromRoleOperationCompleted(ByVal arg As Object)
        ' The event's hidden backing field is Nothing when no handler is attached. In that case no
        ' event args are built and the outcome, including any error, goes unobserved.
        If (Not (Me.Membership_Role_RemoveUsersFromRoleCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results carries the same {Boolean, token} array the blocking call unpacks, so a
            ' handler reads the refreshed token from there. Error, Cancelled and UserState are
            ' passed on as they came.
            RaiseEvent Membership_Role_RemoveUsersFromRoleCompleted(Me, New Membership_Role_RemoveUsersFromRoleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same binding as the single-role removal, but roleId is an array here, so one request names
    ''' several roles at once.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_Remo"& _ 
        "veUsersFromRoles", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_RemoveUsersFromRoles(ByRef token As AuthenticationToken, ByVal userNames() As String, ByVal roleId() As String) As Boolean
        ' All user names and all role identifiers travel in one request, and the reply is a single
        ' Boolean for the whole call, not one per user or role.
        Dim results() As Object = Me.Invoke("Membership_Role_RemoveUsersFromRoles", New Object() {token, userNames, roleId})
        ' As in the other operations, position 1 of the reply is the token, and it replaces the
        ' caller's variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The arrays are passed by reference into the argument array, so changing them before the
    ''' request is serialized would change what gets sent.
    ''' </summary>
    Public Function BeginMembership_Role_RemoveUsersFromRoles(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleId() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_Role_RemoveUsersFromRoles", New Object() {token, userNames, roleId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Call only with the IAsyncResult from BeginMembership_Role_RemoveUsersFromRoles. A failed
    ''' call throws here before the token is assigned.
    ''' </summary>
    Public Function EndMembership_Role_RemoveUsersFromRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Shorthand for the four-argument form with Nothing as user state.
    ''' </summary>
    Public Overloads Sub Membership_Role_RemoveUsersFromRolesAsync(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleId() As String)
        Me.Membership_Role_RemoveUsersFromRolesAsync(token, userNames, roleId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Follows the same lazy delegate setup as the other Async methods. Each operation keeps its
    ''' own cached callback field, so completions never cross between operations.
    ''' </summary>
    Public Overloads Sub Membership_Role_RemoveUsersFromRolesAsync(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleId() As String, ByVal userState As Object)
        If (Me.Membership_Role_RemoveUsersFromRolesOperationCompleted Is Nothing) Then
            Me.Membership_Role_RemoveUsersFromRolesOperationCompleted = AddressOf Me.OnMembership_Role_RemoveUsersFromRolesOperationCompleted
        End If
        ' The operation name string selects both the SOAP metadata and the Completed event raised
        ' later, so it must match this operation's method name.
        Me.InvokeAsync("Membership_Role_RemoveUsersFromRoles", New Object() {token, userNames, roleId}, Me.Membership_Role_RemoveUsersFromRolesOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_Role_RemoveUsersFromRolesOperationCompleted(ByVal arg As Object)
        ' Skips all work when nothing subscribes to Membership_Role_RemoveUsersFromRolesCompleted.
        If (Not (Me.Membership_Role_RemoveUsersFromRolesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_Role_RemoveUsersFromRolesCompleted(Me, New Membership_Role_RemoveUsersFromRolesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Grants permissions to one role. The argument order is token, roleId, permissionIds, which is
    ''' the reverse of the user-removal operations, and the serializer depends on it.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_AddPe"& _ 
        "rmissionsToRole", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_AddPermissionsToRole(ByRef token As AuthenticationToken, ByVal roleId As String, ByVal permissionIds() As String) As Boolean
        ' The object array follows the method's parameter order, not the order of the operation
        ' name's words; swapping roleId and permissionIds would serialize them under the wrong
        ' elements.
        Dim results() As Object = Me.Invoke("Membership_Role_AddPermissionsToRole", New Object() {token, roleId, permissionIds})
        ' Even when the result is False, a completed reply still supplies a token, and it replaces
        ' the caller's.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The Begin form cannot hand back a token; only EndMembership_Role_AddPermissionsToRole can.
    ''' </summary>
    Public Function BeginMembership_Role_AddPermissionsToRole(ByVal token As AuthenticationToken, ByVal roleId As String, ByVal permissionIds() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_Role_AddPermissionsToRole", New Object() {token, roleId, permissionIds}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks index 0 as the Boolean and index 1 as the token, the same as the blocking form.
    ''' </summary>
    Public Function EndMembership_Role_AddPermissionsToRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Membership_Role_AddPermissionsToRoleAsync(ByVal token As AuthenticationToken, ByVal roleId As String, ByVal permissionIds() As String)
        Me.Membership_Role_AddPermissionsToRoleAsync(token, roleId, permissionIds, Nothing)
    End Sub
    
    ''' <summary>
    ''' The first call wires OnMembership_Role_AddPermissionsToRoleOperationCompleted as the
    ''' callback, and later calls find the field already set.
    ''' </summary>
    Public Overloads Sub Membership_Role_AddPermissionsToRoleAsync(ByVal token As AuthenticationToken, ByVal roleId As String, ByVal permissionIds() As String, ByVal userState As Object)
        If (Me.Membership_Role_AddPermissionsToRoleOperationCompleted Is Nothing) Then
            Me.Membership_Role_AddPermissionsToRoleOperationCompleted = AddressOf Me.OnMembership_Role_AddPermissionsToRoleOperationCompleted
        End If
        ' InvokeAsync returns at once. The outcome reaches the Completed event through the cached
        ' callback, together with userState.
        Me.InvokeAsync("Membership_Role_AddPermissionsToRole", New Object() {token, roleId, permissionIds}, Me.Membership_Role_AddPermissionsToRoleOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_Role_AddPermissionsToRoleOperationCompleted(ByVal arg As Object)
        ' No event args are created when no handler is attached.
        If (Not (Me.Membership_Role_AddPermissionsToRoleCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_Role_AddPermissionsToRoleCompleted(Me, New Membership_Role_AddPermissionsToRoleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Grants one permission to several roles: roleIds is an array and permissionId is a single
    ''' string.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_AddPe"& _ 
        "rmissionToRoles", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_AddPermissionToRoles(ByRef token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionId As String) As Boolean
        ' One request carries every role identifier, and the single Boolean reply covers them all.
        Dim results() As Object = Me.Invoke("Membership_Role_AddPermissionToRoles", New Object() {token, roleIds, permissionId})
        ' The token comes back at index 1 and replaces the caller's.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Argument order token, roleIds, permissionId is kept, so Begin and the blocking form produce
    ''' the same request body.
    ''' </summary>
    Public Function BeginMembership_Role_AddPermissionToRoles(ByVal token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_Role_AddPermissionToRoles", New Object() {token, roleIds, permissionId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must be paired with the IAsyncResult from BeginMembership_Role_AddPermissionToRoles.
    ''' </summary>
    Public Function EndMembership_Role_AddPermissionToRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Membership_Role_AddPermissionToRolesAsync(ByVal token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionId As String)
        Me.Membership_Role_AddPermissionToRolesAsync(token, roleIds, permissionId, Nothing)
    End Sub
    
    ''' <summary>
    ''' The cached delegate field is specific to this operation.
    ''' </summary>
    Public Overloads Sub Membership_Role_AddPermissionToRolesAsync(ByVal token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionId As String, ByVal userState As Object)
        If (Me.Membership_Role_AddPermissionToRolesOperationCompleted Is Nothing) Then
            Me.Membership_Role_AddPermissionToRolesOperationCompleted = AddressOf Me.OnMembership_Role_AddPermissionToRolesOperationCompleted
        End If
        ' The name string must match Membership_Role_AddPermissionToRoles, which differs from
        ' Membership_Role_AddPermissionsToRoles by one letter. A mismatch would select the other
        ' operation's metadata.
        Me.InvokeAsync("Membership_Role_AddPermissionToRoles", New Object() {token, roleIds, permissionId}, Me.Membership_Role_AddPermissionToRolesOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_Role_AddPermissionToRolesOperationCompleted(ByVal arg As Object)
        ' Returns silently when no handler is attached.
        If (Not (Me.Membership_Role_AddPermissionToRolesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_Role_AddPermissionToRolesCompleted(Me, New Membership_Role_AddPermissionToRolesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The many-to-many grant: both roleIds and permissionIds are arrays and go out in a single
    ''' request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_AddPe"& _ 
        "rmissionsToRoles", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_AddPermissionsToRoles(ByRef token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionIds() As String) As Boolean
        ' One Boolean comes back for the whole set of role and permission pairs named in the
        ' request.
        Dim results() As Object = Me.Invoke("Membership_Role_AddPermissionsToRoles", New Object() {token, roleIds, permissionIds})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Same request body as the blocking call. Only the delivery of the reply differs.
    ''' </summary>
    Public Function BeginMembership_Role_AddPermissionsToRoles(ByVal token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionIds() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_Role_AddPermissionsToRoles", New Object() {token, roleIds, permissionIds}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Blocks until the reply arrives when called before completion, then refreshes the caller's
    ''' token from index 1.
    ''' </summary>
    Public Function EndMembership_Role_AddPermissionsToRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Membership_Role_AddPermissionsToRolesAsync(ByVal token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionIds() As String)
        Me.Membership_Role_AddPermissionsToRolesAsync(token, roleIds, permissionIds, Nothing)
    End Sub
    
    ''' <summary>
    ''' The delegate is created once and reused for every later call of this operation.
    ''' </summary>
    Public Overloads Sub Membership_Role_AddPermissionsToRolesAsync(ByVal token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionIds() As String, ByVal userState As Object)
        If (Me.Membership_Role_AddPermissionsToRolesOperationCompleted Is Nothing) Then
            Me.Membership_Role_AddPermissionsToRolesOperationCompleted = AddressOf Me.OnMembership_Role_AddPermissionsToRolesOperationCompleted
        End If
        ' userState is carried through so handlers can tell concurrent grants apart.
        Me.InvokeAsync("Membership_Role_AddPermissionsToRoles", New Object() {token, roleIds, permissionIds}, Me.Membership_Role_AddPermissionsToRolesOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_Role_AddPermissionsToRolesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_Role_AddPermissionsToRolesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_Role_AddPermissionsToRolesCompleted(Me, New Membership_Role_AddPermissionsToRolesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Removes several permissions from one role, with the same argument order as the matching
    ''' grant: token, roleId, permissionIds.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_Remov"& _ 
        "ePermissionsFromRole", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_RemovePermissionsFromRole(ByRef token As AuthenticationToken, ByVal roleId As String, ByVal permissionIds() As String) As Boolean
        ' A fault from the server is thrown here, so the caller's token stays unchanged when the
        ' call fails.
        Dim results() As Object = Me.Invoke("Membership_Role_RemovePermissionsFromRole", New Object() {token, roleId, permissionIds})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginMembership_Role_RemovePermissionsFromRole(ByVal token As AuthenticationToken, ByVal roleId As String, ByVal permissionIds() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_Role_RemovePermissionsFromRole", New Object() {token, roleId, permissionIds}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Index 0 is the Boolean outcome and index 1 the refreshed token.
    ''' </summary>
    Public Function EndMembership_Role_RemovePermissionsFromRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Membership_Role_RemovePermissionsFromRoleAsync(ByVal token As AuthenticationToken, ByVal roleId As String, ByVal permissionIds() As String)
        Me.Membership_Role_RemovePermissionsFromRoleAsync(token, roleId, permissionIds, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily wires OnMembership_Role_RemovePermissionsFromRoleOperationCompleted as the completion
    ''' callback.
    ''' </summary>
    Public Overloads Sub Membership_Role_RemovePermissionsFromRoleAsync(ByVal token As AuthenticationToken, ByVal roleId As String, ByVal permissionIds() As String, ByVal userState As Object)
        If (Me.Membership_Role_RemovePermissionsFromRoleOperationCompleted Is Nothing) Then
            Me.Membership_Role_RemovePermissionsFromRoleOperationCompleted = AddressOf Me.OnMembership_Role_RemovePermissionsFromRoleOperationCompleted
        End If
        Me.InvokeAsync("Membership_Role_RemovePermissionsFromRole", New Object() {token, roleId, permissionIds}, Me.Membership_Role_RemovePermissionsFromRoleOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_Role_RemovePermissionsFromRoleOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the completion, including any error, is not reported.
        If (Not (Me.Membership_Role_RemovePermissionsFromRoleCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_Role_RemovePermissionsFromRoleCompleted(Me, New Membership_Role_RemovePermissionsFromRoleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Removes one permission from several roles, mirroring Membership_Role_AddPermissionToRoles.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_Remov"& _ 
        "ePermissionFromRoles", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_RemovePermissionFromRoles(ByRef token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionId As String) As Boolean
        ' The name differs from Membership_Role_RemovePermissionsFromRoles by one letter, and the
        ' parameter types must match this operation's.
        Dim results() As Object = Me.Invoke("Membership_Role_RemovePermissionFromRoles", New Object() {token, roleIds, permissionId})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginMembership_Role_RemovePermissionFromRoles(ByVal token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_Role_RemovePermissionFromRoles", New Object() {token, roleIds, permissionId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pair only with the IAsyncResult from BeginMembership_Role_RemovePermissionFromRoles.
    ''' </summary>
    Public Function EndMembership_Role_RemovePermissionFromRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Membership_Role_RemovePermissionFromRolesAsync(ByVal token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionId As String)
        Me.Membership_Role_RemovePermissionFromRolesAsync(token, roleIds, permissionId, Nothing)
    End Sub
    
    Public Overloads Sub Membership_Role_RemovePermissionFromRolesAsync(ByVal token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionId As String, ByVal userState As Object)
        If (Me.Membership_Role_RemovePermissionFromRolesOperationCompleted Is Nothing) Then
            Me.Membership_Role_RemovePermissionFromRolesOperationCompleted = AddressOf Me.OnMembership_Role_RemovePermissionFromRolesOperationCompleted
        End If
        ' Both the SOAP metadata lookup and the completion routing depend on this exact name
        ' string.
        Me.InvokeAsync("Membership_Role_RemovePermissionFromRoles", New Object() {token, roleIds, permissionId}, Me.Membership_Role_RemovePermissionFromRolesOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_Role_RemovePermissionFromRolesOperationCompleted(ByVal arg As Object)
        ' Builds event args only when a handler is attached.
        If (Not (Me.Membership_Role_RemovePermissionFromRolesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_Role_RemovePermissionFromRolesCompleted(Me, New Membership_Role_RemovePermissionFromRolesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The many-to-many removal, mirroring Membership_Role_AddPermissionsToRoles with both
    ''' arguments as arrays.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_Remov"& _ 
        "ePermissionsFromRoles", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_RemovePermissionsFromRoles(ByRef token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionIds() As String) As Boolean
        ' A single request covers every role and permission named, and one Boolean comes back.
        Dim results() As Object = Me.Invoke("Membership_Role_RemovePermissionsFromRoles", New Object() {token, roleIds, permissionIds})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginMembership_Role_RemovePermissionsFromRoles(ByVal token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionIds() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_Role_RemovePermissionsFromRoles", New Object() {token, roleIds, permissionIds}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Call with the IAsyncResult from BeginMembership_Role_RemovePermissionsFromRoles. The token
    ''' at index 1 replaces the caller's.
    ''' </summary>
    Public Function EndMembership_Role_RemovePermissionsFromRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as user state, so a completion handler cannot tell apart two overlapping
    ''' calls of this operation made through this overload.
    ''' </summary>
    Public Overloads Sub Membership_Role_RemovePermissionsFromRolesAsync(ByVal token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionIds() As String)
        Me.Membership_Role_RemovePermissionsFromRolesAsync(token, roleIds, permissionIds, Nothing)
    End Sub
    
End Class
