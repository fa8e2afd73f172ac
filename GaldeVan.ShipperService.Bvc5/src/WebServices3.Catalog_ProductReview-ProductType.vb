' Client-side SOAP calls for product review and product type operations. Each operation comes in
' three call styles, and all of them pass through the SoapHttpClientProtocol base: a blocking call
' through Invoke, a Begin/End pair through BeginInvoke and EndInvoke, and an event-based call
' through InvokeAsync. Every operation sends an AuthenticationToken first and gets back a result
' array. Element 0 of that array is the return value and element 1 is the token returned by the
' service; the blocking and End forms copy that token into the caller's ByRef variable. The
' event-based form caches a callback delegate in a per-operation field, and that callback wraps
' the base class's completion data in typed args and raises the matching Completed event.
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
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductRevie"& _ 
        "w_UpdateKarma", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductReview_UpdateKarma(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal karmaModifier As Integer) As Boolean
        ' Invoke finds the operation by this name string, which must equal the blocking method's
        ' own name. It then maps the array onto that method's parameters by position, so the
        ' elements must stay in the order token, bvin, karmaModifier. The call blocks until the
        ' response arrives and throws if the request fails or the service returns a fault.
        Dim results() As Object = Me.Invoke("Catalog_ProductReview_UpdateKarma", New Object() {token, bvin, karmaModifier})
        ' The token is an in/out value returned after the return value, so the caller's variable
        ' is replaced. For example, a results array of {True, tokenFromServer} leaves token
        ' referring to tokenFromServer.
        token = CType(results(1),AuthenticationToken)
        ' Element 0 holds the deserialized Boolean. This CType unboxes it, and an element of
        ' Nothing would convert to False rather than throw.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductReview_UpdateKarma(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal karmaModifier As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking. The token goes out ByVal here, so the caller
        ' only sees the refreshed token by passing the returned IAsyncResult to
        ' EndCatalog_ProductReview_UpdateKarma.
        Return Me.BeginInvoke("Catalog_ProductReview_UpdateKarma", New Object() {token, bvin, karmaModifier}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductReview_UpdateKarma(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' If the request is still running, EndInvoke waits for it. It rethrows any failure from
        ' the request and otherwise yields the same two-element layout as the blocking call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_UpdateKarmaAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal karmaModifier As Integer)
        ' Delegates with a userState of Nothing, so handlers of the Completed event see Nothing in
        ' UserState for calls made through this overload.
        Me.Catalog_ProductReview_UpdateKarmaAsync(token, bvin, karmaModifier, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_UpdateKarmaAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal karmaModifier As Integer, ByVal userState As Object)
        ' The callback delegate is created on the first event-based call and kept in this field,
        ' so later calls of this operation reuse the same delegate.
        If (Me.Catalog_ProductReview_UpdateKarmaOperationCompleted Is Nothing) Then
            Me.Catalog_ProductReview_UpdateKarmaOperationCompleted = AddressOf Me.OnCatalog_ProductReview_UpdateKarmaOperationCompleted
        End If
        ' InvokeAsync returns at once. Errors and cancellation are not thrown here; they reach the
        ' callback through InvokeCompletedEventArgs, which the base posts through the
        ' synchronization context captured when the call started, if there is one.
        Me.InvokeAsync("Catalog_ProductReview_UpdateKarma", New Object() {token, bvin, karmaModifier}, Me.Catalog_ProductReview_UpdateKarmaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the event-based request finishes. arg carries the base class's
    ''' InvokeCompletedEventArgs, which is why the cast below has no type check.
    ''' </summary>
    Private Sub OnCatalog_ProductReview_UpdateKarmaOperationCompleted(ByVal arg As Object)
        ' This reads the event's hidden backing field, which is Nothing while no handler is
        ' attached, so no args object is built when nothing listens.
        If (Not (Me.Catalog_ProductReview_UpdateKarmaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array is passed on, the Boolean at index 0 and the returned token
            ' at index 1, together with the unchanged Error, Cancelled and UserState values.
            RaiseEvent Catalog_ProductReview_UpdateKarmaCompleted(Me, New Catalog_ProductReview_UpdateKarmaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductRevie"& _ 
        "w_GetNotApproved", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductReview_GetNotApproved(ByRef token As AuthenticationToken) As ProductReview()
        ' Only the token is sent, but the one-element array must still match the blocking method's
        ' single parameter.
        Dim results() As Object = Me.Invoke("Catalog_ProductReview_GetNotApproved", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' Element 0 is the deserialized ProductReview array. An element of Nothing yields Nothing
        ' here rather than an empty array.
        Return CType(results(0),ProductReview())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductReview_GetNotApproved(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The callback fires when the request completes, and it still has to call the End method
        ' to get the reviews and the refreshed token.
        Return Me.BeginInvoke("Catalog_ProductReview_GetNotApproved", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductReview_GetNotApproved(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductReview()
        ' Called before completion, this blocks the calling thread until the response arrives.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductReview())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_GetNotApprovedAsync(ByVal token As AuthenticationToken)
        Me.Catalog_ProductReview_GetNotApprovedAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_GetNotApprovedAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Catalog_ProductReview_GetNotApprovedOperationCompleted Is Nothing) Then
            Me.Catalog_ProductReview_GetNotApprovedOperationCompleted = AddressOf Me.OnCatalog_ProductReview_GetNotApprovedOperationCompleted
        End If
        ' userState comes back unchanged in the Completed event's UserState, which lets a handler
        ' match a result to the call that started it.
        Me.InvokeAsync("Catalog_ProductReview_GetNotApproved", New Object() {token}, Me.Catalog_ProductReview_GetNotApprovedOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductReview_GetNotApprovedOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the completion is dropped and the reviews are not read.
        If (Not (Me.Catalog_ProductReview_GetNotApprovedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The args receive the array in the order {reviews, token}, along with any Error from
            ' the request.
            RaiseEvent Catalog_ProductReview_GetNotApprovedCompleted(Me, New Catalog_ProductReview_GetNotApprovedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType_F"& _ 
        "indNameForType", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_FindNameForType(ByRef token As AuthenticationToken, ByVal bvin As String) As String
        ' Sends token and bvin. bvin goes out exactly as given, with no check here for Nothing or
        ' an empty string.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_FindNameForType", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' CType to String accepts Nothing, so a missing name comes back as Nothing instead of
        ' causing an exception.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductType_FindNameForType(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The argument array must match the blocking method's two parameters, because BeginInvoke
        ' looks up the operation by the same name string.
        Return Me.BeginInvoke("Catalog_ProductType_FindNameForType", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductType_FindNameForType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' The string result is read only after EndInvoke has confirmed success; a failed request
        ' throws before the token is touched.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductType_FindNameForTypeAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_ProductType_FindNameForTypeAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductType_FindNameForTypeAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Shares nothing with the other operations' delegate fields, so each operation's callback
        ' is set up separately.
        If (Me.Catalog_ProductType_FindNameForTypeOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_FindNameForTypeOperationCompleted = AddressOf Me.OnCatalog_ProductType_FindNameForTypeOperationCompleted
        End If
        ' The token and bvin are captured in the array at call time, so changing the caller's
        ' variables afterwards does not affect the request already started.
        Me.InvokeAsync("Catalog_ProductType_FindNameForType", New Object() {token, bvin}, Me.Catalog_ProductType_FindNameForTypeOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductType_FindNameForTypeOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductType_FindNameForTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The args receive {name, token} in Results, and the name may be Nothing.
            RaiseEvent Catalog_ProductType_FindNameForTypeCompleted(Me, New Catalog_ProductType_FindNameForTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType_H"& _ 
        "asProducts", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_HasProducts(ByRef token As AuthenticationToken, ByVal instance As ProductType) As Boolean
        ' The whole ProductType instance is written into the request by XmlSerializer, so only the
        ' public members that the serializer handles reach the service.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_HasProducts", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' Element 0 is the Boolean answer; the instance sent is not read back from the response.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductType_HasProducts(ByVal token As AuthenticationToken, ByVal instance As ProductType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The instance is serialized when the request is built, not when this method is called.
        Return Me.BeginInvoke("Catalog_ProductType_HasProducts", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductType_HasProducts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Unpacks the same way as the blocking form: index 0 is the answer and index 1 is the
        ' token.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductType_HasProductsAsync(ByVal token As AuthenticationToken, ByVal instance As ProductType)
        Me.Catalog_ProductType_HasProductsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductType_HasProductsAsync(ByVal token As AuthenticationToken, ByVal instance As ProductType, ByVal userState As Object)
        If (Me.Catalog_ProductType_HasProductsOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_HasProductsOperationCompleted = AddressOf Me.OnCatalog_ProductType_HasProductsOperationCompleted
        End If
        ' If the request fails, the Error property of the Completed event's args reports it, and
        ' the Boolean result is not valid.
        Me.InvokeAsync("Catalog_ProductType_HasProducts", New Object() {token, instance}, Me.Catalog_ProductType_HasProductsOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductType_HasProductsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductType_HasProductsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised only when a handler is attached, so a HasProducts result with no
            ' listener is discarded.
            RaiseEvent Catalog_ProductType_HasProductsCompleted(Me, New Catalog_ProductType_HasProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType_M"& _ 
        "ovePropertyUp", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_MovePropertyUp(ByRef token As AuthenticationToken, ByVal productTypeBvin As String, ByVal propertyBvin As String) As Boolean
        ' productTypeBvin comes before propertyBvin. Both are strings, so swapping them in this
        ' array would still compile but send each value under the other parameter's element name.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_MovePropertyUp", New Object() {token, productTypeBvin, propertyBvin})
        token = CType(results(1),AuthenticationToken)
        ' Element 0 carries the service's Boolean reply for the move, and index 1 has already
        ' refreshed the token.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductType_MovePropertyUp(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal propertyBvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The same argument order as the blocking method must be kept here, because BeginInvoke
        ' maps the array onto that method's parameters.
        Return Me.BeginInvoke("Catalog_ProductType_MovePropertyUp", New Object() {token, productTypeBvin, propertyBvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductType_MovePropertyUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductType_MovePropertyUpAsync(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal propertyBvin As String)
        Me.Catalog_ProductType_MovePropertyUpAsync(token, productTypeBvin, propertyBvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductType_MovePropertyUpAsync(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal propertyBvin As String, ByVal userState As Object)
        If (Me.Catalog_ProductType_MovePropertyUpOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_MovePropertyUpOperationCompleted = AddressOf Me.OnCatalog_ProductType_MovePropertyUpOperationCompleted
        End If
        ' The argument order here must stay productTypeBvin, propertyBvin as in the blocking call,
        ' or the values go out under the wrong element names.
        Me.InvokeAsync("Catalog_ProductType_MovePropertyUp", New Object() {token, productTypeBvin, propertyBvin}, Me.Catalog_ProductType_MovePropertyUpOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductType_MovePropertyUpOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductType_MovePropertyUpCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The args receive the move's Boolean reply and the returned token in Results.
            RaiseEvent Catalog_ProductType_MovePropertyUpCompleted(Me, New Catalog_ProductType_MovePropertyUpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType_M"& _ 
        "ovePropertyDown", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_MovePropertyDown(ByRef token As AuthenticationToken, ByVal productTypeBvin As String, ByVal propertyBvin As String) As Boolean
        ' Differs from the MovePropertyUp call only in the operation name string, so a typo in
        ' this string sends the request to another operation or fails at run time.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_MovePropertyDown", New Object() {token, productTypeBvin, propertyBvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductType_MovePropertyDown(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal propertyBvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the request without blocking; the token ByVal here is not updated until the End
        ' method runs.
        Return Me.BeginInvoke("Catalog_ProductType_MovePropertyDown", New Object() {token, productTypeBvin, propertyBvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductType_MovePropertyDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductType_MovePropertyDownAsync(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal propertyBvin As String)
        Me.Catalog_ProductType_MovePropertyDownAsync(token, productTypeBvin, propertyBvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductType_MovePropertyDownAsync(ByVal token As AuthenticationToken, ByVal productTypeBvin As String, ByVal propertyBvin As String, ByVal userState As Object)
        If (Me.Catalog_ProductType_MovePropertyDownOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_MovePropertyDownOperationCompleted = AddressOf Me.OnCatalog_ProductType_MovePropertyDownOperationCompleted
        End If
        ' The cached delegate for this operation routes completion to
        ' OnCatalog_ProductType_MovePropertyDownOperationCompleted, not to the MovePropertyUp
        ' handler.
        Me.InvokeAsync("Catalog_ProductType_MovePropertyDown", New Object() {token, productTypeBvin, propertyBvin}, Me.Catalog_ProductType_MovePropertyDownOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductType_MovePropertyDownOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductType_MovePropertyDownCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean result and token go to the args in Results, and any Error and Cancelled
            ' state goes with them.
            RaiseEvent Catalog_ProductType_MovePropertyDownCompleted(Me, New Catalog_ProductType_MovePropertyDownCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType_I"& _ 
        "nsert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_Insert(ByRef token As AuthenticationToken, ByVal t As ProductType) As Boolean
        ' t is serialized into the request body. Changes the service makes to it are not copied
        ' back, since only the return value and the token are read from the response.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_Insert", New Object() {token, t})
        token = CType(results(1),AuthenticationToken)
        ' Element 0 is the service's Boolean reply to the insert.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductType_Insert(ByVal token As AuthenticationToken, ByVal t As ProductType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' t is serialized when BeginInvoke builds the request, so changes made to it later do not
        ' reach the service.
        Return Me.BeginInvoke("Catalog_ProductType_Insert", New Object() {token, t}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductType_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductType_InsertAsync(ByVal token As AuthenticationToken, ByVal t As ProductType)
        Me.Catalog_ProductType_InsertAsync(token, t, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductType_InsertAsync(ByVal token As AuthenticationToken, ByVal t As ProductType, ByVal userState As Object)
        If (Me.Catalog_ProductType_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_InsertOperationCompleted = AddressOf Me.OnCatalog_ProductType_InsertOperationCompleted
        End If
        ' The completion for this request goes to OnCatalog_ProductType_InsertOperationCompleted
        ' through the cached delegate.
        Me.InvokeAsync("Catalog_ProductType_Insert", New Object() {token, t}, Me.Catalog_ProductType_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductType_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductType_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The args receive {Boolean, token} in Results, or an Error if the request failed.
            RaiseEvent Catalog_ProductType_InsertCompleted(Me, New Catalog_ProductType_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductType_U"& _ 
        "pdate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductType_Update(ByRef token As AuthenticationToken, ByVal t As ProductType) As Boolean
        ' Sends the current state of t in the same way as Insert. Only the operation name string
        ' differs, and that string alone picks the service operation.
        Dim results() As Object = Me.Invoke("Catalog_ProductType_Update", New Object() {token, t})
        token = CType(results(1),AuthenticationToken)
        ' Element 0 is the service's Boolean reply to the update.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductType_Update(ByVal token As AuthenticationToken, ByVal t As ProductType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The operation name string here must match the blocking method's name exactly, because
        ' BeginInvoke looks the operation up by it.
        Return Me.BeginInvoke("Catalog_ProductType_Update", New Object() {token, t}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductType_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke rethrows any failure from the request, so a failed update never reaches the
        ' token assignment.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductType_UpdateAsync(ByVal token As AuthenticationToken, ByVal t As ProductType)
        Me.Catalog_ProductType_UpdateAsync(token, t, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductType_UpdateAsync(ByVal token As AuthenticationToken, ByVal t As ProductType, ByVal userState As Object)
        If (Me.Catalog_ProductType_UpdateOperationCompleted Is Nothing) Then
            Me.Catalog_ProductType_UpdateOperationCompleted = AddressOf Me.OnCatalog_ProductType_UpdateOperationCompleted
        End If
        ' Like every event-based call in this class, the result arrives only through the Completed
        ' event, never as a return value.
        Me.InvokeAsync("Catalog_ProductType_Update", New Object() {token, t}, Me.Catalog_ProductType_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductType_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductType_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The args receive the Boolean reply and the returned token in Results, together with
            ' the unchanged UserState.
            RaiseEvent Catalog_ProductType_UpdateCompleted(Me, New Catalog_ProductType_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
