' Exposes the role-permission operations of a SOAP web service as client calls on a partial class
' derived from SoapHttpClientProtocol. Each operation comes in up to three shapes that share one
' operation name string. There is a blocking call through Invoke, a Begin/End pair through
' BeginInvoke and EndInvoke, and an event-based pair through InvokeAsync, whose private handler
' wraps InvokeCompletedEventArgs and raises a matching Completed event. Every call sends an
' AuthenticationToken as its first argument, and the blocking and End forms copy the token
' returned by the service back into the caller's variable, so later calls carry the refreshed one.
' Option Strict Off permits implicit narrowing, but each result here is converted with an explicit
' CType.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_RemovePermissionsFromRolesAsync(ByVal token As AuthenticationToken, ByVal roleIds() As String, ByVal permissionIds() As String, ByVal userState As Object)
        ' The completion delegate is created on the first asynchronous call and kept in its field.
        ' Later calls reuse that one delegate instead of building a new one each time, and it
        ' routes every finished call to the private handler below.
        If (Me.Membership_Role_RemovePermissionsFromRolesOperationCompleted Is Nothing) Then
            Me.Membership_Role_RemovePermissionsFromRolesOperationCompleted = AddressOf Me.OnMembership_Role_RemovePermissionsFromRolesOperationCompleted
        End If
        ' The argument array must follow the web method's parameter order: token, roleIds,
        ' permissionIds. The call returns at once. userState comes back in the event args, so a
        ' caller with several calls in flight can tell the completions apart or cancel one through
        ' CancelAsync.
        Me.InvokeAsync("Membership_Role_RemovePermissionsFromRoles", New Object() {token, roleIds, permissionIds}, Me.Membership_Role_RemovePermissionsFromRolesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the asynchronous call finishes. The base class posts it through the
    ''' synchronization context captured when InvokeAsync was called, so subscribers in a UI context
    ''' run on that context's thread rather than on a worker thread.
    ''' </summary>
    Private Sub OnMembership_Role_RemovePermissionsFromRolesOperationCompleted(ByVal arg As Object)
        ' Tests the event's backing delegate. With no subscribers, no event args are built and the
        ' outcome, including any error, is dropped.
        If (Not (Me.Membership_Role_RemovePermissionsFromRolesCompletedEvent) Is Nothing) Then
            ' The base class hands over InvokeCompletedEventArgs as a plain Object. Its Error
            ' property carries a SOAP fault or transport failure, which the asynchronous path
            ' reports here instead of throwing.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes results, error, cancellation flag and caller state on unchanged. Subscribers
            ' should check Error and Cancelled before using the results.
            RaiseEvent Membership_Role_RemovePermissionsFromRolesCompleted(Me, New Membership_Role_RemovePermissionsFromRolesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_" & _
        "RolePermission_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_RolePermission_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As RolePermission
        ' Invoke serializes the arguments into a wrapped, literal SOAP request named by the
        ' attribute above and blocks until the response arrives. It throws on a server fault, so
        ' the two assignments below are skipped and the caller's token keeps its old value when
        ' the call fails.
        Dim results() As Object = Me.Invoke("Membership_RolePermission_FindByBvin", New Object() {token, bvin})
        ' Invoke returns the method's return value at index 0, followed by its ByRef parameters in
        ' declaration order. Index 1 is therefore the token echoed by the service, and it replaces
        ' the caller's token.
        token = CType(results(1),AuthenticationToken)
        ' CType passes a Nothing result through unchanged. If the response carries no
        ' RolePermission, the caller receives Nothing rather than an exception.
        Return CType(results(0),RolePermission)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_RolePermission_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin form takes the token ByVal because it cannot write back before the call ends.
        ' The refreshed token is delivered only by the matching End call, which must be given the
        ' IAsyncResult returned here.
        Return Me.BeginInvoke("Membership_RolePermission_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_RolePermission_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As RolePermission
        ' EndInvoke waits for the call started by BeginInvoke if it has not finished yet, and
        ' rethrows any fault from it. Call it once for each IAsyncResult.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same layout as the blocking call: index 1 holds the token returned by the service, and
        ' index 0 holds the found record.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),RolePermission)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' This overload passes Nothing as userState. Without a state object, completions of
        ' concurrent FindByBvin calls cannot be told apart in the Completed handler.
        Me.Membership_RolePermission_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Binds the completion delegate on first use only, the same lazy step every asynchronous
        ' operation in this class repeats with its own field.
        If (Me.Membership_RolePermission_FindByBvinOperationCompleted Is Nothing) Then
            Me.Membership_RolePermission_FindByBvinOperationCompleted = AddressOf Me.OnMembership_RolePermission_FindByBvinOperationCompleted
        End If
        ' Only the token and bvin are sent. Because this method returns before the response
        ' arrives, the refreshed token can reach the caller only through the event args' results,
        ' not through a ByRef parameter.
        Me.InvokeAsync("Membership_RolePermission_FindByBvin", New Object() {token, bvin}, Me.Membership_RolePermission_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for FindByBvin. It is reached only through the delegate bound above,
    ''' never called directly.
    ''' </summary>
    Private Sub OnMembership_RolePermission_FindByBvinOperationCompleted(ByVal arg As Object)
        ' With no handler attached to FindByBvinCompleted, the looked-up record and any error are
        ' discarded.
        If (Not (Me.Membership_RolePermission_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A fresh args object is built for each completion, so a handler may keep it after
            ' returning.
            RaiseEvent Membership_RolePermission_FindByBvinCompleted(Me, New Membership_RolePermission_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_" & _
        "RolePermission_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_RolePermission_Insert(ByRef token As AuthenticationToken, ByVal r As RolePermission) As Boolean
        ' Reports whether the service accepted the insert of r. Only the Boolean and the token are
        ' read from the response, so r on the client is not updated with anything the server
        ' assigns to it.
        Dim results() As Object = Me.Invoke("Membership_RolePermission_Insert", New Object() {token, r})
        token = CType(results(1),AuthenticationToken)
        ' CType(Nothing, Boolean) yields False, so a missing return value reads as a failed
        ' insert.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_RolePermission_Insert(ByVal token As AuthenticationToken, ByVal r As RolePermission, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The record r is serialized when the request is built. Changing r after this call does
        ' not alter what is sent.
        Return Me.BeginInvoke("Membership_RolePermission_Insert", New Object() {token, r}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_RolePermission_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Any fault raised by the insert surfaces here, not in
        ' BeginMembership_RolePermission_InsertAsync's caller.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The same Boolean conversion as the blocking form applies, so Nothing also becomes False
        ' here.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_InsertAsync(ByVal token As AuthenticationToken, ByVal r As RolePermission)
        ' Delegates to the three-argument overload with no caller state.
        Me.Membership_RolePermission_InsertAsync(token, r, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_InsertAsync(ByVal token As AuthenticationToken, ByVal r As RolePermission, ByVal userState As Object)
        If (Me.Membership_RolePermission_InsertOperationCompleted Is Nothing) Then
            Me.Membership_RolePermission_InsertOperationCompleted = AddressOf Me.OnMembership_RolePermission_InsertOperationCompleted
        End If
        ' Insert results arrive through InsertCompleted. The success flag and the refreshed token
        ' both sit in the results array of the event args.
        Me.InvokeAsync("Membership_RolePermission_Insert", New Object() {token, r}, Me.Membership_RolePermission_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_RolePermission_InsertOperationCompleted(ByVal arg As Object)
        ' Skipping the raise when nobody subscribes means a failed insert on this path goes
        ' unnoticed unless a handler is attached before the call.
        If (Not (Me.Membership_RolePermission_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState are forwarded exactly as the base class reported
            ' them.
            RaiseEvent Membership_RolePermission_InsertCompleted(Me, New Membership_RolePermission_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_" & _
        "RolePermission_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_RolePermission_Update(ByRef token As AuthenticationToken, ByVal r As RolePermission) As Boolean
        ' Sends the full record r and returns the service's Boolean verdict. A fault throws before
        ' token is reassigned.
        Dim results() As Object = Me.Invoke("Membership_RolePermission_Update", New Object() {token, r})
        token = CType(results(1),AuthenticationToken)
        ' As with insert, a missing return value converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_RolePermission_Update(ByVal token As AuthenticationToken, ByVal r As RolePermission, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the update. The caller's token variable is not touched until
        ' EndMembership_RolePermission_Update runs.
        Return Me.BeginInvoke("Membership_RolePermission_Update", New Object() {token, r}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_RolePermission_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Pass the IAsyncResult from the matching Begin call. The token in the response is written
        ' back on the next line.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_UpdateAsync(ByVal token As AuthenticationToken, ByVal r As RolePermission)
        ' Starts the update with no caller state, so overlapping updates cannot be matched to
        ' their completions.
        Me.Membership_RolePermission_UpdateAsync(token, r, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_UpdateAsync(ByVal token As AuthenticationToken, ByVal r As RolePermission, ByVal userState As Object)
        If (Me.Membership_RolePermission_UpdateOperationCompleted Is Nothing) Then
            Me.Membership_RolePermission_UpdateOperationCompleted = AddressOf Me.OnMembership_RolePermission_UpdateOperationCompleted
        End If
        ' Queues the update and returns immediately. The outcome is reported only through
        ' UpdateCompleted.
        Me.InvokeAsync("Membership_RolePermission_Update", New Object() {token, r}, Me.Membership_RolePermission_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_RolePermission_UpdateOperationCompleted(ByVal arg As Object)
        ' The update result is raised to subscribers only when at least one handler is attached.
        If (Not (Me.Membership_RolePermission_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_RolePermission_UpdateCompleted(Me, New Membership_RolePermission_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_" & _
        "RolePermission_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_RolePermission_FindAll(ByRef token As AuthenticationToken) As RolePermission()
        ' The token is the only argument, so the request carries no filter and asks for the whole
        ' set of role permissions.
        Dim results() As Object = Me.Invoke("Membership_RolePermission_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The array is passed through as deserialized. Callers should handle Nothing as well as a
        ' zero-length array before iterating.
        Return CType(results(0),RolePermission())
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_RolePermission_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The argument array holds just the token, matching the single-parameter blocking form.
        Return Me.BeginInvoke("Membership_RolePermission_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_RolePermission_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As RolePermission()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token sits at index 1 even though FindAll has no other parameters, because the
        ' return value always occupies index 0.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),RolePermission())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_FindAllAsync(ByVal token As AuthenticationToken)
        ' Supplies Nothing as userState for callers that run one FindAll at a time.
        Me.Membership_RolePermission_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Membership_RolePermission_FindAllOperationCompleted Is Nothing) Then
            Me.Membership_RolePermission_FindAllOperationCompleted = AddressOf Me.OnMembership_RolePermission_FindAllOperationCompleted
        End If
        ' The array result and the refreshed token are both delivered through the FindAllCompleted
        ' event args.
        Me.InvokeAsync("Membership_RolePermission_FindAll", New Object() {token}, Me.Membership_RolePermission_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_RolePermission_FindAllOperationCompleted(ByVal arg As Object)
        ' FindAll results are dropped when no handler is attached.
        If (Not (Me.Membership_RolePermission_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_RolePermission_FindAllCompleted(Me, New Membership_RolePermission_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_" & _
        "RolePermission_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_RolePermission_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Deletes by bvin and returns the service's Boolean verdict, which becomes False if the
        ' value is absent.
        Dim results() As Object = Me.Invoke("Membership_RolePermission_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_RolePermission_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Pairs with EndMembership_RolePermission_Delete, which returns the verdict and writes
        ' back the token.
        Return Me.BeginInvoke("Membership_RolePermission_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_RolePermission_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same response layout as the blocking delete.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Convenience overload without caller state.
        Me.Membership_RolePermission_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Membership_RolePermission_DeleteOperationCompleted Is Nothing) Then
            Me.Membership_RolePermission_DeleteOperationCompleted = AddressOf Me.OnMembership_RolePermission_DeleteOperationCompleted
        End If
        ' Sends token and bvin in that order, as the web method expects.
        Me.InvokeAsync("Membership_RolePermission_Delete", New Object() {token, bvin}, Me.Membership_RolePermission_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_RolePermission_DeleteOperationCompleted(ByVal arg As Object)
        ' The delete outcome reaches subscribers only when DeleteCompleted has a handler.
        If (Not (Me.Membership_RolePermission_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_RolePermission_DeleteCompleted(Me, New Membership_RolePermission_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_" & _
        "RolePermission_FindByRoleId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_RolePermission_FindByRoleId(ByRef token As AuthenticationToken, ByVal bvin As String) As RolePermission()
        ' The role identifier travels in a parameter named bvin, and the array of matching records
        ' comes back at index 0.
        Dim results() As Object = Me.Invoke("Membership_RolePermission_FindByRoleId", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),RolePermission())
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_RolePermission_FindByRoleId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin/End pair for FindByRoleId follows the same index layout as the blocking form.
        Return Me.BeginInvoke("Membership_RolePermission_FindByRoleId", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_RolePermission_FindByRoleId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As RolePermission()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Handle Nothing as well as an empty array, as with FindAll.
        Return CType(results(0),RolePermission())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_FindByRoleIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passes Nothing as userState for single outstanding lookups.
        Me.Membership_RolePermission_FindByRoleIdAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_FindByRoleIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Membership_RolePermission_FindByRoleIdOperationCompleted Is Nothing) Then
            Me.Membership_RolePermission_FindByRoleIdOperationCompleted = AddressOf Me.OnMembership_RolePermission_FindByRoleIdOperationCompleted
        End If
        ' The lookup result arrives in FindByRoleIdCompleted together with the refreshed token.
        Me.InvokeAsync("Membership_RolePermission_FindByRoleId", New Object() {token, bvin}, Me.Membership_RolePermission_FindByRoleIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_RolePermission_FindByRoleIdOperationCompleted(ByVal arg As Object)
        ' Without subscribers, the role lookup result is discarded.
        If (Not (Me.Membership_RolePermission_FindByRoleIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_RolePermission_FindByRoleIdCompleted(Me, New Membership_RolePermission_FindByRoleIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_" & _
        "RolePermission_FindNotInRoleId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_RolePermission_FindNotInRoleId(ByRef token As AuthenticationToken, ByVal bvin As String) As RolePermission()
        ' Same request shape as FindByRoleId, but it calls the FindNotInRoleId operation, so the
        ' two differ only in the operation name string sent.
        Dim results() As Object = Me.Invoke("Membership_RolePermission_FindNotInRoleId", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),RolePermission())
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_RolePermission_FindNotInRoleId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts FindNotInRoleId. Its End counterpart writes the refreshed token back.
        Return Me.BeginInvoke("Membership_RolePermission_FindNotInRoleId", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_RolePermission_FindNotInRoleId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As RolePermission()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The array is passed through as deserialized, so it may be Nothing.
        Return CType(results(0),RolePermission())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_FindNotInRoleIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Membership_RolePermission_FindNotInRoleIdAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_FindNotInRoleIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Membership_RolePermission_FindNotInRoleIdOperationCompleted Is Nothing) Then
            Me.Membership_RolePermission_FindNotInRoleIdOperationCompleted = AddressOf Me.OnMembership_RolePermission_FindNotInRoleIdOperationCompleted
        End If
        ' The result is delivered through FindNotInRoleIdCompleted.
        Me.InvokeAsync("Membership_RolePermission_FindNotInRoleId", New Object() {token, bvin}, Me.Membership_RolePermission_FindNotInRoleIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_RolePermission_FindNotInRoleIdOperationCompleted(ByVal arg As Object)
        ' Raises the event only when a handler is attached.
        If (Not (Me.Membership_RolePermission_FindNotInRoleIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_RolePermission_FindNotInRoleIdCompleted(Me, New Membership_RolePermission_FindNotInRoleIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_" & _
        "RolePermission_FindByUserId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_RolePermission_FindByUserId(ByRef token As AuthenticationToken, ByVal bvin As String) As RolePermission()
        ' Sends the user identifier in the parameter named bvin and returns the matching records,
        ' with the token refreshed through ByRef.
        Dim results() As Object = Me.Invoke("Membership_RolePermission_FindByUserId", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),RolePermission())
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_RolePermission_FindByUserId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form for FindByUserId. Complete it with EndMembership_RolePermission_FindByUserId.
        Return Me.BeginInvoke("Membership_RolePermission_FindByUserId", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_RolePermission_FindByUserId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As RolePermission()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Callers should guard against a Nothing array before iterating.
        Return CType(results(0),RolePermission())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_FindByUserIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Membership_RolePermission_FindByUserIdAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_RolePermission_FindByUserIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Membership_RolePermission_FindByUserIdOperationCompleted Is Nothing) Then
            Me.Membership_RolePermission_FindByUserIdOperationCompleted = AddressOf Me.OnMembership_RolePermission_FindByUserIdOperationCompleted
        End If
        ' The lookup result and refreshed token arrive through FindByUserIdCompleted.
        Me.InvokeAsync("Membership_RolePermission_FindByUserId", New Object() {token, bvin}, Me.Membership_RolePermission_FindByUserIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_RolePermission_FindByUserIdOperationCompleted(ByVal arg As Object)
        ' Last completion handler in this class. Like the others, it drops the result when no one
        ' is subscribed.
        If (Not (Me.Membership_RolePermission_FindByUserIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_RolePermission_FindByUserIdCompleted(Me, New Membership_RolePermission_FindByUserIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
