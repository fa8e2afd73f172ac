' Client-side SOAP proxy calls for remote product-catalog operations: updating, deleting one or
' all products, and listing products whole, by page, by category, by cart or by order. Each
' operation appears in up to three call styles that share one wire name: a blocking call through
' Invoke, a Begin/End pair through BeginInvoke and EndInvoke, and an event-based Async method
' through InvokeAsync. The Async style finishes in a private On…OperationCompleted handler that
' raises a matching Completed event. An authentication token goes with every request and the
' server sends one back. The blocking and End methods copy that token into the caller's ByRef
' token from slot 1 of the result array, take the return value from slot 0 and take any extra
' ByRef value, such as a row count, from slot 2. Each Async operation keeps one lazily created
' completion delegate on the instance and reports its result, error and cancel flag only through
' event arguments.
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
    Public Overloads Sub Catalog_InternalProduct_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As Product, ByVal userState As Object)
        ' The completion delegate is created on the first Update call through this overload and
        ' reused afterwards, so every pending Update call on this instance reports back through
        ' the same handler.
        If (Me.Catalog_InternalProduct_UpdateOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_UpdateOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_UpdateOperationCompleted
        End If
        ' The array must list the values in the operation's parameter order. The delegate passed
        ' here receives an InvokeCompletedEventArgs once the reply arrives or the call fails.
        Me.InvokeAsync("Catalog_InternalProduct_Update", New Object() {token, p}, Me.Catalog_InternalProduct_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_UpdateOperationCompleted(ByVal arg As Object)
        ' When nothing is subscribed to the Update completed event, the reply is dropped without
        ' notice, and so is any error it carries.
        If (Not (Me.Catalog_InternalProduct_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Failures do not throw here: the exception travels in invokeArgs.Error. The userState
            ' given to the Async call comes back unchanged, so handlers can match replies to
            ' calls.
            RaiseEvent Catalog_InternalProduct_UpdateCompleted(Me, New Catalog_InternalProduct_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProd"& _ 
        "uct_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Invoke blocks until the response arrives and throws on a SOAP fault or transport
        ' failure. Its array holds the return value first, then each ByRef parameter in
        ' declaration order, which puts the token in slot 1.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_Delete", New Object() {token, bvin})
        ' The caller's token variable is overwritten with the token the server returned, so the
        ' caller holds the server's copy from here on.
        token = CType(results(1),AuthenticationToken)
        ' For a reply array {True, newToken}, token becomes newToken and True is returned.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the request without blocking. Because the token is passed ByVal here, the
        ' server's returned token can only be reached through EndCatalog_InternalProduct_Delete.
        Return Me.BeginInvoke("Catalog_InternalProduct_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits for the call begun by BeginCatalog_InternalProduct_Delete if it is still
        ' running and rethrows its failure. The asyncResult has to be the one that Begin call
        ' returned.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same reply layout as the blocking form: slot 1 is the returned token and slot 0 is the
        ' Boolean result.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passing Nothing as userState leaves the completion handler with no object to tell this
        ' call apart from other Delete calls running at the same time.
        Me.Catalog_InternalProduct_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The Delete completion delegate is built once and then shared by all later Delete Async
        ' calls on this proxy instance.
        If (Me.Catalog_InternalProduct_DeleteOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_DeleteOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_DeleteOperationCompleted
        End If
        ' The request carries the token and bvin in that order, the same order the blocking Delete
        ' method sends.
        Me.InvokeAsync("Catalog_InternalProduct_Delete", New Object() {token, bvin}, Me.Catalog_InternalProduct_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_DeleteOperationCompleted(ByVal arg As Object)
        ' Without a subscriber to the Delete completed event, the outcome of the call, success or
        ' error, is discarded.
        If (Not (Me.Catalog_InternalProduct_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event arguments get the raw Results array, so the Boolean and the returned token
            ' are read from it later rather than unpacked here.
            RaiseEvent Catalog_InternalProduct_DeleteCompleted(Me, New Catalog_InternalProduct_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProd"& _ 
        "uct_DeleteAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_DeleteAll(ByRef token As AuthenticationToken) As Boolean
        ' DeleteAll sends only the token, so the request array has one element, while the reply
        ' still has two slots: the Boolean at 0 and the token at 1.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_DeleteAll", New Object() {token})
        ' The server's token replaces the caller's token before the result is returned, so the
        ' token is already updated by the time the Boolean is read.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_DeleteAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The request starts without blocking; the server's token is only available after
        ' EndCatalog_InternalProduct_DeleteAll.
        Return Me.BeginInvoke("Catalog_InternalProduct_DeleteAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_DeleteAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the DeleteAll request begun with this asyncResult finishes, and rethrows
        ' any failure from it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_DeleteAllAsync(ByVal token As AuthenticationToken)
        ' Forwards to the userState overload with Nothing, so concurrent DeleteAll calls cannot be
        ' told apart in the completed event.
        Me.Catalog_InternalProduct_DeleteAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_DeleteAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The DeleteAll completion delegate is created lazily on first use and then reused for
        ' every later DeleteAll Async call.
        If (Me.Catalog_InternalProduct_DeleteAllOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_DeleteAllOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_DeleteAllOperationCompleted
        End If
        Me.InvokeAsync("Catalog_InternalProduct_DeleteAll", New Object() {token}, Me.Catalog_InternalProduct_DeleteAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_DeleteAllOperationCompleted(ByVal arg As Object)
        ' Completion is only reported when a DeleteAll completed handler is attached; otherwise
        ' the reply and any error are lost.
        If (Not (Me.Catalog_InternalProduct_DeleteAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_DeleteAllCompleted(Me, New Catalog_InternalProduct_DeleteAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProd"& _ 
        "uct_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_FindAll(ByRef token As AuthenticationToken) As Product()
        ' FindAll sends just the token; the reply holds the Product array at slot 0 and the
        ' returned token at slot 1.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The array is passed back as received, so it can be empty, and the caller receives
        ' whatever the service sent.
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Asynchronous start of FindAll; the product array and the new token are collected later
        ' by EndCatalog_InternalProduct_FindAll.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product()
        ' Waits for the FindAll call tied to asyncResult if it has not finished, and rethrows its
        ' failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The returned token is written back to the caller's variable before the products are
        ' returned, matching the blocking form.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindAllAsync(ByVal token As AuthenticationToken)
        ' Forwards with a Nothing userState, so the completed event cannot tell overlapping
        ' FindAll calls apart.
        Me.Catalog_InternalProduct_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The FindAll completion delegate is built once and shared by all FindAll Async calls on
        ' this proxy.
        If (Me.Catalog_InternalProduct_FindAllOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindAllOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindAllOperationCompleted
        End If
        Me.InvokeAsync("Catalog_InternalProduct_FindAll", New Object() {token}, Me.Catalog_InternalProduct_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_FindAllOperationCompleted(ByVal arg As Object)
        ' The FindAll result reaches callers only through the completed event, and only when
        ' something is subscribed to it.
        If (Not (Me.Catalog_InternalProduct_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_FindAllCompleted(Me, New Catalog_InternalProduct_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProd"& _ 
        "uct_FindAll_WithPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_FindAll_WithPaging(ByRef token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As Product()
        ' rowCount is both sent and read back, so its incoming value goes to the server too.
        ' startRowIndex and maximumRows are forwarded unchanged, and the server decides what they
        ' mean.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindAll_WithPaging", New Object() {token, startRowIndex, maximumRows, rowCount})
        ' The reply has three slots: products at 0, token at 1 and row count at 2. For {products,
        ' newToken, 57}, token becomes newToken, rowCount becomes 57 and products is returned.
        token = CType(results(1),AuthenticationToken)
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindAll_WithPaging(ByVal token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' rowCount is ByVal in this Begin form, so the caller's variable is never changed here.
        ' The count comes back only from EndCatalog_InternalProduct_FindAll_WithPaging.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindAll_WithPaging", New Object() {token, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindAll_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As Product()
        ' EndInvoke blocks until the paging request finishes and rethrows a fault, then the same
        ' three-slot layout is unpacked.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' This ByRef rowCount is where the Begin/End pair delivers the server's count, from slot
        ' 2.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindAll_WithPagingAsync(ByVal token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        ' rowCount is ByVal here as well, so any updated count is only available from the Results
        ' array handed to the completed event.
        Me.Catalog_InternalProduct_FindAll_WithPagingAsync(token, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindAll_WithPagingAsync(ByVal token As AuthenticationToken, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        ' The paging completion delegate is created the first time and reused by all later paging
        ' Async calls on this instance.
        If (Me.Catalog_InternalProduct_FindAll_WithPagingOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindAll_WithPagingOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindAll_WithPagingOperationCompleted
        End If
        ' The request array has the same four values in the same order as the blocking paging
        ' call.
        Me.InvokeAsync("Catalog_InternalProduct_FindAll_WithPaging", New Object() {token, startRowIndex, maximumRows, rowCount}, Me.Catalog_InternalProduct_FindAll_WithPagingOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_FindAll_WithPagingOperationCompleted(ByVal arg As Object)
        ' With no handler attached to the paging completed event, the products, count and any
        ' error are all dropped.
        If (Not (Me.Catalog_InternalProduct_FindAll_WithPagingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_FindAll_WithPagingCompleted(Me, New Catalog_InternalProduct_FindAll_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProd"& _ 
        "uct_FindCountByCategoryId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_FindCountByCategoryId(ByRef token As AuthenticationToken, ByVal bvin As String) As Integer
        ' The category key travels in bvin, and the reply holds an Integer count at slot 0 and the
        ' token at slot 1.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindCountByCategoryId", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' CType turns the Object in slot 0 into the Integer count returned to the caller.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindCountByCategoryId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the count request without blocking; the count and the returned token come from
        ' EndCatalog_InternalProduct_FindCountByCategoryId.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindCountByCategoryId", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindCountByCategoryId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' Blocks for the count request tied to asyncResult, rethrows its failure and then reads
        ' the two reply slots.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindCountByCategoryIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with a Nothing userState, so overlapping count calls cannot be told apart in
        ' the completed event.
        Me.Catalog_InternalProduct_FindCountByCategoryIdAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindCountByCategoryIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The count completion delegate is created on first use and shared by all later count
        ' Async calls.
        If (Me.Catalog_InternalProduct_FindCountByCategoryIdOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindCountByCategoryIdOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindCountByCategoryIdOperationCompleted
        End If
        Me.InvokeAsync("Catalog_InternalProduct_FindCountByCategoryId", New Object() {token, bvin}, Me.Catalog_InternalProduct_FindCountByCategoryIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_FindCountByCategoryIdOperationCompleted(ByVal arg As Object)
        ' Without a subscriber to the count completed event, the count and any error from the call
        ' are discarded.
        If (Not (Me.Catalog_InternalProduct_FindCountByCategoryIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_FindCountByCategoryIdCompleted(Me, New Catalog_InternalProduct_FindCountByCategoryIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProd"& _ 
        "uct_FindByCategoryId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_FindByCategoryId(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As Product()
        ' Seven request values go out in declaration order with rowCount last. rowCount is sent as
        ' input and then overwritten from the reply.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindByCategoryId", New Object() {token, bvin, ignoreInventory, showInactive, startRowIndex, maximumRows, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' As with the other paged query, the reply is products at 0, token at 1 and row count at
        ' 2.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindByCategoryId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' rowCount is ByVal in the Begin form, so the category query's count is only returned by
        ' EndCatalog_InternalProduct_FindByCategoryId.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindByCategoryId", New Object() {token, bvin, ignoreInventory, showInactive, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindByCategoryId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As Product()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The End form writes back both the token and the row count through its ByRef parameters
        ' before returning the products.
        token = CType(results(1),AuthenticationToken)
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByCategoryIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        ' Forwards all seven request values unchanged with a Nothing userState to the full Async
        ' overload.
        Me.Catalog_InternalProduct_FindByCategoryIdAsync(token, bvin, ignoreInventory, showInactive, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByCategoryIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        ' The category completion delegate is built once and reused by every later category Async
        ' call on this proxy.
        If (Me.Catalog_InternalProduct_FindByCategoryIdOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindByCategoryIdOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindByCategoryIdOperationCompleted
        End If
        ' The argument array repeats the blocking call's order, so the server receives identical
        ' parameters whichever call style is used.
        Me.InvokeAsync("Catalog_InternalProduct_FindByCategoryId", New Object() {token, bvin, ignoreInventory, showInactive, startRowIndex, maximumRows, rowCount}, Me.Catalog_InternalProduct_FindByCategoryIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_FindByCategoryIdOperationCompleted(ByVal arg As Object)
        ' Only when a category completed handler is attached are the products, count and error
        ' passed on; otherwise they are lost.
        If (Not (Me.Catalog_InternalProduct_FindByCategoryIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_FindByCategoryIdCompleted(Me, New Catalog_InternalProduct_FindByCategoryIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProd"& _ 
        "uct_FindByCart", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_FindByCart(ByRef token As AuthenticationToken, ByVal cartId As String) As Product()
        ' The reply to the cart query has the products at slot 0 and the returned token at slot 1,
        ' like FindAll.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindByCart", New Object() {token, cartId})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindByCart(ByVal token As AuthenticationToken, ByVal cartId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the cart query without blocking; the products and token are read afterwards by
        ' EndCatalog_InternalProduct_FindByCart.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindByCart", New Object() {token, cartId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindByCart(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product()
        ' Waits for the cart request tied to asyncResult and rethrows any fault it produced.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByCartAsync(ByVal token As AuthenticationToken, ByVal cartId As String)
        ' Forwards with Nothing as userState, so concurrent cart queries cannot be told apart in
        ' the completed event.
        Me.Catalog_InternalProduct_FindByCartAsync(token, cartId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByCartAsync(ByVal token As AuthenticationToken, ByVal cartId As String, ByVal userState As Object)
        ' The cart completion delegate is created on first use and reused by all later cart Async
        ' calls on this instance.
        If (Me.Catalog_InternalProduct_FindByCartOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindByCartOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindByCartOperationCompleted
        End If
        Me.InvokeAsync("Catalog_InternalProduct_FindByCart", New Object() {token, cartId}, Me.Catalog_InternalProduct_FindByCartOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_InternalProduct_FindByCartOperationCompleted(ByVal arg As Object)
        ' When no cart completed handler is attached, the reply and any error are dropped.
        If (Not (Me.Catalog_InternalProduct_FindByCartCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_FindByCartCompleted(Me, New Catalog_InternalProduct_FindByCartCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProd"& _ 
        "uct_FindByOrder", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_FindByOrder(ByRef token As AuthenticationToken, ByVal orderId As String) As Product()
        ' The order query sends the token and orderId, and reads the products from slot 0 and the
        ' returned token from slot 1.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindByOrder", New Object() {token, orderId})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindByOrder(ByVal token As AuthenticationToken, ByVal orderId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the order query without blocking. The returned IAsyncResult has to be handed to
        ' EndInvoke to obtain the products and the server's token.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindByOrder", New Object() {token, orderId}, callback, asyncState)
    End Function
    
End Class
