' Client-side proxy calls for catalog web operations on product filters, product images and
' product input types. Each operation comes in up to three forms: a blocking Invoke, a Begin/End
' IAsyncResult pair, and an event-based Async call that reports through a Completed event. Every
' call sends an AuthenticationToken as its first SOAP argument. The response array carries the
' return value at index 0 and a token at index 1, which the blocking and End methods write into
' the caller's ByRef variable. On the event path, one SendOrPostCallback per operation is created
' lazily in a field and passed to InvokeAsync, and that callback rewraps the
' InvokeCompletedEventArgs into operation-specific args before raising the event.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFilter_FindByName(ByVal token As AuthenticationToken, ByVal name As String, ByVal page As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts FindByName without blocking. The array order token, name, page must match the web
        ' method's parameter order, because the request body is built from it by position. The
        ' token is ByVal here, so any token the server sends back is only visible through
        ' EndCatalog_ProductFilter_FindByName.
        Return Me.BeginInvoke("Catalog_ProductFilter_FindByName", New Object() {token, name, page}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFilter_FindByName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductFilter
        ' EndInvoke blocks until the call started by the matching Begin on this instance has
        ' finished. A SOAP fault or transport error from that call surfaces here as an exception,
        ' not in Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 holds the out value of the ByRef token parameter. Afterwards the caller's
        ' variable holds the token that came back, not the one that was sent.
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the web method's return value, cast from Object to the expected type. If the
        ' deserialized object has a different type, this cast raises InvalidCastException.
        Return CType(results(0),ProductFilter)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFilter_FindByNameAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal page As String)
        ' Convenience overload that passes Nothing as userState, so completion handlers see
        ' Nothing in UserState for calls made this way.
        Me.Catalog_ProductFilter_FindByNameAsync(token, name, page, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFilter_FindByNameAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal page As String, ByVal userState As Object)
        ' The completion delegate is built once per proxy instance and then reused by every later
        ' FindByName async call. The Nothing check stops it being recreated on each call.
        If (Me.Catalog_ProductFilter_FindByNameOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFilter_FindByNameOperationCompleted = AddressOf Me.OnCatalog_ProductFilter_FindByNameOperationCompleted
        End If
        ' InvokeAsync returns at once. When the response arrives it calls the cached delegate with
        ' the outcome, and userState travels through untouched so the handler can match the result
        ' to this particular call.
        Me.InvokeAsync("Catalog_ProductFilter_FindByName", New Object() {token, name, page}, Me.Catalog_ProductFilter_FindByNameOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the asynchronous FindByName call ends, whether it succeeded, failed or was
    ''' cancelled.
    ''' </summary>
    Private Sub OnCatalog_ProductFilter_FindByNameOperationCompleted(ByVal arg As Object)
        ' Tests the event's backing field so the event is raised only when a handler is attached.
        ' With no handler, the result and any error are discarded without notice.
        If (Not (Me.Catalog_ProductFilter_FindByNameCompletedEvent) Is Nothing) Then
            ' SendOrPostCallback gives its argument as Object. This cast recovers the
            ' InvokeCompletedEventArgs that InvokeAsync supplies.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is the same array shape as from Invoke: return value first, token second.
            ' Error, Cancelled and UserState are copied unchanged into the typed event args.
            RaiseEvent Catalog_ProductFilter_FindByNameCompleted(Me, New Catalog_ProductFilter_FindByNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFilter_" &  _
        "FindAllFilters", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductFilter_FindAllFilters(ByRef token As AuthenticationToken, ByVal page As String) As ProductFilter()
        ' The string must name a method of this class that carries SoapDocumentMethodAttribute,
        ' because the proxy reads the SOAP action and namespaces from that attribute. Renaming the
        ' method without changing the string breaks the call.
        Dim results() As Object = Me.Invoke("Catalog_ProductFilter_FindAllFilters", New Object() {token, page})
        ' Example: a token passed in as T1 and returned as T2 leaves the caller's variable holding
        ' T2 after this line.
        token = CType(results(1),AuthenticationToken)
        ' The whole filter array is cast in one step. The cast also accepts Nothing, so callers
        ' should check the result before iterating.
        Return CType(results(0),ProductFilter())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFilter_FindAllFilters(ByVal token As AuthenticationToken, ByVal page As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the same two arguments as the blocking call. The callback fires on completion, and
        ' asyncState is exposed through the returned IAsyncResult.
        Return Me.BeginInvoke("Catalog_ProductFilter_FindAllFilters", New Object() {token, page}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFilter_FindAllFilters(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductFilter()
        ' Blocks if the call started by BeginCatalog_ProductFilter_FindAllFilters is still
        ' running.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The refreshed token reaches the caller only here, because Begin took the token by value.
        token = CType(results(1),AuthenticationToken)
        ' Same array cast as the blocking form.
        Return CType(results(0),ProductFilter())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFilter_FindAllFiltersAsync(ByVal token As AuthenticationToken, ByVal page As String)
        ' Passes Nothing as userState to the full overload.
        Me.Catalog_ProductFilter_FindAllFiltersAsync(token, page, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFilter_FindAllFiltersAsync(ByVal token As AuthenticationToken, ByVal page As String, ByVal userState As Object)
        ' Lazy one-time creation. The field is shared by every FindAllFilters async call on this
        ' instance.
        If (Me.Catalog_ProductFilter_FindAllFiltersOperationCompleted Is Nothing) Then
            ' Binds the private handler below, which turns raw completion data into the
            ' FindAllFiltersCompleted event.
            Me.Catalog_ProductFilter_FindAllFiltersOperationCompleted = AddressOf Me.OnCatalog_ProductFilter_FindAllFiltersOperationCompleted
        End If
        ' Only token and page are sent. The result arrives through the event, never as a return
        ' value.
        Me.InvokeAsync("Catalog_ProductFilter_FindAllFilters", New Object() {token, page}, Me.Catalog_ProductFilter_FindAllFiltersOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for FindAllFilters, called once per InvokeAsync call.
    ''' </summary>
    Private Sub OnCatalog_ProductFilter_FindAllFiltersOperationCompleted(ByVal arg As Object)
        ' With no subscriber this does nothing, so a failed call made without a handler goes
        ' unreported.
        If (Not (Me.Catalog_ProductFilter_FindAllFiltersCompletedEvent) Is Nothing) Then
            ' Recovers the typed completion data from the untyped callback argument.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers read the filter array and token through the typed args rather than by
            ' index.
            RaiseEvent Catalog_ProductFilter_FindAllFiltersCompleted(Me, New Catalog_ProductFilter_FindAllFiltersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductImage_Fi" &  _
        "ndByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductImage_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductImage
        ' bvin is sent exactly as given. The proxy does no validation, so an empty or unknown id
        ' reaches the server unchanged.
        Dim results() As Object = Me.Invoke("Catalog_ProductImage_FindByBvin", New Object() {token, bvin})
        ' Overwrites the caller's token with the one from the response.
        token = CType(results(1),AuthenticationToken)
        ' Returns the single ProductImage at index 0. The cast passes Nothing through if the
        ' response held no image.
        Return CType(results(0),ProductImage)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductImage_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The non-blocking form of FindByBvin. Pair every call with
        ' EndCatalog_ProductImage_FindByBvin to collect the image and token.
        Return Me.BeginInvoke("Catalog_ProductImage_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductImage_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductImage
        ' Blocks until the FindByBvin request finishes, and raises any error it produced.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 is the returned token, as in the blocking form.
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the found image.
        Return CType(results(0),ProductImage)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductImage_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passes Nothing as userState.
        Me.Catalog_ProductImage_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductImage_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Builds the completion delegate only on the first async FindByBvin call on this instance.
        If (Me.Catalog_ProductImage_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductImage_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductImage_FindByBvinOperationCompleted
        End If
        ' The arguments go in the same order as in the blocking call, token then bvin.
        Me.InvokeAsync("Catalog_ProductImage_FindByBvin", New Object() {token, bvin}, Me.Catalog_ProductImage_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Called when an async FindByBvin completes.
    ''' </summary>
    Private Sub OnCatalog_ProductImage_FindByBvinOperationCompleted(ByVal arg As Object)
        ' The event is raised only if at least one handler is attached.
        If (Not (Me.Catalog_ProductImage_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the results, error, cancellation flag and userState into FindByBvin-specific
            ' args.
            RaiseEvent Catalog_ProductImage_FindByBvinCompleted(Me, New Catalog_ProductImage_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductImage_Fi" &  _
        "ndByProductId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductImage_FindByProductId(ByRef token As AuthenticationToken, ByVal productId As String) As ProductImage()
        ' Looks up every image for productId, sending token then productId.
        Dim results() As Object = Me.Invoke("Catalog_ProductImage_FindByProductId", New Object() {token, productId})
        ' The caller's token is replaced by the returned one.
        token = CType(results(1),AuthenticationToken)
        ' The result is an array of images. The cast accepts Nothing, so check it before use.
        Return CType(results(0),ProductImage())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductImage_FindByProductId(ByVal token As AuthenticationToken, ByVal productId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begins the lookup. Only EndCatalog_ProductImage_FindByProductId hands back the image
        ' array and the new token.
        Return Me.BeginInvoke("Catalog_ProductImage_FindByProductId", New Object() {token, productId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductImage_FindByProductId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductImage()
        ' Blocks until completion and surfaces any call error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductImage())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductImage_FindByProductIdAsync(ByVal token As AuthenticationToken, ByVal productId As String)
        ' Passes Nothing as userState.
        Me.Catalog_ProductImage_FindByProductIdAsync(token, productId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductImage_FindByProductIdAsync(ByVal token As AuthenticationToken, ByVal productId As String, ByVal userState As Object)
        ' One cached delegate per instance, reused by all FindByProductId async calls.
        If (Me.Catalog_ProductImage_FindByProductIdOperationCompleted Is Nothing) Then
            Me.Catalog_ProductImage_FindByProductIdOperationCompleted = AddressOf Me.OnCatalog_ProductImage_FindByProductIdOperationCompleted
        End If
        ' Result and token arrive later through FindByProductIdCompleted.
        Me.InvokeAsync("Catalog_ProductImage_FindByProductId", New Object() {token, productId}, Me.Catalog_ProductImage_FindByProductIdOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for FindByProductId.
    ''' </summary>
    Private Sub OnCatalog_ProductImage_FindByProductIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductImage_FindByProductIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards all four completion values unchanged into the typed args.
            RaiseEvent Catalog_ProductImage_FindByProductIdCompleted(Me, New Catalog_ProductImage_FindByProductIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductImage_De" &  _
        "lete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductImage_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Asks the server to delete the image identified by bvin.
        Dim results() As Object = Me.Invoke("Catalog_ProductImage_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The server's Boolean outcome. In Visual Basic, CType of a Nothing Object to Boolean
        ' yields False, so a missing value reads as not deleted.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductImage_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of Delete. The Boolean result comes only from EndCatalog_ProductImage_Delete.
        Return Me.BeginInvoke("Catalog_ProductImage_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductImage_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same Boolean conversion as the blocking Delete.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductImage_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passes Nothing as userState.
        Me.Catalog_ProductImage_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductImage_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Creates the Delete completion delegate once, then reuses it.
        If (Me.Catalog_ProductImage_DeleteOperationCompleted Is Nothing) Then
            Me.Catalog_ProductImage_DeleteOperationCompleted = AddressOf Me.OnCatalog_ProductImage_DeleteOperationCompleted
        End If
        ' Sends token and bvin. The Boolean outcome arrives in DeleteCompleted.
        Me.InvokeAsync("Catalog_ProductImage_Delete", New Object() {token, bvin}, Me.Catalog_ProductImage_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductImage_DeleteOperationCompleted(ByVal arg As Object)
        ' Without a handler, a failed async delete is never reported.
        If (Not (Me.Catalog_ProductImage_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers get the Boolean and the token through the typed args.
            RaiseEvent Catalog_ProductImage_DeleteCompleted(Me, New Catalog_ProductImage_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductImage_In" &  _
        "sert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductImage_Insert(ByRef token As AuthenticationToken, ByVal p As ProductImage) As Boolean
        ' Serializes p into the request. Nothing from the response is copied back into p, because
        ' only the return value and the token are read from results.
        Dim results() As Object = Me.Invoke("Catalog_ProductImage_Insert", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' True or False as the server reports it. A Nothing value converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductImage_Insert(ByVal token As AuthenticationToken, ByVal p As ProductImage, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of Insert. p is serialized when the call is made.
        Return Me.BeginInvoke("Catalog_ProductImage_Insert", New Object() {token, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductImage_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Boolean insert outcome, converted as in the blocking form.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductImage_InsertAsync(ByVal token As AuthenticationToken, ByVal p As ProductImage)
        ' Passes Nothing as userState.
        Me.Catalog_ProductImage_InsertAsync(token, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductImage_InsertAsync(ByVal token As AuthenticationToken, ByVal p As ProductImage, ByVal userState As Object)
        ' Lazy one-time creation of the Insert completion delegate.
        If (Me.Catalog_ProductImage_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_ProductImage_InsertOperationCompleted = AddressOf Me.OnCatalog_ProductImage_InsertOperationCompleted
        End If
        ' Any later change the caller makes to p is not part of this request once it has been
        ' serialized.
        Me.InvokeAsync("Catalog_ProductImage_Insert", New Object() {token, p}, Me.Catalog_ProductImage_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for an async Insert.
    ''' </summary>
    Private Sub OnCatalog_ProductImage_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductImage_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the insert outcome for InsertCompleted handlers.
            RaiseEvent Catalog_ProductImage_InsertCompleted(Me, New Catalog_ProductImage_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductImage_Up" &  _
        "date", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductImage_Update(ByRef token As AuthenticationToken, ByVal p As ProductImage) As Boolean
        ' Sends the whole ProductImage p. As with Insert, p is not updated from the response.
        Dim results() As Object = Me.Invoke("Catalog_ProductImage_Update", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' The server's update outcome. Nothing converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductImage_Update(ByVal token As AuthenticationToken, ByVal p As ProductImage, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of Update.
        Return Me.BeginInvoke("Catalog_ProductImage_Update", New Object() {token, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductImage_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Boolean update outcome.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductImage_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As ProductImage)
        ' Passes Nothing as userState.
        Me.Catalog_ProductImage_UpdateAsync(token, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductImage_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As ProductImage, ByVal userState As Object)
        ' Creates the Update completion delegate on first use only.
        If (Me.Catalog_ProductImage_UpdateOperationCompleted Is Nothing) Then
            Me.Catalog_ProductImage_UpdateOperationCompleted = AddressOf Me.OnCatalog_ProductImage_UpdateOperationCompleted
        End If
        ' Sends token and p. The result arrives through UpdateCompleted.
        Me.InvokeAsync("Catalog_ProductImage_Update", New Object() {token, p}, Me.Catalog_ProductImage_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductImage_UpdateOperationCompleted(ByVal arg As Object)
        ' The event is raised only when a handler is attached.
        If (Not (Me.Catalog_ProductImage_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the update outcome for handlers.
            RaiseEvent Catalog_ProductImage_UpdateCompleted(Me, New Catalog_ProductImage_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductImage_Cl" &  _
        "one", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductImage_Clone(ByRef token As AuthenticationToken, ByVal instance As ProductImage) As ProductImage
        ' Sends instance to the server. The copy that comes back is a new deserialized object, and
        ' instance itself is not changed by this method.
        Dim results() As Object = Me.Invoke("Catalog_ProductImage_Clone", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the copy returned by the server.
        Return CType(results(0),ProductImage)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductImage_Clone(ByVal token As AuthenticationToken, ByVal instance As ProductImage, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of Clone.
        Return Me.BeginInvoke("Catalog_ProductImage_Clone", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductImage_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductImage
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the cloned image from the completed call.
        Return CType(results(0),ProductImage)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductImage_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ProductImage)
        ' Passes Nothing as userState.
        Me.Catalog_ProductImage_CloneAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductImage_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ProductImage, ByVal userState As Object)
        ' Caches the Clone completion delegate on first use.
        If (Me.Catalog_ProductImage_CloneOperationCompleted Is Nothing) Then
            Me.Catalog_ProductImage_CloneOperationCompleted = AddressOf Me.OnCatalog_ProductImage_CloneOperationCompleted
        End If
        ' Sends token and instance. The copy arrives through CloneCompleted.
        Me.InvokeAsync("Catalog_ProductImage_Clone", New Object() {token, instance}, Me.Catalog_ProductImage_CloneOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductImage_CloneOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the cloned object is dropped.
        If (Not (Me.Catalog_ProductImage_CloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers read the cloned image through the typed args.
            RaiseEvent Catalog_ProductImage_CloneCompleted(Me, New Catalog_ProductImage_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductInput_Get" &  _
        "ProductInputTypes", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductInput_GetProductInputTypes(ByRef token As AuthenticationToken) As String()
        ' Only the token is sent. The reply is a string array of input type names, and index 1 is
        ' again the token.
        Dim results() As Object = Me.Invoke("Catalog_ProductInput_GetProductInputTypes", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The cast accepts Nothing, so check the array before iterating.
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductInput_GetProductInputTypes(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form with the token as the sole argument.
        Return Me.BeginInvoke("Catalog_ProductInput_GetProductInputTypes", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductInput_GetProductInputTypes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The string array from the completed call.
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_GetProductInputTypesAsync(ByVal token As AuthenticationToken)
        ' Passes Nothing as userState.
        Me.Catalog_ProductInput_GetProductInputTypesAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductInput_GetProductInputTypesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The same lazy creation as the other operations: one delegate per instance for
        ' GetProductInputTypes.
        If (Me.Catalog_ProductInput_GetProductInputTypesOperationCompleted Is Nothing) Then
            Me.Catalog_ProductInput_GetProductInputTypesOperationCompleted = AddressOf Me.OnCatalog_ProductInput_GetProductInputTypesOperationCompleted
        End If
        ' The one-element argument array must stay in step with the web method, which takes only
        ' the token.
        Me.InvokeAsync("Catalog_ProductInput_GetProductInputTypes", New Object() {token}, Me.Catalog_ProductInput_GetProductInputTypesOperationCompleted, userState)
    End Sub
    
End Class
