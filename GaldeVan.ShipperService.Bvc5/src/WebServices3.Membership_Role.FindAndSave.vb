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
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_FindByB"& _ 
        "vin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Role
        ' The name string must match this method's own name, because Invoke looks up the SOAP
        ' action and namespaces from the attribute on the method of that name. The array must
        ' list the arguments in this method's parameter order. A server fault or transport
        ' error is thrown from here, before token is touched, so the caller's token keeps the
        ' value it passed in.
        Dim results() As Object = Me.Invoke("Membership_Role_FindByBvin", New Object() {token, bvin})
        ' Invoke returns the return value at index 0, followed by the ByRef parameters in
        ' order. Index 1 is therefore the token the service sends back, and it replaces the
        ' caller's token.
        token = CType(results(1),AuthenticationToken)
        ' results(0) holds the Role read from the response. If the response carries no role,
        ' results(0) is Nothing and the cast passes it through rather than throwing, so callers
        ' must check for Nothing before using the result. A value of any other type throws
        ' InvalidCastException instead.
        Return CType(results(0),Role)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' token is passed by value here. The token the service sends back is only available
        ' through the ByRef parameter of EndMembership_Role_FindByBvin.
        Return Me.BeginInvoke("Membership_Role_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Role
        ' asyncResult must be the one returned by the matching Begin call. A failure during
        ' the call surfaces here rather than in Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The index layout is the same as in the synchronous call, so index 1 is the returned
        ' token. It is written only after EndInvoke returns without throwing, so a failed call
        ' leaves the caller's variable as it was.
        token = CType(results(1),AuthenticationToken)
        ' As in Membership_Role_FindByBvin, a response with no role comes back as Nothing here.
        Return CType(results(0),Role)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' With Nothing as userState, the call has no key that CancelAsync could use to single
        ' it out.
        Me.Membership_Role_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' If two threads make the first call together, both only assign an equivalent
        ' delegate, so the unlocked check does no harm.
        If (Me.Membership_Role_FindByBvinOperationCompleted Is Nothing) Then
            ' The delegate is created once per proxy instance and reused by every later call. All
            ' overlapping FindByBvin calls on this instance therefore share one completion handler
            ' and can be told apart only by their userState.
            Me.Membership_Role_FindByBvinOperationCompleted = AddressOf Me.OnMembership_Role_FindByBvinOperationCompleted
        End If
        ' Returns at once. The outcome arrives only through the completion handler, on the
        ' synchronization context captured here, such as the UI thread in a forms application.
        Me.InvokeAsync("Membership_Role_FindByBvin", New Object() {token, bvin}, Me.Membership_Role_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once for each InvokeAsync call started by Membership_Role_FindByBvinAsync, and receives
    ''' the outcome of that single call.
    ''' </summary>
    Private Sub OnMembership_Role_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Membership_Role_FindByBvinCompletedEvent is the hidden delegate field behind the
        ' event. With no handler attached, the result, the returned token and any error are
        ' all dropped silently.
        If (Not (Me.Membership_Role_FindByBvinCompletedEvent) Is Nothing) Then
            ' InvokeAsync always hands its callback an InvokeCompletedEventArgs, so this cast
            ' holds.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A fault is passed along in Error instead of being thrown. Results holds the
            ' return value and the returned token in the same order as the synchronous call.
            RaiseEvent Membership_Role_FindByBvinCompleted(Me, New Membership_Role_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_Insert"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_Insert(ByRef token As AuthenticationToken, ByVal r As Role) As Boolean
        ' Renaming this method breaks Invoke, which finds the SOAP binding by this name
        ' string.
        Dim results() As Object = Me.Invoke("Membership_Role_Insert", New Object() {token, r})
        ' The caller's token is replaced whether the service answers True or False, so the token
        ' from this call is the one to pass to the next.
        token = CType(results(1),AuthenticationToken)
        ' What False means is up to the service. A fault throws instead of returning False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_Insert(ByVal token As AuthenticationToken, ByVal r As Role, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Returns before the response arrives. The insert result and the refreshed token come only
        ' from EndMembership_Role_Insert, called with the IAsyncResult returned here.
        Return Me.BeginInvoke("Membership_Role_Insert", New Object() {token, r}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' token is overwritten only if EndInvoke returns. If it throws, the caller's token
        ' stays as passed.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 is the refreshed token, as in Membership_Role_Insert.
        token = CType(results(1),AuthenticationToken)
        ' If results(0) were Nothing, the conversion would give False instead of throwing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_InsertAsync(ByVal token As AuthenticationToken, ByVal r As Role)
        ' Forwards with Nothing as userState, so handlers get Nothing as UserState and cannot
        ' match a completion to the Role that was sent.
        Me.Membership_Role_InsertAsync(token, r, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_InsertAsync(ByVal token As AuthenticationToken, ByVal r As Role, ByVal userState As Object)
        ' The cached delegate field is shared by every InsertAsync call on this instance and is
        ' created only on first use.
        If (Me.Membership_Role_InsertOperationCompleted Is Nothing) Then
            Me.Membership_Role_InsertOperationCompleted = AddressOf Me.OnMembership_Role_InsertOperationCompleted
        End If
        ' userState travels with the call and comes back as the event args' UserState. It is what
        ' lets a handler match this completion to the Role that was sent.
        Me.InvokeAsync("Membership_Role_Insert", New Object() {token, r}, Me.Membership_Role_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the raw InvokeAsync callback argument into a Membership_Role_InsertCompleted event for
    ''' subscribers.
    ''' </summary>
    Private Sub OnMembership_Role_InsertOperationCompleted(ByVal arg As Object)
        ' When no handler is attached, nothing is raised and a failed insert goes unnoticed.
        If (Not (Me.Membership_Role_InsertCompletedEvent) Is Nothing) Then
            ' The Boolean result and the returned token sit in invokeArgs.Results, in the same
            ' order as in the synchronous call.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState are copied as they are. A handler must check Error
            ' before reading the result, because a fault arrives here instead of being thrown.
            RaiseEvent Membership_Role_InsertCompleted(Me, New Membership_Role_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_Update(ByRef token As AuthenticationToken, ByVal r As Role) As Boolean
        ' Update follows the same contract as Insert: the Role r is sent as the second argument,
        ' and the service's Boolean answer comes back at index 0.
        Dim results() As Object = Me.Invoke("Membership_Role_Update", New Object() {token, r})
        ' The returned token replaces the caller's token once the call succeeds, whatever the
        ' Boolean result is.
        token = CType(results(1),AuthenticationToken)
        ' A server fault throws before this line, so False here can only be the service's own
        ' answer.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_Update(ByVal token As AuthenticationToken, ByVal r As Role, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The request starts here. Call EndMembership_Role_Update with the returned IAsyncResult
        ' to get the result and the refreshed token.
        Return Me.BeginInvoke("Membership_Role_Update", New Object() {token, r}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' A fault or transport error from the update is thrown here, not by
        ' BeginMembership_Role_Update.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_UpdateAsync(ByVal token As AuthenticationToken, ByVal r As Role)
        ' Same as calling the userState overload with Nothing, so overlapping updates started this
        ' way all report a Nothing UserState.
        Me.Membership_Role_UpdateAsync(token, r, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_UpdateAsync(ByVal token As AuthenticationToken, ByVal r As Role, ByVal userState As Object)
        ' Created on first use and then reused by every later UpdateAsync call on this instance.
        If (Me.Membership_Role_UpdateOperationCompleted Is Nothing) Then
            Me.Membership_Role_UpdateOperationCompleted = AddressOf Me.OnMembership_Role_UpdateOperationCompleted
        End If
        ' Returns before the update finishes. The outcome is reported only through
        ' Membership_Role_UpdateCompleted.
        Me.InvokeAsync("Membership_Role_Update", New Object() {token, r}, Me.Membership_Role_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Invoked with the InvokeCompletedEventArgs of one finished update call.
    ''' </summary>
    Private Sub OnMembership_Role_UpdateOperationCompleted(ByVal arg As Object)
        ' With no subscriber attached, the update's result, the returned token and any error are
        ' discarded.
        If (Not (Me.Membership_Role_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed to the event args unchanged.
            RaiseEvent Membership_Role_UpdateCompleted(Me, New Membership_Role_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_FindAl"& _ 
        "l", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_FindAll(ByRef token As AuthenticationToken) As Role()
        ' Only the token is sent, and the result is the whole role list.
        Dim results() As Object = Me.Invoke("Membership_Role_FindAll", New Object() {token})
        ' Even for this read-only lookup, the caller's token is replaced by the one the service
        ' returns.
        token = CType(results(1),AuthenticationToken)
        ' The cast fails if the response value is not a Role array, while Nothing passes
        ' through unchanged, so callers must handle Nothing as well as an empty array.
        Return CType(results(0),Role())
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only the token is sent, so the argument array has a single element.
        ' EndMembership_Role_FindAll still reads the token back at index 1, after the result.
        Return Me.BeginInvoke("Membership_Role_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Role()
        ' Faults from the FindAll call surface here rather than in the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 is the token the service sent back, even though the request carried no other
        ' argument.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Role())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_FindAllAsync(ByVal token As AuthenticationToken)
        ' Starts FindAll with Nothing as userState.
        Me.Membership_Role_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Created on first use and reused by every later FindAllAsync call on this instance.
        If (Me.Membership_Role_FindAllOperationCompleted Is Nothing) Then
            Me.Membership_Role_FindAllOperationCompleted = AddressOf Me.OnMembership_Role_FindAllOperationCompleted
        End If
        ' The role list arrives later through Membership_Role_FindAllCompleted, carried in the
        ' event args' results.
        Me.InvokeAsync("Membership_Role_FindAll", New Object() {token}, Me.Membership_Role_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the completion of one FindAll call made through InvokeAsync.
    ''' </summary>
    Private Sub OnMembership_Role_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_Role_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' invokeArgs.Results holds the Role array at index 0 and the token at index 1, as in
            ' the synchronous call. Nothing passes through here as well.
            RaiseEvent Membership_Role_FindAllCompleted(Me, New Membership_Role_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_Delete"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Takes the role's bvin, not a Role object.
        Dim results() As Object = Me.Invoke("Membership_Role_Delete", New Object() {token, bvin})
        ' The caller's token is replaced only after Invoke returns without a fault.
        token = CType(results(1),AuthenticationToken)
        ' A server fault throws before this line, so False can only come from the service's own
        ' answer.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' bvin identifies the role to delete, as in the synchronous form.
        Return Me.BeginInvoke("Membership_Role_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Faults from the delete surface here rather than in BeginMembership_Role_Delete.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Starts the delete with Nothing as userState, so its completion carries no key.
        Me.Membership_Role_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Created once per instance, on the first DeleteAsync call, and reused afterwards.
        If (Me.Membership_Role_DeleteOperationCompleted Is Nothing) Then
            Me.Membership_Role_DeleteOperationCompleted = AddressOf Me.OnMembership_Role_DeleteOperationCompleted
        End If
        ' Returns at once, and the result reaches only Membership_Role_DeleteCompleted handlers.
        ' The event args do not include bvin, so userState is the only way a handler can learn
        ' which role the completion is for.
        Me.InvokeAsync("Membership_Role_Delete", New Object() {token, bvin}, Me.Membership_Role_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Bridges the InvokeAsync callback for one delete call to the Membership_Role_DeleteCompleted
    ''' event.
    ''' </summary>
    Private Sub OnMembership_Role_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_Role_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A fault arrives in Error rather than being thrown, so handlers must check Error
            ' before reading the result.
            RaiseEvent Membership_Role_DeleteCompleted(Me, New Membership_Role_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_AddPer"& _ 
        "missionToRole", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_AddPermissionToRole(ByRef token As AuthenticationToken, ByVal roleId As String, ByVal permissionId As String) As Boolean
        ' roleId comes before permissionId here and in the Begin and Async forms. Swapping
        ' them still compiles, because both are String.
        Dim results() As Object = Me.Invoke("Membership_Role_AddPermissionToRole", New Object() {token, roleId, permissionId})
        ' The token is overwritten after a successful call, whatever Boolean the service returns.
        token = CType(results(1),AuthenticationToken)
        ' True or False is the service's own answer, because faults throw before this line.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_AddPermissionToRole(ByVal token As AuthenticationToken, ByVal roleId As String, ByVal permissionId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The argument array keeps the order token, roleId, permissionId, matching the synchronous
        ' method's parameters.
        Return Me.BeginInvoke("Membership_Role_AddPermissionToRole", New Object() {token, roleId, permissionId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_AddPermissionToRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Faults raised while adding the permission surface here, not in the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_AddPermissionToRoleAsync(ByVal token As AuthenticationToken, ByVal roleId As String, ByVal permissionId As String)
        ' Forwards with Nothing as userState.
        Me.Membership_Role_AddPermissionToRoleAsync(token, roleId, permissionId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_AddPermissionToRoleAsync(ByVal token As AuthenticationToken, ByVal roleId As String, ByVal permissionId As String, ByVal userState As Object)
        ' The completion delegate is created on first use and shared by every later
        ' AddPermissionToRoleAsync call on this instance.
        If (Me.Membership_Role_AddPermissionToRoleOperationCompleted Is Nothing) Then
            Me.Membership_Role_AddPermissionToRoleOperationCompleted = AddressOf Me.OnMembership_Role_AddPermissionToRoleOperationCompleted
        End If
        ' The event args are built only from Results, Error, Cancelled and UserState and do not
        ' include roleId or permissionId. userState is therefore the only way for a handler to
        ' tell which pair a given completion belongs to.
        Me.InvokeAsync("Membership_Role_AddPermissionToRole", New Object() {token, roleId, permissionId}, Me.Membership_Role_AddPermissionToRoleOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the raw callback for one AddPermissionToRole call into the matching event.
    ''' </summary>
    Private Sub OnMembership_Role_AddPermissionToRoleOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the outcome and any error are dropped.
        If (Not (Me.Membership_Role_AddPermissionToRoleCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results holds the Boolean and the token in synchronous order, and a fault is passed
            ' in Error.
            RaiseEvent Membership_Role_AddPermissionToRoleCompleted(Me, New Membership_Role_AddPermissionToRoleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_Remove"& _ 
        "PermissionFromRole", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_RemovePermissionFromRole(ByRef token As AuthenticationToken, ByVal roleId As String, ByVal permissionId As String) As Boolean
        ' Same argument order as AddPermissionToRole: roleId first, then permissionId, both
        ' String, so a swap is not caught by the compiler.
        Dim results() As Object = Me.Invoke("Membership_Role_RemovePermissionFromRole", New Object() {token, roleId, permissionId})
        ' Replaces the caller's token with the one the service returns.
        token = CType(results(1),AuthenticationToken)
        ' Faults throw before this line, so False is the service's answer.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_RemovePermissionFromRole(ByVal token As AuthenticationToken, ByVal roleId As String, ByVal permissionId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same argument order as the synchronous method: token, roleId, permissionId.
        Return Me.BeginInvoke("Membership_Role_RemovePermissionFromRole", New Object() {token, roleId, permissionId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_RemovePermissionFromRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Faults from the removal surface here rather than in the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_RemovePermissionFromRoleAsync(ByVal token As AuthenticationToken, ByVal roleId As String, ByVal permissionId As String)
        ' Forwards with Nothing as userState, so the handler cannot match the completion to its
        ' role and permission.
        Me.Membership_Role_RemovePermissionFromRoleAsync(token, roleId, permissionId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_RemovePermissionFromRoleAsync(ByVal token As AuthenticationToken, ByVal roleId As String, ByVal permissionId As String, ByVal userState As Object)
        ' Created on first use and reused by every later call on this instance.
        If (Me.Membership_Role_RemovePermissionFromRoleOperationCompleted Is Nothing) Then
            Me.Membership_Role_RemovePermissionFromRoleOperationCompleted = AddressOf Me.OnMembership_Role_RemovePermissionFromRoleOperationCompleted
        End If
        ' Returns at once. The outcome is raised as
        ' Membership_Role_RemovePermissionFromRoleCompleted, and only if a handler is attached.
        Me.InvokeAsync("Membership_Role_RemovePermissionFromRole", New Object() {token, roleId, permissionId}, Me.Membership_Role_RemovePermissionFromRoleOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the InvokeCompletedEventArgs of one finished removal call.
    ''' </summary>
    Private Sub OnMembership_Role_RemovePermissionFromRoleOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_Role_RemovePermissionFromRoleCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error carries any fault instead of throwing it, so handlers must check it before
            ' reading the result.
            RaiseEvent Membership_Role_RemovePermissionFromRoleCompleted(Me, New Membership_Role_RemovePermissionFromRoleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_FindBy"& _ 
        "UserId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_FindByUserId(ByRef token As AuthenticationToken, ByVal bvin As String) As Role()
        ' Here bvin identifies the user, not a role, even though it shares its name with the
        ' role bvin in FindByBvin.
        Dim results() As Object = Me.Invoke("Membership_Role_FindByUserId", New Object() {token, bvin})
        ' The returned token replaces the caller's token.
        token = CType(results(1),AuthenticationToken)
        ' As in Membership_Role_FindAll, Nothing passes through the cast, so callers must handle
        ' Nothing as well as an empty array.
        Return CType(results(0),Role())
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_FindByUserId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' bvin identifies the user here too, not a role.
        Return Me.BeginInvoke("Membership_Role_FindByUserId", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_FindByUserId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Role()
        ' Faults from the lookup surface here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the same Role array result as the synchronous call, including a possible
        ' Nothing.
        Return CType(results(0),Role())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_FindByUserIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Membership_Role_FindByUserIdAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_FindByUserIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Created on first use and reused by every later FindByUserIdAsync call on this instance.
        If (Me.Membership_Role_FindByUserIdOperationCompleted Is Nothing) Then
            Me.Membership_Role_FindByUserIdOperationCompleted = AddressOf Me.OnMembership_Role_FindByUserIdOperationCompleted
        End If
        ' The roles arrive later through Membership_Role_FindByUserIdCompleted.
        Me.InvokeAsync("Membership_Role_FindByUserId", New Object() {token, bvin}, Me.Membership_Role_FindByUserIdOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the completion of one FindByUserId call.
    ''' </summary>
    Private Sub OnMembership_Role_FindByUserIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_Role_FindByUserIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results holds the Role array and the token in synchronous order, and a fault arrives
            ' in Error.
            RaiseEvent Membership_Role_FindByUserIdCompleted(Me, New Membership_Role_FindByUserIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_Role_FindNo"& _ 
        "tInUserId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_Role_FindNotInUserId(ByRef token As AuthenticationToken, ByVal bvin As String) As Role()
        ' As in FindByUserId, bvin identifies the user.
        Dim results() As Object = Me.Invoke("Membership_Role_FindNotInUserId", New Object() {token, bvin})
        ' The returned token replaces the caller's token.
        token = CType(results(1),AuthenticationToken)
        ' Nothing passes through the cast, so callers must handle it as well as an empty array.
        Return CType(results(0),Role())
    End Function
    
    '''<remarks/>
    Public Function BeginMembership_Role_FindNotInUserId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' bvin identifies the user, as in the synchronous form.
        Return Me.BeginInvoke("Membership_Role_FindNotInUserId", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMembership_Role_FindNotInUserId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Role()
        ' Faults from the lookup surface here rather than in the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Role())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_FindNotInUserIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Membership_Role_FindNotInUserIdAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Membership_Role_FindNotInUserIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delegate is created on first use and reused by every later FindNotInUserIdAsync call
        ' on this instance.
        If (Me.Membership_Role_FindNotInUserIdOperationCompleted Is Nothing) Then
            Me.Membership_Role_FindNotInUserIdOperationCompleted = AddressOf Me.OnMembership_Role_FindNotInUserIdOperationCompleted
        End If
        ' Returns at once. Only the completion delegate stored in the field above receives the
        ' outcome.
        Me.InvokeAsync("Membership_Role_FindNotInUserId", New Object() {token, bvin}, Me.Membership_Role_FindNotInUserIdOperationCompleted, userState)
    End Sub
    
End Class
