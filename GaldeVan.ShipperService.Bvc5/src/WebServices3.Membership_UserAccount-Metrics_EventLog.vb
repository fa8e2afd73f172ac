' Forms part of a SOAP client proxy for remote operations that check a user's permissions,
' generate passwords, find, insert, update and delete user questions, and write event log entries.
' Most operations come in three call styles: a blocking call, a Begin/End pair following the
' IAsyncResult pattern, and an event-based Async method that raises a Completed event. The
' blocking and End forms take the AuthenticationToken by reference and overwrite it with the token
' from the response, so the caller's variable holds the token from the latest reply. The
' event-based style stores one completion delegate per operation in a field, creates it on first
' use, and turns the base class's completion arguments into an operation-specific event args
' object.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Document/literal wrapped binding: the request body is one element named after the operation
    ''' in the request namespace, with one child element per parameter. The SOAP action is the two
    ''' string pieces joined, so a rename must change both halves.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAccount" & _ 
        "_DoesUserHaveAllPermissions", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_DoesUserHaveAllPermissions(ByRef token As AuthenticationToken, ByVal userId As String, ByVal permissionIds() As String) As Boolean
        ' Invoke finds this operation by the given name and serializes the array against the
        ' method's declared parameters, so the array must list them in declaration order: token,
        ' userId, permissionIds.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_DoesUserHaveAllPermissions", New Object() {token, userId, permissionIds})
        ' Invoke returns the result value in slot 0, followed by each ByRef parameter in declared
        ' order. Token is the only ByRef parameter, so it comes back in slot 1. For example, a
        ' reply of {True, t2} returns True and leaves the caller's token pointing at t2.
        token = CType(results(1),AuthenticationToken)
        ' CType from Object to Boolean turns Nothing into False, so a missing result value reads
        ' as "does not have all permissions" rather than throwing.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Token is passed by value because the refreshed token only exists once the reply arrives; the
    ''' caller gets it through the matching End call.
    ''' </summary>
    Public Function BeginMembership_UserAccount_DoesUserHaveAllPermissions(ByVal token As AuthenticationToken, ByVal userId As String, ByVal permissionIds() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserAccount_DoesUserHaveAllPermissions", New Object() {token, userId, permissionIds}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must receive the IAsyncResult from the matching Begin call. EndInvoke waits if the reply has
    ''' not arrived yet and rethrows any fault or transport error from the call, so the unpacking
    ''' below runs only on success.
    ''' </summary>
    Public Function EndMembership_UserAccount_DoesUserHaveAllPermissions(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Shortcut that passes Nothing as the user state, so completion handlers cannot tell apart
    ''' several such calls running at once.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_DoesUserHaveAllPermissionsAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal permissionIds() As String)
        Me.Membership_UserAccount_DoesUserHaveAllPermissionsAsync(token, userId, permissionIds, Nothing)
    End Sub
    
    ''' <summary>
    ''' Token is taken by value. The blocking and End forms are the ones that write a refreshed
    ''' token back to a caller's variable.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_DoesUserHaveAllPermissionsAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal permissionIds() As String, ByVal userState As Object)
        ' Creates the completion delegate only once and reuses it for every later call on this
        ' instance.
        If (Me.Membership_UserAccount_DoesUserHaveAllPermissionsOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_DoesUserHaveAllPermissionsOperationCompleted = AddressOf Me.OnMembership_UserAccount_DoesUserHaveAllPermissionsOperationCompleted
        End If
        ' InvokeAsync returns at once. When the reply or an error arrives, the base class calls
        ' the stored delegate and passes userState back unchanged, which lets handlers match
        ' results to requests.
        Me.InvokeAsync("Membership_UserAccount_DoesUserHaveAllPermissions", New Object() {token, userId, permissionIds}, Me.Membership_UserAccount_DoesUserHaveAllPermissionsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Takes Object to fit the SendOrPostCallback delegate that InvokeAsync expects. The base class
    ''' passes an InvokeCompletedEventArgs here.
    ''' </summary>
    Private Sub OnMembership_UserAccount_DoesUserHaveAllPermissionsOperationCompleted(ByVal arg As Object)
        ' A VB event declaration creates a hidden backing field with "Event" appended to its name.
        ' It is Nothing while no handler is attached, and in that case the result is discarded
        ' without building any args.
        If (Not (Me.Membership_UserAccount_DoesUserHaveAllPermissionsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied into the typed args unchanged, so
            ' the event also fires for failed and cancelled calls.
            RaiseEvent Membership_UserAccount_DoesUserHaveAllPermissionsCompleted(Me, New Membership_UserAccount_DoesUserHaveAllPermissionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same binding as the other operations. Only the action and wrapper element name differ.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAccount" & _ 
        "_GeneratePassword", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_GeneratePassword(ByRef token As AuthenticationToken, ByVal length As Integer) As String
        ' The length goes to the service exactly as given. Zero, negative or very large values are
        ' not checked here.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_GeneratePassword", New Object() {token, length})
        token = CType(results(1),AuthenticationToken)
        ' CType to String passes Nothing through, so a reply without a value returns Nothing
        ' instead of an empty string.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Same Begin pattern as before: arguments in declared order, and the token is returned only
    ''' through EndMembership_UserAccount_GeneratePassword.
    ''' </summary>
    Public Function BeginMembership_UserAccount_GeneratePassword(ByVal token As AuthenticationToken, ByVal length As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserAccount_GeneratePassword", New Object() {token, length}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the same layout as the blocking call: the password in slot 0 and the refreshed token
    ''' in slot 1.
    ''' </summary>
    Public Function EndMembership_UserAccount_GeneratePassword(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing user state to the full overload.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_GeneratePasswordAsync(ByVal token As AuthenticationToken, ByVal length As Integer)
        Me.Membership_UserAccount_GeneratePasswordAsync(token, length, Nothing)
    End Sub
    
    ''' <summary>
    ''' Shares the lazy delegate setup with the other Async methods, but uses its own field, so
    ''' completions of different operations never cross.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_GeneratePasswordAsync(ByVal token As AuthenticationToken, ByVal length As Integer, ByVal userState As Object)
        If (Me.Membership_UserAccount_GeneratePasswordOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_GeneratePasswordOperationCompleted = AddressOf Me.OnMembership_UserAccount_GeneratePasswordOperationCompleted
        End If
        Me.InvokeAsync("Membership_UserAccount_GeneratePassword", New Object() {token, length}, Me.Membership_UserAccount_GeneratePasswordOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GeneratePasswordCompleted only when a handler is attached. Otherwise the generated
    ''' password from the async call is dropped.
    ''' </summary>
    Private Sub OnMembership_UserAccount_GeneratePasswordOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_UserAccount_GeneratePasswordCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_GeneratePasswordCompleted(Me, New Membership_UserAccount_GeneratePasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up a single user question by its identifier string.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserQuestion" & _ 
        "_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserQuestion_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As UserQuestion
        ' The argument array must stay in declared order (token, then bvin) to match the wrapped
        ' request layout.
        Dim results() As Object = Me.Invoke("Membership_UserQuestion_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If the reply carries no question, the cast yields Nothing, so callers need a Nothing
        ' check before using the result.
        Return CType(results(0),UserQuestion)
    End Function
    
    ''' <summary>
    ''' Begin half of the lookup. The UserQuestion and the new token come from
    ''' EndMembership_UserQuestion_FindByBvin.
    ''' </summary>
    Public Function BeginMembership_UserQuestion_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserQuestion_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' EndInvoke rethrows errors from the remote call before the casts, so a failed lookup throws
    ''' here instead of returning Nothing.
    ''' </summary>
    Public Function EndMembership_UserQuestion_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserQuestion
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserQuestion)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing user state.
    ''' </summary>
    Public Overloads Sub Membership_UserQuestion_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Membership_UserQuestion_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily stores the FindByBvin completion delegate, then starts the call.
    ''' </summary>
    Public Overloads Sub Membership_UserQuestion_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Membership_UserQuestion_FindByBvinOperationCompleted Is Nothing) Then
            Me.Membership_UserQuestion_FindByBvinOperationCompleted = AddressOf Me.OnMembership_UserQuestion_FindByBvinOperationCompleted
        End If
        Me.InvokeAsync("Membership_UserQuestion_FindByBvin", New Object() {token, bvin}, Me.Membership_UserQuestion_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the base completion data in the FindByBvin-specific args type before raising the
    ''' event.
    ''' </summary>
    Private Sub OnMembership_UserQuestion_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_UserQuestion_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserQuestion_FindByBvinCompleted(Me, New Membership_UserQuestion_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns every user question. The only input is the token.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserQuestion" & _ 
        "_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserQuestion_FindAll(ByRef token As AuthenticationToken) As UserQuestion()
        ' Even with a one-element argument array, the response still puts the array result in slot
        ' 0 and the token in slot 1.
        Dim results() As Object = Me.Invoke("Membership_UserQuestion_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The cast is to an array type. A reply with no array element gives Nothing, and one with
        ' no items may give an empty array, so callers should handle both.
        Return CType(results(0),UserQuestion())
    End Function
    
    ''' <summary>
    ''' Begin form with the token as the only operation argument, followed by the callback and
    ''' state.
    ''' </summary>
    Public Function BeginMembership_UserQuestion_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserQuestion_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the deserialized array and writes the refreshed token into the caller's variable.
    ''' </summary>
    Public Function EndMembership_UserQuestion_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserQuestion()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserQuestion())
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing user state.
    ''' </summary>
    Public Overloads Sub Membership_UserQuestion_FindAllAsync(ByVal token As AuthenticationToken)
        Me.Membership_UserQuestion_FindAllAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy delegate pattern, kept in a FindAll-specific field.
    ''' </summary>
    Public Overloads Sub Membership_UserQuestion_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Membership_UserQuestion_FindAllOperationCompleted Is Nothing) Then
            Me.Membership_UserQuestion_FindAllOperationCompleted = AddressOf Me.OnMembership_UserQuestion_FindAllOperationCompleted
        End If
        Me.InvokeAsync("Membership_UserQuestion_FindAll", New Object() {token}, Me.Membership_UserQuestion_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FindAllCompleted with the array result packed inside the typed args.
    ''' </summary>
    Private Sub OnMembership_UserQuestion_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_UserQuestion_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserQuestion_FindAllCompleted(Me, New Membership_UserQuestion_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Adds a new user question and returns the Boolean reported by the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserQuestion" & _ 
        "_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserQuestion_Insert(ByRef token As AuthenticationToken, ByVal item As UserQuestion) As Boolean
        ' The item is serialized by XmlSerializer, so only its public readable and writable fields
        ' and properties reach the service.
        Dim results() As Object = Me.Invoke("Membership_UserQuestion_Insert", New Object() {token, item})
        token = CType(results(1),AuthenticationToken)
        ' A missing result value converts to False, just as for the other Boolean operations.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the insert. The item is serialized when the request is sent.
    ''' </summary>
    Public Function BeginMembership_UserQuestion_Insert(ByVal token As AuthenticationToken, ByVal item As UserQuestion, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserQuestion_Insert", New Object() {token, item}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Gives back the Boolean result and the refreshed token from the completed insert.
    ''' </summary>
    Public Function EndMembership_UserQuestion_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing user state.
    ''' </summary>
    Public Overloads Sub Membership_UserQuestion_InsertAsync(ByVal token As AuthenticationToken, ByVal item As UserQuestion)
        Me.Membership_UserQuestion_InsertAsync(token, item, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy delegate pattern as the other Async methods, kept in an insert-specific field.
    ''' </summary>
    Public Overloads Sub Membership_UserQuestion_InsertAsync(ByVal token As AuthenticationToken, ByVal item As UserQuestion, ByVal userState As Object)
        If (Me.Membership_UserQuestion_InsertOperationCompleted Is Nothing) Then
            Me.Membership_UserQuestion_InsertOperationCompleted = AddressOf Me.OnMembership_UserQuestion_InsertOperationCompleted
        End If
        Me.InvokeAsync("Membership_UserQuestion_Insert", New Object() {token, item}, Me.Membership_UserQuestion_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises InsertCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnMembership_UserQuestion_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_UserQuestion_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserQuestion_InsertCompleted(Me, New Membership_UserQuestion_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same signature as the insert. Only the action string and operation name tell the two apart.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserQuestion" & _ 
        "_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserQuestion_Update(ByRef token As AuthenticationToken, ByVal item As UserQuestion) As Boolean
        ' Sends the whole item. The request carries no list of changed fields.
        Dim results() As Object = Me.Invoke("Membership_UserQuestion_Update", New Object() {token, item})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the update.
    ''' </summary>
    Public Function BeginMembership_UserQuestion_Update(ByVal token As AuthenticationToken, ByVal item As UserQuestion, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserQuestion_Update", New Object() {token, item}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the Boolean and the token from the completed update.
    ''' </summary>
    Public Function EndMembership_UserQuestion_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing user state.
    ''' </summary>
    Public Overloads Sub Membership_UserQuestion_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As UserQuestion)
        Me.Membership_UserQuestion_UpdateAsync(token, item, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily creates the update completion delegate, then starts the call.
    ''' </summary>
    Public Overloads Sub Membership_UserQuestion_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As UserQuestion, ByVal userState As Object)
        If (Me.Membership_UserQuestion_UpdateOperationCompleted Is Nothing) Then
            Me.Membership_UserQuestion_UpdateOperationCompleted = AddressOf Me.OnMembership_UserQuestion_UpdateOperationCompleted
        End If
        Me.InvokeAsync("Membership_UserQuestion_Update", New Object() {token, item}, Me.Membership_UserQuestion_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises UpdateCompleted with the base completion data copied into the typed args.
    ''' </summary>
    Private Sub OnMembership_UserQuestion_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_UserQuestion_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserQuestion_UpdateCompleted(Me, New Membership_UserQuestion_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Removes a user question by its identifier string, like the lookup, instead of by a full item
    ''' as Insert and Update do.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserQuestion" & _ 
        "_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserQuestion_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Argument order (token, bvin) must match the declared parameters.
        Dim results() As Object = Me.Invoke("Membership_UserQuestion_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the delete.
    ''' </summary>
    Public Function BeginMembership_UserQuestion_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserQuestion_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the Boolean and the token from the completed delete.
    ''' </summary>
    Public Function EndMembership_UserQuestion_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing user state.
    ''' </summary>
    Public Overloads Sub Membership_UserQuestion_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Membership_UserQuestion_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily creates the delete completion delegate, then starts the call.
    ''' </summary>
    Public Overloads Sub Membership_UserQuestion_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Membership_UserQuestion_DeleteOperationCompleted Is Nothing) Then
            Me.Membership_UserQuestion_DeleteOperationCompleted = AddressOf Me.OnMembership_UserQuestion_DeleteOperationCompleted
        End If
        Me.InvokeAsync("Membership_UserQuestion_Delete", New Object() {token, bvin}, Me.Membership_UserQuestion_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises DeleteCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnMembership_UserQuestion_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_UserQuestion_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserQuestion_DeleteCompleted(Me, New Membership_UserQuestion_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action string is split in the middle of the last word, so the joined value is the full
    ''' operation name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_EventLog_LogEven" & _ 
        "t", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_EventLog_LogEvent(ByRef token As AuthenticationToken, ByVal source As String, ByVal message As String, ByVal severity As EventLogSeverity) As Boolean
        ' XmlSerializer writes the severity as the name of its enum member. A value outside the
        ' defined members of EventLogSeverity causes an InvalidOperationException during
        ' serialization, before any request is sent.
        Dim results() As Object = Me.Invoke("Metrics_EventLog_LogEvent", New Object() {token, source, message, severity})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of LogEvent. Source, message and severity travel in declared order.
    ''' </summary>
    Public Function BeginMetrics_EventLog_LogEvent(ByVal token As AuthenticationToken, ByVal source As String, ByVal message As String, ByVal severity As EventLogSeverity, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Metrics_EventLog_LogEvent", New Object() {token, source, message, severity}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the Boolean and the token from the completed LogEvent call.
    ''' </summary>
    Public Function EndMetrics_EventLog_LogEvent(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing user state.
    ''' </summary>
    Public Overloads Sub Metrics_EventLog_LogEventAsync(ByVal token As AuthenticationToken, ByVal source As String, ByVal message As String, ByVal severity As EventLogSeverity)
        Me.Metrics_EventLog_LogEventAsync(token, source, message, severity, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily creates the LogEvent completion delegate, then starts the call.
    ''' </summary>
    Public Overloads Sub Metrics_EventLog_LogEventAsync(ByVal token As AuthenticationToken, ByVal source As String, ByVal message As String, ByVal severity As EventLogSeverity, ByVal userState As Object)
        If (Me.Metrics_EventLog_LogEventOperationCompleted Is Nothing) Then
            Me.Metrics_EventLog_LogEventOperationCompleted = AddressOf Me.OnMetrics_EventLog_LogEventOperationCompleted
        End If
        Me.InvokeAsync("Metrics_EventLog_LogEvent", New Object() {token, source, message, severity}, Me.Metrics_EventLog_LogEventOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises LogEventCompleted with the base completion data copied into the typed args.
    ''' </summary>
    Private Sub OnMetrics_EventLog_LogEventOperationCompleted(ByVal arg As Object)
        If (Not (Me.Metrics_EventLog_LogEventCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Metrics_EventLog_LogEventCompleted(Me, New Metrics_EventLog_LogEventCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends a complete EventLogEntry, whereas LogEvent sends source, message and severity as
    ''' separate arguments.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_EventLog_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_EventLog_Insert(ByRef token As AuthenticationToken, ByVal e As EventLogEntry) As Boolean
        ' The entry is serialized by XmlSerializer along with the token, in that order.
        Dim results() As Object = Me.Invoke("Metrics_EventLog_Insert", New Object() {token, e})
        ' Slot 1 again holds the refreshed token, written back through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        ' Converts the service's reply to Boolean. Nothing becomes False.
        Return CType(results(0),Boolean)
    End Function
    
End Class
