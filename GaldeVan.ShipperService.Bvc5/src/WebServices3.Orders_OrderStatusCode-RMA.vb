' Exposes SOAP operations for order status codes and RMA records, each in three calling styles
' over the same remote operation name: a blocking call, a Begin/End pair built on IAsyncResult,
' and an event-based Async method whose reply reaches a private handler that raises a typed
' Completed event. Every operation sends an AuthenticationToken first. The blocking and End
' methods take that token ByRef and overwrite it with the one the server sends back, so callers
' must carry the returned token into later calls. The SoapHttpClientProtocol base returns each
' reply as an Object array: index 0 holds the return value and index 1 the token. The string
' passed to Invoke, BeginInvoke and InvokeAsync must equal the name of the attributed method on
' this class, because the base class finds that method's SOAP settings by name.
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
    Private Sub OnOrders_OrderStatusCode_InsertOperationCompleted(ByVal arg As Object)
        ' Testing the event's hidden backing delegate first skips the cast and the allocation of
        ' event args when nobody has subscribed. RaiseEvent alone would also do nothing in that
        ' case.
        If (Not (Me.Orders_OrderStatusCode_InsertCompletedEvent) Is Nothing) Then
            ' The base class posts an InvokeCompletedEventArgs boxed as Object, because the
            ' callback is a SendOrPostCallback taking a single Object. Posting anything else would
            ' make this cast throw.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass through unchanged, so a handler has to
            ' check Error and Cancelled itself before it relies on the insert result.
            RaiseEvent Orders_OrderStatusCode_InsertCompleted(Me, New Orders_OrderStatusCode_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderStatu"& _ 
        "sCode_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderStatusCode_Update(ByRef token As AuthenticationToken, ByVal c As OrderStatusCode) As Boolean
        ' Invoke serializes the array slots in parameter order and blocks until the reply arrives.
        ' A SOAP fault or transport failure is thrown from here before token is reassigned, so on
        ' failure the caller keeps its old token.
        Dim results() As Object = Me.Invoke("Orders_OrderStatusCode_Update", New Object() {token, c})
        ' The token is an in/out parameter of the remote operation, so the reply echoes it after
        ' the return value. Assigning it replaces the caller's variable with the object the server
        ' returned, not the one that was sent.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 always carries the operation's own return value; the Boolean is handed back
        ' without further interpretation.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderStatusCode_Update(ByVal token As AuthenticationToken, ByVal c As OrderStatusCode, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' BeginInvoke returns at once. The token is ByVal here because the updated token can only
        ' be read back through the matching End method.
        Return Me.BeginInvoke("Orders_OrderStatusCode_Update", New Object() {token, c}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderStatusCode_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke blocks until the matching Begin call finishes and rethrows any failure from
        ' it. The asyncResult must come from BeginOrders_OrderStatusCode_Update on this same
        ' client instance.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderStatusCode_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As OrderStatusCode)
        ' Passing Nothing as user state leaves the Completed handler no way to tell overlapping
        ' update calls apart. Use the overload with userState when several may be in flight.
        Me.Orders_OrderStatusCode_UpdateAsync(token, c, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderStatusCode_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As OrderStatusCode, ByVal userState As Object)
        ' The completion delegate is created on first use and cached in the field, so later calls
        ' reuse one SendOrPostCallback instead of allocating a new one per call.
        If (Me.Orders_OrderStatusCode_UpdateOperationCompleted Is Nothing) Then
            Me.Orders_OrderStatusCode_UpdateOperationCompleted = AddressOf Me.OnOrders_OrderStatusCode_UpdateOperationCompleted
        End If
        ' InvokeAsync returns without waiting. When the reply arrives, the base class posts the
        ' cached callback through the synchronization context captured here, so in a UI
        ' application the Completed event runs on the calling thread.
        Me.InvokeAsync("Orders_OrderStatusCode_Update", New Object() {token, c}, Me.Orders_OrderStatusCode_UpdateOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnOrders_OrderStatusCode_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderStatusCode_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw reply array is wrapped in the update-specific args type, so only handlers of
            ' Orders_OrderStatusCode_UpdateCompleted are notified, never those of other
            ' operations.
            RaiseEvent Orders_OrderStatusCode_UpdateCompleted(Me, New Orders_OrderStatusCode_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderStatu"& _ 
        "sCode_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderStatusCode_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' bvin is sent exactly as given. This method does no check for an empty or Nothing
        ' identifier; the server alone decides what such a value means.
        Dim results() As Object = Me.Invoke("Orders_OrderStatusCode_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderStatusCode_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The callback and asyncState stay on the client side and are only handed back through the
        ' IAsyncResult; neither is sent to the service.
        Return Me.BeginInvoke("Orders_OrderStatusCode_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderStatusCode_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Even for a delete the token comes back at slot 1, so the caller must keep the returned
        ' token here just as after an insert or update.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderStatusCode_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Orders_OrderStatusCode_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderStatusCode_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Delete keeps its own cached callback field, separate from Update's, so a reply can only
        ' be routed to the delete handler below.
        If (Me.Orders_OrderStatusCode_DeleteOperationCompleted Is Nothing) Then
            Me.Orders_OrderStatusCode_DeleteOperationCompleted = AddressOf Me.OnOrders_OrderStatusCode_DeleteOperationCompleted
        End If
        Me.InvokeAsync("Orders_OrderStatusCode_Delete", New Object() {token, bvin}, Me.Orders_OrderStatusCode_DeleteOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnOrders_OrderStatusCode_DeleteOperationCompleted(ByVal arg As Object)
        ' If no handler is subscribed to DeleteCompleted, the reply, including any Error, is
        ' discarded silently, and the caller never learns whether the delete succeeded.
        If (Not (Me.Orders_OrderStatusCode_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_OrderStatusCode_DeleteCompleted(Me, New Orders_OrderStatusCode_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_OrderStatu"& _ 
        "sCode_UpdateSortOrder", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_OrderStatusCode_UpdateSortOrder(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal newSortOrder As Integer) As Boolean
        ' Example: bvin "a" with newSortOrder 3 sends the slots {token, "a", 3}. Invoke matches
        ' slots to the method's parameters by position, so the array order must follow the
        ' parameter list exactly.
        Dim results() As Object = Me.Invoke("Orders_OrderStatusCode_UpdateSortOrder", New Object() {token, bvin, newSortOrder})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_OrderStatusCode_UpdateSortOrder(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newSortOrder As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin variant packs the same three values in the same order. Reordering only one of
        ' the two arrays would send mismatched parameters on one path.
        Return Me.BeginInvoke("Orders_OrderStatusCode_UpdateSortOrder", New Object() {token, bvin, newSortOrder}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_OrderStatusCode_UpdateSortOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token returned by the asynchronous path sits at the same slot as in the blocking
        ' call.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderStatusCode_UpdateSortOrderAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newSortOrder As Integer)
        ' This overload forwards Nothing as user state to the four-argument overload, which holds
        ' all the real work.
        Me.Orders_OrderStatusCode_UpdateSortOrderAsync(token, bvin, newSortOrder, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_OrderStatusCode_UpdateSortOrderAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal newSortOrder As Integer, ByVal userState As Object)
        If (Me.Orders_OrderStatusCode_UpdateSortOrderOperationCompleted Is Nothing) Then
            Me.Orders_OrderStatusCode_UpdateSortOrderOperationCompleted = AddressOf Me.OnOrders_OrderStatusCode_UpdateSortOrderOperationCompleted
        End If
        ' newSortOrder is boxed into the Object array. Its range is not checked here, so a
        ' negative or oversized value reaches the server unchanged.
        Me.InvokeAsync("Orders_OrderStatusCode_UpdateSortOrder", New Object() {token, bvin, newSortOrder}, Me.Orders_OrderStatusCode_UpdateSortOrderOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnOrders_OrderStatusCode_UpdateSortOrderOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_OrderStatusCode_UpdateSortOrderCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' UserState carries whatever object was given to the four-argument overload, which
            ' lets a handler match a reply to the bvin it was sent for.
            RaiseEvent Orders_OrderStatusCode_UpdateSortOrderCompleted(Me, New Orders_OrderStatusCode_UpdateSortOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_RMA_Replace"& _ 
        "mentTags", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_RMA_ReplacementTags(ByRef token As AuthenticationToken, ByVal instance As RMA) As EmailTemplateTag()
        ' Unlike the Boolean operations, this call returns an array of EmailTemplateTag. Every
        ' element of the reply is deserialized in full before Invoke returns.
        Dim results() As Object = Me.Invoke("Orders_RMA_ReplacementTags", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' If slot 0 is Nothing, the cast also yields Nothing, so callers must allow for a null
        ' array rather than assume an empty one. A value of any other type would make the cast
        ' throw.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_RMA_ReplacementTags(ByVal token As AuthenticationToken, ByVal instance As RMA, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The RMA instance is sent as a parameter only; nothing in the reply is written back into
        ' it.
        Return Me.BeginInvoke("Orders_RMA_ReplacementTags", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_RMA_ReplacementTags(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EmailTemplateTag()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The same null caveat as the blocking call applies to the array returned here.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As RMA)
        Me.Orders_RMA_ReplacementTagsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As RMA, ByVal userState As Object)
        If (Me.Orders_RMA_ReplacementTagsOperationCompleted Is Nothing) Then
            Me.Orders_RMA_ReplacementTagsOperationCompleted = AddressOf Me.OnOrders_RMA_ReplacementTagsOperationCompleted
        End If
        ' The RMA goes in the second slot after the token, matching the order of the blocking and
        ' Begin variants.
        Me.InvokeAsync("Orders_RMA_ReplacementTags", New Object() {token, instance}, Me.Orders_RMA_ReplacementTagsOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnOrders_RMA_ReplacementTagsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_RMA_ReplacementTagsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers get the tag array only through the typed args object; this handler does not
            ' cast Results itself.
            RaiseEvent Orders_RMA_ReplacementTagsCompleted(Me, New Orders_RMA_ReplacementTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_RMA_Insert"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_RMA_Insert(ByRef token As AuthenticationToken, ByVal r As RMA) As Boolean
        ' Only the token is ByRef, so any values the server assigns while inserting, such as a new
        ' identifier, are not copied into r. The local object keeps the state it was sent with.
        Dim results() As Object = Me.Invoke("Orders_RMA_Insert", New Object() {token, r})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_RMA_Insert(ByVal token As AuthenticationToken, ByVal r As RMA, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Boolean success flag is only known once EndOrders_RMA_Insert is called with the
        ' IAsyncResult returned here.
        Return Me.BeginInvoke("Orders_RMA_Insert", New Object() {token, r}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_RMA_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_InsertAsync(ByVal token As AuthenticationToken, ByVal r As RMA)
        ' This overload forwards Nothing as user state, the same shape as every two-argument Async
        ' overload in this class.
        Me.Orders_RMA_InsertAsync(token, r, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_InsertAsync(ByVal token As AuthenticationToken, ByVal r As RMA, ByVal userState As Object)
        If (Me.Orders_RMA_InsertOperationCompleted Is Nothing) Then
            Me.Orders_RMA_InsertOperationCompleted = AddressOf Me.OnOrders_RMA_InsertOperationCompleted
        End If
        ' Insert has its own cached callback field, so its replies never trigger the Update or
        ' FindByBvin events.
        Me.InvokeAsync("Orders_RMA_Insert", New Object() {token, r}, Me.Orders_RMA_InsertOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnOrders_RMA_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_RMA_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_RMA_InsertCompleted(Me, New Orders_RMA_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_RMA_Update"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_RMA_Update(ByRef token As AuthenticationToken, ByVal r As RMA) As Boolean
        ' This call has the same request shape as Orders_RMA_Insert but a distinct operation name.
        ' Confusing the two strings would run the wrong server operation with identical arguments.
        Dim results() As Object = Me.Invoke("Orders_RMA_Update", New Object() {token, r})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_RMA_Update(ByVal token As AuthenticationToken, ByVal r As RMA, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The r passed here is serialized from its current contents. Changing it before
        ' EndOrders_RMA_Update returns therefore risks sending either state.
        Return Me.BeginInvoke("Orders_RMA_Update", New Object() {token, r}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_RMA_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_UpdateAsync(ByVal token As AuthenticationToken, ByVal r As RMA)
        Me.Orders_RMA_UpdateAsync(token, r, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_UpdateAsync(ByVal token As AuthenticationToken, ByVal r As RMA, ByVal userState As Object)
        If (Me.Orders_RMA_UpdateOperationCompleted Is Nothing) Then
            Me.Orders_RMA_UpdateOperationCompleted = AddressOf Me.OnOrders_RMA_UpdateOperationCompleted
        End If
        ' The reply comes back through the update callback field, which is filled lazily by the
        ' check above.
        Me.InvokeAsync("Orders_RMA_Update", New Object() {token, r}, Me.Orders_RMA_UpdateOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnOrders_RMA_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_RMA_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_RMA_UpdateCompleted(Me, New Orders_RMA_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_RMA_Update"& _ 
        "_WithAdminRequest", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_RMA_Update_WithAdminRequest(ByRef token As AuthenticationToken, ByVal r As RMA, ByVal AdministratorRequest As Boolean) As Boolean
        ' The AdministratorRequest flag travels as the third slot. For example, {token, r, True}
        ' asks for the admin variant of the update, while the plain Orders_RMA_Update sends no
        ' such flag at all.
        Dim results() As Object = Me.Invoke("Orders_RMA_Update_WithAdminRequest", New Object() {token, r, AdministratorRequest})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_RMA_Update_WithAdminRequest(ByVal token As AuthenticationToken, ByVal r As RMA, ByVal AdministratorRequest As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Boolean flag is boxed into the array in the same position as in the blocking call.
        Return Me.BeginInvoke("Orders_RMA_Update_WithAdminRequest", New Object() {token, r, AdministratorRequest}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_RMA_Update_WithAdminRequest(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_Update_WithAdminRequestAsync(ByVal token As AuthenticationToken, ByVal r As RMA, ByVal AdministratorRequest As Boolean)
        ' This overload leaves user state as Nothing and otherwise passes all three values
        ' straight through.
        Me.Orders_RMA_Update_WithAdminRequestAsync(token, r, AdministratorRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_Update_WithAdminRequestAsync(ByVal token As AuthenticationToken, ByVal r As RMA, ByVal AdministratorRequest As Boolean, ByVal userState As Object)
        If (Me.Orders_RMA_Update_WithAdminRequestOperationCompleted Is Nothing) Then
            Me.Orders_RMA_Update_WithAdminRequestOperationCompleted = AddressOf Me.OnOrders_RMA_Update_WithAdminRequestOperationCompleted
        End If
        ' This operation has a cached callback separate from Orders_RMA_Update's, so subscribers
        ' to each Completed event only see their own replies.
        Me.InvokeAsync("Orders_RMA_Update_WithAdminRequest", New Object() {token, r, AdministratorRequest}, Me.Orders_RMA_Update_WithAdminRequestOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnOrders_RMA_Update_WithAdminRequestOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_RMA_Update_WithAdminRequestCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The args type is specific to the admin variant, so handlers of
            ' Orders_RMA_UpdateCompleted are not raised for these calls.
            RaiseEvent Orders_RMA_Update_WithAdminRequestCompleted(Me, New Orders_RMA_Update_WithAdminRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_RMA_FindBy"& _ 
        "Bvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_RMA_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As RMA
        ' The lookup is by the bvin string alone; no other criteria are sent.
        Dim results() As Object = Me.Invoke("Orders_RMA_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If slot 0 is Nothing, the cast to RMA returns Nothing instead of throwing, so callers
        ' must test for Nothing before reading the record.
        Return CType(results(0),RMA)
    End Function
    
    '''<remarks/>
    Public Function BeginOrders_RMA_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_RMA_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndOrders_RMA_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As RMA
        ' EndInvoke rethrows a failed lookup here, which differs from the event path, where the
        ' failure arrives as Error in the args.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),RMA)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' With Nothing as user state, two overlapping lookups for different bvins cannot be told
        ' apart in the handler.
        Me.Orders_RMA_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Orders_RMA_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Orders_RMA_FindByBvinOperationCompleted Is Nothing) Then
            Me.Orders_RMA_FindByBvinOperationCompleted = AddressOf Me.OnOrders_RMA_FindByBvinOperationCompleted
        End If
        ' Passing a distinct userState, for example the bvin itself, lets the FindByBvinCompleted
        ' handler tie each RMA returned to its request.
        Me.InvokeAsync("Orders_RMA_FindByBvin", New Object() {token, bvin}, Me.Orders_RMA_FindByBvinOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnOrders_RMA_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_RMA_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' As with every handler here, Error and Cancelled pass through unchanged, and the RMA
            ' result is only meaningful when neither is set.
            RaiseEvent Orders_RMA_FindByBvinCompleted(Me, New Orders_RMA_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
