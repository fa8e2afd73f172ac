' Client-side SOAP calls for role membership and role permission operations on a remote web
' service. Each operation comes as a blocking method plus a Begin/End asynchronous pair built on
' the inherited Invoke, BeginInvoke and EndInvoke. Every call sends an AuthenticationToken first,
' then the operation's arguments in signature order. The reply is an object array: element 0 holds
' the return value and element 1 the token the service sends back, which overwrites the caller's
' ByRef token so the next call carries it. Begin takes the token ByVal, so only the matching End,
' given Begin's IAsyncResult, yields the result and the updated token.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BVC2004Services2
    
    Partial Public Class WebServices2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts removing the given user names from one role without blocking. The argument array
        ''' goes out in the order token, userNames, roleName and must keep that order, because
        ''' BeginInvoke maps it by position onto the parameters of the method whose name is passed
        ''' as the string. callback, if supplied, runs when the reply arrives, and asyncState comes
        ''' back unchanged as the AsyncState of the returned IAsyncResult.
        ''' </summary>
        Public Function BeginSecurityServices_RemoveUsersFromRole(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_RemoveUsersFromRole", New Object() {token, userNames, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginSecurityServices_RemoveUsersFromRole. It waits for the
        ''' reply if it has not arrived yet and rethrows any fault the call raised. Pass the
        ''' IAsyncResult returned by that Begin call, not one from another operation.
        ''' </summary>
        Public Function EndSecurityServices_RemoveUsersFromRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 1 holds the token the service returned. It is assigned before the return, so
            ' the caller's variable is refreshed even when the Boolean result is False.
            token = CType(results(1),AuthenticationToken)
            ' The conversion is explicit, so Option Strict Off has no effect on it. A reply value
            ' that cannot convert to Boolean fails here with InvalidCastException.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The attribute sets the SOAPAction header and the request and response XML namespaces.
        ''' Literal use with Wrapped style places the parameters as child elements of one element
        ''' named after the operation. Invoke finds this attribute by the method name it is given,
        ''' so renaming the method without renaming the string in Invoke and BeginInvoke breaks the
        ''' call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_RemoveUsersFromRoles", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_RemoveUsersFromRoles(ByRef token As AuthenticationToken, ByVal userNames() As String, ByVal roleNames() As String) As Boolean
            ' Blocks until the service replies. A SOAP fault surfaces as a SoapException, and the
            ' assignment below is never reached, so the caller keeps the token it passed in.
            Dim results() As Object = Me.Invoke("SecurityServices_RemoveUsersFromRoles", New Object() {token, userNames, roleNames})
            ' With userNames of 2 entries and roleNames of 3, both arrays travel whole in one
            ' request. Any pairing of users with roles happens on the service, not here.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Uses the same argument order as the blocking SecurityServices_RemoveUsersFromRoles. The
        ''' name string is what selects the attributed method that supplies the SOAP settings, so it
        ''' must match that method exactly.
        ''' </summary>
        Public Function BeginSecurityServices_RemoveUsersFromRoles(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleNames() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_RemoveUsersFromRoles", New Object() {token, userNames, roleNames}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The reply has the same two-slot layout as the blocking call: slot 1 holds the token and
        ''' slot 0 holds the Boolean.
        ''' </summary>
        Public Function EndSecurityServices_RemoveUsersFromRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asks the service which roles one user belongs to. The request carries only the token and
        ''' userName.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_GetRolesForUser", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_GetRolesForUser(ByRef token As AuthenticationToken, ByVal userName As String) As String()
            ' The argument array has two entries here, so the reply still has exactly two slots:
            ' the string array first, then the token.
            Dim results() As Object = Me.Invoke("SecurityServices_GetRolesForUser", New Object() {token, userName})
            token = CType(results(1),AuthenticationToken)
            ' Example: a reply of {String(){"Admin","Sales"}, newToken} gives the caller a
            ' 2-element array, and token becomes newToken. CType passes Nothing through as
            ' Nothing, so if the reply holds no array the caller gets Nothing rather than an empty
            ' array.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' The token is ByVal here because BeginInvoke cannot write back to the caller's variable.
        ''' The refreshed token is delivered only through EndSecurityServices_GetRolesForUser.
        ''' </summary>
        Public Function BeginSecurityServices_GetRolesForUser(ByVal token As AuthenticationToken, ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_GetRolesForUser", New Object() {token, userName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Call this once per Begin call. It blocks until that call finishes and rethrows any
        ''' exception from it.
        ''' </summary>
        Public Function EndSecurityServices_GetRolesForUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Has the same request shape as SecurityServices_GetRolesForUser (token, then userName)
        ''' but names a different operation. Which role names come back is decided by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_GetNonRolesForUser", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_GetNonRolesForUser(ByRef token As AuthenticationToken, ByVal userName As String) As String()
            ' The two role queries are separate round trips, each refreshing the token. Their
            ' results are not cross-checked on the client.
            Dim results() As Object = Me.Invoke("SecurityServices_GetNonRolesForUser", New Object() {token, userName})
            token = CType(results(1),AuthenticationToken)
            ' The same Nothing-versus-empty rule as the other string-array results applies to this
            ' array.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Packs only token and userName. callback and asyncState are not sent to the service; they
        ''' stay on the client for completion handling.
        ''' </summary>
        Public Function BeginSecurityServices_GetNonRolesForUser(ByVal token As AuthenticationToken, ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_GetNonRolesForUser", New Object() {token, userName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The order of slots in the result array is independent of the argument order. Slot 0 is
        ''' always the return value and slot 1 the returned token.
        ''' </summary>
        Public Function EndSecurityServices_GetNonRolesForUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Lists user names for one role. The role is identified only by the roleName string the
        ''' caller passes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_GetUsersInRole", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_GetUsersInRole(ByRef token As AuthenticationToken, ByVal roleName As String) As String()
            ' The roleName string is sent exactly as given. No trimming, case folding or empty
            ' check happens on the client.
            Dim results() As Object = Me.Invoke("SecurityServices_GetUsersInRole", New Object() {token, roleName})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Begin counterpart of SecurityServices_GetUsersInRole, with the same two arguments in the
        ''' same order.
        ''' </summary>
        Public Function BeginSecurityServices_GetUsersInRole(ByVal token As AuthenticationToken, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_GetUsersInRole", New Object() {token, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must be given the IAsyncResult from BeginSecurityServices_GetUsersInRole. Passing one
        ''' from a different Begin method yields that operation's result array instead.
        ''' </summary>
        Public Function EndSecurityServices_GetUsersInRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Has the same request shape as SecurityServices_GetUsersInRole, but the operation name
        ''' asks the service for the other set of users.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_GetUsersNotInRole", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_GetUsersNotInRole(ByRef token As AuthenticationToken, ByVal roleName As String) As String()
            ' Every call in this class shares this pattern. The caller's current token goes out,
            ' and the one in the reply replaces it on the next line.
            Dim results() As Object = Me.Invoke("SecurityServices_GetUsersNotInRole", New Object() {token, roleName})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Starts the GetUsersNotInRole request. The returned IAsyncResult can be waited on or
        ''' polled before End is called.
        ''' </summary>
        Public Function BeginSecurityServices_GetUsersNotInRole(ByVal token As AuthenticationToken, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_GetUsersNotInRole", New Object() {token, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks if the reply has not yet arrived, then unpacks the token and the user-name array
        ''' in the same way as the blocking call.
        ''' </summary>
        Public Function EndSecurityServices_GetUsersNotInRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Returns the permissions attached to one role as RolePermission objects built from the
        ''' reply XML.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_GetRolePermissions", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_GetRolePermissions(ByRef token As AuthenticationToken, ByVal roleName As String) As RolePermission()
            ' The reply elements are deserialized into new RolePermission instances. Editing them
            ' changes nothing on the service until they are sent back through one of the add or
            ' remove calls.
            Dim results() As Object = Me.Invoke("SecurityServices_GetRolePermissions", New Object() {token, roleName})
            token = CType(results(1),AuthenticationToken)
            ' The cast is to an array of RolePermission, so a reply element of another shape fails
            ' here rather than later in the caller.
            Return CType(results(0),RolePermission())
        End Function
        
        ''' <summary>
        ''' Begin counterpart of SecurityServices_GetRolePermissions, taking token and roleName in
        ''' that order.
        ''' </summary>
        Public Function BeginSecurityServices_GetRolePermissions(ByVal token As AuthenticationToken, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_GetRolePermissions", New Object() {token, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the RolePermission array from slot 0 after copying the refreshed token from slot
        ''' 1.
        ''' </summary>
        Public Function EndSecurityServices_GetRolePermissions(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As RolePermission()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),RolePermission())
        End Function
        
        ''' <summary>
        ''' Adds one permission to one role. The Boolean reply is the service's answer, and the
        ''' client does not check it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_AddPermissionToRole", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_AddPermissionToRole(ByRef token As AuthenticationToken, ByVal permission As RolePermission, ByVal roleName As String) As Boolean
            ' The order here is permission then roleName, while the UserHasPermission calls put
            ' userName before permission. Each array must follow its own method's signature, since
            ' entries are matched by position.
            Dim results() As Object = Me.Invoke("SecurityServices_AddPermissionToRole", New Object() {token, permission, roleName})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends the same three values as the blocking call. The permission object is serialized
        ''' when the request is written.
        ''' </summary>
        Public Function BeginSecurityServices_AddPermissionToRole(ByVal token As AuthenticationToken, ByVal permission As RolePermission, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_AddPermissionToRole", New Object() {token, permission, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the Boolean from slot 0. A False result still comes with a refreshed token in
        ''' slot 1.
        ''' </summary>
        Public Function EndSecurityServices_AddPermissionToRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The plural form takes an array of RolePermission for one role, so several permissions go
        ''' in one request instead of one call each.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_AddPermissionsToRole", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_AddPermissionsToRole(ByRef token As AuthenticationToken, ByVal permissions() As RolePermission, ByVal roleName As String) As Boolean
            ' Example: three permissions for role "Sales" make a single request whose permissions
            ' element holds three entries, and one Boolean comes back for the whole batch.
            Dim results() As Object = Me.Invoke("SecurityServices_AddPermissionsToRole", New Object() {token, permissions, roleName})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The permissions array is serialized when the request is written, so changing it after
        ''' this call returns may or may not affect what is sent.
        ''' </summary>
        Public Function BeginSecurityServices_AddPermissionsToRole(ByVal token As AuthenticationToken, ByVal permissions() As RolePermission, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_AddPermissionsToRole", New Object() {token, permissions, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The single Boolean covers the whole batch. The client gets no per-permission outcome.
        ''' </summary>
        Public Function EndSecurityServices_AddPermissionsToRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' One permission goes to several roles: the arguments are a single RolePermission and an
        ''' array of role names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_AddPermissionToRoles", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_AddPermissionToRoles(ByRef token As AuthenticationToken, ByVal permission As RolePermission, ByVal roleNames() As String) As Boolean
            ' The argument order is token, permission, roleNames, matching the declared parameters
            ' of this method.
            Dim results() As Object = Me.Invoke("SecurityServices_AddPermissionToRoles", New Object() {token, permission, roleNames})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin counterpart of SecurityServices_AddPermissionToRoles, with the same argument
        ''' order.
        ''' </summary>
        Public Function BeginSecurityServices_AddPermissionToRoles(ByVal token As AuthenticationToken, ByVal permission As RolePermission, ByVal roleNames() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_AddPermissionToRoles", New Object() {token, permission, roleNames}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call and copies the token back through the ByRef parameter, just as the
        ''' blocking method does.
        ''' </summary>
        Public Function EndSecurityServices_AddPermissionToRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Both sides are arrays here. Two permissions and two role names travel in one message,
        ''' and how they combine is decided by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_AddPermissionsToRoles", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_AddPermissionsToRoles(ByRef token As AuthenticationToken, ByVal permissions() As RolePermission, ByVal roleNames() As String) As Boolean
            ' A fault from the service leaves the caller's token unchanged, because the next line
            ' only runs after Invoke returns.
            Dim results() As Object = Me.Invoke("SecurityServices_AddPermissionsToRoles", New Object() {token, permissions, roleNames})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin counterpart of SecurityServices_AddPermissionsToRoles, sending both arrays as
        ''' given.
        ''' </summary>
        Public Function BeginSecurityServices_AddPermissionsToRoles(ByVal token As AuthenticationToken, ByVal permissions() As RolePermission, ByVal roleNames() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_AddPermissionsToRoles", New Object() {token, permissions, roleNames}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The returned token is taken from slot 1, and the Boolean outcome for the batch from slot
        ''' 0.
        ''' </summary>
        Public Function EndSecurityServices_AddPermissionsToRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Mirrors SecurityServices_AddPermissionToRole with the same argument order, but names the
        ''' removal operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_RemovePermissionFromRole", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_RemovePermissionFromRole(ByRef token As AuthenticationToken, ByVal permission As RolePermission, ByVal roleName As String) As Boolean
            ' The RolePermission sent here is matched on the service by whatever fields it
            ' serializes. The client does not look it up first.
            Dim results() As Object = Me.Invoke("SecurityServices_RemovePermissionFromRole", New Object() {token, permission, roleName})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin counterpart of SecurityServices_RemovePermissionFromRole.
        ''' </summary>
        Public Function BeginSecurityServices_RemovePermissionFromRole(ByVal token As AuthenticationToken, ByVal permission As RolePermission, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_RemovePermissionFromRole", New Object() {token, permission, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the removal result and the refreshed token.
        ''' </summary>
        Public Function EndSecurityServices_RemovePermissionFromRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Removes several permissions from one role in a single request, with the same shape as
        ''' SecurityServices_AddPermissionsToRole.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_RemovePermissionsFromRole", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_RemovePermissionsFromRole(ByRef token As AuthenticationToken, ByVal permissions() As RolePermission, ByVal roleName As String) As Boolean
            ' One Boolean comes back for the whole array of permissions sent.
            Dim results() As Object = Me.Invoke("SecurityServices_RemovePermissionsFromRole", New Object() {token, permissions, roleName})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin counterpart of SecurityServices_RemovePermissionsFromRole, with the same three
        ''' arguments in the same order.
        ''' </summary>
        Public Function BeginSecurityServices_RemovePermissionsFromRole(ByVal token As AuthenticationToken, ByVal permissions() As RolePermission, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_RemovePermissionsFromRole", New Object() {token, permissions, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Waits for and unpacks the batch removal reply.
        ''' </summary>
        Public Function EndSecurityServices_RemovePermissionsFromRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Removes one permission from each named role, with the same shape as
        ''' SecurityServices_AddPermissionToRoles.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_RemovePermissionFromRoles", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_RemovePermissionFromRoles(ByRef token As AuthenticationToken, ByVal permission As RolePermission, ByVal roleNames() As String) As Boolean
            ' The roleNames array is sent as a whole. No client-side loop runs per role.
            Dim results() As Object = Me.Invoke("SecurityServices_RemovePermissionFromRoles", New Object() {token, permission, roleNames})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin counterpart of SecurityServices_RemovePermissionFromRoles.
        ''' </summary>
        Public Function BeginSecurityServices_RemovePermissionFromRoles(ByVal token As AuthenticationToken, ByVal permission As RolePermission, ByVal roleNames() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_RemovePermissionFromRoles", New Object() {token, permission, roleNames}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The token comes from slot 1 and the Boolean from slot 0, in the same way as the blocking
        ''' call.
        ''' </summary>
        Public Function EndSecurityServices_RemovePermissionFromRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The array-by-array removal counterpart of SecurityServices_AddPermissionsToRoles.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_RemovePermissionsFromRoles", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_RemovePermissionsFromRoles(ByRef token As AuthenticationToken, ByVal permissions() As RolePermission, ByVal roleNames() As String) As Boolean
            ' Example: 2 permissions and 4 role names give one request and one Boolean back, with
            ' the token refreshed once.
            Dim results() As Object = Me.Invoke("SecurityServices_RemovePermissionsFromRoles", New Object() {token, permissions, roleNames})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin counterpart of SecurityServices_RemovePermissionsFromRoles.
        ''' </summary>
        Public Function BeginSecurityServices_RemovePermissionsFromRoles(ByVal token As AuthenticationToken, ByVal permissions() As RolePermission, ByVal roleNames() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_RemovePermissionsFromRoles", New Object() {token, permissions, roleNames}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the batch removal and hands back its single Boolean.
        ''' </summary>
        Public Function EndSecurityServices_RemovePermissionsFromRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asks whether one user holds one permission. Only the service's Boolean answers this;
        ''' nothing is computed from cached roles on the client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_UserHasPermission", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_UserHasPermission(ByRef token As AuthenticationToken, ByVal userName As String, ByVal permission As RolePermission) As Boolean
            ' The order here is userName before permission, which differs from the role-permission
            ' calls above.
            Dim results() As Object = Me.Invoke("SecurityServices_UserHasPermission", New Object() {token, userName, permission})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin counterpart of SecurityServices_UserHasPermission, taking userName before
        ''' permission.
        ''' </summary>
        Public Function BeginSecurityServices_UserHasPermission(ByVal token As AuthenticationToken, ByVal userName As String, ByVal permission As RolePermission, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_UserHasPermission", New Object() {token, userName, permission}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the service's answer for the single permission, with the token refreshed through
        ''' the ByRef parameter.
        ''' </summary>
        Public Function EndSecurityServices_UserHasPermission(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends a whole array of permissions for one user. The single Boolean reply stands for
        ''' whatever combined check the service performs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/SecurityServ"& _ 
            "ices_UserHasPermissions", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_UserHasPermissions(ByRef token As AuthenticationToken, ByVal userName As String, ByVal permissions() As RolePermission) As Boolean
            ' Example: passing 3 permissions sends one request with three entries, and results(0)
            ' gives one Boolean, not three.
            Dim results() As Object = Me.Invoke("SecurityServices_UserHasPermissions", New Object() {token, userName, permissions})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin counterpart of SecurityServices_UserHasPermissions, with arguments in the order
        ''' token, userName, permissions.
        ''' </summary>
        Public Function BeginSecurityServices_UserHasPermissions(ByVal token As AuthenticationToken, ByVal userName As String, ByVal permissions() As RolePermission, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_UserHasPermissions", New Object() {token, userName, permissions}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the check started by BeginSecurityServices_UserHasPermissions and copies the
        ''' returned token into the caller's variable.
        ''' </summary>
        Public Function EndSecurityServices_UserHasPermissions(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' A reply value that cannot convert to Boolean raises InvalidCastException here, after
            ' the token has already been updated.
            Return CType(results(0),Boolean)
        End Function
        
    End Class
    
End Namespace
