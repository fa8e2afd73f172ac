' Client-side SOAP proxy methods for remote user-account operations: counting rows, adding an
' address when new, encrypting, decrypting, changing, validating and matching passwords, and
' checking permissions. Each operation has up to three forms: a blocking call, a Begin/End pair,
' and an event-based Async form. All of them hand the inherited SoapHttpClientProtocol an
' operation name and an object array whose order must match the remote parameter order. Every call
' sends an AuthenticationToken, and the blocking and End forms write the token found in the
' response back through a ByRef parameter, so callers should keep using that returned token. The
' Async forms create one completion delegate per operation on first use, keep it in a class field,
' and report through the matching Completed event.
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
    ''' Finishes a row-count call started with the matching Begin method and must receive that
    ''' call's IAsyncResult. EndInvoke waits for the response if it has not arrived and rethrows any
    ''' SOAP or transport fault here.
    ''' </summary>
    Public Overloads Function EndMembership_UserAccount_GetRowCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The result array holds the return value at index 0, followed by ByRef values in
        ' parameter order. Token is the only ByRef parameter, so it sits at index 1. A response of
        ' {42, token} returns 42 and replaces the caller's token.
        token = CType(results(1),AuthenticationToken)
        ' If the response carried no count, results(0) is Nothing and CType turns it into 0, so a
        ' missing value cannot be told apart from an empty count.
        Return CType(results(0),Integer)
    End Function

    Public Overloads Sub Membership_UserAccount_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer)
        ' Passes Nothing as userState, so Completed handlers cannot tell calls made through this
        ' overload apart by their state.
        Me.Membership_UserAccount_GetRowCountAsync(token, filter, rowCount, Nothing)
    End Sub

    ''' <summary>
    ''' Returns at once and reports through the Completed event. Here rowCount is sent to the
    ''' service as an ordinary input value and nothing is written back into it.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer, ByVal userState As Object)
        ' The delegate is built only on the first call and stored in the field, so every later
        ' call on this instance reuses the same one.
        If (Me.Membership_UserAccount_GetRowCountOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_GetRowCountOperationCompleted = AddressOf Me.OnMembership_UserAccount_GetRowCountOperationCompleted
        End If
        ' The serializer maps values by position, so token, filter and rowCount must stay in this
        ' order to match the remote operation.
        Me.InvokeAsync("Membership_UserAccount_GetRowCount", New Object() {token, filter, rowCount}, Me.Membership_UserAccount_GetRowCountOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Called by the base class once InvokeAsync finishes, whether it succeeded, failed or was
    ''' cancelled. Arg is the InvokeCompletedEventArgs the base class built.
    ''' </summary>
    Private Sub OnMembership_UserAccount_GetRowCountOperationCompleted(ByVal arg As Object)
        ' The hidden event field is Nothing when no handler is attached. In that case the result,
        ' including any error, is dropped without notice.
        If (Not (Me.Membership_UserAccount_GetRowCountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Errors are not thrown here. They travel in invokeArgs.Error, together with the
            ' Cancelled flag and the caller's userState, inside the typed event arguments.
            RaiseEvent Membership_UserAccount_GetRowCountCompleted(Me, New Membership_UserAccount_GetRowCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Blocking call to the remote CheckIfNewAddressAndAdd operation. The attribute fixes the SOAP
    ''' action, the request and response namespaces, literal use and wrapped parameters, and all of
    ''' these must agree with the service or the request faults.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAc" & _
        "count_CheckIfNewAddressAndAdd", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Membership_UserAccount_CheckIfNewAddressAndAdd(ByRef token As AuthenticationToken, ByVal instance As UserAccount, ByVal address As Address) As Boolean
        ' Instance and address are serialized into the request. Changes the service makes to them
        ' are not copied back, because only token is ByRef.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_CheckIfNewAddressAndAdd", New Object() {token, instance, address})
        token = CType(results(1),AuthenticationToken)
        ' A response of {True, token} yields True. An absent value arrives as Nothing, which CType
        ' converts to False.
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Starts the request without blocking and returns the handle for the End method. Token is
    ''' passed by value here because the returned token only comes back through End.
    ''' </summary>
    Public Function BeginMembership_UserAccount_CheckIfNewAddressAndAdd(ByVal token As AuthenticationToken, ByVal instance As UserAccount, ByVal address As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserAccount_CheckIfNewAddressAndAdd", New Object() {token, instance, address}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Must receive the IAsyncResult from the matching Begin call. The token variable is
    ''' overwritten even when the response holds no token, in which case it becomes Nothing.
    ''' </summary>
    Public Overloads Function EndMembership_UserAccount_CheckIfNewAddressAndAdd(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    Public Overloads Sub Membership_UserAccount_CheckIfNewAddressAndAddAsync(ByVal token As AuthenticationToken, ByVal instance As UserAccount, ByVal address As Address)
        ' Shorthand that passes Nothing as userState.
        Me.Membership_UserAccount_CheckIfNewAddressAndAddAsync(token, instance, address, Nothing)
    End Sub

    ''' <summary>
    ''' Event-based form. The Boolean outcome reaches callers only through the
    ''' CheckIfNewAddressAndAdd Completed event, never as a return value.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_CheckIfNewAddressAndAddAsync(ByVal token As AuthenticationToken, ByVal instance As UserAccount, ByVal address As Address, ByVal userState As Object)
        If (Me.Membership_UserAccount_CheckIfNewAddressAndAddOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_CheckIfNewAddressAndAddOperationCompleted = AddressOf Me.OnMembership_UserAccount_CheckIfNewAddressAndAddOperationCompleted
        End If
        ' The order token, instance, address matches the blocking and Begin forms and the remote
        ' parameter order.
        Me.InvokeAsync("Membership_UserAccount_CheckIfNewAddressAndAdd", New Object() {token, instance, address}, Me.Membership_UserAccount_CheckIfNewAddressAndAddOperationCompleted, userState)
    End Sub

    Private Sub OnMembership_UserAccount_CheckIfNewAddressAndAddOperationCompleted(ByVal arg As Object)
        ' No subscribers means the outcome and any fault are discarded.
        If (Not (Me.Membership_UserAccount_CheckIfNewAddressAndAddCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results holds the same array the blocking form reads, so the Boolean sits at index 0
            ' and the token at index 1.
            RaiseEvent Membership_UserAccount_CheckIfNewAddressAndAddCompleted(Me, New Membership_UserAccount_CheckIfNewAddressAndAddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Blocking call that sends the account and a plain password to the remote EncryptPassword
    ''' operation and returns the string the service produces. An absent value gives Nothing rather
    ''' than an empty string.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAc" & _
        "count_EncryptPassword", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Membership_UserAccount_EncryptPassword(ByRef token As AuthenticationToken, ByVal instance As UserAccount, ByVal password As String) As String
        ' The square brackets only escape the identifier; Me.[Invoke] and Me.Invoke call the same
        ' inherited method.
        Dim results() As Object = Me.[Invoke]("Membership_UserAccount_EncryptPassword", New Object() {token, instance, password})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function

    Public Function BeginMembership_UserAccount_EncryptPassword(ByVal token As AuthenticationToken, ByVal instance As UserAccount, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same argument order as the blocking form: token, then the account, then the password.
        Return Me.BeginInvoke("Membership_UserAccount_EncryptPassword", New Object() {token, instance, password}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Reads index 0 as the produced string and index 1 as the token, then rewrites the caller's
    ''' token.
    ''' </summary>
    Public Overloads Function EndMembership_UserAccount_EncryptPassword(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function

    Public Overloads Sub Membership_UserAccount_EncryptPasswordAsync(ByVal token As AuthenticationToken, ByVal instance As UserAccount, ByVal password As String)
        ' Shorthand that passes Nothing as userState.
        Me.Membership_UserAccount_EncryptPasswordAsync(token, instance, password, Nothing)
    End Sub

    ''' <summary>
    ''' Shares one stored completion delegate with every other EncryptPassword Async call on this
    ''' instance.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_EncryptPasswordAsync(ByVal token As AuthenticationToken, ByVal instance As UserAccount, ByVal password As String, ByVal userState As Object)
        If (Me.Membership_UserAccount_EncryptPasswordOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_EncryptPasswordOperationCompleted = AddressOf Me.OnMembership_UserAccount_EncryptPasswordOperationCompleted
        End If
        ' Several calls can be pending at once. Only the userState passed here lets a Completed
        ' handler tell which call finished.
        Me.InvokeAsync("Membership_UserAccount_EncryptPassword", New Object() {token, instance, password}, Me.Membership_UserAccount_EncryptPasswordOperationCompleted, userState)
    End Sub

    Private Sub OnMembership_UserAccount_EncryptPasswordOperationCompleted(ByVal arg As Object)
        ' Results are raised only when a handler is attached.
        If (Not (Me.Membership_UserAccount_EncryptPasswordCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The string result is carried inside invokeArgs.Results at index 0.
            RaiseEvent Membership_UserAccount_EncryptPasswordCompleted(Me, New Membership_UserAccount_EncryptPasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Blocking call to the remote DecryptPassword operation. It mirrors EncryptPassword in
    ''' argument layout (token, account, text), so the two forms must not have their last two
    ''' arguments swapped.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAc" & _
        "count_DecryptPassword", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Membership_UserAccount_DecryptPassword(ByRef token As AuthenticationToken, ByVal instance As UserAccount, ByVal password As String) As String
        ' Nothing in this method checks the input. An empty or Nothing password is sent as it is
        ' and the service decides the result.
        Dim results() As Object = Me.[Invoke]("Membership_UserAccount_DecryptPassword", New Object() {token, instance, password})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function

    Public Function BeginMembership_UserAccount_DecryptPassword(ByVal token As AuthenticationToken, ByVal instance As UserAccount, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start. Callers must finish it with
        ' EndMembership_UserAccount_DecryptPassword to get the text and the returned token.
        Return Me.BeginInvoke("Membership_UserAccount_DecryptPassword", New Object() {token, instance, password}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Overwrites the caller's token with index 1 and returns index 0 as a String, which is Nothing
    ''' if the response had none.
    ''' </summary>
    Public Overloads Function EndMembership_UserAccount_DecryptPassword(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function

    Public Overloads Sub Membership_UserAccount_DecryptPasswordAsync(ByVal token As AuthenticationToken, ByVal instance As UserAccount, ByVal password As String)
        ' Shorthand that passes Nothing as userState.
        Me.Membership_UserAccount_DecryptPasswordAsync(token, instance, password, Nothing)
    End Sub

    ''' <summary>
    ''' The same stored-delegate pattern as the other Async forms; the field is set once and never
    ''' cleared.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_DecryptPasswordAsync(ByVal token As AuthenticationToken, ByVal instance As UserAccount, ByVal password As String, ByVal userState As Object)
        If (Me.Membership_UserAccount_DecryptPasswordOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_DecryptPasswordOperationCompleted = AddressOf Me.OnMembership_UserAccount_DecryptPasswordOperationCompleted
        End If
        ' Array order token, instance, password, the same as the blocking form.
        Me.InvokeAsync("Membership_UserAccount_DecryptPassword", New Object() {token, instance, password}, Me.Membership_UserAccount_DecryptPasswordOperationCompleted, userState)
    End Sub

    Private Sub OnMembership_UserAccount_DecryptPasswordOperationCompleted(ByVal arg As Object)
        ' Skips raising when no handler is attached.
        If (Not (Me.Membership_UserAccount_DecryptPasswordCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw results in the typed event-args class for this operation.
            RaiseEvent Membership_UserAccount_DecryptPasswordCompleted(Me, New Membership_UserAccount_DecryptPasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Blocking call to the remote ChangePassword operation with four inputs. A True or False
    ''' outcome comes only from the service, and an absent value reads as False.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAc" & _
        "count_ChangePassword", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Membership_UserAccount_ChangePassword(ByRef token As AuthenticationToken, ByVal userName As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        ' Position matters: token, userName, oldPassword, newPassword. Putting the two passwords
        ' in the other order would send the new one where the service expects the old.
        Dim results() As Object = Me.[Invoke]("Membership_UserAccount_ChangePassword", New Object() {token, userName, oldPassword, newPassword})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    Public Function BeginMembership_UserAccount_ChangePassword(ByVal token As AuthenticationToken, ByVal userName As String, ByVal oldPassword As String, ByVal newPassword As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Keeps the same four-value order as the blocking form.
        Return Me.BeginInvoke("Membership_UserAccount_ChangePassword", New Object() {token, userName, oldPassword, newPassword}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Token comes back at index 1 here too. The two passwords are ByVal and are never returned.
    ''' </summary>
    Public Overloads Function EndMembership_UserAccount_ChangePassword(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    Public Overloads Sub Membership_UserAccount_ChangePasswordAsync(ByVal token As AuthenticationToken, ByVal userName As String, ByVal oldPassword As String, ByVal newPassword As String)
        ' Shorthand that passes Nothing as userState.
        Me.Membership_UserAccount_ChangePasswordAsync(token, userName, oldPassword, newPassword, Nothing)
    End Sub

    ''' <summary>
    ''' Event-based form with the same inputs. The outcome is delivered only through the
    ''' ChangePassword Completed event.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_ChangePasswordAsync(ByVal token As AuthenticationToken, ByVal userName As String, ByVal oldPassword As String, ByVal newPassword As String, ByVal userState As Object)
        If (Me.Membership_UserAccount_ChangePasswordOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_ChangePasswordOperationCompleted = AddressOf Me.OnMembership_UserAccount_ChangePasswordOperationCompleted
        End If
        ' The stored delegate set just above runs when the request completes.
        Me.InvokeAsync("Membership_UserAccount_ChangePassword", New Object() {token, userName, oldPassword, newPassword}, Me.Membership_UserAccount_ChangePasswordOperationCompleted, userState)
    End Sub

    Private Sub OnMembership_UserAccount_ChangePasswordOperationCompleted(ByVal arg As Object)
        ' With no subscribers, the outcome is lost.
        If (Not (Me.Membership_UserAccount_ChangePasswordCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the error, the cancellation flag and userState through unchanged.
            RaiseEvent Membership_UserAccount_ChangePasswordCompleted(Me, New Membership_UserAccount_ChangePasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Blocking call to the remote ValidateUser operation. Unlike the Boolean operations, it
    ''' returns the BVOperationResult object the service builds, or Nothing if the response has
    ''' none.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAc" & _
        "count_ValidateUser", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Membership_UserAccount_ValidateUser(ByRef token As AuthenticationToken, ByVal userName As String, ByVal password As String) As BVOperationResult
        ' Sends userName and password in this order after the token.
        Dim results() As Object = Me.[Invoke]("Membership_UserAccount_ValidateUser", New Object() {token, userName, password})
        token = CType(results(1),AuthenticationToken)
        ' CType here is a reference conversion, so a wrongly typed result would throw
        ' InvalidCastException instead of being turned into a default.
        Return CType(results(0),BVOperationResult)
    End Function

    Public Function BeginMembership_UserAccount_ValidateUser(ByVal token As AuthenticationToken, ByVal userName As String, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts validation without blocking. The result object and the returned token are
        ' available only from the End method.
        Return Me.BeginInvoke("Membership_UserAccount_ValidateUser", New Object() {token, userName, password}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns index 0 as BVOperationResult and writes index 1 back into the caller's token.
    ''' </summary>
    Public Overloads Function EndMembership_UserAccount_ValidateUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As BVOperationResult
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),BVOperationResult)
    End Function

    Public Overloads Sub Membership_UserAccount_ValidateUserAsync(ByVal token As AuthenticationToken, ByVal userName As String, ByVal password As String)
        ' Shorthand that passes Nothing as userState.
        Me.Membership_UserAccount_ValidateUserAsync(token, userName, password, Nothing)
    End Sub

    ''' <summary>
    ''' Event-based validation that reports through the ValidateUser Completed event.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_ValidateUserAsync(ByVal token As AuthenticationToken, ByVal userName As String, ByVal password As String, ByVal userState As Object)
        If (Me.Membership_UserAccount_ValidateUserOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_ValidateUserOperationCompleted = AddressOf Me.OnMembership_UserAccount_ValidateUserOperationCompleted
        End If
        ' Argument order token, userName, password, as in the other forms.
        Me.InvokeAsync("Membership_UserAccount_ValidateUser", New Object() {token, userName, password}, Me.Membership_UserAccount_ValidateUserOperationCompleted, userState)
    End Sub

    Private Sub OnMembership_UserAccount_ValidateUserOperationCompleted(ByVal arg As Object)
        ' Raises only when at least one handler is attached.
        If (Not (Me.Membership_UserAccount_ValidateUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The result object sits in invokeArgs.Results at index 0.
            RaiseEvent Membership_UserAccount_ValidateUserCompleted(Me, New Membership_UserAccount_ValidateUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Blocking call to the remote DoPasswordsMatch operation. Its order differs from
    ''' EncryptPassword: the trial password comes before the account, so copying arguments between
    ''' the two calls must swap them.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAc" & _
        "count_DoPasswordsMatch", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Membership_UserAccount_DoPasswordsMatch(ByRef token As AuthenticationToken, ByVal trialpassword As String, ByVal u As UserAccount) As Boolean
        ' Sends token, trialpassword, u. Absent results read as False for the Boolean and Nothing
        ' for the token.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_DoPasswordsMatch", New Object() {token, trialpassword, u})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    Public Function BeginMembership_UserAccount_DoPasswordsMatch(ByVal token As AuthenticationToken, ByVal trialpassword As String, ByVal u As UserAccount, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same order as the blocking form: trial password, then account.
        Return Me.BeginInvoke("Membership_UserAccount_DoPasswordsMatch", New Object() {token, trialpassword, u}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Gives back the match flag from index 0 and the token from index 1.
    ''' </summary>
    Public Overloads Function EndMembership_UserAccount_DoPasswordsMatch(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    Public Overloads Sub Membership_UserAccount_DoPasswordsMatchAsync(ByVal token As AuthenticationToken, ByVal trialpassword As String, ByVal u As UserAccount)
        ' Shorthand that passes Nothing as userState.
        Me.Membership_UserAccount_DoPasswordsMatchAsync(token, trialpassword, u, Nothing)
    End Sub

    ''' <summary>
    ''' Event-based form that reports the match flag through the DoPasswordsMatch Completed event.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_DoPasswordsMatchAsync(ByVal token As AuthenticationToken, ByVal trialpassword As String, ByVal u As UserAccount, ByVal userState As Object)
        If (Me.Membership_UserAccount_DoPasswordsMatchOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_DoPasswordsMatchOperationCompleted = AddressOf Me.OnMembership_UserAccount_DoPasswordsMatchOperationCompleted
        End If
        ' The position of trialpassword before u must be kept here as well.
        Me.InvokeAsync("Membership_UserAccount_DoPasswordsMatch", New Object() {token, trialpassword, u}, Me.Membership_UserAccount_DoPasswordsMatchOperationCompleted, userState)
    End Sub

    Private Sub OnMembership_UserAccount_DoPasswordsMatchOperationCompleted(ByVal arg As Object)
        ' Outcome and faults are dropped when nothing subscribes.
        If (Not (Me.Membership_UserAccount_DoPasswordsMatchCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the typed arguments from the base-class results.
            RaiseEvent Membership_UserAccount_DoPasswordsMatchCompleted(Me, New Membership_UserAccount_DoPasswordsMatchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Blocking call to the remote DoesUserHavePermission operation. Both identifiers are strings
    ''' and are not checked here, so an empty or unknown id is passed through and the service's
    ''' Boolean is returned.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAc" & _
        "count_DoesUserHavePermission", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Membership_UserAccount_DoesUserHavePermission(ByRef token As AuthenticationToken, ByVal userId As String, ByVal permissionId As String) As Boolean
        ' The order token, userId, permissionId must match the service. Swapping the ids would
        ' send each in the other's place.
        Dim results() As Object = Me.[Invoke]("Membership_UserAccount_DoesUserHavePermission", New Object() {token, userId, permissionId})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    Public Function BeginMembership_UserAccount_DoesUserHavePermission(ByVal token As AuthenticationToken, ByVal userId As String, ByVal permissionId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start with the same three values.
        Return Me.BeginInvoke("Membership_UserAccount_DoesUserHavePermission", New Object() {token, userId, permissionId}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Writes the returned token back and converts index 0 to Boolean, which is False when absent.
    ''' </summary>
    Public Overloads Function EndMembership_UserAccount_DoesUserHavePermission(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    Public Overloads Sub Membership_UserAccount_DoesUserHavePermissionAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal permissionId As String)
        ' Shorthand that passes Nothing as userState.
        Me.Membership_UserAccount_DoesUserHavePermissionAsync(token, userId, permissionId, Nothing)
    End Sub

    ''' <summary>
    ''' Event-based permission check that reports through the DoesUserHavePermission Completed
    ''' event.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_DoesUserHavePermissionAsync(ByVal token As AuthenticationToken, ByVal userId As String, ByVal permissionId As String, ByVal userState As Object)
        If (Me.Membership_UserAccount_DoesUserHavePermissionOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_DoesUserHavePermissionOperationCompleted = AddressOf Me.OnMembership_UserAccount_DoesUserHavePermissionOperationCompleted
        End If
        ' The stored delegate routes completion to the handler below.
        Me.InvokeAsync("Membership_UserAccount_DoesUserHavePermission", New Object() {token, userId, permissionId}, Me.Membership_UserAccount_DoesUserHavePermissionOperationCompleted, userState)
    End Sub

    Private Sub OnMembership_UserAccount_DoesUserHavePermissionOperationCompleted(ByVal arg As Object)
        ' No handler attached means the result is discarded.
        If (Not (Me.Membership_UserAccount_DoesUserHavePermissionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes results, error, cancellation and userState to subscribers, raised the same
            ' way as the other Completed events in this class.
            RaiseEvent Membership_UserAccount_DoesUserHavePermissionCompleted(Me, New Membership_UserAccount_DoesUserHavePermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
End Class
