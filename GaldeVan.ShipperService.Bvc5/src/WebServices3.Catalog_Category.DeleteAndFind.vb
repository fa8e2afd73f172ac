' Client-side SOAP calls for category operations: update, delete one category, delete all, remove
' product links, list all, list children with or without paging, find neighbors and count rows.
' Each operation comes in up to three forms: a blocking method over Invoke, a Begin/End pair over
' BeginInvoke/EndInvoke, and an Async pair whose completion callback raises a Completed event.
' Every call sends an AuthenticationToken, and the server returns one in slot 1 of the result
' array. The blocking and End methods copy that token back into the caller's ByRef variable. The
' string each form passes to Invoke, BeginInvoke or InvokeAsync names the attributed blocking
' method, whose signature supplies the SOAP metadata for all forms.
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
    ''' Completion callback for the insert operation's InvokeAsync. It runs once the response or
    ''' failure is known and turns the untyped result into the operation's own event args.
    ''' </summary>
    Private Sub OnCatalog_Category_InsertOperationCompleted(ByVal arg As Object)
        ' The hidden event backing field is Nothing when no handler is attached. Checking it first
        ' skips the cast and the allocation of event args nobody would receive.
        If (Not (Me.Catalog_Category_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass through unchanged, so a handler must
            ' check Error and Cancelled before reading a result.
            RaiseEvent Catalog_Category_InsertCompleted(Me, New Catalog_Category_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Document/literal, wrapped: the request body is one element named after the operation,
    ''' wrapping each parameter. The action string is split across lines with &amp; _ and joined at
    ''' compile time, and the server matches its exact text.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_Up"& _ 
        "date", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_Update(ByRef token As AuthenticationToken, ByVal c As Category) As Boolean
        ' The Object array must follow this method's declared parameter order, since the
        ' serializer pairs values with parameters by position. For a Category, c is serialized as
        ' XML.
        Dim results() As Object = Me.Invoke("Catalog_Category_Update", New Object() {token, c})
        ' Slot 1 holds the token because it is the only ByRef parameter, and ByRef values follow
        ' the return value. If the server sends no token, the caller's variable is set to Nothing.
        token = CType(results(1),AuthenticationToken)
        ' With Option Strict Off, CType of a missing (Nothing) return value gives False rather
        ' than throwing. A SOAP fault raises an exception from Invoke before this point.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The token is ByVal here because the reply is not known yet. The refreshed token comes back
    ''' only through EndCatalog_Category_Update.
    ''' </summary>
    Public Function BeginCatalog_Category_Update(ByVal token As AuthenticationToken, ByVal c As Category, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_Update", New Object() {token, c}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pass the IAsyncResult from the matching Begin call. EndInvoke blocks until the reply arrives
    ''' and rethrows any failure from the call.
    ''' </summary>
    Public Function EndCatalog_Category_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The shorter overload passes Nothing as userState, so the completed event's UserState is
    ''' Nothing for these calls.
    ''' </summary>
    Public Overloads Sub Catalog_Category_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As Category)
        Me.Catalog_Category_UpdateAsync(token, c, Nothing)
    End Sub
    
    ''' <summary>
    ''' The delegate is created on the first call and cached in the field, so later calls reuse one
    ''' callback instead of allocating a new one each time.
    ''' </summary>
    Public Overloads Sub Catalog_Category_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As Category, ByVal userState As Object)
        If (Me.Catalog_Category_UpdateOperationCompleted Is Nothing) Then
            Me.Catalog_Category_UpdateOperationCompleted = AddressOf Me.OnCatalog_Category_UpdateOperationCompleted
        End If
        ' Unlike the blocking form, the refreshed token is not written back here. It reaches the
        ' caller only inside the Completed event's results.
        Me.InvokeAsync("Catalog_Category_Update", New Object() {token, c}, Me.Catalog_Category_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Same unpacking as the insert callback, but it raises the update event. The arg is always the
    ''' InvokeCompletedEventArgs that InvokeAsync produces.
    ''' </summary>
    Private Sub OnCatalog_Category_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_Category_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_UpdateCompleted(Me, New Catalog_Category_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action text ends in the delete operation name. Its two halves are joined by &amp; _, so
    ''' editing either half changes what the server sees.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_De"& _ 
        "lete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' bvin travels as a plain string and is not checked here. An empty or Nothing value is
        ' sent as it is, and the server's reply decides the outcome.
        Dim results() As Object = Me.Invoke("Catalog_Category_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the single-category delete. The pair order {token, bvin} must match the
    ''' blocking method, since both share its metadata.
    ''' </summary>
    Public Function BeginCatalog_Category_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns True or False as reported by the server. A missing value converts to False, so False
    ''' does not by itself show which case occurred.
    ''' </summary>
    Public Function EndCatalog_Category_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Convenience overload. Events from calls started here carry no caller state to tell
    ''' overlapping deletes apart.
    ''' </summary>
    Public Overloads Sub Catalog_Category_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_Category_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState flows into the event args' UserState, so a handler can match each DeleteCompleted
    ''' to the request that caused it.
    ''' </summary>
    Public Overloads Sub Catalog_Category_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Catalog_Category_DeleteOperationCompleted Is Nothing) Then
            Me.Catalog_Category_DeleteOperationCompleted = AddressOf Me.OnCatalog_Category_DeleteOperationCompleted
        End If
        Me.InvokeAsync("Catalog_Category_Delete", New Object() {token, bvin}, Me.Catalog_Category_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises DeleteCompleted only when a handler is attached. Otherwise the outcome, including any
    ''' error, is dropped without notice.
    ''' </summary>
    Private Sub OnCatalog_Category_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_Category_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_DeleteCompleted(Me, New Catalog_Category_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The operation takes no key, so the wrapped request element holds only the token.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_De"& _ 
        "leteAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_DeleteAll(ByRef token As AuthenticationToken) As Boolean
        ' The array has only the token. For a parameterless operation the reply still returns two
        ' slots: the Boolean and the echoed token.
        Dim results() As Object = Me.Invoke("Catalog_Category_DeleteAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form with no key argument. The callback and asyncState are handed straight to
    ''' BeginInvoke.
    ''' </summary>
    Public Function BeginCatalog_Category_DeleteAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_DeleteAll", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the same two slots as the blocking form: 0 is the result and 1 is the token.
    ''' </summary>
    Public Function EndCatalog_Category_DeleteAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so an event handler cannot tell these calls apart.
    ''' </summary>
    Public Overloads Sub Catalog_Category_DeleteAllAsync(ByVal token As AuthenticationToken)
        Me.Catalog_Category_DeleteAllAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily binds the DeleteAll callback and starts the non-blocking request.
    ''' </summary>
    Public Overloads Sub Catalog_Category_DeleteAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Catalog_Category_DeleteAllOperationCompleted Is Nothing) Then
            Me.Catalog_Category_DeleteAllOperationCompleted = AddressOf Me.OnCatalog_Category_DeleteAllOperationCompleted
        End If
        Me.InvokeAsync("Catalog_Category_DeleteAll", New Object() {token}, Me.Catalog_Category_DeleteAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the raw results in the DeleteAll event args, whose constructor receives the array
    ''' unchanged.
    ''' </summary>
    Private Sub OnCatalog_Category_DeleteAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_Category_DeleteAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_DeleteAllCompleted(Me, New Catalog_Category_DeleteAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The server receives the category key and acts on its product links. This proxy does not
    ''' define what "associated" covers.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_De"& _ 
        "leteAllAssociatedProducts", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_DeleteAllAssociatedProducts(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Same two-slot reply shape as Delete. A failure surfaces as an exception, not as False,
        ' when the server returns a SOAP fault.
        Dim results() As Object = Me.Invoke("Catalog_Category_DeleteAllAssociatedProducts", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form; asyncState comes back on the IAsyncResult for the callback to use.
    ''' </summary>
    Public Function BeginCatalog_Category_DeleteAllAssociatedProducts(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_DeleteAllAssociatedProducts", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The End call must use the IAsyncResult from the matching Begin. The token in slot 1 replaces
    ''' the caller's variable.
    ''' </summary>
    Public Function EndCatalog_Category_DeleteAllAssociatedProducts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Short overload that forwards with Nothing for userState.
    ''' </summary>
    Public Overloads Sub Catalog_Category_DeleteAllAssociatedProductsAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_Category_DeleteAllAssociatedProductsAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' The cached delegate field is set once per proxy instance and reused for later calls.
    ''' </summary>
    Public Overloads Sub Catalog_Category_DeleteAllAssociatedProductsAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Catalog_Category_DeleteAllAssociatedProductsOperationCompleted Is Nothing) Then
            Me.Catalog_Category_DeleteAllAssociatedProductsOperationCompleted = AddressOf Me.OnCatalog_Category_DeleteAllAssociatedProductsOperationCompleted
        End If
        Me.InvokeAsync("Catalog_Category_DeleteAllAssociatedProducts", New Object() {token, bvin}, Me.Catalog_Category_DeleteAllAssociatedProductsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Forwards the completion to DeleteAllAssociatedProductsCompleted subscribers, if any are
    ''' attached.
    ''' </summary>
    Private Sub OnCatalog_Category_DeleteAllAssociatedProductsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_Category_DeleteAllAssociatedProductsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_DeleteAllAssociatedProductsCompleted(Me, New Catalog_Category_DeleteAllAssociatedProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns an array of Category, serialized as a sequence of elements in the response.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_Fi"& _ 
        "ndAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_FindAll(ByRef token As AuthenticationToken) As Category()
        ' Only the token is sent; the request applies no filter or paging.
        Dim results() As Object = Me.Invoke("Catalog_Category_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' CType to Category() returns Nothing, not an empty array, if the reply carries no value,
        ' so callers should check for Nothing before looping.
        Return CType(results(0),Category())
    End Function
    
    ''' <summary>
    ''' Begin form of FindAll; the returned IAsyncResult must later go to
    ''' EndCatalog_Category_FindAll.
    ''' </summary>
    Public Function BeginCatalog_Category_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The array and the refreshed token are read from the same result object, in slot order 0 then
    ''' 1.
    ''' </summary>
    Public Function EndCatalog_Category_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Category()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Category())
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Catalog_Category_FindAllAsync(ByVal token As AuthenticationToken)
        Me.Catalog_Category_FindAllAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts FindAll without blocking; the categories arrive later in FindAllCompleted.
    ''' </summary>
    Public Overloads Sub Catalog_Category_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Catalog_Category_FindAllOperationCompleted Is Nothing) Then
            Me.Catalog_Category_FindAllOperationCompleted = AddressOf Me.OnCatalog_Category_FindAllOperationCompleted
        End If
        Me.InvokeAsync("Catalog_Category_FindAll", New Object() {token}, Me.Catalog_Category_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion for FindAll. The raw results array reaches the event args with the category array
    ''' still in slot 0.
    ''' </summary>
    Private Sub OnCatalog_Category_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_Category_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_FindAllCompleted(Me, New Catalog_Category_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' bvin names the parent category whose direct children are returned.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_Fi"& _ 
        "ndChildren", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_FindChildren(ByRef token As AuthenticationToken, ByVal bvin As String) As Category()
        ' The reply shape matches FindAll: slot 0 is the array and slot 1 the token. Only the
        ' request adds bvin.
        Dim results() As Object = Me.Invoke("Catalog_Category_FindChildren", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Category())
    End Function
    
    ''' <summary>
    ''' Begin form of FindChildren; argument order matches the blocking method.
    ''' </summary>
    Public Function BeginCatalog_Category_FindChildren(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_FindChildren", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Like the blocking form, it can return Nothing when no array comes back.
    ''' </summary>
    Public Function EndCatalog_Category_FindChildren(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Category()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Category())
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Catalog_Category_FindChildrenAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_Category_FindChildrenAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Binds the FindChildren callback on first use, then sends {token, bvin}.
    ''' </summary>
    Public Overloads Sub Catalog_Category_FindChildrenAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Catalog_Category_FindChildrenOperationCompleted Is Nothing) Then
            Me.Catalog_Category_FindChildrenOperationCompleted = AddressOf Me.OnCatalog_Category_FindChildrenOperationCompleted
        End If
        Me.InvokeAsync("Catalog_Category_FindChildren", New Object() {token, bvin}, Me.Catalog_Category_FindChildrenOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FindChildrenCompleted with the untyped results, error, cancel flag and user state.
    ''' </summary>
    Private Sub OnCatalog_Category_FindChildrenOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_Category_FindChildrenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_FindChildrenCompleted(Me, New Catalog_Category_FindChildrenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paging arguments: startRowIndex is where the page starts and maximumRows caps its size.
    ''' rowCount is both sent and returned because it is ByRef.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_Fi"& _ 
        "ndChildren_WithPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_FindChildren_WithPaging(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As Category()
        ' rowCount's incoming value is serialized too, because it is ByRef and therefore an in/out
        ' parameter. The server may ignore it.
        Dim results() As Object = Me.Invoke("Catalog_Category_FindChildren_WithPaging", New Object() {token, bvin, startRowIndex, maximumRows, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' ByRef values follow the return value in declaration order: token in slot 1, then
        ' rowCount in slot 2. Example: results {page, tok, 42} sets rowCount to 42. A missing
        ' value gives 0.
        rowCount = CType(results(2),Integer)
        ' The array holds at most one page; rowCount, not the array length, gives the total
        ' available.
        Return CType(results(0),Category())
    End Function
    
    ''' <summary>
    ''' rowCount is ByVal here and is sent only as input. The updated total is read back through
    ''' EndCatalog_Category_FindChildren_WithPaging.
    ''' </summary>
    Public Function BeginCatalog_Category_FindChildren_WithPaging(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_FindChildren_WithPaging", New Object() {token, bvin, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Slot order is the same as the blocking form. Swapping the token and rowCount assignments
    ''' would make CType fail or assign the wrong values.
    ''' </summary>
    Public Function EndCatalog_Category_FindChildren_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As Category()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' With Option Strict Off, a string-typed value in slot 2 would still be converted to
        ' Integer by CType if it holds a number.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Category())
    End Function
    
    ''' <summary>
    ''' Forwards all paging inputs unchanged, with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Catalog_Category_FindChildren_WithPagingAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        Me.Catalog_Category_FindChildren_WithPagingAsync(token, bvin, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    ''' <summary>
    ''' Sends the five paging inputs in declared order. The total count and the refreshed token come
    ''' back only inside the event's results array.
    ''' </summary>
    Public Overloads Sub Catalog_Category_FindChildren_WithPagingAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        If (Me.Catalog_Category_FindChildren_WithPagingOperationCompleted Is Nothing) Then
            Me.Catalog_Category_FindChildren_WithPagingOperationCompleted = AddressOf Me.OnCatalog_Category_FindChildren_WithPagingOperationCompleted
        End If
        ' The object array order must match the blocking method's signature, so start index, page
        ' size and count cannot be swapped here.
        Me.InvokeAsync("Catalog_Category_FindChildren_WithPaging", New Object() {token, bvin, startRowIndex, maximumRows, rowCount}, Me.Catalog_Category_FindChildren_WithPagingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Passes the full results array, which includes slot 2, to the paging event args.
    ''' </summary>
    Private Sub OnCatalog_Category_FindChildren_WithPagingOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_Category_FindChildren_WithPagingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_FindChildren_WithPagingCompleted(Me, New Catalog_Category_FindChildren_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns one CategoryPeerSet object, not an array. Its contents are decided by the server for
    ''' the given bvin.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_Fi"& _ 
        "ndNeighbors", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_FindNeighbors(ByRef token As AuthenticationToken, ByVal bvin As String) As CategoryPeerSet
        ' Request shape matches FindChildren: token and bvin only.
        Dim results() As Object = Me.Invoke("Catalog_Category_FindNeighbors", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Returns Nothing if the server sends no peer set.
        Return CType(results(0),CategoryPeerSet)
    End Function
    
    ''' <summary>
    ''' Begin form of FindNeighbors; it pairs with EndCatalog_Category_FindNeighbors.
    ''' </summary>
    Public Function BeginCatalog_Category_FindNeighbors(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_FindNeighbors", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks slot 0 as CategoryPeerSet and slot 1 as the token.
    ''' </summary>
    Public Function EndCatalog_Category_FindNeighbors(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As CategoryPeerSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),CategoryPeerSet)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Catalog_Category_FindNeighborsAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_Category_FindNeighborsAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Binds the FindNeighbors callback once, then sends the request without blocking.
    ''' </summary>
    Public Overloads Sub Catalog_Category_FindNeighborsAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Catalog_Category_FindNeighborsOperationCompleted Is Nothing) Then
            Me.Catalog_Category_FindNeighborsOperationCompleted = AddressOf Me.OnCatalog_Category_FindNeighborsOperationCompleted
        End If
        Me.InvokeAsync("Catalog_Category_FindNeighbors", New Object() {token, bvin}, Me.Catalog_Category_FindNeighborsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FindNeighborsCompleted only when it has subscribers.
    ''' </summary>
    Private Sub OnCatalog_Category_FindNeighborsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_Category_FindNeighborsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_FindNeighborsCompleted(Me, New Catalog_Category_FindNeighborsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Here rowCount is ByVal, so it is only an input and the count comes back as the return value.
    ''' Compare the paging call, where rowCount is ByRef and returned in slot 2.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_Ge"& _ 
        "tRowCount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_GetRowCount(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal rowCount As Integer) As Integer
        ' Three inputs go out, but since token is the only ByRef parameter, the reply has just two
        ' slots.
        Dim results() As Object = Me.Invoke("Catalog_Category_GetRowCount", New Object() {token, bvin, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' A missing return value converts to 0, so a result of 0 can mean an empty set or no value
        ' sent.
        Return CType(results(0),Integer)
    End Function
    
End Class
