' Calls a remote catalog service over SOAP to count category rows, list menu categories or
' categories of a given source type, add a product to a category, remove it from one category or
' from all of them, and move categories or products up and down. Most operations come in three
' shapes, all built on the base SoapHttpClientProtocol: a blocking call through Invoke, a
' Begin/End pair through BeginInvoke and EndInvoke, and an event-based Async overload through
' InvokeAsync, whose handler raises a Completed event. Arguments go out as an object array that
' must follow the method's parameter order. Replies come back as an object array with the return
' value at index 0 and the returned authentication token at index 1. Blocking and End methods
' write that token into the caller's ByRef variable, and every Async call of an operation on one
' instance shares a single completion delegate field.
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
    Public Function BeginCatalog_Category_GetRowCount(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Returns at once; the IAsyncResult must later go to EndCatalog_Category_GetRowCount to
        ' get the count, and the array order token, bvin, rowCount must match the parameter order.
        Return Me.BeginInvoke("Catalog_Category_GetRowCount", New Object() {token, bvin, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_GetRowCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' EndInvoke waits for the reply if it has not arrived and rethrows any fault or transport
        ' error from the call, so the indexing below runs only on a successful reply.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 is the token the service sent back; assigning it through ByRef replaces the
        ' caller's variable.
        token = CType(results(1),AuthenticationToken)
        ' For a reply array {42, tok}, this returns 42 and the caller's token becomes tok.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal rowCount As Integer)
        ' Passes Nothing as userState, so the Completed event reports a UserState of Nothing for
        ' this call.
        Me.Catalog_Category_GetRowCountAsync(token, bvin, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal rowCount As Integer, ByVal userState As Object)
        ' The completion delegate is built on first use and then reused by every later GetRowCount
        ' Async call on this instance.
        If (Me.Catalog_Category_GetRowCountOperationCompleted Is Nothing) Then
            Me.Catalog_Category_GetRowCountOperationCompleted = AddressOf Me.OnCatalog_Category_GetRowCountOperationCompleted
        End If
        ' InvokeAsync returns at once; on completion the base class calls the delegate with the
        ' results, any error, the cancelled flag and userState, which comes back unchanged so
        ' overlapping calls can be told apart.
        Me.InvokeAsync("Catalog_Category_GetRowCount", New Object() {token, bvin, rowCount}, Me.Catalog_Category_GetRowCountOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the base class's generic completion data into the GetRowCount-specific event
    ''' arguments.
    ''' </summary>
    Private Sub OnCatalog_Category_GetRowCountOperationCompleted(ByVal arg As Object)
        ' Checking the event's backing field skips building arguments when nothing is subscribed
        ' to Catalog_Category_GetRowCountCompleted.
        If (Not (Me.Catalog_Category_GetRowCountCompletedEvent) Is Nothing) Then
            ' The cast holds because this method is reached through the delegate given to
            ' InvokeAsync; any other argument type would throw InvalidCastException.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Errors are not thrown here; they travel in the event arguments, so subscribers
            ' should check Error and Cancelled before using the count.
            RaiseEvent Catalog_Category_GetRowCountCompleted(Me, New Catalog_Category_GetRowCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_FindMenuCategories", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_FindMenuCategories(ByRef token As AuthenticationToken) As <System.Xml.Serialization.XmlArrayItemAttribute("Category", IsNullable:=false)> Category()
        ' Invoke blocks until the reply arrives and throws on a SOAP fault or transport failure;
        ' the request carries only the token, with no filter.
        Dim results() As Object = Me.Invoke("Catalog_Category_FindMenuCategories", New Object() {token})
        ' The caller's token is replaced by the one returned at index 1.
        token = CType(results(1),AuthenticationToken)
        ' The XmlArrayItem attribute on the return type reads each entry as an element named
        ' Category, with no entry written as nil.
        Return CType(results(0),Category())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_FindMenuCategories(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Pass the returned IAsyncResult to EndCatalog_Category_FindMenuCategories to collect the
        ' categories.
        Return Me.BeginInvoke("Catalog_Category_FindMenuCategories", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_FindMenuCategories(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Category()
        ' Rethrows any error from the call before the results are read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same reply layout as the blocking call: categories at index 0, token at index 1.
        Return CType(results(0),Category())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_FindMenuCategoriesAsync(ByVal token As AuthenticationToken)
        ' Nothing as userState means the Completed event cannot tell this call from another
        ' started the same way.
        Me.Catalog_Category_FindMenuCategoriesAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_FindMenuCategoriesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' One delegate per instance, created on first use and shared by all FindMenuCategories
        ' Async calls.
        If (Me.Catalog_Category_FindMenuCategoriesOperationCompleted Is Nothing) Then
            Me.Catalog_Category_FindMenuCategoriesOperationCompleted = AddressOf Me.OnCatalog_Category_FindMenuCategoriesOperationCompleted
        End If
        ' Only the token is sent; userState is handed back in the completion arguments.
        Me.InvokeAsync("Catalog_Category_FindMenuCategories", New Object() {token}, Me.Catalog_Category_FindMenuCategoriesOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Category_FindMenuCategoriesOperationCompleted(ByVal arg As Object)
        ' Skips work when no handler is attached to the Completed event.
        If (Not (Me.Catalog_Category_FindMenuCategoriesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged; a failed call still
            ' raises the event, with Error set.
            RaiseEvent Catalog_Category_FindMenuCategoriesCompleted(Me, New Catalog_Category_FindMenuCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_AddProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_AddProduct(ByRef token As AuthenticationToken, ByVal categoryId As String, ByVal productId As String) As Boolean
        ' categoryId must precede productId, because the array is matched to the method's
        ' parameters by position.
        Dim results() As Object = Me.Invoke("Catalog_Category_AddProduct", New Object() {token, categoryId, productId})
        token = CType(results(1),AuthenticationToken)
        ' A False result is returned like any other value rather than raised as an error, so
        ' callers must test it.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_AddProduct(ByVal token As AuthenticationToken, ByVal categoryId As String, ByVal productId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same argument order as the blocking call: token, categoryId, productId.
        Return Me.BeginInvoke("Catalog_Category_AddProduct", New Object() {token, categoryId, productId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_AddProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the reply if needed and rethrows any error from the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the success flag at index 0 after the token at index 1 has been written back.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_AddProductAsync(ByVal token As AuthenticationToken, ByVal categoryId As String, ByVal productId As String)
        ' Forwards with a userState of Nothing.
        Me.Catalog_Category_AddProductAsync(token, categoryId, productId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_AddProductAsync(ByVal token As AuthenticationToken, ByVal categoryId As String, ByVal productId As String, ByVal userState As Object)
        ' Created once and reused, so repeated AddProduct Async calls share one delegate.
        If (Me.Catalog_Category_AddProductOperationCompleted Is Nothing) Then
            Me.Catalog_Category_AddProductOperationCompleted = AddressOf Me.OnCatalog_Category_AddProductOperationCompleted
        End If
        ' Returns at once; the outcome arrives only through Catalog_Category_AddProductCompleted.
        Me.InvokeAsync("Catalog_Category_AddProduct", New Object() {token, categoryId, productId}, Me.Catalog_Category_AddProductOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Category_AddProductOperationCompleted(ByVal arg As Object)
        ' Avoids building event arguments when nothing is subscribed.
        If (Not (Me.Catalog_Category_AddProductCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers should check Error and Cancelled before reading the Boolean result.
            RaiseEvent Catalog_Category_AddProductCompleted(Me, New Catalog_Category_AddProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_RemoveProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_RemoveProduct(ByRef token As AuthenticationToken, ByVal CategoryId As String, ByVal ProductId As String) As Boolean
        ' With wrapped literal style, request element names come from the parameter names, so
        ' CategoryId and ProductId must not be renamed even though AddProduct spells them
        ' differently.
        Dim results() As Object = Me.Invoke("Catalog_Category_RemoveProduct", New Object() {token, CategoryId, ProductId})
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the success flag; the token has just been replaced from index 1.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_RemoveProduct(ByVal token As AuthenticationToken, ByVal CategoryId As String, ByVal ProductId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Arguments go in the order token, CategoryId, ProductId, as in the blocking call.
        Return Me.BeginInvoke("Catalog_Category_RemoveProduct", New Object() {token, CategoryId, ProductId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_RemoveProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any fault from the call before the results are read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_RemoveProductAsync(ByVal token As AuthenticationToken, ByVal CategoryId As String, ByVal ProductId As String)
        ' Forwards with Nothing as userState.
        Me.Catalog_Category_RemoveProductAsync(token, CategoryId, ProductId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_RemoveProductAsync(ByVal token As AuthenticationToken, ByVal CategoryId As String, ByVal ProductId As String, ByVal userState As Object)
        ' Lazily creates the shared completion delegate for RemoveProduct.
        If (Me.Catalog_Category_RemoveProductOperationCompleted Is Nothing) Then
            Me.Catalog_Category_RemoveProductOperationCompleted = AddressOf Me.OnCatalog_Category_RemoveProductOperationCompleted
        End If
        ' Returns at once; completion goes through
        ' OnCatalog_Category_RemoveProductOperationCompleted.
        Me.InvokeAsync("Catalog_Category_RemoveProduct", New Object() {token, CategoryId, ProductId}, Me.Catalog_Category_RemoveProductOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Category_RemoveProductOperationCompleted(ByVal arg As Object)
        ' No arguments are built unless a handler is attached.
        If (Not (Me.Catalog_Category_RemoveProductCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Errors and cancellation reach subscribers only through these arguments.
            RaiseEvent Catalog_Category_RemoveProductCompleted(Me, New Catalog_Category_RemoveProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_RemoveProductF"& _ 
        "romAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_RemoveProductFromAll(ByRef token As AuthenticationToken, ByVal ProductId As String) As Boolean
        ' Takes no category, only ProductId, unlike RemoveProduct.
        Dim results() As Object = Me.Invoke("Catalog_Category_RemoveProductFromAll", New Object() {token, ProductId})
        token = CType(results(1),AuthenticationToken)
        ' For a reply {True, tok}, this returns True and the caller's token becomes tok.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_RemoveProductFromAll(ByVal token As AuthenticationToken, ByVal ProductId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The returned IAsyncResult must later go to EndCatalog_Category_RemoveProductFromAll.
        Return Me.BeginInvoke("Catalog_Category_RemoveProductFromAll", New Object() {token, ProductId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_RemoveProductFromAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the reply if needed and rethrows any error from the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_RemoveProductFromAllAsync(ByVal token As AuthenticationToken, ByVal ProductId As String)
        ' userState is Nothing on this path.
        Me.Catalog_Category_RemoveProductFromAllAsync(token, ProductId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_RemoveProductFromAllAsync(ByVal token As AuthenticationToken, ByVal ProductId As String, ByVal userState As Object)
        ' The delegate field is filled once and kept for later calls on this instance.
        If (Me.Catalog_Category_RemoveProductFromAllOperationCompleted Is Nothing) Then
            Me.Catalog_Category_RemoveProductFromAllOperationCompleted = AddressOf Me.OnCatalog_Category_RemoveProductFromAllOperationCompleted
        End If
        ' The two-element array must match the blocking call's token, ProductId order.
        Me.InvokeAsync("Catalog_Category_RemoveProductFromAll", New Object() {token, ProductId}, Me.Catalog_Category_RemoveProductFromAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Category_RemoveProductFromAllOperationCompleted(ByVal arg As Object)
        ' Skips the event when no subscriber exists.
        If (Not (Me.Catalog_Category_RemoveProductFromAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers should check Error and Cancelled before reading the Boolean result.
            RaiseEvent Catalog_Category_RemoveProductFromAllCompleted(Me, New Catalog_Category_RemoveProductFromAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_FindByType", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_FindByType(ByRef token As AuthenticationToken, ByVal type As CategorySourceType) As <System.Xml.Serialization.XmlArrayItemAttribute("Category", IsNullable:=false)> Category()
        ' The XML serializer sends type by its enum member name, or by any XmlEnum name it
        ' carries, so renaming a CategorySourceType member changes what is sent.
        Dim results() As Object = Me.Invoke("Catalog_Category_FindByType", New Object() {token, type})
        token = CType(results(1),AuthenticationToken)
        ' Categories come from index 0; the token was already updated from index 1.
        Return CType(results(0),Category())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_FindByType(ByVal token As AuthenticationToken, ByVal type As CategorySourceType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Pass the returned IAsyncResult to EndCatalog_Category_FindByType.
        Return Me.BeginInvoke("Catalog_Category_FindByType", New Object() {token, type}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_FindByType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Category()
        ' Rethrows any fault from the call before the categories are read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Category())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_FindByTypeAsync(ByVal token As AuthenticationToken, ByVal type As CategorySourceType)
        ' Forwards with a userState of Nothing.
        Me.Catalog_Category_FindByTypeAsync(token, type, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_FindByTypeAsync(ByVal token As AuthenticationToken, ByVal type As CategorySourceType, ByVal userState As Object)
        ' Builds the FindByType completion delegate only the first time.
        If (Me.Catalog_Category_FindByTypeOperationCompleted Is Nothing) Then
            Me.Catalog_Category_FindByTypeOperationCompleted = AddressOf Me.OnCatalog_Category_FindByTypeOperationCompleted
        End If
        ' Returns at once; the categories arrive through Catalog_Category_FindByTypeCompleted.
        Me.InvokeAsync("Catalog_Category_FindByType", New Object() {token, type}, Me.Catalog_Category_FindByTypeOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Category_FindByTypeOperationCompleted(ByVal arg As Object)
        ' Does nothing when no handler is attached.
        If (Not (Me.Catalog_Category_FindByTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results are wrapped without inspection; error and cancellation checks are left to
            ' subscribers.
            RaiseEvent Catalog_Category_FindByTypeCompleted(Me, New Catalog_Category_FindByTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_MoveUp", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_MoveUp(ByRef token As AuthenticationToken, ByVal categoryId As String) As Boolean
        ' Sends only the category id; the False or True flag returned is not raised as an error.
        Dim results() As Object = Me.Invoke("Catalog_Category_MoveUp", New Object() {token, categoryId})
        token = CType(results(1),AuthenticationToken)
        ' Returns the flag at index 0 after the token at index 1 has been written back.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_MoveUp(ByVal token As AuthenticationToken, ByVal categoryId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Arguments are token then categoryId, matching the blocking call.
        Return Me.BeginInvoke("Catalog_Category_MoveUp", New Object() {token, categoryId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_MoveUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the reply if needed and rethrows any error from the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_MoveUpAsync(ByVal token As AuthenticationToken, ByVal categoryId As String)
        ' userState is Nothing here.
        Me.Catalog_Category_MoveUpAsync(token, categoryId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_MoveUpAsync(ByVal token As AuthenticationToken, ByVal categoryId As String, ByVal userState As Object)
        ' One delegate per instance, shared by all MoveUp Async calls.
        If (Me.Catalog_Category_MoveUpOperationCompleted Is Nothing) Then
            Me.Catalog_Category_MoveUpOperationCompleted = AddressOf Me.OnCatalog_Category_MoveUpOperationCompleted
        End If
        ' Returns at once; completion raises Catalog_Category_MoveUpCompleted.
        Me.InvokeAsync("Catalog_Category_MoveUp", New Object() {token, categoryId}, Me.Catalog_Category_MoveUpOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Category_MoveUpOperationCompleted(ByVal arg As Object)
        ' Skips building arguments for an unsubscribed event.
        If (Not (Me.Catalog_Category_MoveUpCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers should check Error and Cancelled before reading the flag.
            RaiseEvent Catalog_Category_MoveUpCompleted(Me, New Catalog_Category_MoveUpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_MoveDown", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_MoveDown(ByRef token As AuthenticationToken, ByVal categoryId As String) As Boolean
        ' Same shape as MoveUp: only the category id is sent and a Boolean is returned.
        Dim results() As Object = Me.Invoke("Catalog_Category_MoveDown", New Object() {token, categoryId})
        token = CType(results(1),AuthenticationToken)
        ' For a reply {False, tok}, this returns False and the caller's token becomes tok.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_MoveDown(ByVal token As AuthenticationToken, ByVal categoryId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The returned IAsyncResult must go to EndCatalog_Category_MoveDown.
        Return Me.BeginInvoke("Catalog_Category_MoveDown", New Object() {token, categoryId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_MoveDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any error from the call before the results are read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_MoveDownAsync(ByVal token As AuthenticationToken, ByVal categoryId As String)
        ' Forwards with Nothing as userState.
        Me.Catalog_Category_MoveDownAsync(token, categoryId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_MoveDownAsync(ByVal token As AuthenticationToken, ByVal categoryId As String, ByVal userState As Object)
        ' The MoveDown completion delegate is created once and reused.
        If (Me.Catalog_Category_MoveDownOperationCompleted Is Nothing) Then
            Me.Catalog_Category_MoveDownOperationCompleted = AddressOf Me.OnCatalog_Category_MoveDownOperationCompleted
        End If
        ' Returns at once; the outcome arrives only through the Completed event.
        Me.InvokeAsync("Catalog_Category_MoveDown", New Object() {token, categoryId}, Me.Catalog_Category_MoveDownOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Category_MoveDownOperationCompleted(ByVal arg As Object)
        ' No event arguments are built unless someone subscribed.
        If (Not (Me.Catalog_Category_MoveDownCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState pass through unchanged.
            RaiseEvent Catalog_Category_MoveDownCompleted(Me, New Catalog_Category_MoveDownCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_MoveProductU"& _ 
        "p", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_MoveProductUp(ByRef token As AuthenticationToken, ByVal categoryId As String, ByVal productId As String) As Boolean
        ' categoryId precedes productId; the array is matched to the parameters by position.
        Dim results() As Object = Me.Invoke("Catalog_Category_MoveProductUp", New Object() {token, categoryId, productId})
        token = CType(results(1),AuthenticationToken)
        ' Returns the flag at index 0 after the token at index 1 has been written back.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_MoveProductUp(ByVal token As AuthenticationToken, ByVal categoryId As String, ByVal productId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Argument order is token, categoryId, productId, as in the blocking call.
        Return Me.BeginInvoke("Catalog_Category_MoveProductUp", New Object() {token, categoryId, productId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_MoveProductUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the reply if needed and rethrows any error from the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_MoveProductUpAsync(ByVal token As AuthenticationToken, ByVal categoryId As String, ByVal productId As String)
        ' Forwards with a userState of Nothing.
        Me.Catalog_Category_MoveProductUpAsync(token, categoryId, productId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_MoveProductUpAsync(ByVal token As AuthenticationToken, ByVal categoryId As String, ByVal productId As String, ByVal userState As Object)
        ' Fills the MoveProductUp delegate field only on first use.
        If (Me.Catalog_Category_MoveProductUpOperationCompleted Is Nothing) Then
            Me.Catalog_Category_MoveProductUpOperationCompleted = AddressOf Me.OnCatalog_Category_MoveProductUpOperationCompleted
        End If
        ' Returns at once; userState is carried through to the completion callback.
        Me.InvokeAsync("Catalog_Category_MoveProductUp", New Object() {token, categoryId, productId}, Me.Catalog_Category_MoveProductUpOperationCompleted, userState)
    End Sub
    
End Class
