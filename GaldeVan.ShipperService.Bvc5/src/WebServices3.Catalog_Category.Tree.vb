' A SOAP client proxy for category operations on a catalog web service, built on
' SoapHttpClientProtocol. Each remote operation is exposed three ways: a blocking call through
' Invoke, a Begin/End pair through BeginInvoke and EndInvoke, and an event-based call through
' InvokeAsync that ends in a Completed event. Every call sends the AuthenticationToken first. In
' the blocking and End forms, the token that comes back in the response replaces the caller's
' token through ByRef. The event-based forms lazily cache one completion delegate per operation in
' a field, and that delegate raises the matching event when the response arrives.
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
    ''' Completion callback for the event-based MoveProductUp call. InvokeAsync calls it with an
    ''' Object argument, so it has to be cast back before its results, error, cancellation flag and
    ''' user state can be handed to subscribers.
    ''' </summary>
    Private Sub OnCatalog_Category_MoveProductUpOperationCompleted(ByVal arg As Object)
        ' The Event suffix names the hidden backing field that Visual Basic creates for the event.
        ' Checking it first means the event arguments are built only when at least one handler is
        ' attached.
        If (Not (Me.Catalog_Category_MoveProductUpCompletedEvent) Is Nothing) Then
            ' InvokeAsync always hands its callback an InvokeCompletedEventArgs, so this cast
            ' matches what the base class posts. If the call failed or was cancelled, Results is
            ' passed through unchanged and the error shows up in the event arguments rather than
            ' as an exception here.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_MoveProductUpCompleted(Me, New Catalog_Category_MoveProductUpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_MoveP"& _ 
        "roductDown", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_MoveProductDown(ByRef token As AuthenticationToken, ByVal categoryId As String, ByVal productId As String) As Boolean
        ' Invoke returns the response values in order: results(0) is the return value and
        ' results(1) is the token, because the token is declared ByRef and so travels both ways.
        ' For this operation the array has the layout {Boolean, AuthenticationToken}.
        Dim results() As Object = Me.Invoke("Catalog_Category_MoveProductDown", New Object() {token, categoryId, productId})
        ' The caller's token variable is overwritten with the token the service sent back. Code
        ' that keeps its own copy of the old token would go on using a stale value.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean return value of the operation is read from slot 0, ahead of the token.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_MoveProductDown(ByVal token As AuthenticationToken, ByVal categoryId As String, ByVal productId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token is taken ByVal here because the returned token only exists once the call
        ' finishes. It is read back in the End method, and callback and asyncState go to
        ' BeginInvoke unchanged.
        Return Me.BeginInvoke("Catalog_Category_MoveProductDown", New Object() {token, categoryId, productId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_MoveProductDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits for the call begun by the matching Begin method and returns the same
        ' ordered array that Invoke would. Passing an IAsyncResult from a different operation
        ' would leave the casts below reading the wrong shapes.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' As in the blocking form, the token comes back through ByRef from slot 1, so the End call
        ' is the point where the caller receives the refreshed token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_MoveProductDownAsync(ByVal token As AuthenticationToken, ByVal categoryId As String, ByVal productId As String)
        ' This overload passes Nothing as the user state. Completions of calls made this way can
        ' therefore not be told apart by UserState in the Completed event.
        Me.Catalog_Category_MoveProductDownAsync(token, categoryId, productId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_MoveProductDownAsync(ByVal token As AuthenticationToken, ByVal categoryId As String, ByVal productId As String, ByVal userState As Object)
        ' The completion delegate is created on the first use only and then kept in the field.
        ' Later calls reuse the same instance rather than allocating a new one each time.
        If (Me.Catalog_Category_MoveProductDownOperationCompleted Is Nothing) Then
            ' The field points at the private completion handler below, which converts the raw
            ' callback argument into the typed event.
            Me.Catalog_Category_MoveProductDownOperationCompleted = AddressOf Me.OnCatalog_Category_MoveProductDownOperationCompleted
        End If
        ' The same operation name and argument array as the blocking call are used. The refreshed
        ' token reaches the caller only through the event arguments, not through any parameter,
        ' because the token here is ByVal.
        Me.InvokeAsync("Catalog_Category_MoveProductDown", New Object() {token, categoryId, productId}, Me.Catalog_Category_MoveProductDownOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for MoveProductDown. Like the other handlers, it forwards the results,
    ''' error, cancellation flag and user state into the operation-specific event arguments for
    ''' subscribers.
    ''' </summary>
    Private Sub OnCatalog_Category_MoveProductDownOperationCompleted(ByVal arg As Object)
        ' If no handler is attached to MoveProductDownCompleted, the response is dropped without
        ' building event arguments.
        If (Not (Me.Catalog_Category_MoveProductDownCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_MoveProductDownCompleted(Me, New Catalog_Category_MoveProductDownCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_FindP"& _ 
        "arentsToRoot", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_FindParentsToRoot(ByRef token As AuthenticationToken, ByVal instance As Category, ByRef parents() As Category) As Boolean
        ' The parents array is sent as a request argument because it is ByRef, and the service
        ' returns a value for it as well. The response array has the layout {Boolean,
        ' AuthenticationToken, Category()}, which follows the order of the return value and then
        ' the ByRef parameters.
        Dim results() As Object = Me.Invoke("Catalog_Category_FindParentsToRoot", New Object() {token, instance, parents})
        ' The token is taken from slot 1 first, matching the order of the ByRef parameters in the
        ' signature.
        token = CType(results(1),AuthenticationToken)
        ' The caller's parents array is replaced with whatever the service returned in slot 2. Any
        ' array passed in is not added to in place, so a reference to the old array keeps its old
        ' contents.
        parents = CType(results(2),Category())
        ' The Boolean result of the operation comes from slot 0.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_FindParentsToRoot(ByVal token As AuthenticationToken, ByVal instance As Category, ByVal parents() As Category, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Both the token and the parents array are sent ByVal here. Their returned values are
        ' picked up by the End method from the same slots as in the blocking call.
        Return Me.BeginInvoke("Catalog_Category_FindParentsToRoot", New Object() {token, instance, parents}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_FindParentsToRoot(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef parents() As Category) As Boolean
        ' EndInvoke yields the three-element array {Boolean, token, Category()}, and both ByRef
        ' parameters of this End method are filled from it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The parents returned by the service are placed in the caller's ByRef variable. The array
        ' given to Begin is not changed.
        parents = CType(results(2),Category())
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_FindParentsToRootAsync(ByVal token As AuthenticationToken, ByVal instance As Category, ByVal parents() As Category)
        ' This overload delegates with a Nothing user state. Overlapping calls started this way
        ' cannot be matched to their completions by UserState.
        Me.Catalog_Category_FindParentsToRootAsync(token, instance, parents, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_FindParentsToRootAsync(ByVal token As AuthenticationToken, ByVal instance As Category, ByVal parents() As Category, ByVal userState As Object)
        ' The completion delegate for FindParentsToRoot is created once and cached for every later
        ' async call of this operation.
        If (Me.Catalog_Category_FindParentsToRootOperationCompleted Is Nothing) Then
            Me.Catalog_Category_FindParentsToRootOperationCompleted = AddressOf Me.OnCatalog_Category_FindParentsToRootOperationCompleted
        End If
        ' The token, instance and parents are sent in the same order as the blocking form. The
        ' returned parents and token are carried in the Results of the completion arguments.
        Me.InvokeAsync("Catalog_Category_FindParentsToRoot", New Object() {token, instance, parents}, Me.Catalog_Category_FindParentsToRootOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This handler turns the raw InvokeAsync completion into the FindParentsToRootCompleted event.
    ''' Interpreting the three-slot results array is left to the event arguments class.
    ''' </summary>
    Private Sub OnCatalog_Category_FindParentsToRootOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when the event has no subscribers.
        If (Not (Me.Catalog_Category_FindParentsToRootCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_FindParentsToRootCompleted(Me, New Catalog_Category_FindParentsToRootCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_ListFu"& _ 
        "llTreeWithIndents", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_ListFullTreeWithIndents(ByRef token As AuthenticationToken) As ListItem()
        ' The only request argument is the token. The response array has the layout {ListItem(),
        ' AuthenticationToken}, so the list is in slot 0 and the refreshed token is in slot 1.
        Dim results() As Object = Me.Invoke("Catalog_Category_ListFullTreeWithIndents", New Object() {token})
        ' The refreshed token replaces the caller's copy before the list is returned.
        token = CType(results(1),AuthenticationToken)
        ' The cast assumes slot 0 holds a ListItem array. If the service sends no list, the value
        ' passed through is Nothing, and callers should allow for that.
        Return CType(results(0),ListItem())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_ListFullTreeWithIndents(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only the token is sent, so the state object and callback are the only other values
        ' BeginInvoke receives.
        Return Me.BeginInvoke("Catalog_Category_ListFullTreeWithIndents", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_ListFullTreeWithIndents(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ListItem()
        ' The End call reads the same two-slot layout as the blocking form.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ListItem())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_ListFullTreeWithIndentsAsync(ByVal token As AuthenticationToken)
        ' This overload delegates with a Nothing user state.
        Me.Catalog_Category_ListFullTreeWithIndentsAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_ListFullTreeWithIndentsAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The delegate for ListFullTreeWithIndents is created on first use and then reused.
        If (Me.Catalog_Category_ListFullTreeWithIndentsOperationCompleted Is Nothing) Then
            Me.Catalog_Category_ListFullTreeWithIndentsOperationCompleted = AddressOf Me.OnCatalog_Category_ListFullTreeWithIndentsOperationCompleted
        End If
        ' The token is the whole request. The list and the refreshed token reach subscribers
        ' through the completion event.
        Me.InvokeAsync("Catalog_Category_ListFullTreeWithIndents", New Object() {token}, Me.Catalog_Category_ListFullTreeWithIndentsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This handler forwards the completion of the ListFullTreeWithIndents call to its event.
    ''' </summary>
    Private Sub OnCatalog_Category_ListFullTreeWithIndentsOperationCompleted(ByVal arg As Object)
        ' If no subscriber is attached, the event arguments are not built.
        If (Not (Me.Catalog_Category_ListFullTreeWithIndentsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_ListFullTreeWithIndentsCompleted(Me, New Catalog_Category_ListFullTreeWithIndentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_FindA"& _ 
        "llProducts", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_FindAllProducts(ByRef token As AuthenticationToken, ByVal instance As Category, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean) As Product()
        ' The two Boolean flags are sent by value in the order ignoreInventory and then
        ' showInactive, after the token and the category. Swapping them at a call site still
        ' compiles, but it sends each value in the other's place. The response layout is
        ' {Product(), AuthenticationToken}.
        Dim results() As Object = Me.Invoke("Catalog_Category_FindAllProducts", New Object() {token, instance, ignoreInventory, showInactive})
        ' The token returned in slot 1 overwrites the caller's token.
        token = CType(results(1),AuthenticationToken)
        ' The product array in slot 0 is returned as is. Its contents are whatever the service
        ' chose for the category and the two flags.
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_FindAllProducts(ByVal token As AuthenticationToken, ByVal instance As Category, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The arguments are sent in the same order as the blocking call. The Product array and the
        ' token are read later by the End method.
        Return Me.BeginInvoke("Catalog_Category_FindAllProducts", New Object() {token, instance, ignoreInventory, showInactive}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_FindAllProducts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product()
        ' EndInvoke gives back the same {Product(), token} layout.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_FindAllProductsAsync(ByVal token As AuthenticationToken, ByVal instance As Category, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean)
        ' This overload delegates with a Nothing user state.
        Me.Catalog_Category_FindAllProductsAsync(token, instance, ignoreInventory, showInactive, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_FindAllProductsAsync(ByVal token As AuthenticationToken, ByVal instance As Category, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByVal userState As Object)
        ' The delegate for FindAllProducts is created once and reused.
        If (Me.Catalog_Category_FindAllProductsOperationCompleted Is Nothing) Then
            Me.Catalog_Category_FindAllProductsOperationCompleted = AddressOf Me.OnCatalog_Category_FindAllProductsOperationCompleted
        End If
        ' The argument order matches the blocking form exactly. Changing it here alone would send
        ' the flags in a different order than the synchronous path does.
        Me.InvokeAsync("Catalog_Category_FindAllProducts", New Object() {token, instance, ignoreInventory, showInactive}, Me.Catalog_Category_FindAllProductsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This handler raises FindAllProductsCompleted with the forwarded results.
    ''' </summary>
    Private Sub OnCatalog_Category_FindAllProductsOperationCompleted(ByVal arg As Object)
        ' There is no work when the event has no handlers.
        If (Not (Me.Catalog_Category_FindAllProductsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_FindAllProductsCompleted(Me, New Catalog_Category_FindAllProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_FindA"& _ 
        "llProducts_WithPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_FindAllProducts_WithPaging(ByRef token As AuthenticationToken, ByVal instance As Category, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As Product()
        ' Seven request values are sent. startRowIndex and maximumRows go by value, and rowCount
        ' goes both ways because it is ByRef. The response layout is {Product(),
        ' AuthenticationToken, Integer}: slot 0 is the page of products, slot 1 is the token and
        ' slot 2 is the new rowCount.
        Dim results() As Object = Me.Invoke("Catalog_Category_FindAllProducts_WithPaging", New Object() {token, instance, ignoreInventory, showInactive, startRowIndex, maximumRows, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' rowCount is overwritten with the integer in slot 2. Whatever value the caller passed in
        ' is replaced once the call returns.
        rowCount = CType(results(2),Integer)
        ' The products in slot 0 are returned after both ByRef values have been updated.
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_FindAllProducts_WithPaging(ByVal token As AuthenticationToken, ByVal instance As Category, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' rowCount is sent ByVal in the Begin form. Its updated value is only available from the
        ' End method's ByRef parameter.
        Return Me.BeginInvoke("Catalog_Category_FindAllProducts_WithPaging", New Object() {token, instance, ignoreInventory, showInactive, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_FindAllProducts_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As Product()
        ' The End call reads the same three-slot layout, so both the token and rowCount are filled
        ' before the products are returned.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' rowCount is taken from slot 2, after the token in slot 1, following the order of the
        ' ByRef parameters.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_FindAllProducts_WithPagingAsync(ByVal token As AuthenticationToken, ByVal instance As Category, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        ' This overload forwards all seven values and a Nothing user state.
        Me.Catalog_Category_FindAllProducts_WithPagingAsync(token, instance, ignoreInventory, showInactive, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_FindAllProducts_WithPagingAsync(ByVal token As AuthenticationToken, ByVal instance As Category, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        ' The delegate for the paged product query is created on first use and cached.
        If (Me.Catalog_Category_FindAllProducts_WithPagingOperationCompleted Is Nothing) Then
            Me.Catalog_Category_FindAllProducts_WithPagingOperationCompleted = AddressOf Me.OnCatalog_Category_FindAllProducts_WithPagingOperationCompleted
        End If
        ' The paging arguments go in the same order as the other forms. The updated rowCount and
        ' token come back inside the event's results, not through these ByVal parameters.
        Me.InvokeAsync("Catalog_Category_FindAllProducts_WithPaging", New Object() {token, instance, ignoreInventory, showInactive, startRowIndex, maximumRows, rowCount}, Me.Catalog_Category_FindAllProducts_WithPagingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This handler raises the paged query's completion event with the forwarded results.
    ''' </summary>
    Private Sub OnCatalog_Category_FindAllProducts_WithPagingOperationCompleted(ByVal arg As Object)
        ' The event arguments are built only when a subscriber is attached.
        If (Not (Me.Catalog_Category_FindAllProducts_WithPagingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_FindAllProducts_WithPagingCompleted(Me, New Catalog_Category_FindAllProducts_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_GetRow"& _ 
        "Count_WithInactiveOption", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_GetRowCount_WithInactiveOption(ByRef token As AuthenticationToken, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByRef rowCount As Integer) As Integer
        ' This operation returns an Integer and also has a ByRef Integer rowCount, so the response
        ' holds two integers: the return value in slot 0 and rowCount in slot 2. The layout is
        ' {Integer, AuthenticationToken, Integer}, and mixing up the slot indexes would silently
        ' swap the two numbers.
        Dim results() As Object = Me.Invoke("Catalog_Category_GetRowCount_WithInactiveOption", New Object() {token, ignoreInventory, showInactive, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' rowCount is taken from slot 2, not from slot 0, which holds the return value.
        rowCount = CType(results(2),Integer)
        ' The return value in slot 0 is kept separate from the rowCount written just above.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_GetRowCount_WithInactiveOption(ByVal token As AuthenticationToken, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' rowCount is sent ByVal here. Both integers are read back in the End method.
        Return Me.BeginInvoke("Catalog_Category_GetRowCount_WithInactiveOption", New Object() {token, ignoreInventory, showInactive, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_GetRowCount_WithInactiveOption(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As Integer
        ' The End call reads the same {Integer, token, Integer} layout as the blocking form.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' As in the blocking form, slot 2 goes to rowCount and slot 0 is returned.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_GetRowCount_WithInactiveOptionAsync(ByVal token As AuthenticationToken, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByVal rowCount As Integer)
        ' This overload delegates with a Nothing user state.
        Me.Catalog_Category_GetRowCount_WithInactiveOptionAsync(token, ignoreInventory, showInactive, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_GetRowCount_WithInactiveOptionAsync(ByVal token As AuthenticationToken, ByVal ignoreInventory As Boolean, ByVal showInactive As Boolean, ByVal rowCount As Integer, ByVal userState As Object)
        ' The delegate for GetRowCount_WithInactiveOption is created once and reused.
        If (Me.Catalog_Category_GetRowCount_WithInactiveOptionOperationCompleted Is Nothing) Then
            Me.Catalog_Category_GetRowCount_WithInactiveOptionOperationCompleted = AddressOf Me.OnCatalog_Category_GetRowCount_WithInactiveOptionOperationCompleted
        End If
        ' The request carries the token, both flags and rowCount, in the same order as the
        ' synchronous call.
        Me.InvokeAsync("Catalog_Category_GetRowCount_WithInactiveOption", New Object() {token, ignoreInventory, showInactive, rowCount}, Me.Catalog_Category_GetRowCount_WithInactiveOptionOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This handler raises GetRowCount_WithInactiveOptionCompleted. The two integers in the results
    ''' stay in their slots for the event arguments to read.
    ''' </summary>
    Private Sub OnCatalog_Category_GetRowCount_WithInactiveOptionOperationCompleted(ByVal arg As Object)
        ' Nothing happens when the event has no handlers.
        If (Not (Me.Catalog_Category_GetRowCount_WithInactiveOptionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_GetRowCount_WithInactiveOptionCompleted(Me, New Catalog_Category_GetRowCount_WithInactiveOptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_Regene"& _ 
        "rateDynamicCategories_WithState", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_RegenerateDynamicCategories_WithState(ByRef token As AuthenticationToken, ByVal State As Object) As Boolean
        ' State is typed as Object, so whatever value is passed is serialized with the runtime
        ' type it has. The response layout is {Boolean, AuthenticationToken}.
        Dim results() As Object = Me.Invoke("Catalog_Category_RegenerateDynamicCategories_WithState", New Object() {token, State})
        ' The refreshed token in slot 1 replaces the caller's token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Category_RegenerateDynamicCategories_WithState(ByVal token As AuthenticationToken, ByVal State As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin form sends the token and State. The asyncState parameter is a separate value
        ' that only travels with the IAsyncResult and is not sent to the service.
        Return Me.BeginInvoke("Catalog_Category_RegenerateDynamicCategories_WithState", New Object() {token, State}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Category_RegenerateDynamicCategories_WithState(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The End call reads the Boolean and the token in the same slots as the blocking call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_RegenerateDynamicCategories_WithStateAsync(ByVal token As AuthenticationToken, ByVal State As Object)
        ' This overload passes Nothing as userState. Here State is a request argument for the
        ' service, while userState only identifies the call in the Completed event.
        Me.Catalog_Category_RegenerateDynamicCategories_WithStateAsync(token, State, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Category_RegenerateDynamicCategories_WithStateAsync(ByVal token As AuthenticationToken, ByVal State As Object, ByVal userState As Object)
        ' The delegate for RegenerateDynamicCategories_WithState is created on first use and then
        ' reused.
        If (Me.Catalog_Category_RegenerateDynamicCategories_WithStateOperationCompleted Is Nothing) Then
            Me.Catalog_Category_RegenerateDynamicCategories_WithStateOperationCompleted = AddressOf Me.OnCatalog_Category_RegenerateDynamicCategories_WithStateOperationCompleted
        End If
        ' State goes into the request array after the token, and userState is handed to
        ' InvokeAsync separately, so the two never mix.
        Me.InvokeAsync("Catalog_Category_RegenerateDynamicCategories_WithState", New Object() {token, State}, Me.Catalog_Category_RegenerateDynamicCategories_WithStateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This handler forwards the completion of the regeneration call to its event.
    ''' </summary>
    Private Sub OnCatalog_Category_RegenerateDynamicCategories_WithStateOperationCompleted(ByVal arg As Object)
        ' The event is raised only when a subscriber is attached to
        ' RegenerateDynamicCategories_WithStateCompleted.
        If (Not (Me.Catalog_Category_RegenerateDynamicCategories_WithStateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_RegenerateDynamicCategories_WithStateCompleted(Me, New Catalog_Category_RegenerateDynamicCategories_WithStateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
