' Exposes the account update and lookup operations of a remote SOAP web service as client proxy
' methods on WebServices3, which derives from SoapHttpClientProtocol. Each operation appears in up
' to three calling styles: a blocking call through Invoke, a Begin/End pair built on IAsyncResult,
' and an event-based Async call. In the event-based style, a private handler receives the
' completion and raises a typed Completed event. Every request carries an AuthenticationToken, and
' the blocking and End methods copy the token the service sends back into the caller's ByRef
' argument, so callers should pass the latest token on to the next call. Response values come back
' as an object array: slot 0 holds the return value, and later slots hold the ByRef values in
' declaration order.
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
    ''' Completes a call started by the matching Begin method. EndInvoke waits for the response and
    ''' rethrows any failure the call hit. Its array holds the Boolean result at 0, the returned
    ''' token at 1 and the returned status at 2, and both ByRef arguments are overwritten from those
    ''' slots before the result is returned.
    ''' </summary>
    Public Function EndMembership_UserAccount_Insert_WithStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef status As CreateUserStatus) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        status = CType(results(2),CreateUserStatus)
        ' CType unboxes the Boolean. A Nothing slot would convert to False rather than throw, so
        ' False alone does not show whether the service answered.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing user state, so the UserState seen in the Completed event is Nothing
    ''' for calls started this way.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_Insert_WithStatusAsync(ByVal token As AuthenticationToken, ByVal u As UserAccount, ByVal status As CreateUserStatus)
        Me.Membership_UserAccount_Insert_WithStatusAsync(token, u, status, Nothing)
    End Sub
    
    Public Overloads Sub Membership_UserAccount_Insert_WithStatusAsync(ByVal token As AuthenticationToken, ByVal u As UserAccount, ByVal status As CreateUserStatus, ByVal userState As Object)
        ' The completion delegate is created on the first call and then kept in the field. Every
        ' later call of this operation reuses the same delegate instead of allocating a new one.
        If (Me.Membership_UserAccount_Insert_WithStatusOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_Insert_WithStatusOperationCompleted = AddressOf Me.OnMembership_UserAccount_Insert_WithStatusOperationCompleted
        End If
        ' The array order must match the web method's parameter order in the wrapped request.
        ' Status travels as an input value here, and any status the service returns reaches the
        ' caller only through the Completed event's arguments.
        Me.InvokeAsync("Membership_UserAccount_Insert_WithStatus", New Object() {token, u, status}, Me.Membership_UserAccount_Insert_WithStatusOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when InvokeAsync finishes. Arg is the InvokeCompletedEventArgs passed to the completion
    ''' delegate, carrying the raw result array, any exception, the cancelled flag and the caller's
    ''' user state.
    ''' </summary>
    Private Sub OnMembership_UserAccount_Insert_WithStatusOperationCompleted(ByVal arg As Object)
        ' The event's implicit backing field is Nothing while no handler is attached. In that case
        ' no typed arguments are built, and the outcome, including any error, goes nowhere.
        If (Not (Me.Membership_UserAccount_Insert_WithStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are handed unchanged to the typed arguments
            ' object, so handlers see the same slot layout as the blocking call.
            RaiseEvent Membership_UserAccount_Insert_WithStatusCompleted(Me, New Membership_UserAccount_Insert_WithStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The attribute fixes the SOAPAction and both message namespaces and selects document/literal
    ''' wrapped messages. The SOAP body is therefore one element named after the operation,
    ''' containing token and u in that order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAccount_Up"& _ 
        "date", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_Update(ByRef token As AuthenticationToken, ByVal u As UserAccount) As Boolean
        ' Invoke finds the web method by this name among the proxy's methods and serializes the
        ' array in order. It throws on a SOAP fault or transport error, so the lines below run
        ' only after a successful response.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_Update", New Object() {token, u})
        ' Slot 1 is the token sent back by the service. Copying it into the ByRef argument lets
        ' the caller carry it into the next request.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the update without blocking. The token goes in by value, and the refreshed token is
    ''' only available from EndMembership_UserAccount_Update, which must be called with the returned
    ''' IAsyncResult to collect the result and surface any failure.
    ''' </summary>
    Public Function BeginMembership_UserAccount_Update(ByVal token As AuthenticationToken, ByVal u As UserAccount, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserAccount_Update", New Object() {token, u}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Uses the same slot layout as the blocking update: the Boolean at 0 and the token at 1.
    ''' </summary>
    Public Function EndMembership_UserAccount_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Membership_UserAccount_UpdateAsync(ByVal token As AuthenticationToken, ByVal u As UserAccount)
        Me.Membership_UserAccount_UpdateAsync(token, u, Nothing)
    End Sub
    
    ''' <summary>
    ''' Returns at once and later raises Membership_UserAccount_UpdateCompleted through the handler
    ''' below. No token is written back here, so a handler has to read it from the event arguments.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_UpdateAsync(ByVal token As AuthenticationToken, ByVal u As UserAccount, ByVal userState As Object)
        If (Me.Membership_UserAccount_UpdateOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_UpdateOperationCompleted = AddressOf Me.OnMembership_UserAccount_UpdateOperationCompleted
        End If
        Me.InvokeAsync("Membership_UserAccount_Update", New Object() {token, u}, Me.Membership_UserAccount_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_UpdateOperationCompleted(ByVal arg As Object)
        ' As with every handler in this class, the typed arguments are built only when at least
        ' one listener is attached.
        If (Not (Me.Membership_UserAccount_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_UpdateCompleted(Me, New Membership_UserAccount_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Update variant that also exchanges a CreateUserStatus. Status goes out as the third request
    ''' parameter and comes back as a ByRef output, so the response array has three slots.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAccount_Up"& _ 
        "date_WithStatus", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_Update_WithStatus(ByRef token As AuthenticationToken, ByVal u As UserAccount, ByRef status As CreateUserStatus) As Boolean
        Dim results() As Object = Me.Invoke("Membership_UserAccount_Update_WithStatus", New Object() {token, u, status})
        token = CType(results(1),AuthenticationToken)
        ' For example, a response array of True, a new token and some status value leaves token
        ' set to the new token, sets status to that value and returns True.
        status = CType(results(2),CreateUserStatus)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the status update. Token and status are inputs only here, and their returned
    ''' values come from EndMembership_UserAccount_Update_WithStatus.
    ''' </summary>
    Public Function BeginMembership_UserAccount_Update_WithStatus(ByVal token As AuthenticationToken, ByVal u As UserAccount, ByVal status As CreateUserStatus, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserAccount_Update_WithStatus", New Object() {token, u, status}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the same three slots as the blocking form: the result at 0, the token at 1 and the
    ''' status at 2.
    ''' </summary>
    Public Function EndMembership_UserAccount_Update_WithStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef status As CreateUserStatus) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        status = CType(results(2),CreateUserStatus)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Membership_UserAccount_Update_WithStatusAsync(ByVal token As AuthenticationToken, ByVal u As UserAccount, ByVal status As CreateUserStatus)
        Me.Membership_UserAccount_Update_WithStatusAsync(token, u, status, Nothing)
    End Sub
    
    ''' <summary>
    ''' Sends token, u and status in the same order as the blocking call. Completion is reported
    ''' through Membership_UserAccount_Update_WithStatusCompleted.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_Update_WithStatusAsync(ByVal token As AuthenticationToken, ByVal u As UserAccount, ByVal status As CreateUserStatus, ByVal userState As Object)
        If (Me.Membership_UserAccount_Update_WithStatusOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_Update_WithStatusOperationCompleted = AddressOf Me.OnMembership_UserAccount_Update_WithStatusOperationCompleted
        End If
        Me.InvokeAsync("Membership_UserAccount_Update_WithStatus", New Object() {token, u, status}, Me.Membership_UserAccount_Update_WithStatusOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_Update_WithStatusOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_UserAccount_Update_WithStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_Update_WithStatusCompleted(Me, New Membership_UserAccount_Update_WithStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Fetches the account list for the given token. The XML serializer builds the UserAccount
    ''' array from the response, so its length is whatever the service returns.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAccount_Fi"& _
        "ndAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_FindAll(ByRef token As AuthenticationToken) As UserAccount()
        Dim results() As Object = Me.Invoke("Membership_UserAccount_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' CType to UserAccount() is a reference conversion, so a Nothing slot yields Nothing
        ' rather than an empty array. Callers iterating the result should allow for both.
        Return CType(results(0),UserAccount())
    End Function
    
    ''' <summary>
    ''' Starts FindAll without blocking. Only the token is sent, and the account array and refreshed
    ''' token come from the End method.
    ''' </summary>
    Public Function BeginMembership_UserAccount_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserAccount_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Slot 0 holds the account array and slot 1 holds the token, matching the blocking FindAll.
    ''' </summary>
    Public Function EndMembership_UserAccount_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserAccount())
    End Function
    
    Public Overloads Sub Membership_UserAccount_FindAllAsync(ByVal token As AuthenticationToken)
        Me.Membership_UserAccount_FindAllAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based FindAll. The account array arrives through
    ''' Membership_UserAccount_FindAllCompleted once the response is processed.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Membership_UserAccount_FindAllOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_FindAllOperationCompleted = AddressOf Me.OnMembership_UserAccount_FindAllOperationCompleted
        End If
        Me.InvokeAsync("Membership_UserAccount_FindAll", New Object() {token}, Me.Membership_UserAccount_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_UserAccount_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_FindAllCompleted(Me, New Membership_UserAccount_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up one account by user name. UserName is sent as a string element, and the single
    ''' UserAccount comes back in slot 0. The result is Nothing when the response carries no
    ''' account.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAccount_Fi"& _
        "ndByUserName", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_FindByUserName(ByRef token As AuthenticationToken, ByVal userName As String) As UserAccount
        Dim results() As Object = Me.Invoke("Membership_UserAccount_FindByUserName", New Object() {token, userName})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserAccount)
    End Function
    
    ''' <summary>
    ''' Begin form of the user-name lookup. Pair it with EndMembership_UserAccount_FindByUserName on
    ''' the returned IAsyncResult.
    ''' </summary>
    Public Function BeginMembership_UserAccount_FindByUserName(ByVal token As AuthenticationToken, ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserAccount_FindByUserName", New Object() {token, userName}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The account in slot 0 may be Nothing, and the token in slot 1 replaces the caller's token.
    ''' </summary>
    Public Function EndMembership_UserAccount_FindByUserName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserAccount)
    End Function
    
    Public Overloads Sub Membership_UserAccount_FindByUserNameAsync(ByVal token As AuthenticationToken, ByVal userName As String)
        Me.Membership_UserAccount_FindByUserNameAsync(token, userName, Nothing)
    End Sub
    
    ''' <summary>
    ''' Sends token and userName in order. The lookup result reaches
    ''' Membership_UserAccount_FindByUserNameCompleted handlers.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_FindByUserNameAsync(ByVal token As AuthenticationToken, ByVal userName As String, ByVal userState As Object)
        If (Me.Membership_UserAccount_FindByUserNameOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_FindByUserNameOperationCompleted = AddressOf Me.OnMembership_UserAccount_FindByUserNameOperationCompleted
        End If
        Me.InvokeAsync("Membership_UserAccount_FindByUserName", New Object() {token, userName}, Me.Membership_UserAccount_FindByUserNameOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_FindByUserNameOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_UserAccount_FindByUserNameCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_FindByUserNameCompleted(Me, New Membership_UserAccount_FindByUserNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same shape as the user-name lookup but keyed by e-mail. UserEmail is sent as given, and any
    ''' matching is done by the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAccount_Fi"& _
        "ndByEmail", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_FindByEmail(ByRef token As AuthenticationToken, ByVal userEmail As String) As UserAccount
        Dim results() As Object = Me.Invoke("Membership_UserAccount_FindByEmail", New Object() {token, userEmail})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserAccount)
    End Function
    
    ''' <summary>
    ''' Begin form of the e-mail lookup. The returned IAsyncResult must go to
    ''' EndMembership_UserAccount_FindByEmail.
    ''' </summary>
    Public Function BeginMembership_UserAccount_FindByEmail(ByVal token As AuthenticationToken, ByVal userEmail As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserAccount_FindByEmail", New Object() {token, userEmail}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Slot 0 holds the account or Nothing, and slot 1 holds the refreshed token.
    ''' </summary>
    Public Function EndMembership_UserAccount_FindByEmail(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserAccount)
    End Function
    
    Public Overloads Sub Membership_UserAccount_FindByEmailAsync(ByVal token As AuthenticationToken, ByVal userEmail As String)
        Me.Membership_UserAccount_FindByEmailAsync(token, userEmail, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based e-mail lookup. It reuses the cached completion delegate like the other Async
    ''' methods.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_FindByEmailAsync(ByVal token As AuthenticationToken, ByVal userEmail As String, ByVal userState As Object)
        If (Me.Membership_UserAccount_FindByEmailOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_FindByEmailOperationCompleted = AddressOf Me.OnMembership_UserAccount_FindByEmailOperationCompleted
        End If
        Me.InvokeAsync("Membership_UserAccount_FindByEmail", New Object() {token, userEmail}, Me.Membership_UserAccount_FindByEmailOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_FindByEmailOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_UserAccount_FindByEmailCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_FindByEmailCompleted(Me, New Membership_UserAccount_FindByEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paged, filtered listing. Filter is an opaque string interpreted by the service,
    ''' startRowIndex and maximumRows choose the page, and rowCount is both sent and returned. For
    ''' example, a response holding an account array, a new token and 57 returns the array, sets
    ''' token to the new token and sets rowCount to 57.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAccount_Fi"& _
        "ndAllWithFilter_WithPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_FindAllWithFilter_WithPaging(ByRef token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As UserAccount()
        ' RowCount is boxed into the request as an input, and the value written back below comes
        ' only from the response.
        Dim results() As Object = Me.Invoke("Membership_UserAccount_FindAllWithFilter_WithPaging", New Object() {token, filter, startRowIndex, maximumRows, rowCount})
        token = CType(results(1),AuthenticationToken)
        rowCount = CType(results(2),Integer)
        Return CType(results(0),UserAccount())
    End Function
    
    ''' <summary>
    ''' The Begin form takes rowCount by value because it is only an input at this point. The count
    ''' the service reports is read by EndMembership_UserAccount_FindAllWithFilter_WithPaging.
    ''' </summary>
    Public Function BeginMembership_UserAccount_FindAllWithFilter_WithPaging(ByVal token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserAccount_FindAllWithFilter_WithPaging", New Object() {token, filter, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads three slots: accounts at 0, token at 1 and rowCount at 2. CType to Integer would turn
    ''' a Nothing slot into 0.
    ''' </summary>
    Public Function EndMembership_UserAccount_FindAllWithFilter_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As UserAccount()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        rowCount = CType(results(2),Integer)
        Return CType(results(0),UserAccount())
    End Function
    
    Public Overloads Sub Membership_UserAccount_FindAllWithFilter_WithPagingAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        Me.Membership_UserAccount_FindAllWithFilter_WithPagingAsync(token, filter, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    ''' <summary>
    ''' The rowCount passed here is request input only, and the returned count is available only
    ''' through the Completed event's arguments.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_FindAllWithFilter_WithPagingAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        If (Me.Membership_UserAccount_FindAllWithFilter_WithPagingOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_FindAllWithFilter_WithPagingOperationCompleted = AddressOf Me.OnMembership_UserAccount_FindAllWithFilter_WithPagingOperationCompleted
        End If
        Me.InvokeAsync("Membership_UserAccount_FindAllWithFilter_WithPaging", New Object() {token, filter, startRowIndex, maximumRows, rowCount}, Me.Membership_UserAccount_FindAllWithFilter_WithPagingOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_FindAllWithFilter_WithPagingOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_UserAccount_FindAllWithFilter_WithPagingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_FindAllWithFilter_WithPagingCompleted(Me, New Membership_UserAccount_FindAllWithFilter_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Uses the same filter string as the paged variant but without paging. The whole matching set
    ''' comes back in one response, and no row count is returned.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAccount_Fi"& _
        "ndAllWithFilter", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_FindAllWithFilter(ByRef token As AuthenticationToken, ByVal filter As String) As UserAccount()
        Dim results() As Object = Me.Invoke("Membership_UserAccount_FindAllWithFilter", New Object() {token, filter})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserAccount())
    End Function
    
    ''' <summary>
    ''' Begin form of the unpaged filtered listing. Only token and filter are sent.
    ''' </summary>
    Public Function BeginMembership_UserAccount_FindAllWithFilter(ByVal token As AuthenticationToken, ByVal filter As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserAccount_FindAllWithFilter", New Object() {token, filter}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Slot 0 holds the account array, which may be Nothing, and slot 1 holds the token.
    ''' </summary>
    Public Function EndMembership_UserAccount_FindAllWithFilter(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserAccount())
    End Function
    
    Public Overloads Sub Membership_UserAccount_FindAllWithFilterAsync(ByVal token As AuthenticationToken, ByVal filter As String)
        Me.Membership_UserAccount_FindAllWithFilterAsync(token, filter, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based unpaged listing, reported through
    ''' Membership_UserAccount_FindAllWithFilterCompleted.
    ''' </summary>
    Public Overloads Sub Membership_UserAccount_FindAllWithFilterAsync(ByVal token As AuthenticationToken, ByVal filter As String, ByVal userState As Object)
        If (Me.Membership_UserAccount_FindAllWithFilterOperationCompleted Is Nothing) Then
            Me.Membership_UserAccount_FindAllWithFilterOperationCompleted = AddressOf Me.OnMembership_UserAccount_FindAllWithFilterOperationCompleted
        End If
        Me.InvokeAsync("Membership_UserAccount_FindAllWithFilter", New Object() {token, filter}, Me.Membership_UserAccount_FindAllWithFilterOperationCompleted, userState)
    End Sub
    
    Private Sub OnMembership_UserAccount_FindAllWithFilterOperationCompleted(ByVal arg As Object)
        If (Not (Me.Membership_UserAccount_FindAllWithFilterCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Membership_UserAccount_FindAllWithFilterCompleted(Me, New Membership_UserAccount_FindAllWithFilterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Asks the service for a count matching the filter, returned as the Integer in slot 0.
    ''' RowCount is a ByVal input here, so unlike the paged method the caller's variable is never
    ''' updated. Only the token is copied back, from slot 1.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Membership_UserAccount_Ge"& _
        "tRowCount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Membership_UserAccount_GetRowCount(ByRef token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer) As Integer
        Dim results() As Object = Me.Invoke("Membership_UserAccount_GetRowCount", New Object() {token, filter, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' CType unboxes the count, and a Nothing slot would yield 0.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Non-blocking start of the row-count request. The IAsyncResult it returns tracks the pending
    ''' call, whose result array carries the count at 0 and the token at 1.
    ''' </summary>
    Public Function BeginMembership_UserAccount_GetRowCount(ByVal token As AuthenticationToken, ByVal filter As String, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Membership_UserAccount_GetRowCount", New Object() {token, filter, rowCount}, callback, asyncState)
    End Function
    
End Class
