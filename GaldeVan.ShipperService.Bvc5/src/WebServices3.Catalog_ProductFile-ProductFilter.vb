' Client-side SOAP calls for product-file and product-filter operations on a remote catalog
' service, offered in up to three calling styles over the SoapHttpClientProtocol base: a blocking
' call, a Begin/End pair and an event-based Async method. Every style goes through the base class
' by passing an operation name string and an object array of arguments in parameter order. The
' name selects the SOAP metadata on the synchronous method's attribute, so the Begin and Async
' paths depend on that method keeping exactly that name. Responses come back as an object array
' whose first slot is the return value and whose second is the authentication token, which is
' written back to the caller's ByRef variable. The event-based path keeps one lazily created
' completion delegate per operation, shared by all its calls, which turns the base class's
' completion arguments into an operation-specific event.
Imports System.IO

Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol


    ''' <summary>
    ''' Finishes a call started for this operation. EndInvoke blocks until the response arrives and
    ''' rethrows any SOAP or transport failure; only then is the token unpacked from slot 1 and the
    ''' Boolean from slot 0. The IAsyncResult must be the one returned by the matching Begin call.
    ''' </summary>
    Public Overloads Function EndCatalog_ProductFile_AddAssociatedProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' For results {True, t2}, token becomes t2 and the function returns True. A caller that
        ' goes on using an older copy of the token would miss whatever the server changed in it.
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Starts the event-based call with no user state, so handlers receive Nothing in UserState and
    ''' cannot tell overlapping calls of this operation apart.
    ''' </summary>
    Public Overloads Sub Catalog_ProductFile_AddAssociatedProductAsync(ByVal token As AuthenticationToken, ByVal FileBvin As String, ByVal ProductBvin As String, ByVal AvailableMinutes As Integer, ByVal MaxDownloads As Integer)
        Me.Catalog_ProductFile_AddAssociatedProductAsync(token, FileBvin, ProductBvin, AvailableMinutes, MaxDownloads, Nothing)
    End Sub

    Public Overloads Sub Catalog_ProductFile_AddAssociatedProductAsync(ByVal token As AuthenticationToken, ByVal FileBvin As String, ByVal ProductBvin As String, ByVal AvailableMinutes As Integer, ByVal MaxDownloads As Integer, ByVal userState As Object)
        ' The completion delegate is created on first use and reused by every later call of this
        ' operation. If it stayed Nothing, InvokeAsync would have no callback and the Completed
        ' event would never be raised.
        If (Me.Catalog_ProductFile_AddAssociatedProductOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_AddAssociatedProductOperationCompleted = AddressOf Me.OnCatalog_ProductFile_AddAssociatedProductOperationCompleted
        End If
        ' Arguments go in the order the synchronous method declares its parameters, because the
        ' base class pairs them by position with that method's SOAP metadata. A non-Nothing
        ' userState must differ from the one of any call still pending.
        Me.InvokeAsync("Catalog_ProductFile_AddAssociatedProduct", New Object() {token, FileBvin, ProductBvin, AvailableMinutes, MaxDownloads}, Me.Catalog_ProductFile_AddAssociatedProductOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Runs when the base class reports completion, on the context captured by InvokeAsync, and
    ''' republishes the outcome as this operation's own event.
    ''' </summary>
    Private Sub OnCatalog_ProductFile_AddAssociatedProductOperationCompleted(ByVal arg As Object)
        ' Tests VB's hidden backing delegate of the event, so no event-args object is built when
        ' nobody has subscribed.
        If (Not (Me.Catalog_ProductFile_AddAssociatedProductCompletedEvent) Is Nothing) Then
            ' The Object argument is the base class's InvokeCompletedEventArgs; the cast exposes
            ' Results, Error, Cancelled and UserState.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is forwarded whole, token included. Handlers should check Error and
            ' Cancelled before reading any result.
            RaiseEvent Catalog_ProductFile_AddAssociatedProductCompleted(Me, New Catalog_ProductFile_AddAssociatedProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Blocking save request. The Stream is sent as one more argument beside the identifiers and
    ''' base path. The method returns only after the response, or throws on a SOAP fault, and copies
    ''' the server's token back into the ByRef argument.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFile_" &
        "SaveFile", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function Catalog_ProductFile_SaveFile(ByRef token As AuthenticationToken, ByVal fileid As String, ByVal fileName As String, ByVal ApplicationBasePath As String, ByVal file As Stream) As Boolean
        ' Invoke finds this method's attribute through the operation name and returns the response
        ' as an object array: element 0 is the return value and element 1 is the out value of the
        ' ByRef token.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_SaveFile", New Object() {token, fileid, fileName, ApplicationBasePath, file})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Starts the same request without blocking. The token is taken ByVal here because the
    ''' refreshed token can only be read when EndCatalog_ProductFile_SaveFile is given the returned
    ''' IAsyncResult. The callback may be Nothing if the caller waits on the handle instead.
    ''' </summary>
    Public Function BeginCatalog_ProductFile_SaveFile(ByVal token As AuthenticationToken, ByVal fileid As String, ByVal fileName As String, ByVal ApplicationBasePath As String, ByVal file As Stream, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductFile_SaveFile", New Object() {token, fileid, fileName, ApplicationBasePath, file}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Blocks if the request is still running and rethrows any failure before the token and the
    ''' Boolean are unpacked.
    ''' </summary>
    Public Overloads Function EndCatalog_ProductFile_SaveFile(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Supplies Nothing as user state, so only one such call should be told apart by its handler at
    ''' a time.
    ''' </summary>
    Public Overloads Sub Catalog_ProductFile_SaveFileAsync(ByVal token As AuthenticationToken, ByVal fileid As String, ByVal fileName As String, ByVal ApplicationBasePath As String, ByVal file As Stream)
        Me.Catalog_ProductFile_SaveFileAsync(token, fileid, fileName, ApplicationBasePath, file, Nothing)
    End Sub

    Public Overloads Sub Catalog_ProductFile_SaveFileAsync(ByVal token As AuthenticationToken, ByVal fileid As String, ByVal fileName As String, ByVal ApplicationBasePath As String, ByVal file As Stream, ByVal userState As Object)
        ' The same lazy delegate set-up as the other Async methods. The operation name string must
        ' equal the synchronous method's name, because that is how the base class finds the SOAP
        ' action and parameter layout.
        If (Me.Catalog_ProductFile_SaveFileOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_SaveFileOperationCompleted = AddressOf Me.OnCatalog_ProductFile_SaveFileOperationCompleted
        End If
        Me.InvokeAsync("Catalog_ProductFile_SaveFile", New Object() {token, fileid, fileName, ApplicationBasePath, file}, Me.Catalog_ProductFile_SaveFileOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Forwards completion to Catalog_ProductFile_SaveFileCompleted only when a handler is
    ''' attached. The Boolean result and the token stay inside Results for the event-args class to
    ''' expose.
    ''' </summary>
    Private Sub OnCatalog_ProductFile_SaveFileOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductFile_SaveFileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductFile_SaveFileCompleted(Me, New Catalog_ProductFile_SaveFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Sends the ProductFile together with four separate duration parts. The client neither checks
    ''' nor combines them: 0 months, 1 day, 25 hours and 90 minutes are sent as the four integers 0,
    ''' 1, 25 and 90, exactly as given.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFile_" &
        "SetMinutes", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function Catalog_ProductFile_SetMinutes(ByRef token As AuthenticationToken, ByVal instance As ProductFile, ByVal Months As Integer, ByVal Days As Integer, ByVal Hours As Integer, ByVal Minutes As Integer) As Boolean
        ' The order {token, instance, Months, Days, Hours, Minutes} must match the parameter list.
        ' Swapping Days and Hours in this array would send each value under the other's element
        ' name without any error.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_SetMinutes", New Object() {token, instance, Months, Days, Hours, Minutes})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Starts the request asynchronously with the same six-value argument array. The returned
    ''' IAsyncResult is the only handle for collecting the result and the token later.
    ''' </summary>
    Public Function BeginCatalog_ProductFile_SetMinutes(ByVal token As AuthenticationToken, ByVal instance As ProductFile, ByVal Months As Integer, ByVal Days As Integer, ByVal Hours As Integer, ByVal Minutes As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductFile_SetMinutes", New Object() {token, instance, Months, Days, Hours, Minutes}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Unpacks in the same order as the blocking call: the token from slot 1, then the Boolean from
    ''' slot 0.
    ''' </summary>
    Public Overloads Function EndCatalog_ProductFile_SetMinutes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Passes Nothing as user state to the full overload below.
    ''' </summary>
    Public Overloads Sub Catalog_ProductFile_SetMinutesAsync(ByVal token As AuthenticationToken, ByVal instance As ProductFile, ByVal Months As Integer, ByVal Days As Integer, ByVal Hours As Integer, ByVal Minutes As Integer)
        Me.Catalog_ProductFile_SetMinutesAsync(token, instance, Months, Days, Hours, Minutes, Nothing)
    End Sub

    Public Overloads Sub Catalog_ProductFile_SetMinutesAsync(ByVal token As AuthenticationToken, ByVal instance As ProductFile, ByVal Months As Integer, ByVal Days As Integer, ByVal Hours As Integer, ByVal Minutes As Integer, ByVal userState As Object)
        ' Created once, then shared by all SetMinutes Async calls on this instance.
        If (Me.Catalog_ProductFile_SetMinutesOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_SetMinutesOperationCompleted = AddressOf Me.OnCatalog_ProductFile_SetMinutesOperationCompleted
        End If
        ' Uses the same positional array as the blocking and Begin forms, so any change to the
        ' parameter list must be made in all three.
        Me.InvokeAsync("Catalog_ProductFile_SetMinutes", New Object() {token, instance, Months, Days, Hours, Minutes}, Me.Catalog_ProductFile_SetMinutesOperationCompleted, userState)
    End Sub

    Private Sub OnCatalog_ProductFile_SetMinutesOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when no handler is subscribed, so results of unobserved calls are
        ' simply dropped.
        If (Not (Me.Catalog_ProductFile_SetMinutesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductFile_SetMinutesCompleted(Me, New Catalog_ProductFile_SetMinutesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Requests a file by bvin and path. The first response element is cast straight to FileStream:
    ''' an element of another type raises InvalidCastException, after the token has already been
    ''' updated, and a Nothing element is returned as Nothing.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFile_" &
        "GetPhysicalFile", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function Catalog_ProductFile_GetPhysicalFile(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal path As String) As FileStream
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_GetPhysicalFile", New Object() {token, bvin, path})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), FileStream)
    End Function

    ''' <summary>
    ''' Only bvin and path travel with the token. The FileStream result is obtained from
    ''' EndCatalog_ProductFile_GetPhysicalFile.
    ''' </summary>
    Public Function BeginCatalog_ProductFile_GetPhysicalFile(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal path As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductFile_GetPhysicalFile", New Object() {token, bvin, path}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Same unpacking sequence as the blocking call, so a cast failure here also leaves the token
    ''' already refreshed.
    ''' </summary>
    Public Overloads Function EndCatalog_ProductFile_GetPhysicalFile(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As FileStream
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), FileStream)
    End Function

    ''' <summary>
    ''' Forwards with a Nothing user state.
    ''' </summary>
    Public Overloads Sub Catalog_ProductFile_GetPhysicalFileAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal path As String)
        Me.Catalog_ProductFile_GetPhysicalFileAsync(token, bvin, path, Nothing)
    End Sub

    Public Overloads Sub Catalog_ProductFile_GetPhysicalFileAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal path As String, ByVal userState As Object)
        ' Lazily binds this operation's completion handler on the first Async call.
        If (Me.Catalog_ProductFile_GetPhysicalFileOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_GetPhysicalFileOperationCompleted = AddressOf Me.OnCatalog_ProductFile_GetPhysicalFileOperationCompleted
        End If
        ' The three-element array must keep the token first, because the blocking form declares it
        ' first.
        Me.InvokeAsync("Catalog_ProductFile_GetPhysicalFile", New Object() {token, bvin, path}, Me.Catalog_ProductFile_GetPhysicalFileOperationCompleted, userState)
    End Sub

    Private Sub OnCatalog_ProductFile_GetPhysicalFileOperationCompleted(ByVal arg As Object)
        ' Raises Catalog_ProductFile_GetPhysicalFileCompleted only when a handler exists; the
        ' FileStream remains inside Results.
        If (Not (Me.Catalog_ProductFile_GetPhysicalFileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductFile_GetPhysicalFileCompleted(Me, New Catalog_ProductFile_GetPhysicalFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The action URI is built from two string literals joined by the &amp; operator. The split
    ''' inside the word makes no difference, but both halves must stay together for the action to
    ''' match the one the service expects.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFilte" &
        "r_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function Catalog_ProductFilter_Insert(ByRef token As AuthenticationToken, ByVal item As ProductFilter) As Boolean
        ' Sends the whole ProductFilter object. The Boolean reply is the only success signal the
        ' client receives, along with the refreshed token.
        Dim results() As Object = Me.Invoke("Catalog_ProductFilter_Insert", New Object() {token, item})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Non-blocking start of the insert. The result and the token are available only through
    ''' EndCatalog_ProductFilter_Insert.
    ''' </summary>
    Public Function BeginCatalog_ProductFilter_Insert(ByVal token As AuthenticationToken, ByVal item As ProductFilter, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductFilter_Insert", New Object() {token, item}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Rethrows any failure of the insert before unpacking, so a False return means the service
    ''' answered and reported no success.
    ''' </summary>
    Public Overloads Function EndCatalog_ProductFilter_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Forwards with a Nothing user state.
    ''' </summary>
    Public Overloads Sub Catalog_ProductFilter_InsertAsync(ByVal token As AuthenticationToken, ByVal item As ProductFilter)
        Me.Catalog_ProductFilter_InsertAsync(token, item, Nothing)
    End Sub

    Public Overloads Sub Catalog_ProductFilter_InsertAsync(ByVal token As AuthenticationToken, ByVal item As ProductFilter, ByVal userState As Object)
        ' One delegate serves every insert started this way on this instance.
        If (Me.Catalog_ProductFilter_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFilter_InsertOperationCompleted = AddressOf Me.OnCatalog_ProductFilter_InsertOperationCompleted
        End If
        ' The two-element array mirrors the parameters of Catalog_ProductFilter_Insert.
        Me.InvokeAsync("Catalog_ProductFilter_Insert", New Object() {token, item}, Me.Catalog_ProductFilter_InsertOperationCompleted, userState)
    End Sub

    Private Sub OnCatalog_ProductFilter_InsertOperationCompleted(ByVal arg As Object)
        ' Builds the insert event arguments only when someone listens.
        If (Not (Me.Catalog_ProductFilter_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductFilter_InsertCompleted(Me, New Catalog_ProductFilter_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Same shape as the insert call but bound to the Update action; the argument array holds just
    ''' the token and the filter.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFilter_" &
        "Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function Catalog_ProductFilter_Update(ByRef token As AuthenticationToken, ByVal item As ProductFilter) As Boolean
        Dim results() As Object = Me.Invoke("Catalog_ProductFilter_Update", New Object() {token, item})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Starts the update without blocking; pair it with EndCatalog_ProductFilter_Update.
    ''' </summary>
    Public Function BeginCatalog_ProductFilter_Update(ByVal token As AuthenticationToken, ByVal item As ProductFilter, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductFilter_Update", New Object() {token, item}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Token first, then the Boolean, as in every End method of this class.
    ''' </summary>
    Public Overloads Function EndCatalog_ProductFilter_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Forwards with a Nothing user state.
    ''' </summary>
    Public Overloads Sub Catalog_ProductFilter_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As ProductFilter)
        Me.Catalog_ProductFilter_UpdateAsync(token, item, Nothing)
    End Sub

    Public Overloads Sub Catalog_ProductFilter_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As ProductFilter, ByVal userState As Object)
        ' Lazily binds the update completion handler, which is then kept for the lifetime of the
        ' instance.
        If (Me.Catalog_ProductFilter_UpdateOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFilter_UpdateOperationCompleted = AddressOf Me.OnCatalog_ProductFilter_UpdateOperationCompleted
        End If
        ' The name string must stay identical to the synchronous method's name.
        Me.InvokeAsync("Catalog_ProductFilter_Update", New Object() {token, item}, Me.Catalog_ProductFilter_UpdateOperationCompleted, userState)
    End Sub

    Private Sub OnCatalog_ProductFilter_UpdateOperationCompleted(ByVal arg As Object)
        ' Raises Catalog_ProductFilter_UpdateCompleted only when it has subscribers.
        If (Not (Me.Catalog_ProductFilter_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductFilter_UpdateCompleted(Me, New Catalog_ProductFilter_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Deletes by bvin alone. No ProductFilter object is needed, and the Boolean reply carries the
    ''' outcome.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFilter_" &
        "Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function Catalog_ProductFilter_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        Dim results() As Object = Me.Invoke("Catalog_ProductFilter_Delete", New Object() {token, bvin})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Starts the delete; only the bvin and the token are sent.
    ''' </summary>
    Public Function BeginCatalog_ProductFilter_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductFilter_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Blocks until the delete finishes, then unpacks the token and the result.
    ''' </summary>
    Public Overloads Function EndCatalog_ProductFilter_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Forwards with a Nothing user state.
    ''' </summary>
    Public Overloads Sub Catalog_ProductFilter_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_ProductFilter_DeleteAsync(token, bvin, Nothing)
    End Sub

    Public Overloads Sub Catalog_ProductFilter_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily binds the delete completion handler.
        If (Me.Catalog_ProductFilter_DeleteOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFilter_DeleteOperationCompleted = AddressOf Me.OnCatalog_ProductFilter_DeleteOperationCompleted
        End If
        ' A non-Nothing userState must not repeat one used by another delete that is still
        ' pending.
        Me.InvokeAsync("Catalog_ProductFilter_Delete", New Object() {token, bvin}, Me.Catalog_ProductFilter_DeleteOperationCompleted, userState)
    End Sub

    Private Sub OnCatalog_ProductFilter_DeleteOperationCompleted(ByVal arg As Object)
        ' Forwards delete completion only when a handler is attached.
        If (Not (Me.Catalog_ProductFilter_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductFilter_DeleteCompleted(Me, New Catalog_ProductFilter_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Fetches one ProductFilter by bvin. If the response's result element is Nothing, CType passes
    ''' Nothing through, so callers should test for it before use.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFilter_" &
        "FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function Catalog_ProductFilter_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductFilter
        Dim results() As Object = Me.Invoke("Catalog_ProductFilter_FindByBvin", New Object() {token, bvin})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), ProductFilter)
    End Function

    ''' <summary>
    ''' Non-blocking start of the lookup; the filter arrives through
    ''' EndCatalog_ProductFilter_FindByBvin.
    ''' </summary>
    Public Function BeginCatalog_ProductFilter_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductFilter_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Casts slot 0 to ProductFilter after refreshing the token, as the blocking form does.
    ''' </summary>
    Public Overloads Function EndCatalog_ProductFilter_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductFilter
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), ProductFilter)
    End Function

    ''' <summary>
    ''' Forwards with a Nothing user state.
    ''' </summary>
    Public Overloads Sub Catalog_ProductFilter_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_ProductFilter_FindByBvinAsync(token, bvin, Nothing)
    End Sub

    Public Overloads Sub Catalog_ProductFilter_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily binds the lookup completion handler.
        If (Me.Catalog_ProductFilter_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFilter_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductFilter_FindByBvinOperationCompleted
        End If
        ' Sends the same two-element array as the blocking lookup.
        Me.InvokeAsync("Catalog_ProductFilter_FindByBvin", New Object() {token, bvin}, Me.Catalog_ProductFilter_FindByBvinOperationCompleted, userState)
    End Sub

    Private Sub OnCatalog_ProductFilter_FindByBvinOperationCompleted(ByVal arg As Object)
        ' The found filter reaches handlers only inside the forwarded Results.
        If (Not (Me.Catalog_ProductFilter_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductFilter_FindByBvinCompleted(Me, New Catalog_ProductFilter_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Looks up a filter by name and page. Page is sent as a String, and the client neither
    ''' validates nor converts it.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFilter_" &
        "FindByName", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function Catalog_ProductFilter_FindByName(ByRef token As AuthenticationToken, ByVal name As String, ByVal page As String) As ProductFilter
        ' The token is refreshed first, then the ProductFilter is cast from slot 0, the same order
        ' as every other call here.
        Dim results() As Object = Me.Invoke("Catalog_ProductFilter_FindByName", New Object() {token, name, page})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), ProductFilter)
    End Function

End Class
