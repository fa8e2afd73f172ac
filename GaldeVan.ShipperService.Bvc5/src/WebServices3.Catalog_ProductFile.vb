' Client-side SOAP proxy calls for the product-file part of the catalog service. Each remote
' operation can be reached through up to three routes: a blocking call, a Begin/End pair built on
' IAsyncResult, and an event-based Async overload that raises a Completed event. All routes hand
' the base SoapHttpClientProtocol an object array of arguments in the operation's parameter order,
' and it serializes them as a wrapped, literal document message. Replies return as an object array
' whose slot 0 is the return value and whose later slots are the ByRef parameters in declaration
' order. Each Async route creates its completion delegate once, stores it in a field and reuses
' it.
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
    Public Overloads Sub Catalog_ProductFile_UpdateAsync(ByVal token As AuthenticationToken, ByVal f As ProductFile, ByVal userState As Object)
        ' The delegate is created on first use and kept in the field, so every later Update call
        ' through this overload reuses the same callback instead of allocating a new one.
        If (Me.Catalog_ProductFile_UpdateOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_UpdateOperationCompleted = AddressOf Me.OnCatalog_ProductFile_UpdateOperationCompleted
        End If
        ' Token and file go out in this order, which must match the order of the service
        ' operation's parameters. userState travels with the call and comes back unchanged in the
        ' event arguments, which lets a caller tell overlapping requests apart.
        Me.InvokeAsync("Catalog_ProductFile_Update", New Object() {token, f}, Me.Catalog_ProductFile_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the asynchronous Update finishes, through the synchronization context InvokeAsync
    ''' captured when the call began. It turns the framework's completion data into this operation's
    ''' own event arguments.
    ''' </summary>
    Private Sub OnCatalog_ProductFile_UpdateOperationCompleted(ByVal arg As Object)
        ' Tests the event's hidden backing field. With no handler attached nothing is raised, so
        ' the reply and any error from the call are dropped without notice.
        If (Not (Me.Catalog_ProductFile_UpdateCompletedEvent) Is Nothing) Then
            ' The cast holds because InvokeAsync passes its completion callback an
            ' InvokeCompletedEventArgs.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is the same reply array the blocking calls read, slot 0 the result and slot
            ' 1 the token. When Error is set or Cancelled is true, it carries no usable reply.
            RaiseEvent Catalog_ProductFile_UpdateCompleted(Me, New Catalog_ProductFile_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFil"& _ 
        "e_Save", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductFile_Save(ByRef token As AuthenticationToken, ByVal f As ProductFile) As Boolean
        ' Blocks until the reply arrives. A SOAP fault or transport failure is thrown from here,
        ' before the next line, so the caller's token is left unchanged when the save fails.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_Save", New Object() {token, f})
        ' The token is ByRef, so the service echoes it back in slot 1. Writing it into the
        ' caller's variable keeps whatever the service changed in it for the next call.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 holds the operation's return value, converted from Object to Boolean.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_Save(ByVal token As AuthenticationToken, ByVal f As ProductFile, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking and returns at once. The token is taken by
        ' value here, so the token sent back by the service is only available through
        ' EndCatalog_ProductFile_Save.
        Return Me.BeginInvoke("Catalog_ProductFile_Save", New Object() {token, f}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFile_Save(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the request started by the matching Begin call if it has not finished, and
        ' throws any failure it met. The IAsyncResult must come from that Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same reply layout as the blocking Save: slot 1 carries the token and slot 0 the Boolean
        ' outcome.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_SaveAsync(ByVal token As AuthenticationToken, ByVal f As ProductFile)
        ' Passing Nothing as userState leaves no state with which to tell apart completions of
        ' overlapping Save calls.
        Me.Catalog_ProductFile_SaveAsync(token, f, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_SaveAsync(ByVal token As AuthenticationToken, ByVal f As ProductFile, ByVal userState As Object)
        ' Same lazy creation as for Update: one delegate per operation, built the first time and
        ' then reused.
        If (Me.Catalog_ProductFile_SaveOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_SaveOperationCompleted = AddressOf Me.OnCatalog_ProductFile_SaveOperationCompleted
        End If
        ' The completion is delivered only through Catalog_ProductFile_SaveCompleted. The
        ' refreshed token is read from the event arguments, since this overload has no ByRef
        ' parameter.
        Me.InvokeAsync("Catalog_ProductFile_Save", New Object() {token, f}, Me.Catalog_ProductFile_SaveOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the Save route, bridging the framework's completion data to the Save
    ''' event.
    ''' </summary>
    Private Sub OnCatalog_ProductFile_SaveOperationCompleted(ByVal arg As Object)
        ' With no subscriber, the result and any error of the save are dropped.
        If (Not (Me.Catalog_ProductFile_SaveCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The four values are passed on in the order Results, Error, Cancelled, UserState, and
            ' the event arguments read the reply array from the first.
            RaiseEvent Catalog_ProductFile_SaveCompleted(Me, New Catalog_ProductFile_SaveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFil"& _ 
        "e_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductFile_Delete(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal path As String) As Boolean
        ' The token, then bvin, then path are sent in this order. Both strings pass through with
        ' no checks on this side, so an empty or Nothing value reaches the service unchanged.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_Delete", New Object() {token, bvin, path})
        ' Only the token is ByRef, so the reply has two slots: slot 1 for the token, slot 0 for
        ' the result.
        token = CType(results(1),AuthenticationToken)
        ' Nothing in this proxy checks the Boolean outcome. Any handling of False is left to the
        ' caller.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal path As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' bvin and path are sent in the same order as the blocking call. The token is taken by
        ' value, so its returned value is read in EndCatalog_ProductFile_Delete.
        Return Me.BeginInvoke("Catalog_ProductFile_Delete", New Object() {token, bvin, path}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFile_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Throws here if the remote delete failed, so the following lines run only on a successful
        ' reply.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal path As String)
        ' Overload without userState, forwarding Nothing as the state.
        Me.Catalog_ProductFile_DeleteAsync(token, bvin, path, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal path As String, ByVal userState As Object)
        ' Stores the Delete completion delegate on first use and reuses it on every later call.
        If (Me.Catalog_ProductFile_DeleteOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_DeleteOperationCompleted = AddressOf Me.OnCatalog_ProductFile_DeleteOperationCompleted
        End If
        ' Carries the same three arguments as the blocking call, plus userState, which comes back
        ' in the event.
        Me.InvokeAsync("Catalog_ProductFile_Delete", New Object() {token, bvin, path}, Me.Catalog_ProductFile_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the framework's completion data for Delete into its own event arguments.
    ''' </summary>
    Private Sub OnCatalog_ProductFile_DeleteOperationCompleted(ByVal arg As Object)
        ' Raises nothing when no handler is attached.
        If (Not (Me.Catalog_ProductFile_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event arguments receive the raw reply array, so slot 0 and slot 1 keep the
            ' meaning they have in the blocking call.
            RaiseEvent Catalog_ProductFile_DeleteCompleted(Me, New Catalog_ProductFile_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFil"& _ 
        "e_GetAllFilesInVault", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductFile_GetAllFilesInVault(ByRef token As AuthenticationToken) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> FileInfo()
        ' The token is the only argument, so nothing is sent that could narrow or page the list.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_GetAllFilesInVault", New Object() {token})
        ' As in the other calls, slot 1 is the token echoed back because of the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is cast to an array of FileInfo. The attribute on the return type tells the XML
        ' serializer that items in this array are not written as nil elements.
        Return CType(results(0),FileInfo())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_GetAllFilesInVault(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Asynchronous start of the vault listing, sending only the token.
        Return Me.BeginInvoke("Catalog_ProductFile_GetAllFilesInVault", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFile_GetAllFilesInVault(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As FileInfo()
        ' Waits for the listing started by the matching Begin call and throws any failure it met.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the array from slot 0 in the same form as the blocking call.
        Return CType(results(0),FileInfo())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_GetAllFilesInVaultAsync(ByVal token As AuthenticationToken)
        ' Forwards Nothing as userState.
        Me.Catalog_ProductFile_GetAllFilesInVaultAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_GetAllFilesInVaultAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Stores the completion delegate for the vault listing the first time and reuses it
        ' afterwards.
        If (Me.Catalog_ProductFile_GetAllFilesInVaultOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_GetAllFilesInVaultOperationCompleted = AddressOf Me.OnCatalog_ProductFile_GetAllFilesInVaultOperationCompleted
        End If
        ' The listed files arrive only through the Completed event raised by the handler below.
        Me.InvokeAsync("Catalog_ProductFile_GetAllFilesInVault", New Object() {token}, Me.Catalog_ProductFile_GetAllFilesInVaultOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the completion data of the listing into its own event arguments.
    ''' </summary>
    Private Sub OnCatalog_ProductFile_GetAllFilesInVaultOperationCompleted(ByVal arg As Object)
        ' No subscriber means the listing is dropped.
        If (Not (Me.Catalog_ProductFile_GetAllFilesInVaultCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductFile_GetAllFilesInVaultCompleted(Me, New Catalog_ProductFile_GetAllFilesInVaultCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFil"& _ 
        "e_GetAllFilesInVault_WithPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductFile_GetAllFilesInVault_WithPaging(ByRef token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> FileInfo()
        ' Two parameters are ByRef, token first and rowCount second, so the reply has three slots:
        ' 0 the array, 1 the token, 2 the count. rowCount is also sent as an input, in fourth
        ' position after startRowIndex and maximumRows.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_GetAllFilesInVault_WithPaging", New Object() {token, startRowIndex, maximumRows, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' Slot 2 follows from that order. If another ByRef parameter were placed before rowCount,
        ' this index and the one in the End method would have to move too.
        rowCount = CType(results(2),Integer)
        ' Slot 0 holds the page of files, cast the same way as in the unpaged listing.
        Return CType(results(0),FileInfo())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_GetAllFilesInVault_WithPaging(ByVal token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' rowCount is ByVal here. It is still sent with the request, but its returned value is
        ' only reachable through the End call's ByRef rowCount.
        Return Me.BeginInvoke("Catalog_ProductFile_GetAllFilesInVault_WithPaging", New Object() {token, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFile_GetAllFilesInVault_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As FileInfo()
        ' Throws any failure of the paged request before either ByRef output is touched.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same slot layout as the blocking paged call: slot 1 the token, slot 2 the count.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),FileInfo())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_GetAllFilesInVault_WithPagingAsync(ByVal token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        ' Forwards Nothing as userState, keeping the four paging arguments.
        Me.Catalog_ProductFile_GetAllFilesInVault_WithPagingAsync(token, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_GetAllFilesInVault_WithPagingAsync(ByVal token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        ' Stores the delegate for the paged listing once and reuses it afterwards.
        If (Me.Catalog_ProductFile_GetAllFilesInVault_WithPagingOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_GetAllFilesInVault_WithPagingOperationCompleted = AddressOf Me.OnCatalog_ProductFile_GetAllFilesInVault_WithPagingOperationCompleted
        End If
        ' The argument array keeps the same four-value order as the blocking call, so the reply
        ' layout is also the same.
        Me.InvokeAsync("Catalog_ProductFile_GetAllFilesInVault_WithPaging", New Object() {token, startRowIndex, maximumRows, rowCount}, Me.Catalog_ProductFile_GetAllFilesInVault_WithPagingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the paged listing.
    ''' </summary>
    Private Sub OnCatalog_ProductFile_GetAllFilesInVault_WithPagingOperationCompleted(ByVal arg As Object)
        ' Drops the page and its count when no handler is attached.
        If (Not (Me.Catalog_ProductFile_GetAllFilesInVault_WithPagingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw reply array is handed on, so the event arguments can read the count from
            ' slot 2.
            RaiseEvent Catalog_ProductFile_GetAllFilesInVault_WithPagingCompleted(Me, New Catalog_ProductFile_GetAllFilesInVault_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFil"& _ 
        "e_GetRowCount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductFile_GetRowCount(ByRef token As AuthenticationToken, ByVal rowCount As Integer) As Integer
        ' Unlike the paged listing, rowCount here is a ByVal input only. No slot 2 is read, and
        ' the count comes back as the Integer in slot 0.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_GetRowCount", New Object() {token, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is converted to Integer. This is the operation's return value, not the rowCount
        ' that was sent.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_GetRowCount(ByVal token As AuthenticationToken, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the token and rowCount without blocking. The result is read through the End
        ' method.
        Return Me.BeginInvoke("Catalog_ProductFile_GetRowCount", New Object() {token, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFile_GetRowCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' Throws any failure of the count request.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The count is in slot 0, as in the blocking call.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal rowCount As Integer)
        ' Forwards Nothing as userState.
        Me.Catalog_ProductFile_GetRowCountAsync(token, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal rowCount As Integer, ByVal userState As Object)
        ' Stores the row-count completion delegate once and reuses it afterwards.
        If (Me.Catalog_ProductFile_GetRowCountOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_GetRowCountOperationCompleted = AddressOf Me.OnCatalog_ProductFile_GetRowCountOperationCompleted
        End If
        ' Sends the same two arguments as the blocking call.
        Me.InvokeAsync("Catalog_ProductFile_GetRowCount", New Object() {token, rowCount}, Me.Catalog_ProductFile_GetRowCountOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the row-count completion data into its own event arguments.
    ''' </summary>
    Private Sub OnCatalog_ProductFile_GetRowCountOperationCompleted(ByVal arg As Object)
        ' No handler means the count is dropped.
        If (Not (Me.Catalog_ProductFile_GetRowCountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event arguments receive the reply array with the count in slot 0.
            RaiseEvent Catalog_ProductFile_GetRowCountCompleted(Me, New Catalog_ProductFile_GetRowCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFil"& _ 
        "e_GetFileCount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductFile_GetFileCount(ByRef token As AuthenticationToken) As Integer
        ' Only the token is sent. The reply has two slots, the count in slot 0 and the token in
        ' slot 1.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_GetFileCount", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is converted from Object to Integer.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_GetFileCount(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Asynchronous start of the file count, sending only the token.
        Return Me.BeginInvoke("Catalog_ProductFile_GetFileCount", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFile_GetFileCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' Throws any failure before the token is overwritten.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_GetFileCountAsync(ByVal token As AuthenticationToken)
        ' Forwards Nothing as userState.
        Me.Catalog_ProductFile_GetFileCountAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_GetFileCountAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Stores the file-count completion delegate once and reuses it afterwards.
        If (Me.Catalog_ProductFile_GetFileCountOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_GetFileCountOperationCompleted = AddressOf Me.OnCatalog_ProductFile_GetFileCountOperationCompleted
        End If
        ' The count is delivered only through the Completed event.
        Me.InvokeAsync("Catalog_ProductFile_GetFileCount", New Object() {token}, Me.Catalog_ProductFile_GetFileCountOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the file count.
    ''' </summary>
    Private Sub OnCatalog_ProductFile_GetFileCountOperationCompleted(ByVal arg As Object)
        ' Drops the result when nothing is subscribed.
        If (Not (Me.Catalog_ProductFile_GetFileCountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes on the reply array together with the error, cancel flag and user state.
            RaiseEvent Catalog_ProductFile_GetFileCountCompleted(Me, New Catalog_ProductFile_GetFileCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFil"& _ 
        "e_RemoveAssociatedProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductFile_RemoveAssociatedProduct(ByRef token As AuthenticationToken, ByVal FileBvin As String, ByVal ProductBvin As String) As Boolean
        ' FileBvin is sent before ProductBvin. Both are plain strings, so swapping the two
        ' arguments still compiles but sends each identifier in the other's role.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_RemoveAssociatedProduct", New Object() {token, FileBvin, ProductBvin})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean outcome in slot 0 is returned without further checks on this side.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_RemoveAssociatedProduct(ByVal token As AuthenticationToken, ByVal FileBvin As String, ByVal ProductBvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same argument order as the blocking call, with the token taken by value.
        Return Me.BeginInvoke("Catalog_ProductFile_RemoveAssociatedProduct", New Object() {token, FileBvin, ProductBvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFile_RemoveAssociatedProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Throws any failure of the removal before the token is read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_RemoveAssociatedProductAsync(ByVal token As AuthenticationToken, ByVal FileBvin As String, ByVal ProductBvin As String)
        ' Forwards Nothing as userState.
        Me.Catalog_ProductFile_RemoveAssociatedProductAsync(token, FileBvin, ProductBvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_RemoveAssociatedProductAsync(ByVal token As AuthenticationToken, ByVal FileBvin As String, ByVal ProductBvin As String, ByVal userState As Object)
        ' Stores the removal completion delegate once and reuses it afterwards.
        If (Me.Catalog_ProductFile_RemoveAssociatedProductOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_RemoveAssociatedProductOperationCompleted = AddressOf Me.OnCatalog_ProductFile_RemoveAssociatedProductOperationCompleted
        End If
        ' The outcome and refreshed token are delivered only through the Completed event.
        Me.InvokeAsync("Catalog_ProductFile_RemoveAssociatedProduct", New Object() {token, FileBvin, ProductBvin}, Me.Catalog_ProductFile_RemoveAssociatedProductOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the removal's completion data into its own event arguments.
    ''' </summary>
    Private Sub OnCatalog_ProductFile_RemoveAssociatedProductOperationCompleted(ByVal arg As Object)
        ' No handler means the outcome and any error are dropped.
        If (Not (Me.Catalog_ProductFile_RemoveAssociatedProductCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands on the raw reply array, so slot 0 keeps its meaning as the Boolean outcome.
            RaiseEvent Catalog_ProductFile_RemoveAssociatedProductCompleted(Me, New Catalog_ProductFile_RemoveAssociatedProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFil"& _ 
        "e_AddAssociatedProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductFile_AddAssociatedProduct(ByRef token As AuthenticationToken, ByVal FileBvin As String, ByVal ProductBvin As String, ByVal AvailableMinutes As Integer, ByVal MaxDownloads As Integer) As Boolean
        ' AvailableMinutes and MaxDownloads follow the two identifiers as raw integers with no
        ' range checks here, so zero or negative values reach the service unchanged. Their order
        ' after FileBvin and ProductBvin must match the service operation.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_AddAssociatedProduct", New Object() {token, FileBvin, ProductBvin, AvailableMinutes, MaxDownloads})
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 holds the Boolean outcome, and slot 1 held the token written back just above.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_AddAssociatedProduct(ByVal token As AuthenticationToken, ByVal FileBvin As String, ByVal ProductBvin As String, ByVal AvailableMinutes As Integer, ByVal MaxDownloads As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Returns as soon as the request has started. If a callback is given, it runs on
        ' completion and gets asyncState through the IAsyncResult.
        Return Me.BeginInvoke("Catalog_ProductFile_AddAssociatedProduct", New Object() {token, FileBvin, ProductBvin, AvailableMinutes, MaxDownloads}, callback, asyncState)
    End Function
    
End Class
