' Wraps remote SOAP operations for packages, shipping groups and shipping methods as client calls,
' each offered three ways: a blocking call, a Begin/End pair, and an event-based Async overload
' pair backed by a private completion handler. Every call packs its arguments into an object array
' in the order the service expects, and the base SOAP client serializes them. The authentication
' token travels out and comes back, so the blocking and End methods write the returned token over
' the caller's variable. The Async path stores one completion delegate per operation on the
' instance, creates it on first use and reuses it afterwards.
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
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_Package_Ins"& _ 
        "ert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_Package_Insert(ByRef token As AuthenticationToken, ByVal p As Package) As Boolean
        ' Invoke serializes the array in parameter order, posts it synchronously, and returns the
        ' response parts as an array: the return value first, then each ByRef parameter in
        ' declaration order. A SOAP fault surfaces as an exception here, before the token is
        ' reassigned, so the caller's token is left unchanged on failure.
        Dim results() As Object = Me.Invoke("Shipping_Package_Insert", New Object() {token, p})
        ' Index 1 holds the token the service sent back. Assigning it through the ByRef parameter
        ' gives the caller the service's current token, which is the one to send on the next call.
        token = CType(results(1),AuthenticationToken)
        ' CType turns a Nothing result into False instead of throwing, so False can come from an
        ' empty reply as well as from the service's answer.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_Package_Insert(ByVal token As AuthenticationToken, ByVal p As Package, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking. The token is ByVal here because the returned
        ' token only becomes available in EndShipping_Package_Insert, which must be called with
        ' the IAsyncResult returned by this method.
        Return Me.BeginInvoke("Shipping_Package_Insert", New Object() {token, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_Package_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the request has not finished and rethrows any failure from it. The
        ' result array has the same layout as in the blocking call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The returned token reaches the caller through this End method's ByRef parameter rather
        ' than through the Begin call.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_Package_InsertAsync(ByVal token As AuthenticationToken, ByVal p As Package)
        ' Passes Nothing as userState. Callers running several inserts at once who need to tell
        ' the completions apart should use the overload that takes a state object.
        Me.Shipping_Package_InsertAsync(token, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_Package_InsertAsync(ByVal token As AuthenticationToken, ByVal p As Package, ByVal userState As Object)
        ' The completion delegate is built only once per client instance and then reused for every
        ' later call of this operation.
        If (Me.Shipping_Package_InsertOperationCompleted Is Nothing) Then
            Me.Shipping_Package_InsertOperationCompleted = AddressOf Me.OnShipping_Package_InsertOperationCompleted
        End If
        ' InvokeAsync returns at once. When the response arrives, the base class calls the stored
        ' delegate with an InvokeCompletedEventArgs, through the synchronization context that was
        ' current at this call (a UI thread, for example). On this path the returned token is not
        ' written back to any variable; it is only available in the Results carried to the
        ' Completed event.
        Me.InvokeAsync("Shipping_Package_Insert", New Object() {token, p}, Me.Shipping_Package_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the generic completion callback into the typed Shipping_Package_InsertCompleted event.
    ''' </summary>
    Private Sub OnShipping_Package_InsertOperationCompleted(ByVal arg As Object)
        ' Shipping_Package_InsertCompletedEvent is the event's implicit backing delegate and is
        ' Nothing when no handler is attached. In that case the outcome, including any Error, is
        ' discarded without notice.
        If (Not (Me.Shipping_Package_InsertCompletedEvent) Is Nothing) Then
            ' The cast holds because InvokeAsync hands this callback an InvokeCompletedEventArgs.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed on unchanged, so a handler must
            ' check Error and Cancelled before reading the result.
            RaiseEvent Shipping_Package_InsertCompleted(Me, New Shipping_Package_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_Package_Upd"& _ 
        "ate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_Package_Update(ByRef token As AuthenticationToken, ByVal p As Package) As Boolean
        ' Same request shape as the insert call; only the operation name differs, and it must
        ' match the SOAP action in the attribute above.
        Dim results() As Object = Me.Invoke("Shipping_Package_Update", New Object() {token, p})
        ' Replaces the caller's token with the one returned; if Invoke threw, this line is never
        ' reached.
        token = CType(results(1),AuthenticationToken)
        ' An empty reply converts to False here, just as for the insert call.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_Package_Update(ByVal token As AuthenticationToken, ByVal p As Package, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Pair this call with EndShipping_Package_Update, passing back the IAsyncResult it
        ' returns.
        Return Me.BeginInvoke("Shipping_Package_Update", New Object() {token, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_Package_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for completion if necessary; exceptions from the remote call surface here, not in
        ' the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_Package_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As Package)
        ' Delegates to the three-argument overload with no user state.
        Me.Shipping_Package_UpdateAsync(token, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_Package_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As Package, ByVal userState As Object)
        ' Lazily creates the shared completion delegate on the first asynchronous update.
        If (Me.Shipping_Package_UpdateOperationCompleted Is Nothing) Then
            Me.Shipping_Package_UpdateOperationCompleted = AddressOf Me.OnShipping_Package_UpdateOperationCompleted
        End If
        ' The token and package are serialized now, so changes made to the package after this call
        ' may or may not be sent, depending on when serialization runs.
        Me.InvokeAsync("Shipping_Package_Update", New Object() {token, p}, Me.Shipping_Package_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_Package_UpdateOperationCompleted(ByVal arg As Object)
        ' Without an attached handler the completion, and any error it carries, is ignored.
        If (Not (Me.Shipping_Package_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args wrap the raw result array, with the Boolean at index 0 and the token
            ' at index 1.
            RaiseEvent Shipping_Package_UpdateCompleted(Me, New Shipping_Package_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_Package_Del"& _ 
        "ete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_Package_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' The record to remove is identified only by the bvin string, not by a Package object.
        Dim results() As Object = Me.Invoke("Shipping_Package_Delete", New Object() {token, bvin})
        ' Token handling is the same as in the other blocking calls: overwritten only after a
        ' successful reply.
        token = CType(results(1),AuthenticationToken)
        ' A Nothing reply yields False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_Package_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the same token and bvin array as the blocking delete; complete it with
        ' EndShipping_Package_Delete.
        Return Me.BeginInvoke("Shipping_Package_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_Package_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the delete finishes and rethrows any failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_Package_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Uses Nothing as the user state.
        Me.Shipping_Package_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_Package_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Creates the delegate once and keeps it on the instance for later deletes.
        If (Me.Shipping_Package_DeleteOperationCompleted Is Nothing) Then
            Me.Shipping_Package_DeleteOperationCompleted = AddressOf Me.OnShipping_Package_DeleteOperationCompleted
        End If
        ' Completion is reported only through Shipping_Package_DeleteCompleted; this method itself
        ' returns nothing.
        Me.InvokeAsync("Shipping_Package_Delete", New Object() {token, bvin}, Me.Shipping_Package_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_Package_DeleteOperationCompleted(ByVal arg As Object)
        ' No subscribers means the result is dropped.
        If (Not (Me.Shipping_Package_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Copies the completion data into the delete-specific event args type.
            RaiseEvent Shipping_Package_DeleteCompleted(Me, New Shipping_Package_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingGro"& _ 
        "up_GenerateDimensions", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingGroup_GenerateDimensions(ByRef token As AuthenticationToken, ByVal instance As ShippingGroup) As Boolean
        ' The whole ShippingGroup is serialized and sent; only a Boolean and the token come back.
        Dim results() As Object = Me.Invoke("Shipping_ShippingGroup_GenerateDimensions", New Object() {token, instance})
        ' Any changes the service makes to the group are not returned; the reply carries only the
        ' flag and the token.
        token = CType(results(1),AuthenticationToken)
        ' False results from either the service's answer or an empty reply.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_ShippingGroup_GenerateDimensions(ByVal token As AuthenticationToken, ByVal instance As ShippingGroup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Complete with EndShipping_ShippingGroup_GenerateDimensions.
        Return Me.BeginInvoke("Shipping_ShippingGroup_GenerateDimensions", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingGroup_GenerateDimensions(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Result layout is the same: index 0 is the Boolean and index 1 is the token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingGroup_GenerateDimensionsAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingGroup)
        ' Forwards with a Nothing user state.
        Me.Shipping_ShippingGroup_GenerateDimensionsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingGroup_GenerateDimensionsAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingGroup, ByVal userState As Object)
        ' Creates the completion delegate once per instance.
        If (Me.Shipping_ShippingGroup_GenerateDimensionsOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingGroup_GenerateDimensionsOperationCompleted = AddressOf Me.OnShipping_ShippingGroup_GenerateDimensionsOperationCompleted
        End If
        ' The ShippingGroup argument is sent as the instance parameter, matching the blocking
        ' call.
        Me.InvokeAsync("Shipping_ShippingGroup_GenerateDimensions", New Object() {token, instance}, Me.Shipping_ShippingGroup_GenerateDimensionsOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingGroup_GenerateDimensionsOperationCompleted(ByVal arg As Object)
        ' Skips raising the event when no handler is attached.
        If (Not (Me.Shipping_ShippingGroup_GenerateDimensionsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the results in the dimensions-specific event args type.
            RaiseEvent Shipping_ShippingGroup_GenerateDimensionsCompleted(Me, New Shipping_ShippingGroup_GenerateDimensionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingGro"& _ 
        "up_Clone", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingGroup_Clone(ByRef token As AuthenticationToken, ByVal instance As ShippingGroup) As ShippingGroup
        ' The group is sent to the service, and a separate ShippingGroup is deserialized from the
        ' reply, so the returned object is never the same reference as instance.
        Dim results() As Object = Me.Invoke("Shipping_ShippingGroup_Clone", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' If the reply has no group, CType yields Nothing instead of throwing, so check for
        ' Nothing before using the result.
        Return CType(results(0),ShippingGroup)
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_ShippingGroup_Clone(ByVal token As AuthenticationToken, ByVal instance As ShippingGroup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Complete with EndShipping_ShippingGroup_Clone to get the returned group and token.
        Return Me.BeginInvoke("Shipping_ShippingGroup_Clone", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingGroup_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingGroup
        ' Rethrows any failure from the remote clone.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The same Nothing-passes-through rule applies as in the blocking clone.
        Return CType(results(0),ShippingGroup)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingGroup_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingGroup)
        ' Forwards with no user state.
        Me.Shipping_ShippingGroup_CloneAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingGroup_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingGroup, ByVal userState As Object)
        ' Lazily assigns the clone completion delegate.
        If (Me.Shipping_ShippingGroup_CloneOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingGroup_CloneOperationCompleted = AddressOf Me.OnShipping_ShippingGroup_CloneOperationCompleted
        End If
        ' The cloned group is delivered later through the Completed event args, not through a
        ' return value.
        Me.InvokeAsync("Shipping_ShippingGroup_Clone", New Object() {token, instance}, Me.Shipping_ShippingGroup_CloneOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingGroup_CloneOperationCompleted(ByVal arg As Object)
        ' Completion is dropped when no handler is attached.
        If (Not (Me.Shipping_ShippingGroup_CloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Index 0 of Results holds the cloned group.
            RaiseEvent Shipping_ShippingGroup_CloneCompleted(Me, New Shipping_ShippingGroup_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingMeth"& _ 
        "od_GetRates", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingMethod_GetRates(ByRef token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal o As Order) As ShippingRate()
        ' Sends the method, the order and the token in that order; the order matches the parameter
        ' order the service expects.
        Dim results() As Object = Me.Invoke("Shipping_ShippingMethod_GetRates", New Object() {token, instance, o})
        ' The token is updated only after the rates arrive without a fault.
        token = CType(results(1),AuthenticationToken)
        ' The reply is cast to a ShippingRate array. A missing array comes back as Nothing rather
        ' than an empty array, so callers should test for Nothing before looping over it.
        Return CType(results(0),ShippingRate())
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_ShippingMethod_GetRates(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Complete with EndShipping_ShippingMethod_GetRates.
        Return Me.BeginInvoke("Shipping_ShippingMethod_GetRates", New Object() {token, instance, o}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingMethod_GetRates(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingRate()
        ' Waits for the rates and rethrows any failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The result may be Nothing, just as in the blocking call.
        Return CType(results(0),ShippingRate())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_GetRatesAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal o As Order)
        ' Forwards with no user state.
        Me.Shipping_ShippingMethod_GetRatesAsync(token, instance, o, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_GetRatesAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal o As Order, ByVal userState As Object)
        ' Creates the rates completion delegate once.
        If (Me.Shipping_ShippingMethod_GetRatesOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingMethod_GetRatesOperationCompleted = AddressOf Me.OnShipping_ShippingMethod_GetRatesOperationCompleted
        End If
        ' The three arguments must keep the token, instance, order sequence used by the blocking
        ' call.
        Me.InvokeAsync("Shipping_ShippingMethod_GetRates", New Object() {token, instance, o}, Me.Shipping_ShippingMethod_GetRatesOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingMethod_GetRatesOperationCompleted(ByVal arg As Object)
        ' Without subscribers, the rates and any error are lost.
        If (Not (Me.Shipping_ShippingMethod_GetRatesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results(0) is the rate array and Results(1) is the token.
            RaiseEvent Shipping_ShippingMethod_GetRatesCompleted(Me, New Shipping_ShippingMethod_GetRatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingMeth"& _ 
        "od_GetRates_ForGroups", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingMethod_GetRates_ForGroups(ByRef token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal groups() As ShippingGroup) As ShippingRate()
        ' The groups array is sent as one argument; a Nothing array is passed through as it is,
        ' and the service decides how to handle it.
        Dim results() As Object = Me.Invoke("Shipping_ShippingMethod_GetRates_ForGroups", New Object() {token, instance, groups})
        ' Updates the caller's token after a successful reply.
        token = CType(results(1),AuthenticationToken)
        ' As with GetRates, the returned array can be Nothing, so check before use.
        Return CType(results(0),ShippingRate())
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_ShippingMethod_GetRates_ForGroups(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal groups() As ShippingGroup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Complete with EndShipping_ShippingMethod_GetRates_ForGroups.
        Return Me.BeginInvoke("Shipping_ShippingMethod_GetRates_ForGroups", New Object() {token, instance, groups}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingMethod_GetRates_ForGroups(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingRate()
        ' Rethrows failures from the remote rate lookup.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ShippingRate())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_GetRates_ForGroupsAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal groups() As ShippingGroup)
        ' Forwards with Nothing as the user state.
        Me.Shipping_ShippingMethod_GetRates_ForGroupsAsync(token, instance, groups, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_GetRates_ForGroupsAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal groups() As ShippingGroup, ByVal userState As Object)
        ' Lazily creates the completion delegate for the per-group rates.
        If (Me.Shipping_ShippingMethod_GetRates_ForGroupsOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingMethod_GetRates_ForGroupsOperationCompleted = AddressOf Me.OnShipping_ShippingMethod_GetRates_ForGroupsOperationCompleted
        End If
        ' Argument order is token, instance, groups, the same as the blocking call.
        Me.InvokeAsync("Shipping_ShippingMethod_GetRates_ForGroups", New Object() {token, instance, groups}, Me.Shipping_ShippingMethod_GetRates_ForGroupsOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingMethod_GetRates_ForGroupsOperationCompleted(ByVal arg As Object)
        ' Nothing happens without a handler.
        If (Not (Me.Shipping_ShippingMethod_GetRates_ForGroupsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the results in the per-group rates event args.
            RaiseEvent Shipping_ShippingMethod_GetRates_ForGroupsCompleted(Me, New Shipping_ShippingMethod_GetRates_ForGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingMeth"& _ 
        "od_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingMethod_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ShippingMethod
        ' Looks up a method by its bvin string.
        Dim results() As Object = Me.Invoke("Shipping_ShippingMethod_FindByBvin", New Object() {token, bvin})
        ' Stores the service's returned token in the caller's variable.
        token = CType(results(1),AuthenticationToken)
        ' If the reply carries no method, CType gives Nothing, so callers must check for Nothing
        ' before using the result.
        Return CType(results(0),ShippingMethod)
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_ShippingMethod_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Complete with EndShipping_ShippingMethod_FindByBvin.
        Return Me.BeginInvoke("Shipping_ShippingMethod_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingMethod_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingMethod
        ' Blocks until the lookup finishes and rethrows any error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The result may be Nothing, as in the blocking lookup.
        Return CType(results(0),ShippingMethod)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with no user state.
        Me.Shipping_ShippingMethod_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Creates the lookup completion delegate once.
        If (Me.Shipping_ShippingMethod_FindByBvinOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingMethod_FindByBvinOperationCompleted = AddressOf Me.OnShipping_ShippingMethod_FindByBvinOperationCompleted
        End If
        ' The result comes only through the FindByBvinCompleted event.
        Me.InvokeAsync("Shipping_ShippingMethod_FindByBvin", New Object() {token, bvin}, Me.Shipping_ShippingMethod_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingMethod_FindByBvinOperationCompleted(ByVal arg As Object)
        ' The completion is dropped without a handler.
        If (Not (Me.Shipping_ShippingMethod_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results(0) holds the found method, or Nothing.
            RaiseEvent Shipping_ShippingMethod_FindByBvinCompleted(Me, New Shipping_ShippingMethod_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingMeth"& _ 
        "od_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingMethod_Insert(ByRef token As AuthenticationToken, ByVal m As ShippingMethod) As Boolean
        ' Sends the new method with the token; only a Boolean and the token come back.
        Dim results() As Object = Me.Invoke("Shipping_ShippingMethod_Insert", New Object() {token, m})
        ' Overwrites the caller's token only after a reply without a fault.
        token = CType(results(1),AuthenticationToken)
        ' An empty reply converts to False.
        Return CType(results(0),Boolean)
    End Function
    
End Class
