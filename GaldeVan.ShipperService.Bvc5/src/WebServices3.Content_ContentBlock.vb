' Client-side SOAP calls for content blocks and content columns, each reaching one remote web
' method through the inherited SoapHttpClientProtocol. Every operation comes in three shapes that
' share one wire name: a blocking call built on Invoke, a Begin/End pair built on BeginInvoke and
' EndInvoke, and an event-based Async call built on InvokeAsync. The Async call finishes in a
' private handler that raises a typed Completed event. In all shapes the authentication token goes
' out first and comes back in slot 1 of the result array, while slot 0 holds the operation's
' return value. Each Async overload stores its completion delegate in a per-operation field that
' is created on first use and reused afterwards.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Schema
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentBlock_FindBy"& _ 
        "ColumnId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentBlock_FindByColumnId(ByRef token As AuthenticationToken, ByVal columnId As String) As ContentBlock()
        ' Invoke finds the method's SOAP metadata by the name string, so the string must equal
        ' this method's name. It maps the argument array to the parameter list by position, so the
        ' order token, columnId must follow the declaration. The call blocks until the response
        ' arrives and throws on a SOAP fault or transport failure, and in that case token is never
        ' reassigned.
        Dim results() As Object = Me.Invoke("Content_ContentBlock_FindByColumnId", New Object() {token, columnId})
        ' Invoke returns the return value first and then each ByRef parameter in declaration
        ' order, so slot 1 holds the token the server sent back. Copying it into the ByRef
        ' argument gives the caller the server's token for its next request.
        token = CType(results(1),AuthenticationToken)
        ' If slot 0 is Nothing, the cast yields Nothing rather than an empty array, so callers
        ' should be ready for both.
        Return CType(results(0),ContentBlock())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ContentBlock_FindByColumnId(ByVal token As AuthenticationToken, ByVal columnId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking. token is ByVal here because the returned token
        ' can only be read back through the matching End method. callback runs when the call
        ' completes, and asyncState is handed back through the IAsyncResult.
        Return Me.BeginInvoke("Content_ContentBlock_FindByColumnId", New Object() {token, columnId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ContentBlock_FindByColumnId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ContentBlock()
        ' EndInvoke waits if the request is still running and rethrows any failure it met.
        ' asyncResult must be the object returned by BeginContent_ContentBlock_FindByColumnId, not
        ' one from another operation.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Slot layout matches the blocking call, so index 1 carries the returned token and reaches
        ' the caller only through this ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ContentBlock())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_FindByColumnIdAsync(ByVal token As AuthenticationToken, ByVal columnId As String)
        ' Passes Nothing as userState, so the Completed event's UserState is Nothing and a handler
        ' cannot tell concurrent calls made through this overload apart.
        Me.Content_ContentBlock_FindByColumnIdAsync(token, columnId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_FindByColumnIdAsync(ByVal token As AuthenticationToken, ByVal columnId As String, ByVal userState As Object)
        ' The delegate is built once and then reused by every later call of this operation on the
        ' same proxy instance. It points at the private handler below, which InvokeAsync calls
        ' when the response or an error arrives.
        If (Me.Content_ContentBlock_FindByColumnIdOperationCompleted Is Nothing) Then
            Me.Content_ContentBlock_FindByColumnIdOperationCompleted = AddressOf Me.OnContent_ContentBlock_FindByColumnIdOperationCompleted
        End If
        ' InvokeAsync returns at once. The token passed here is ByVal and is never written back to
        ' a caller variable, so the returned token is only reachable through the event's results.
        Me.InvokeAsync("Content_ContentBlock_FindByColumnId", New Object() {token, columnId}, Me.Content_ContentBlock_FindByColumnIdOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the completion from InvokeAsync and turns it into the typed Completed event for
    ''' this operation.
    ''' </summary>
    Private Sub OnContent_ContentBlock_FindByColumnIdOperationCompleted(ByVal arg As Object)
        ' Tests the event's backing delegate so that no event-args object is built when no handler
        ' is attached. In that case the outcome of the call, including any error, is dropped.
        If (Not (Me.Content_ContentBlock_FindByColumnIdCompletedEvent) Is Nothing) Then
            ' The argument arrives typed as Object because the completion delegate takes Object.
            ' InvokeAsync passes an InvokeCompletedEventArgs, so the cast holds for calls started
            ' through the Async overloads above.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are forwarded beside Results, so a handler has to check them
            ' before reading the result. UserState returns the object that was given to the Async
            ' overload.
            RaiseEvent Content_ContentBlock_FindByColumnIdCompleted(Me, New Content_ContentBlock_FindByColumnIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentBlock_Del"& _ 
        "ete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentBlock_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Example: if the server reports success for bvin, the wrapped response gives results =
        ' {True, token}. No check of bvin is made on the client before it is sent.
        Dim results() As Object = Me.Invoke("Content_ContentBlock_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean is whatever the server reports. A False comes back as an ordinary return
        ' value, not an exception, so callers must test it.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ContentBlock_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Packs the arguments in the same order as the blocking overload, because both use one
        ' wire method and the same positional parameter mapping.
        Return Me.BeginInvoke("Content_ContentBlock_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ContentBlock_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Until this End method is called, neither the Boolean nor the refreshed token is
        ' available, and any failure of the request surfaces here as an exception.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Delegates to the four-argument overload with no userState.
        Me.Content_ContentBlock_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily creates the delete completion delegate, so the first Async call pays for the
        ' AddressOf and later calls reuse the same field.
        If (Me.Content_ContentBlock_DeleteOperationCompleted Is Nothing) Then
            Me.Content_ContentBlock_DeleteOperationCompleted = AddressOf Me.OnContent_ContentBlock_DeleteOperationCompleted
        End If
        ' The bvin goes out exactly as given, and the result arrives later through the
        ' Content_ContentBlock_DeleteCompleted event.
        Me.InvokeAsync("Content_ContentBlock_Delete", New Object() {token, bvin}, Me.Content_ContentBlock_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentBlock_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ContentBlock_DeleteCompletedEvent) Is Nothing) Then
            ' Results inside invokeArgs has the Invoke layout, with the Boolean in slot 0 and the
            ' token in slot 1.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ContentBlock_DeleteCompleted(Me, New Content_ContentBlock_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentBlock_Upd"& _ 
        "ateSortOrder", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentBlock_UpdateSortOrder(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal sortOrder As Integer) As Boolean
        ' sortOrder is sent as given. No range or sign check is made here, so any Integer,
        ' including zero and negatives, reaches the server unchanged.
        Dim results() As Object = Me.Invoke("Content_ContentBlock_UpdateSortOrder", New Object() {token, bvin, sortOrder})
        ' The token is overwritten only after a response has been deserialized, so a failed update
        ' leaves the caller's token as it was.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ContentBlock_UpdateSortOrder(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal sortOrder As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Integer sortOrder is boxed into the Object array alongside the strings; the
        ' serializer writes it by its declared parameter type.
        Return Me.BeginInvoke("Content_ContentBlock_UpdateSortOrder", New Object() {token, bvin, sortOrder}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ContentBlock_UpdateSortOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 again holds the token. Index 0 is the Boolean outcome of the sort-order change.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_UpdateSortOrderAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal sortOrder As Integer)
        ' Same as the four-argument overload with userState Nothing.
        Me.Content_ContentBlock_UpdateSortOrderAsync(token, bvin, sortOrder, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_UpdateSortOrderAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal sortOrder As Integer, ByVal userState As Object)
        ' This operation keeps its own delegate field, so its completions never reach the handlers
        ' of the other operations.
        If (Me.Content_ContentBlock_UpdateSortOrderOperationCompleted Is Nothing) Then
            Me.Content_ContentBlock_UpdateSortOrderOperationCompleted = AddressOf Me.OnContent_ContentBlock_UpdateSortOrderOperationCompleted
        End If
        ' Argument order must stay token, bvin, sortOrder to match the positional mapping used by
        ' the blocking and Begin forms.
        Me.InvokeAsync("Content_ContentBlock_UpdateSortOrder", New Object() {token, bvin, sortOrder}, Me.Content_ContentBlock_UpdateSortOrderOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentBlock_UpdateSortOrderOperationCompleted(ByVal arg As Object)
        ' Without a subscriber to Content_ContentBlock_UpdateSortOrderCompleted, the server's
        ' Boolean and token from an Async call are discarded.
        If (Not (Me.Content_ContentBlock_UpdateSortOrderCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args wrap the Boolean and token from Results, while the error and
            ' cancellation flags come straight from invokeArgs.
            RaiseEvent Content_ContentBlock_UpdateSortOrderCompleted(Me, New Content_ContentBlock_UpdateSortOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentBlock_Mov"& _ 
        "eUp", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentBlock_MoveUp(ByRef token As AuthenticationToken, ByVal blockId As String, ByVal column As String) As Boolean
        ' blockId comes before column in the array to follow the declared parameter order.
        ' Swapping them would send each value under the other's element name.
        Dim results() As Object = Me.Invoke("Content_ContentBlock_MoveUp", New Object() {token, blockId, column})
        ' The refreshed token from the move request replaces the caller's copy before the Boolean
        ' is returned.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ContentBlock_MoveUp(ByVal token As AuthenticationToken, ByVal blockId As String, ByVal column As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Arguments match the blocking MoveUp call, so a Begin/End caller moves the same block in
        ' the same column.
        Return Me.BeginInvoke("Content_ContentBlock_MoveUp", New Object() {token, blockId, column}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ContentBlock_MoveUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The returned token is delivered only through this ByRef parameter, because
        ' BeginContent_ContentBlock_MoveUp took it ByVal.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_MoveUpAsync(ByVal token As AuthenticationToken, ByVal blockId As String, ByVal column As String)
        ' Forwards with userState Nothing.
        Me.Content_ContentBlock_MoveUpAsync(token, blockId, column, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_MoveUpAsync(ByVal token As AuthenticationToken, ByVal blockId As String, ByVal column As String, ByVal userState As Object)
        If (Me.Content_ContentBlock_MoveUpOperationCompleted Is Nothing) Then
            ' The move-up completion delegate is created on first use and kept for later calls.
            Me.Content_ContentBlock_MoveUpOperationCompleted = AddressOf Me.OnContent_ContentBlock_MoveUpOperationCompleted
        End If
        ' Completion is delivered to OnContent_ContentBlock_MoveUpOperationCompleted, which raises
        ' Content_ContentBlock_MoveUpCompleted.
        Me.InvokeAsync("Content_ContentBlock_MoveUp", New Object() {token, blockId, column}, Me.Content_ContentBlock_MoveUpOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentBlock_MoveUpOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ContentBlock_MoveUpCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' invokeArgs.Results holds the Boolean at 0 and the token at 1.
            RaiseEvent Content_ContentBlock_MoveUpCompleted(Me, New Content_ContentBlock_MoveUpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentBlock_Mov"& _ 
        "eDown", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentBlock_MoveDown(ByRef token As AuthenticationToken, ByVal blockId As String, ByVal column As String) As Boolean
        ' Mirrors MoveUp with a different operation name and SOAP action. Arguments and result
        ' slots are identical, so only the name string decides which way the block moves.
        Dim results() As Object = Me.Invoke("Content_ContentBlock_MoveDown", New Object() {token, blockId, column})
        ' Slot 1 again supplies the token the server returned for this request.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ContentBlock_MoveDown(ByVal token As AuthenticationToken, ByVal blockId As String, ByVal column As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of MoveDown. The IAsyncResult it returns must go back to
        ' EndContent_ContentBlock_MoveDown.
        Return Me.BeginInvoke("Content_ContentBlock_MoveDown", New Object() {token, blockId, column}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ContentBlock_MoveDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Reading the token from index 1 here keeps Begin/End callers in step with blocking
        ' callers.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_MoveDownAsync(ByVal token As AuthenticationToken, ByVal blockId As String, ByVal column As String)
        ' Forwards with userState Nothing.
        Me.Content_ContentBlock_MoveDownAsync(token, blockId, column, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_MoveDownAsync(ByVal token As AuthenticationToken, ByVal blockId As String, ByVal column As String, ByVal userState As Object)
        ' Separate field from the move-up delegate, so the two events stay independent even when
        ' both calls run at once.
        If (Me.Content_ContentBlock_MoveDownOperationCompleted Is Nothing) Then
            Me.Content_ContentBlock_MoveDownOperationCompleted = AddressOf Me.OnContent_ContentBlock_MoveDownOperationCompleted
        End If
        ' The operation name string must match the blocking method's name, or the metadata lookup
        ' fails.
        Me.InvokeAsync("Content_ContentBlock_MoveDown", New Object() {token, blockId, column}, Me.Content_ContentBlock_MoveDownOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentBlock_MoveDownOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ContentBlock_MoveDownCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean and token reach the handler through the typed event args built from
            ' Results.
            RaiseEvent Content_ContentBlock_MoveDownCompleted(Me, New Content_ContentBlock_MoveDownCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentBlock_Mov"& _ 
        "eToColumn", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentBlock_MoveToColumn(ByRef token As AuthenticationToken, ByVal instance As ContentBlock, ByVal newColumnId As String) As Boolean
        ' The whole ContentBlock instance is serialized into the request, not just an identifier,
        ' so every serializable property of instance travels with it. newColumnId is sent as a
        ' separate string.
        Dim results() As Object = Me.Invoke("Content_ContentBlock_MoveToColumn", New Object() {token, instance, newColumnId})
        ' After a successful move the caller's token is replaced, as in the other operations.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ContentBlock_MoveToColumn(ByVal token As AuthenticationToken, ByVal instance As ContentBlock, ByVal newColumnId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The instance is captured into the argument array when this call is made, and the Begin
        ' method returns at once.
        Return Me.BeginInvoke("Content_ContentBlock_MoveToColumn", New Object() {token, instance, newColumnId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ContentBlock_MoveToColumn(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 holds the token returned with the move result.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_MoveToColumnAsync(ByVal token As AuthenticationToken, ByVal instance As ContentBlock, ByVal newColumnId As String)
        ' Forwards with userState Nothing.
        Me.Content_ContentBlock_MoveToColumnAsync(token, instance, newColumnId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_MoveToColumnAsync(ByVal token As AuthenticationToken, ByVal instance As ContentBlock, ByVal newColumnId As String, ByVal userState As Object)
        If (Me.Content_ContentBlock_MoveToColumnOperationCompleted Is Nothing) Then
            ' Lazily binds the move-to-column completion handler.
            Me.Content_ContentBlock_MoveToColumnOperationCompleted = AddressOf Me.OnContent_ContentBlock_MoveToColumnOperationCompleted
        End If
        ' instance and newColumnId follow token in declaration order, matching the blocking
        ' overload.
        Me.InvokeAsync("Content_ContentBlock_MoveToColumn", New Object() {token, instance, newColumnId}, Me.Content_ContentBlock_MoveToColumnOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentBlock_MoveToColumnOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ContentBlock_MoveToColumnCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error must be checked by the handler, since a failed move still raises this event
            ' with Error set.
            RaiseEvent Content_ContentBlock_MoveToColumnCompleted(Me, New Content_ContentBlock_MoveToColumnCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentBlock_Cop"& _ 
        "yToColumn", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentBlock_CopyToColumn(ByRef token As AuthenticationToken, ByVal instance As ContentBlock, ByVal newColumnId As String) As Boolean
        ' Takes the same arguments as MoveToColumn and differs only in the operation name and SOAP
        ' action, so a wrong name string here would perform the other operation.
        Dim results() As Object = Me.Invoke("Content_ContentBlock_CopyToColumn", New Object() {token, instance, newColumnId})
        ' Slot 1 supplies the token returned with the copy result.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ContentBlock_CopyToColumn(ByVal token As AuthenticationToken, ByVal instance As ContentBlock, ByVal newColumnId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same argument array as the blocking copy, started without waiting for the response.
        Return Me.BeginInvoke("Content_ContentBlock_CopyToColumn", New Object() {token, instance, newColumnId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ContentBlock_CopyToColumn(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token comes back here only if the request completed; otherwise EndInvoke throws
        ' first.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_CopyToColumnAsync(ByVal token As AuthenticationToken, ByVal instance As ContentBlock, ByVal newColumnId As String)
        ' Forwards with userState Nothing.
        Me.Content_ContentBlock_CopyToColumnAsync(token, instance, newColumnId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ContentBlock_CopyToColumnAsync(ByVal token As AuthenticationToken, ByVal instance As ContentBlock, ByVal newColumnId As String, ByVal userState As Object)
        If (Me.Content_ContentBlock_CopyToColumnOperationCompleted Is Nothing) Then
            ' Creates the copy completion delegate once per proxy instance.
            Me.Content_ContentBlock_CopyToColumnOperationCompleted = AddressOf Me.OnContent_ContentBlock_CopyToColumnOperationCompleted
        End If
        ' The ContentBlock instance and target column id travel in one request.
        Me.InvokeAsync("Content_ContentBlock_CopyToColumn", New Object() {token, instance, newColumnId}, Me.Content_ContentBlock_CopyToColumnOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentBlock_CopyToColumnOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ContentBlock_CopyToColumnCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The handler receives the copy's Boolean and token, together with the error and
            ' cancellation flags.
            RaiseEvent Content_ContentBlock_CopyToColumnCompleted(Me, New Content_ContentBlock_CopyToColumnCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ContentColumn_Add"& _ 
        "Blocks", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ContentColumn_AddBlocks(ByRef token As AuthenticationToken, ByVal instance As ContentColumn, ByVal list() As ContentBlock) As Boolean
        ' Sends a ContentColumn and an array of blocks in one request. list is passed as it is,
        ' with no client check for Nothing or zero length, and its element order is kept in the
        ' serialized request.
        Dim results() As Object = Me.Invoke("Content_ContentColumn_AddBlocks", New Object() {token, instance, list})
        ' The token is overwritten only after the whole add request has returned a response.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ContentColumn_AddBlocks(ByVal token As AuthenticationToken, ByVal instance As ContentColumn, ByVal list() As ContentBlock, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' list is held by reference in the argument array, so changing its elements before
        ' serialization runs could alter what is sent.
        Return Me.BeginInvoke("Content_ContentColumn_AddBlocks", New Object() {token, instance, list}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ContentColumn_AddBlocks(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 holds the token returned with the add result.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ContentColumn_AddBlocksAsync(ByVal token As AuthenticationToken, ByVal instance As ContentColumn, ByVal list() As ContentBlock)
        ' Forwards with userState Nothing.
        Me.Content_ContentColumn_AddBlocksAsync(token, instance, list, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ContentColumn_AddBlocksAsync(ByVal token As AuthenticationToken, ByVal instance As ContentColumn, ByVal list() As ContentBlock, ByVal userState As Object)
        If (Me.Content_ContentColumn_AddBlocksOperationCompleted Is Nothing) Then
            ' Lazily binds the add-blocks completion handler.
            Me.Content_ContentColumn_AddBlocksOperationCompleted = AddressOf Me.OnContent_ContentColumn_AddBlocksOperationCompleted
        End If
        ' Argument order token, instance, list must match the declared parameters of the blocking
        ' method.
        Me.InvokeAsync("Content_ContentColumn_AddBlocks", New Object() {token, instance, list}, Me.Content_ContentColumn_AddBlocksOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_ContentColumn_AddBlocksOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ContentColumn_AddBlocksCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises Content_ContentColumn_AddBlocksCompleted with the Boolean and token from
            ' Results and the error and cancellation flags from invokeArgs.
            RaiseEvent Content_ContentColumn_AddBlocksCompleted(Me, New Content_ContentColumn_AddBlocksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
